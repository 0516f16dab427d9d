' Draws a scaled, dimensioned view of an inclined member meeting a horizontal member, with
' fasteners drawn by draw_SchraubenAnsicht, from the inputs and results of a StatikM05_Berechnung.
' PaintGraphikM05 first builds four quadrilaterals in model units and fits them into the page
' margins with a single scale factor. It draws them, then places fasteners on the inclined and
' horizontal parts and records their positions in two point arrays. Those positions, together with
' the corners converted in place to page coordinates, fill the shared BemKetten array before
' draw_Bemassung, the angle dimension, force arrows and section marks are drawn. FIRM, handed to
' every fastener drawing, is only filled once StatikM_BerechnungObj has been assigned.
Imports Ausgabe.AusgabeTabulator
Imports Ausgabe.AusgabeTabulator.Ausgabe
Imports StatikElemente
Imports GrafikGrundeinstellungen
Imports GrafikGrundeinstellungen.GrafikGrundeinstellungenClass
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil1
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil2
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil3
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil4
Imports MyColorEinstellungen.ColorEinstellungen
Imports VMTreeVerwalten.VM_TreeVerwaltenClass

Public Class StatikM05_Grafik

    ''' <summary>
    ''' Holds the calculation object's FIRM, read once in the StatikM_BerechnungObj setter; it stays
    ''' Nothing until that setter runs and is not refreshed afterwards.
    ''' </summary>
    Private _FIRM As String
    Private _StatikM_BerechnungObj As StatikM05_Berechnung

    Property StatikM_BerechnungObj As StatikM05_Berechnung
        Get
            Return _StatikM_BerechnungObj
        End Get
        Set(value As StatikM05_Berechnung)
            _StatikM_BerechnungObj = value
            ' The assigned value must not be Nothing, because its FIRM is read straight away.
            _FIRM = _StatikM_BerechnungObj.FIRM
        End Set
    End Property

    ReadOnly Property FIRM As String
        Get
            Return _FIRM
        End Get
    End Property


    ''' <summary>
    ''' SelSr picks between fastener data from SrListe(SrIndex) plus the calculation results, or a
    ''' fixed one-fastener sketch. GeoFromInput picks between the entered member sizes and fixed
    ''' defaults. NameOfCurTBox switches the angle and force colours to MyColorHighlight when it
    ''' names their text box, and is passed on to draw_Bemassung.
    ''' </summary>
    Sub PaintGraphikM05(ByVal Display As Graphics,
                        ByVal M05 As StatikM05_Berechnung.Statik_M05,
                        ByVal NameOfCurTBox As String,
                        ByVal SelSr As Boolean,
                        ByVal PrintSrBem As Boolean,
                        ByVal SrIndex As Integer,
                        ByVal GeoFromInput As Boolean)


        Dim DisPnt_V_Zug() As PointF
        Dim DisPnt_H_Dr() As PointF

        Dim b_Kb As Single
        Dim b_Sp As Single
        Dim h_Kb As Single
        Dim h_Sp As Single

        Dim d_1 As Single
        Dim b_0_FT As Single
        Dim b_90_FT As Single
        Dim h_O As Single
        Dim h_U As Single

        Dim a2c_Kb_Kopf_h As Single
        Dim a2c_Sp_Kopf_h As Single
        Dim a2c_Sp_Kopf_v As Single
        Dim Min_a2_side As Single

        Dim i As Integer
        Dim j As Integer
        ' Both counters start at 0 and index DisPnt_V_Zug and DisPnt_H_Dr; each keeps counting
        ' across the two loops that fill its array, so entries for the inclined parts come first.
        Dim Dispcount As Integer
        Dim DispcountU As Integer

        Dim angle As Single
        Dim DNRad As Single

        Dim height_hDr As Single
        Dim height_hToppDr As Single
        Dim height_hToppKb As Single

        Dim Pnt_UnspZS_V_Pnt1 As PointF

        Dim a_2_h As Single
        Dim UpCount As Boolean

        Dim n_0_N As Integer
        Dim n_0_V As Integer
        Dim n_90_N As Integer
        Dim n_90_V As Integer

        Dim Pnt_center As PointF
        Dim Pnt_UnspZS_V(0 To 3) As PointF
        ' PntDr_V(i, j) is corner j of shape i: 0 the inclined strip, 1 the horizontal band, 2 and
        ' 3 two separate rectangles; values stay in model units until the in-place conversion
        ' after the fasteners are drawn.
        Dim PntDr_V(0 To 3, 0 To 3) As PointF

        Pnt_center.X = 0.0F
        Pnt_center.Y = 0.0F

        Dim Pwidth_diff As Single
        ' The usable area is the page minus 76*PicScale in width and 86*PicScale in height; the
        ' left margin of 38*PicScale and bottom margin of 48*PicScale reappear in every page
        ' transform below.
        Pwidth_diff = Ausgabe.AusgabeTabulator.PageProperties.BruttoWidth - PicScale * 76
        Dim PHeight_diff As Single
        PHeight_diff = Ausgabe.AusgabeTabulator.PageProperties.BruttoHeight - PicScale * 86

        ' A non-positive angle falls back to 45°. Otherwise DN_GRAD = 30 gives DNRad ≈ 0.5236;
        ' angle in degrees feeds the drawing calls and labels, DNRad the trigonometry.
        If M05.Eingabe.DN_GRAD > 0 Then
            DNRad = M05.Eingabe.DN_GRAD / 180 * Math.PI
            angle = M05.Eingabe.DN_GRAD
        Else
            DNRad = Math.PI / 4
            angle = 45
        End If

        '--------------------- Zeichenfunktion --------------------------------------
        ' Längen normal auf Hauptträger
        'läßt den Benutzer die Maße ändern sonst immer Minimum
        If GeoFromInput Then
            b_Sp = M05.Eingabe.b_Sp
            h_Sp = M05.Eingabe.h_Sp
            b_Kb = M05.Eingabe.b_Kb
            h_Kb = M05.Eingabe.h_Kb
        Else
            ' Without user geometry a fixed sketch of 10 by 20 and 10 by 18 is drawn, although
            ' later steps still read M05.Eingabe sizes for the band fastener offset and the
            ' dimension labels.
            b_Sp = 10.0F
            h_Sp = 20.0F
            b_Kb = 10.0F
            h_Kb = 18.0F
        End If

        ' Select Case True takes the first branch whose expression is True, so this acts as If
        ' SelSr.
        Select Case True
            'wählt die Stabe zur Bemaßung
            Case SelSr
                ' SrIndex must be a valid index into SrListe when SelSr is set; half of l_s is
                ' used for all four offsets.
                d_1 = SrListe(SrIndex).d_1
                b_0_FT = SrListe(SrIndex).l_s / 2.0F
                b_90_FT = SrListe(SrIndex).l_s / 2.0F
                h_O = SrListe(SrIndex).l_s / 2.0F
                h_U = SrListe(SrIndex).l_s / 2.0F

                n_0_N = M05.Berechnungen.n_0_N
                n_0_V = M05.Berechnungen.n_0_V
                n_90_N = M05.Berechnungen.n_90_N
                n_90_V = M05.Berechnungen.n_90_V

                a2c_Kb_Kopf_h = (M05.Eingabe.b_Sp - M05.Berechnungen.erf_b) / 2.0F + M05.Berechnungen.a2c_Sp_hor
                a2c_Sp_Kopf_h = (M05.Eingabe.b_Kb - M05.Berechnungen.erf_b) / 2.0F + M05.Berechnungen.a2c_Kb_hor
                a2c_Sp_Kopf_v = M05.Berechnungen.a2c_Sp_hor

                Min_a2_side = M05.Berechnungen.Min_a2
                ' Entries 0 to 3 are the four member sizes, followed by n_0_N + n_90_N chain
                ' segments plus one closing segment, then n_0_V + n_90_V plus one closing segment.
                ' With all counts at 2 the upper bound is 2+1+2+3+2+3 = 13, exactly the last index
                ' j reaches below.
                ReDim BemKetten(n_90_N + 1 + n_0_N + (n_90_V + 1) + n_0_V + 3)
            Case Else

                d_1 = 0.82
                ' Sketch mode uses one fastener per group and offsets of 0.7 times the smaller
                ' height, e.g. 0.7*18 = 12.6 with the defaults; only the four size dimensions are
                ' kept.
                b_0_FT = 0.7 * Math.Min(h_Sp, h_Kb)
                b_90_FT = 0.7 * Math.Min(h_Sp, h_Kb)
                h_O = 0.7 * Math.Min(h_Sp, h_Kb)
                h_U = 0.7 * Math.Min(h_Sp, h_Kb)

                n_0_N = 1
                n_0_V = 1
                n_90_N = 1
                n_90_V = 1

                a2c_Kb_Kopf_h = Math.Min(b_Sp, b_Kb) / 3
                a2c_Sp_Kopf_h = a2c_Kb_Kopf_h
                a2c_Sp_Kopf_v = a2c_Kb_Kopf_h
                Min_a2_side = a2c_Kb_Kopf_h

                ReDim BemKetten(3)

        End Select

        ' The arrays hold exactly the total fastener count of their groups; the two Strebe passes
        ' must together produce n_90_V + n_90_N drawn positions to fill DisPnt_H_Dr.
        ReDim DisPnt_V_Zug(n_0_V + n_0_N - 1)
        ReDim DisPnt_H_Dr(n_90_V + n_90_N - 1)

        height_hToppDr = b_0_FT + b_90_FT
        height_hToppKb = h_O + h_U
        height_hDr = Math.Max(b_Sp, b_Kb)

        PntDr_V(0, 0).X = 0.0F
        PntDr_V(0, 0).Y = h_Sp * Math.Cos(DNRad)
        ' The strip is h_Sp thick and runs along DNRad for 2*height_hDr plus h_Kb/sin, the span
        ' needed to cross the band. At 45° with the defaults (height_hDr 10): (0,0) = (0, 14.14),
        ' (0,3) = (14.14, 0), (0,1) = (32.14, 46.28).
        PntDr_V(0, 1).X = (2.0F * height_hDr + h_Kb / Math.Sin(DNRad)) *
                          Math.Cos(DNRad)
        PntDr_V(0, 1).Y = PntDr_V(0, 0).Y + (2.0F * height_hDr +
                          h_Kb / Math.Sin(DNRad)) * Math.Sin(DNRad)
        PntDr_V(0, 2).X = PntDr_V(0, 1).X + h_Sp * Math.Sin(DNRad)
        PntDr_V(0, 2).Y = PntDr_V(0, 1).Y - h_Sp * Math.Cos(DNRad)
        PntDr_V(0, 3).X = h_Sp * Math.Sin(DNRad)
        PntDr_V(0, 3).Y = 0.0F

        ' (1,0) lies height_hDr along the strip's lower edge, and (1,1) follows that edge up by
        ' h_Kb, so the band's left end is cut to the strip; it then runs height_hDr to the right.
        ' Defaults at 45°: (1,0) = (21.21, 7.07), (1,1) = (39.21, 25.07), (1,2) = (49.21, 25.07).
        PntDr_V(1, 0).X = PntDr_V(0, 3).X + height_hDr * Math.Cos(DNRad)
        PntDr_V(1, 0).Y = height_hDr * Math.Sin(DNRad)
        PntDr_V(1, 1).X = PntDr_V(1, 0).X + h_Kb / Math.Tan(DNRad)
        PntDr_V(1, 1).Y = PntDr_V(1, 0).Y + h_Kb
        PntDr_V(1, 2).X = PntDr_V(1, 1).X + height_hDr
        PntDr_V(1, 2).Y = PntDr_V(1, 1).Y
        PntDr_V(1, 3).X = PntDr_V(1, 2).X
        PntDr_V(1, 3).Y = PntDr_V(1, 0).Y

        ' Rectangle of b_Sp by h_Sp, tilted by DNRad and set half a height_hDr beyond the strip's
        ' end (0,1).
        PntDr_V(2, 0).X = PntDr_V(0, 1).X + 0.5 * height_hDr * Math.Cos(DNRad)
        PntDr_V(2, 0).Y = PntDr_V(0, 1).Y + 0.5 * height_hDr * Math.Sin(DNRad)
        PntDr_V(2, 1).X = PntDr_V(2, 0).X + b_Sp * Math.Cos(DNRad)
        PntDr_V(2, 1).Y = PntDr_V(2, 0).Y + b_Sp * Math.Sin(DNRad)
        PntDr_V(2, 2).X = PntDr_V(2, 1).X + h_Sp * Math.Sin(DNRad)
        PntDr_V(2, 2).Y = PntDr_V(2, 1).Y - h_Sp * Math.Cos(DNRad)
        PntDr_V(2, 3).X = PntDr_V(2, 2).X - b_Sp * Math.Cos(DNRad)
        PntDr_V(2, 3).Y = PntDr_V(2, 2).Y - b_Sp * Math.Sin(DNRad)

        ' Upright rectangle of b_Kb by h_Kb, half a height_hDr right of the band and on the same
        ' baseline.
        PntDr_V(3, 0).X = PntDr_V(1, 3).X + 0.5 * height_hDr
        PntDr_V(3, 0).Y = PntDr_V(1, 3).Y
        PntDr_V(3, 1).X = PntDr_V(3, 0).X
        PntDr_V(3, 1).Y = PntDr_V(1, 1).Y
        PntDr_V(3, 2).X = PntDr_V(3, 1).X + b_Kb
        PntDr_V(3, 2).Y = PntDr_V(3, 1).Y
        PntDr_V(3, 3).X = PntDr_V(3, 2).X
        PntDr_V(3, 3).Y = PntDr_V(3, 0).Y

        Dim PicScaleFac As Single

        ' The rightmost corner is fitted into the width and corner (2,1) into the height; taking
        ' the smaller factor keeps proportions. Defaults at 45°: max X = max(56.89, 64.21) =
        ' 64.21, top Y = 56.89.
        Dim FacX As Single = Pwidth_diff / Math.Max(PntDr_V(2, 2).X, PntDr_V(3, 2).X)
        Dim FacY As Single = PHeight_diff / PntDr_V(2, 1).Y

        PicScaleFac = Math.Min(FacX, FacY)

        For i = 0 To 3

            For j = 0 To 3
                ' Model to page: shift by the margins and flip Y, since page Y grows downwards.
                Pnt_UnspZS_V(j).X = PicScale * 38 + PicScaleFac * PntDr_V(i, j).X
                Pnt_UnspZS_V(j).Y = Ausgabe.AusgabeTabulator.PageProperties.BruttoHeight - PicScale * 48 - PicScaleFac * PntDr_V(i, j).Y

            Next j

            Select Case i
                Case 0

                    draw_Balkenabschnitt(Display, Pnt_center, 0, Pnt_UnspZS_V, "2S2S", MyColorTimberSH, MyColorBlack, False, 0)

                Case 1

                    draw_Balkenabschnitt(Display, Pnt_center, 0, Pnt_UnspZS_V, "22S2", MyColorTimberSH, MyColorBlack, False, 0)

                Case 2

                    draw_Balkenabschnitt(Display, Pnt_center, 0, Pnt_UnspZS_V, "2222", MyColorTimberHH, MyColorBlack, False, 0)

                Case 3

                    draw_Balkenabschnitt(Display, Pnt_center, 0, Pnt_UnspZS_V, "2222", MyColorTimberHH, MyColorBlack, False, 0)

            End Select

        Next i

        Dim Strebe As String
        Strebe = "-"


        ' Strebe codes the n_90 fastener spacings: '-' for each end, 'X' for a spacing that flips
        ' the side being drawn, '0' for one that does not. Unequal counts give min X's, then 0's,
        ' then min X's again: n_90_N = 3 with n_90_V = 1 gives '-X0X-', and 1 with 1 gives '-X-'.
        ' Its length is always n_90_V + n_90_N + 1.
        If n_90_V = n_90_N Then
            For i = 1 To n_90_V + n_90_N - 1
                Strebe = Strebe & "X"
            Next
        Else
            For i = 1 To Math.Min(n_90_V, n_90_N)
                Strebe = Strebe & "X"
            Next

            For i = 1 To n_90_V + n_90_N - 1 - 2 * Math.Min(n_90_V, n_90_N)

                Strebe = Strebe & "0"
            Next

            For i = Len(Strebe) To n_90_V + n_90_N - 1
                Strebe = Strebe & "X"
            Next
        End If
        Strebe = Strebe & "-"

        ' The n_0_N fasteners are centred on the midpoint of the band's cut end (1,0)-(1,1), moved
        ' a_0 along the strip and spaced a1_N apart. For 3 fasteners the factor -0.5*(n-1)+(i-1)
        ' gives -1, 0, 1. Each is drawn b_0_FT across into the strip.
        For i = 1 To n_0_N
            'we need to calculate in board coordinates not in page corrdinates
            'see: draw_SchraubenAnsicht in GrafikAllgemein.v.b
            DisPnt_V_Zug(Dispcount).X = PicScale * 38 + PicScaleFac * (PntDr_V(1, 0).X + 0.5 * h_Kb / Math.Tan(DNRad) +
             M05.Berechnungen.a_0 * Math.Cos(DNRad) - b_0_FT * Math.Sin(DNRad) + (-0.5 *
             (n_0_N - 1) + (i - 1)) * M05.Berechnungen.a1_N * Math.Cos(DNRad))
            DisPnt_V_Zug(Dispcount).Y = Ausgabe.AusgabeTabulator.PageProperties.BruttoHeight - PicScale * 48 - PicScaleFac * (PntDr_V(1, 0).Y + 0.5 * h_Kb + M05.Berechnungen.a_0 * Math.Sin(DNRad) + b_0_FT * Math.Cos(DNRad) +
             (-0.5 * (n_0_N - 1) + (i - 1)) * M05.Berechnungen.a1_N * Math.Sin(DNRad))

            draw_SchraubenAnsicht(Display, DisPnt_V_Zug(Dispcount), 90 - angle, PicScaleFac * height_hToppDr, d_1 * PicScaleFac, FIRM, 1, -1, 1)

            ' After drawing, the stored point is moved back by b_0_FT onto the strip edge, where
            ' the dimension chains measure from.
            DisPnt_V_Zug(Dispcount).X = DisPnt_V_Zug(Dispcount).X + PicScaleFac * b_0_FT * Math.Sin(DNRad)
            DisPnt_V_Zug(Dispcount).Y = DisPnt_V_Zug(Dispcount).Y + PicScaleFac * b_0_FT * Math.Cos(DNRad)
            Dispcount = Dispcount + 1

        Next

        a_2_h = 0.0
        ' This pass starts drawing at the first '-' when n_90_N >= n_90_V, and the second pass
        ' starts the other way. Both flip at the same characters, so every one of the Len(Strebe)
        ' - 1 positions is drawn in exactly one pass.
        If n_90_N >= n_90_V Then
            'erstes Dübel demnächst wird an abstand1_h gezeichnet
            UpCount = True
        Else
            UpCount = False
        End If

        ' a_2_h is the distance along rectangle 2 from corner (2,3): '-' adds a2c_Kb_Kopf_h, 'X'
        ' adds Min_a2_side and flips UpCount, '0' adds a2c_Sp_Kopf_v. For '-X-' in sketch mode
        ' this pass draws only at the first position, with a_2_h = a2c_Kb_Kopf_h.
        For i = 1 To Len(Strebe) - 1
            Dim Code As String
            Code = Mid(Strebe, i, 1)
            Select Case Code
                Case "-"
                    a_2_h = a_2_h + a2c_Kb_Kopf_h
                Case "X"
                    a_2_h = a_2_h + Min_a2_side
                    If UpCount = True Then
                        UpCount = False
                    Else
                        UpCount = True
                    End If
                Case "0"
                    a_2_h = a_2_h + a2c_Sp_Kopf_v
            End Select
            If UpCount Then

                DisPnt_H_Dr(DispcountU).X = PicScale * 38 + PicScaleFac * (PntDr_V(2, 3).X + a_2_h * Math.Cos(DNRad) - b_0_FT * Math.Sin(DNRad))


                DisPnt_H_Dr(DispcountU).Y = Ausgabe.AusgabeTabulator.PageProperties.BruttoHeight - PicScale * 48 - PicScaleFac * (PntDr_V(2, 3).Y + a_2_h * Math.Sin(DNRad) + b_0_FT * Math.Cos(DNRad))

                ' The extra argument is b_0_FT as a share of b_0_FT + b_90_FT; the equal sketch
                ' values give 0.5.
                draw_SchraubenAnsicht(Display, DisPnt_H_Dr(DispcountU), 90 - angle, PicScaleFac * height_hToppDr,
                                      d_1 * PicScaleFac, FIRM, b_0_FT / (b_0_FT + b_90_FT), -1, 1)
                DisPnt_H_Dr(DispcountU).X = DisPnt_H_Dr(DispcountU).X + PicScaleFac * b_0_FT * Math.Sin(DNRad)
                DisPnt_H_Dr(DispcountU).Y = DisPnt_H_Dr(DispcountU).Y + PicScaleFac * b_0_FT * Math.Cos(DNRad)

                DispcountU = DispcountU + 1
            End If
        Next

        For i = 1 To n_0_V
            ' Offsets (-(n-1)+(i-1))*a1_V run from -(n-1)*a1_V up to 0, so the last fastener sits
            ' at the base position h_Kb/tan right of (1,0) and the others lie to its left. h_Kb is
            ' capped at h_U/0.7, which is min(h_Sp, h_Kb) in sketch mode.
            DisPnt_V_Zug(Dispcount).X = PicScale * 38 + PicScaleFac * (PntDr_V(1, 0).X + Math.Min(M05.Eingabe.h_Kb, h_U / 0.7) / Math.Tan(DNRad) + (-(n_0_V - 1) + (i - 1)) * M05.Berechnungen.a1_V)
            ' Y is derived in page units from X: it follows the strip's lower edge through (1,0)
            ' at slope tan(DNRad), then moves down by h_U.
            DisPnt_V_Zug(Dispcount).Y = Ausgabe.AusgabeTabulator.PageProperties.BruttoHeight - PicScale * 48 - PicScaleFac * PntDr_V(1, 0).Y - (DisPnt_V_Zug(Dispcount).X - (PicScale * 38 + PicScaleFac * PntDr_V(1, 0).X)) * Math.Tan(DNRad) + PicScaleFac * h_U

            draw_SchraubenAnsicht(Display, DisPnt_V_Zug(Dispcount), -90, PicScaleFac * height_hToppKb,
            d_1 * PicScaleFac, FIRM, 1, -1, 1)


            Dispcount = Dispcount + 1
        Next
        a_2_h = 0.0

        ' This second pass for rectangle 3 starts with the opposite UpCount, so it draws exactly
        ' the positions the first pass skipped; a_2_h restarts at 0, and here '-' adds
        ' a2c_Sp_Kopf_h.
        If n_90_N >= n_90_V Then
            'erstes Dübel demnächst wird an abstand1_h gezeichnet
            UpCount = False
        Else
            UpCount = True
        End If

        For i = 1 To Len(Strebe) - 1
            Dim Code As String
            Code = Mid(Strebe, i, 1)
            Select Case Code
                Case "-"
                    a_2_h = a_2_h + a2c_Sp_Kopf_h
                Case "X"
                    a_2_h = a_2_h + Min_a2_side
                    If UpCount = True Then
                        UpCount = False
                    Else
                        UpCount = True
                    End If
                Case "0"
                    a_2_h = a_2_h + a2c_Sp_Kopf_v
            End Select
            If UpCount Then

                DisPnt_H_Dr(DispcountU).X = PicScale * 38 + PicScaleFac * (PntDr_V(3, 0).X + a_2_h)
                ' Every fastener in rectangle 3 takes the page Y of the last n_0_V fastener, so
                ' the n_0_V loop must run before this one.
                DisPnt_H_Dr(DispcountU).Y = DisPnt_V_Zug(n_0_N + n_0_V - 1).Y

                draw_SchraubenAnsicht(Display, DisPnt_H_Dr(DispcountU), -90, PicScaleFac * height_hToppKb,
                d_1 * PicScaleFac, FIRM,
                h_O / (h_O + h_U), -1, 1)


                DispcountU = DispcountU + 1
            End If
        Next
        '--------------------- Ende Zeichnen Teil 1 --------
        'Global für punktpositionierung Schraubendübel

        For i = 0 To 3
            For j = 0 To 3

                ' Corners are converted in place to page units. The fastener placement above
                ' needed model values, while everything below works in page units, including
                ' chains, the angle arc and the arrows.
                PntDr_V(i, j).X = PicScale * 38 + PicScaleFac * PntDr_V(i, j).X
                PntDr_V(i, j).Y = Ausgabe.AusgabeTabulator.PageProperties.BruttoHeight -
                                   PicScale * 48 - PicScaleFac * PntDr_V(i, j).Y
            Next j
        Next i


        With BemKetten(0)                '''''''''  Bem
            .NameOfTextBox = "txt_bKb"
            .BasePnt1 = PntDr_V(3, 0)
            .BasePnt2 = PntDr_V(3, 3)
            .BemText = M05.Eingabe.b_Kb.ToString("0.0")
            'Strecke senkrecht zum Bauteil --> ist nicht drehbar
            .Angle = 0
            ' When chains are present, the size dimensions move 1.3 times further out so they
            ' clear the chain dimensions.
            .Distance = PicScale * IIf(SelSr, 1.3, 1) * 24
            .AltPos = "R"
        End With

        With BemKetten(1)                '''''''''  Bem
            .NameOfTextBox = "txt_hKb"
            .BasePnt1 = PntDr_V(3, 3)
            .BasePnt2 = PntDr_V(3, 2)
            .BemText = M05.Eingabe.h_Kb.ToString("0.0")
            'Strecke senkrecht zum Bauteil --> ist nicht drehbar
            .Angle = 90
            .Distance = 0.8 * PicScale * 24
            .AltPos = "L"
        End With

        With BemKetten(2)                '''''''''  Bem
            .NameOfTextBox = "txt_bSp"
            .BasePnt1 = PntDr_V(2, 0)
            .BasePnt2 = PntDr_V(2, 1)
            .BemText = M05.Eingabe.b_Sp.ToString("0.0")
            .Angle = angle
            .Distance = -PicScale * IIf(SelSr, 1.3, 1) * 24
            .AltPos = "R"
        End With

        With BemKetten(3)                '''''''''  Bem
            .NameOfTextBox = "txt_hSp"
            .BasePnt1 = PntDr_V(2, 1)
            .BasePnt2 = PntDr_V(2, 2)
            .BemText = M05.Eingabe.h_Sp.ToString("0.0")

            'Strecke senkrecht zum Bauteil --> ist nicht drehbar
            .Angle = -90 + angle
            .Distance = -0.8 * PicScale * 24
            .AltPos = "R"
        End With
        Dim axlg As Double
        ' Each chain segment starts where the previous one ended, with AltPos 'L' first, 'C'
        ' inside and 'R' for the closing one. Labels are segment lengths divided by PicScaleFac,
        ' which is model units again. j continues from 3.
        If SelSr Then
            j = 3
            For i = 1 To n_0_N
                j = j + 1
                Dim k As Integer = j
                'Koordinaten der Bemaßungsstrecken und Beschriftung noch machen 
                BemKetten(k).NameOfTextBox = ""

                If i = 1 Then
                    ' Shifting by h_Sp*(-sin, +cos) in model terms moves a point from the strip's
                    ' lower edge to its upper edge, e.g. (1,0) onto (0,0) plus height_hDr along
                    ' the strip, so this chain runs along the upper edge.
                    BemKetten(k).BasePnt1.X = PntDr_V(1, 0).X - PicScaleFac * (h_Sp * Math.Sin(DNRad))
                    BemKetten(k).BasePnt1.Y = PntDr_V(1, 0).Y - PicScaleFac * (h_Sp * Math.Cos(DNRad))
                    BemKetten(k).AltPos = "L"
                Else
                    BemKetten(k).BasePnt1 = BemKetten(j - 1).BasePnt2
                    BemKetten(k).AltPos = "C"
                End If
                BemKetten(k).BasePnt2.X = DisPnt_V_Zug(i - 1).X -
                                        PicScaleFac * (h_Sp * Math.Sin(DNRad))
                BemKetten(k).BasePnt2.Y = DisPnt_V_Zug(i - 1).Y -
                                        PicScaleFac * (h_Sp * Math.Cos(DNRad))

                axlg = Math.Sqrt((BemKetten(k).BasePnt2.X - BemKetten(k).BasePnt1.X) ^ 2 +
                (BemKetten(k).BasePnt2.Y - BemKetten(k).BasePnt1.Y) ^ 2) / PicScaleFac
                BemKetten(k).BemText = axlg.ToString("0.0")
                BemKetten(k).Angle = angle

                BemKetten(k).Distance = -0.8 * PicScale * 24
            Next i

            For i = 1 To n_90_N
                j = j + 1
                Dim k As Integer = j
                'Koordinaten der Bemaßungsstrecken und Beschriftung noch machen 
                BemKetten(k).NameOfTextBox = ""
                If i = 1 Then
                    ' The n_90_N chain restarts at corner (2,0) instead of continuing the n_0_N
                    ' chain, and reads the first n_90_N entries of DisPnt_H_Dr.
                    BemKetten(k).BasePnt1 = PntDr_V(2, 0)
                    BemKetten(k).AltPos = "L"
                Else
                    BemKetten(k).BasePnt1 = BemKetten(j - 1).BasePnt2
                    BemKetten(k).AltPos = "C"
                End If
                BemKetten(k).BasePnt2.X = DisPnt_H_Dr(i - 1).X -
                                        PicScaleFac * (h_Sp * Math.Sin(DNRad))
                BemKetten(k).BasePnt2.Y = DisPnt_H_Dr(i - 1).Y -
                                        PicScaleFac * (h_Sp * Math.Cos(DNRad))

                axlg = Math.Sqrt((BemKetten(k).BasePnt2.X - BemKetten(k).BasePnt1.X) ^ 2 +
                (BemKetten(k).BasePnt2.Y - BemKetten(k).BasePnt1.Y) ^ 2) / PicScaleFac
                BemKetten(k).BemText = axlg.ToString("0.0")
                BemKetten(k).Angle = angle
                BemKetten(k).Distance = -0.8 * PicScale * 24

            Next i
            j = j + 1
            Dim k1 As Integer = j
            BemKetten(k1).NameOfTextBox = ""
            BemKetten(k1).BasePnt1 = BemKetten(j - 1).BasePnt2
            ' The closing segment runs to the far corner (2,1) of rectangle 2.
            BemKetten(k1).BasePnt2 = PntDr_V(2, 1)
            axlg = Math.Sqrt((BemKetten(k1).BasePnt2.X - BemKetten(k1).BasePnt1.X) ^ 2 +
            (BemKetten(k1).BasePnt2.Y - BemKetten(k1).BasePnt1.Y) ^ 2) / PicScaleFac
            BemKetten(k1).BemText = axlg.ToString("0.0")
            BemKetten(k1).Angle = angle
            BemKetten(k1).Distance = -0.8 * PicScale * 24
            BemKetten(k1).AltPos = "R"

            For i = n_0_N + 1 To n_0_N + n_0_V

                j = j + 1
                Dim k2 As Integer = j

                'Koordinaten der Bemaßungsstrecken und Beschriftung noch machen 
                BemKetten(k2).NameOfTextBox = ""
                If i = n_0_N + 1 Then
                    BemKetten(k2).BasePnt1 = PntDr_V(1, 0)
                    BemKetten(k2).AltPos = "L"
                Else
                    BemKetten(k2).BasePnt1 = BemKetten(j - 1).BasePnt2
                    BemKetten(k2).AltPos = "C"
                End If
                BemKetten(k2).BasePnt2.X = DisPnt_V_Zug(i - 1).X
                ' BasePnt2 copies BasePnt1's Y, so these segments are horizontal and the label is
                ' only the X distance, e.g. 15 page units at PicScaleFac 3 reads 5.0.
                BemKetten(k2).BasePnt2.Y = BemKetten(k2).BasePnt1.Y

                axlg = Math.Sqrt((BemKetten(k2).BasePnt2.X - BemKetten(k2).BasePnt1.X) ^ 2 +
                (BemKetten(k2).BasePnt2.Y - BemKetten(k2).BasePnt1.Y) ^ 2) / PicScaleFac
                BemKetten(k2).BemText = axlg.ToString("0.0")
                BemKetten(k2).Angle = 0.0
                BemKetten(k2).Distance = 0.8 * PicScale * 24
            Next i

            ' These segments read the DisPnt_H_Dr entries after the first n_90_N, i.e. those from
            ' the rectangle-3 pass.
            For i = n_90_N + 1 To n_90_N + n_90_V
                j = j + 1
                Dim k3 As Integer = j
                'Koordinaten der Bemaßungsstrecken und Beschriftung noch machen 
                BemKetten(k3).NameOfTextBox = ""
                If i = n_90_N + 1 Then
                    BemKetten(k3).BasePnt1 = PntDr_V(3, 0)
                    BemKetten(k3).AltPos = "L"
                Else
                    BemKetten(k3).BasePnt1 = BemKetten(j - 1).BasePnt2
                    BemKetten(k3).AltPos = "C"
                End If
                BemKetten(k3).BasePnt2.X = DisPnt_H_Dr(i - 1).X
                BemKetten(k3).BasePnt2.Y = BemKetten(k3).BasePnt1.Y
                axlg = Math.Sqrt((BemKetten(k3).BasePnt2.X - BemKetten(k3).BasePnt1.X) ^ 2 +
                (BemKetten(k3).BasePnt2.Y - BemKetten(k3).BasePnt1.Y) ^ 2) / PicScaleFac
                BemKetten(k3).BemText = axlg.ToString("0.0")
                BemKetten(k3).Angle = 0.0
                BemKetten(k3).Distance = 0.8 * PicScale * 24

            Next i
            j = j + 1
            Dim k4 As Integer = j
            BemKetten(k4).NameOfTextBox = ""
            BemKetten(k4).BasePnt1 = BemKetten(j - 1).BasePnt2
            BemKetten(k4).AltPos = "R"
            ' The closing segment ends at corner (3,3), which shares (3,0)'s baseline.
            BemKetten(k4).BasePnt2 = PntDr_V(3, 3)
            axlg = Math.Sqrt((BemKetten(k4).BasePnt2.X - BemKetten(k4).BasePnt1.X) ^ 2 +
            (BemKetten(k4).BasePnt2.Y - BemKetten(k4).BasePnt1.Y) ^ 2) / PicScaleFac
            BemKetten(k4).BemText = axlg.ToString("0.0")
            BemKetten(k4).Angle = 0.0
            BemKetten(k4).Distance = 0.8 * PicScale * 24


        End If

        ' Called only once BemKetten is completely filled, in both modes.
        draw_Bemassung(Display, NameOfCurTBox)

        ' The angle arc at corner (1,1) runs from 0 to angle with radius height_hDr, labelled to
        ' one decimal; it shows 45.0° when DN_GRAD was not positive.
        Call WinkelBemassung(Display, PntDr_V(1, 1), 0, angle, PicScaleFac * height_hDr,
        angle.ToString("0.0") & "°", IIf(NameOfCurTBox = "txt_DN", MyColorHighlight, MyColorBlack))

        'Unabdeckte Komponente  Zugkraft einzeichnen
        Pnt_UnspZS_V_Pnt1.X = (PntDr_V(1, 0).X + PntDr_V(1, 1).X) / 2
        ' The arrow sits above the midpoint of the band's cut end by half a height_hDr (page Y
        ' decreases upwards) and points at -90.
        Pnt_UnspZS_V_Pnt1.Y = (PntDr_V(1, 0).Y + PntDr_V(1, 1).Y) / 2 - PicScaleFac * height_hDr / 2
        Call draw_SingleForce(Display, Pnt_UnspZS_V_Pnt1, PicScaleFac * height_hDr, -90,
        IIf(NameOfCurTBox = "txt_V_d", MyColorHighlight, MyColorBlack), "")

        'Unabdeckte Komponente Normalkraft einzeichnen
        Pnt_UnspZS_V_Pnt1.X = PntDr_V(1, 3).X - PicScaleFac * 2 / 3 * height_hDr
        ' The second arrow is at the cut end's mid-height, 2/3 height_hDr left of the band's right
        ' end, pointing at 0.
        Pnt_UnspZS_V_Pnt1.Y = (PntDr_V(1, 0).Y + PntDr_V(1, 1).Y) / 2
        Call draw_SingleForce(Display, Pnt_UnspZS_V_Pnt1, PicScaleFac * height_hDr, 0,
        IIf(NameOfCurTBox = "txt_N_d", MyColorHighlight, MyColorBlack), "")

        ' Schnittmarkierungen einzeichnen
        Draw_SchnittSymbol(Display, PntDr_V(0, 1), 90 + angle, PicScaleFac * 0.5 * height_hDr, -1)

        ' The second section mark is at the band's right end (1,3); the first, at the strip's top
        ' end (0,1), is turned 90 + angle to lie across the strip.
        Draw_SchnittSymbol(Display, PntDr_V(1, 3), 0 - 90, PicScaleFac * 0.5 * height_hDr, 1)

    End Sub

End Class
