' Draws a composite section of layered parts joined by inclined connectors. On the left is an
' elevation of two beam segments separated by a small gap; on the right is the cross-section,
' along with supports, optional distributed loads and dimension chains. The firm string comes from
' the calculation object through the StatikM_BerechnungObj setter. PaintGraphikM13 reads layer
' sizes, connector spacings and input flags from the passed M13 structure, either as entered or,
' when GeoFromInput is False, replaced by plausible defaults, and derives one uniform scale that
' fits the page. Shapes are painted directly on Display while the BemKetten array is sized and
' filled entry by entry; draw_Bemassung runs last.
Imports System.Math
Imports System.Drawing
Imports GrafikGrundeinstellungen
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil1
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil4
Imports MyColorEinstellungen.ColorEinstellungen
Imports StatikM13.StatikM13_Berechnung
Imports StatikSchrauben
Imports VMTreeVerwalten
Imports Ausgabe
Imports StatikElemente.StatikBasis
Imports StatikVerbindungsmittelAllgemein
Imports GrafikGrundeinstellungen.GrafikGrundeinstellungenClass
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil2
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil3

''' <summary>
''' Assign StatikM_BerechnungObj before calling PaintGraphikM13, because the painting branches on
''' FIRM and FIRM is only set by that assignment.
''' </summary>
Public Class StatikM13_Grafik
#Region "Eigenschaften"
    Private _StatikM_BerechnungObj As StatikM13_Berechnung
    ''' <summary>
    ''' Changes only in the StatikM_BerechnungObj setter, so it stays Nothing until a calculation
    ''' object is assigned; Nothing compares unequal to every firm string tested below, so no
    ''' firm-specific branch runs then.
    ''' </summary>
    Private _FIRM As String

    Public Property StatikM_BerechnungObj() As StatikM13_Berechnung
        Get
            Return _StatikM_BerechnungObj
        End Get
        Set(ByVal value As StatikM13_Berechnung)
            _StatikM_BerechnungObj = value
            ' Copies the firm string at assignment time, so value must not be Nothing; a later
            ' change of FIRM inside the object is not seen here.
            _FIRM = _StatikM_BerechnungObj.FIRM
        End Set
    End Property

    Public ReadOnly Property FIRM() As String
        Get
            Return _FIRM
        End Get
    End Property
#End Region


#Region "Methoden"
    ''' <summary>
    ''' Uses PicScale and the page size for layout, and only Display's drawing calls for output;
    ''' SrIndex is read only when SelSr is True or FIRM is TORDETRO.
    ''' </summary>
    Public Sub PaintGraphikM13(ByVal Display As System.Drawing.Graphics,
                               ByVal M13 As StatikM13_Berechnung.StatikM13,
                               ByVal NameOfCurTBox As String,
                               ByVal SelSr As Boolean,
                               ByVal PrintSrBem As Boolean,
                               ByVal SrIndex As Integer,
                               ByVal GeoFromInput As Boolean,
                               ByVal CurCalModul_Key As String,
                               Optional ByVal HBV As Boolean = False)
        Dim e1, e2, e1_t, e2_c, Alfa, wVM As Single
        Dim wArray(2) As Single
        Dim twmax As Single
        Dim PcVM As PointF
        Dim j As Integer
        ' Ax Anzahl der Schrauben in Faser- bzw. Querrichtung
        Dim Ax As Integer
        Dim Ax_Min As Single
        Dim vmDistance As Single
        Dim TypeIndex As Integer
        Dim TypeII As Integer
        Dim hArray(2) As Single

        Dim hges_max As Single
        Dim hSparren As Single
        Dim hBalken_Min As Single
        Dim tBalken As Single
        Dim breite1 As Single
        Dim hoehe1 As Single
        Dim b_max As Single
        Dim h_Min As Single
        Dim BasePt As PointF
        Dim NumVernageln As Integer

        Dim ScaleAgens As Single
        Dim hStuetze As Single
        Dim t_Schalung As Single
        Dim strTeilSchalung As String
        Dim PointCenterX As Single
        Dim XReference As Single
        Dim SchraubenlaengeAchsabstand As Single
        Dim HoehePosUnten As Single
        Dim HoehePosOU As Single
        Dim ScaleX, ScaleY As Single
        Dim anzhoriz As Integer
        Dim pt As PointF
        Dim PcDraw() As PointF
        Dim PcHelpMinW() As PointF
        Dim PcHelp(1) As PointF
        Dim Ystart_so As Single
        Dim IndexInMassketten As Integer

        Ax_Min = 0
        TypeIndex = 0
        ' TypeII -1 is the default screw type passed to draw_SchraubenAnsicht; only TORDETRO with
        ' a selected screw keeps SrIndex, since the no-selection branch resets it to -1.
        TypeII = -1
        If FIRM = "TORDETRO" Then
            TypeII = SrIndex
        End If

        ' Usable drawing width and height: gross page size minus fixed margins scaled by PicScale;
        ' both feed the scale factors.
        breite1 = AusgabeTabulator.PageProperties.BruttoWidth - GrafikGrundeinstellungenClass.PicScale * 124
        hoehe1 = AusgabeTabulator.PageProperties.BruttoHeight - GrafikGrundeinstellungenClass.PicScale * 152.0

        ' Index des letzten Teilquerschnitts
        Dim SpaltenCount As Integer = UBound(M13.QuerschnittsWerte_t0.TQS)

        ' TypeIndex 0 (top to bottom) or 1 flips the connector angles by 180 degrees and moves the
        ' connector start from the top to the bottom of the section.
        If M13.Eingabe.TopToBottom = True Then
            TypeIndex = 0
        Else
            TypeIndex = 1
        End If

        Alfa = M13.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.Alfa_VM_Grad

        ' An angle of 0 is drawn as 90 degrees, which also keeps the later divisions by Sin(wVM)
        ' finite; e.g. 45 degrees gives wVM of about 0.785 rad.
        If Alfa = 0 Then
            Alfa = 90
        End If

        wVM = Alfa / 180 * PI

        ' The arrays hold three entries, so at most three layers are drawn. b_max and h_Min end up
        ' as the last positive width and height, twmax as the largest width and hges_max as the
        ' summed height.
        For j = 0 To SpaltenCount
            wArray(j) = M13.QuerschnittsWerte_t0.TQS(j).QGeo.b
            If wArray(j) > 0 Then b_max = wArray(j)
            If wArray(j) > twmax Then twmax = wArray(j)
            hArray(j) = M13.QuerschnittsWerte_t0.TQS(j).QGeo.h
            If hArray(j) > 0 Then h_Min = hArray(j)
            hges_max += hArray(j)
        Next

        t_Schalung = M13.Eingabe.T_Schalung

        ' A zero thickness is still drawn as 2 while its own text box is being edited, so the user
        ' sees where the value goes; And binds tighter than Or in the condition.
        If t_Schalung = 0 Then
            strTeilSchalung = ""
            If CurCalModul_Key = "Modul13" And NameOfCurTBox = "txt_tS" Or CurCalModul_Key = "Modul15" And NameOfCurTBox = "txt_hT2" Then
                t_Schalung = 2
            End If
        Else
            strTeilSchalung = t_Schalung.ToString("0.0")
        End If


        ' Replaces unusable geometry for drawing only: a missing reference size becomes 12, and
        ' any width or height not between 0 and five times the reference is set to the reference.
        ' E.g. heights 0 and 8 give h_Min 8, both layers drawn 8 high, hges_max 16.
        If GeoFromInput = False Then
            If Not (h_Min > 0) Then
                h_Min = 12
            End If

            If Not (b_max > 0) Then
                b_max = 12
            End If


            hges_max = 0
            twmax = 0

            For j = 0 To SpaltenCount
                If Not (wArray(j) > 0 And wArray(j) < 5 * b_max) Then wArray(j) = b_max
                If wArray(j) > twmax Then twmax = wArray(j)
                If Not (hArray(j) > 0 And hArray(j) < 5 * h_Min) Then hArray(j) = h_Min
                hges_max += hArray(j)
            Next j
        End If

        ' The total drawn height includes the formwork thickness, so the vertical scale and all Y
        ' positions below leave room for it.
        hges_max = hges_max + t_Schalung


        For j = 0 To SpaltenCount
            ' hBalken_Min becomes the smallest layer height (0 counts as unset); it sizes the
            ' fibre-direction symbols and the SOLLAVO shank length.
            If hArray(j) < hBalken_Min Or hBalken_Min = 0 Then
                hBalken_Min = hArray(j)
            End If
            If hArray(j) > hSparren Then
                hSparren = hArray(j)
            End If
            If wArray(0) - wArray(j) > Ax_Min Then
                Ax_Min = wArray(0) - wArray(j)
            End If
        Next j
        ' With a selected screw, diameter and length come from the screw list, and spacings and
        ' row count come from the calculation results.
        If SelSr = True Then
            ' Verbindungsmitteldurchmesser und -laenge
            vmDistance = VM_TreeVerwaltenClass.SrListe(SrIndex).d_1
            tBalken = VM_TreeVerwaltenClass.SrListe(SrIndex).l_s

            ' vertikaler Randabstand
            If M13.Eingabe.Var_sVM = 0 Then
                ' When no distance is entered, the offset puts the screw midpoint at the lower
                ' edge of layer 0 along the screw axis; e.g. h 10, 45 degrees, length 20 gives
                ' 14.14 - 10 = 4.14.
                hStuetze = CSng(hArray(0) / Sin(wVM) - tBalken / 2)
            Else
                hStuetze = M13.Eingabe.sVM
            End If
            ' Anzahl Reihen vertikal
            NumVernageln = M13.n90
            e1 = M13.aVM.a1
            ' horizontaler Achsabstand
            e2 = M13.aVM.a2
            ' Faserrichtung vor der Vernagelung um a1t, vorher um a1c
            If M13.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.Alfa_VM_Grad = 90 Then
                e1_t = M13.aVM.a1t
            Else
                e1_t = M13.aVM.a1c
            End If

            ' Querrichtung
            e2_c = M13.aVM.a2c
            ' UBound is 2*(SpaltenCount+1)+NumVernageln+6: the layer heights and widths, the
            ' cross-section edge and row chain, four elevation spacings, the middle chain, and the
            ' formwork entry at the top index.
            ReDim BemKetten(2 * (SpaltenCount + 1) - 1 + 5 + NumVernageln + 2)
        Else
            ' Verbindungsmitteldurchmesser
            vmDistance = 0.6
            TypeII = -1
            ' Without a selected screw, nominal connector geometry is derived from the section so
            ' something representative can be drawn.
            If FIRM = "SOLLAVO" Then
                ' Schaftlänge
                tBalken = CSng(1.8 * hBalken_Min / Sin(wVM))
                ' vertikaler Randabstand
                hStuetze = CSng(hArray(0) / Sin(wVM) - tBalken / 2)
            Else
                ' vertikaler Randabstand
                If HBV = True Then
                    ' For HBV the start lies 5 units before the layer-0 joint along the axis,
                    ' clamped at 0.
                    hStuetze = CSng(Math.Max(0, hArray(0) / Sin(wVM) - 5))
                Else
                    If M13.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.SetzTiefe > 0 Then
                        hStuetze = 0.05 * hges_max  ' 5% der Gesamthoehe 
                    Else
                        hStuetze = 0
                    End If
                End If
                ' The length reaches 90 percent of the total height along the axis, minus the
                ' start offset.
                tBalken = CSng(0.9 * hges_max / Sin(wVM) - hStuetze)
            End If
            NumVernageln = 1
            ' Spacing along the beam is the larger of 1.2 times the height and five diameters
            ' across the inclined axis; e.g. hges_max 20, 90 degrees, d 0.6 gives max(24, 3) = 24.
            e1 = CSng(Math.Max(1.2 * hges_max, 5 * vmDistance / Sin(wVM)))
            ' horizontaler Achsabstand
            e2 = 2.5 * vmDistance
            ' Faserrichtung horizontale Randabstand
            e1_t = 5 * vmDistance
            ' Querrichtung 
            e2_c = wArray(0) / 2
            ' Only the layer entries and one formwork entry at index 2*(SpaltenCount+1) exist
            ' here, which is also UBound, as the final formwork entry expects.
            ReDim BemKetten(2 * (SpaltenCount + 1))
        End If
        If NumVernageln = 1 Then
            e2_c = wArray(0) / 2
        End If

        ' Horizontal projection of the connector length; it is 0 for 90 degrees and widens each
        ' elevation segment.
        SchraubenlaengeAchsabstand = tBalken * Cos(wVM)

        ' The width must fit 2.1 segment lengths (two segments plus gap and margin) plus the
        ' cross-section; the height must fit 1.15 times the total height, leaving room for
        ' supports. E.g. width 500, segment 30, twmax 12 gives 500/75 = 6.67.
        ScaleX = breite1 / (2.1 * (2 * e1_t + e1 + SchraubenlaengeAchsabstand) + twmax)
        ScaleY = hoehe1 / (1.15 * hges_max)
        ' The smaller factor is used for both axes, so the drawing is not distorted.
        ScaleAgens = Math.Min(ScaleX, ScaleY)
        ScaleX = ScaleAgens
        ScaleY = ScaleAgens
        pt.X = 0
        pt.Y = 0
        ' Right end of the elevation area: left margin plus 2.05 scaled segment lengths; the
        ' cross-section starts 48 PicScale further right.
        PointCenterX = CSng(GrafikGrundeinstellungenClass.PicScale * 54 + 2.05 * (2 * e1_t + e1 + SchraubenlaengeAchsabstand) * ScaleX)
        Ystart_so = 0
        ReDim PcDraw(3)
        ReDim PcHelpMinW(3)

        For j = 0 To SpaltenCount
            ' Corners run top-right, bottom-right, bottom-left, top-left; this right segment ends
            ' 16 PicScale left of PointCenterX.
            PcDraw(0).X = PointCenterX - GrafikGrundeinstellungenClass.PicScale * 16
            ' Layers stack downward from the top of the drawing; the bottom 0.15 of the height
            ' scale stays free for the support triangles.
            PcDraw(0).Y = CSng(AusgabeTabulator.PageProperties.BruttoHeight - GrafikGrundeinstellungenClass.PicScale * 48 - ScaleY * 1.15 * hges_max + Ystart_so)
            PcDraw(1).X = PcDraw(0).X
            PcDraw(1).Y = PcDraw(0).Y + ScaleY * hArray(j)
            PcDraw(2).X = PcDraw(1).X - (2 * e1_t + e1 + SchraubenlaengeAchsabstand) * ScaleX
            PcDraw(2).Y = PcDraw(1).Y
            PcDraw(3).X = PcDraw(2).X
            PcDraw(3).Y = PcDraw(0).Y
            ' Right end of the right segment, used later as the right support and the span end.
            HoehePosOU = PcDraw(0).X

            ' Accumulates the scaled heights of the layers drawn so far, plus the formwork after
            ' layer 0, so the next layer starts below them.
            Ystart_so += PcDraw(1).Y - PcDraw(0).Y

            ' A formwork strip is drawn only for exactly two layers, between layer 0 and layer 1;
            ' with three layers its thickness only enlarges the total height.
            If SpaltenCount = 1 And j = 0 Then
                Ystart_so += ScaleY * t_Schalung

                If t_Schalung > 0 Then
                    PcHelpMinW(0) = PcDraw(1)
                    PcHelpMinW(3) = PcDraw(2)
                    PcHelpMinW(1).X = PcHelpMinW(0).X
                    PcHelpMinW(1).Y = PcHelpMinW(0).Y + ScaleY * t_Schalung
                    PcHelpMinW(2).X = PcHelpMinW(3).X
                    PcHelpMinW(2).Y = PcHelpMinW(1).Y
                    draw_Balkenabschnitt(Display, pt, 0.0#, PcHelpMinW, "22S2", MyColorTimberHH, MyColorBlack, False, CSng(0))
                End If

            End If

            ' Layer 0 is drawn as concrete unless the module is Modul13; every other layer is
            ' timber.
            If CurCalModul_Key = "Modul13" Or j > 0 Then
                draw_Balkenabschnitt(Display, pt, 0.0#, PcDraw, "22S2", MyColorTimberSH, MyColorBlack, False, CSng(0))
                If FIRM = "TORDETRO" Then draw_FibreDirection(Display, PcDraw(1), 33, CSng(ScaleX * 0.65 * hBalken_Min), 0.0, Color.Black)
            Else
                draw_Balkenabschnitt(Display, pt, 0.0#, PcDraw, "22S2", MyColorConcrete, MyColorBlack, False, CSng(0))
            End If

            ' Bemassung Teilquerschnitt
            BemKetten(j).NameOfTextBox = ""
            ' Vertical height dimension on the right end of each layer; text and text box are
            ' filled after the loop for the known layers.
            BemKetten(j).BasePnt1 = PcDraw(1)
            BemKetten(j).BasePnt2 = PcDraw(0)
            BemKetten(j).BemText = ""
            BemKetten(j).Angle = 90
            BemKetten(j).Distance = GrafikGrundeinstellungenClass.PicScale * 24
            BemKetten(j).AltPos = "C"c

            ' Left segment ends 5 percent of a segment length left of the right one; this gap
            ' stands for the omitted middle of the span.
            PcDraw(0).X = CSng(PcDraw(3).X - ScaleX * 0.05 * (2 * e1_t + e1 + SchraubenlaengeAchsabstand))
            PcDraw(1).X = PcDraw(0).X
            PcDraw(2).X = PcDraw(1).X - (2 * e1_t + e1 + SchraubenlaengeAchsabstand) * ScaleX
            PcDraw(3).X = PcDraw(2).X

            If SpaltenCount = 1 And j = 0 AndAlso t_Schalung > 0 Then
                ' Only X changes; the strip keeps the Y values set for the right segment because
                ' both segments have the same layer heights.
                PcHelpMinW(0) = PcDraw(1)
                PcHelpMinW(3) = PcDraw(2)
                PcHelpMinW(1).X = PcHelpMinW(0).X
                PcHelpMinW(2).X = PcHelpMinW(3).X

                draw_Balkenabschnitt(Display, pt, 0.0#, PcHelpMinW, "S222", MyColorTimberHH, MyColorBlack, False, CSng(0))
            End If


            If CurCalModul_Key = "Modul13" Or j > 0 Then
                draw_Balkenabschnitt(Display, pt, 0.0#, PcDraw, "S222", MyColorTimberSH, MyColorBlack, False, CSng(0))
                If FIRM = "TORDETRO" Then draw_FibreDirection(Display, PcDraw(2), 13, CSng(ScaleX * 0.65 * hBalken_Min), 0.0, Color.Black)
            Else
                draw_Balkenabschnitt(Display, pt, 0.0#, PcDraw, "S222", MyColorConcrete, MyColorBlack, False, CSng(0))
            End If

            ' Left end of the left segment: the left support and the start of the span dimension.
            XReference = PcDraw(3).X

            ' Each layer is centred within the widest layer; e.g. twmax 12 and width 8 shift it by
            ' 2 scaled units.
            PcDraw(0).X = PointCenterX + GrafikGrundeinstellungenClass.PicScale * 32 + ScaleX * (twmax - wArray(j)) / 2
            PcDraw(1).X = PcDraw(0).X
            PcDraw(2).X = PcDraw(1).X + wArray(j) * ScaleX
            PcDraw(3).X = PcDraw(2).X

            ' The formwork strip in the cross-section spans the full largest width, starting at
            ' the cross-section's left edge.
            If SpaltenCount = 1 And j = 0 AndAlso t_Schalung > 0 Then
                PcHelpMinW(0) = PcDraw(1)
                PcHelpMinW(3) = PcDraw(2)
                PcHelpMinW(1).X = PcHelpMinW(0).X
                PcHelpMinW(2).X = PcHelpMinW(3).X

                ' Bemassung Teilquerschnitt Hauptquerschnitt
                PcHelpMinW(0).X = PointCenterX + GrafikGrundeinstellungenClass.PicScale * 32
                PcHelpMinW(1).X = PcHelpMinW(0).X
                PcHelpMinW(2).X = PcHelpMinW(1).X + twmax * ScaleX
                PcHelpMinW(3).X = PcHelpMinW(2).X
                draw_Balkenabschnitt(Display, pt, 0.0#, PcHelpMinW, "2222", MyColorTimberHH, MyColorBlack, False, CSng(0))
            End If

            If CurCalModul_Key = "Modul13" Or j > 0 Then
                draw_Balkenabschnitt(Display, pt, 0.0#, PcDraw, "2222", MyColorTimberHH, MyColorBlack, False, CSng(0))
            Else
                draw_Balkenabschnitt(Display, pt, 0.0#, PcDraw, "2222", MyColorConcrete, MyColorBlack, False, CSng(0))
            End If

            ' Bemassung Teilquerschnitt
            IndexInMassketten = SpaltenCount + 1 + j
            BemKetten(IndexInMassketten).NameOfTextBox = ""
            ' Every layer but the last is dimensioned above its top edge, each further out, e.g.
            ' -36 and -54 PicScale for layers 0 and 1; the last layer is dimensioned below its
            ' bottom edge.
            If j / 2 < SpaltenCount / 2 Then
                BemKetten(IndexInMassketten).BasePnt1 = PcDraw(0)
                BemKetten(IndexInMassketten).BasePnt2 = PcDraw(3)
                BemKetten(IndexInMassketten).Distance = -(j + 2) * 0.75 * GrafikGrundeinstellungenClass.PicScale * 24
            Else
                BemKetten(IndexInMassketten).BasePnt1 = PcDraw(1)
                BemKetten(IndexInMassketten).BasePnt2 = PcDraw(2)
                BemKetten(IndexInMassketten).Distance = (j - Math.Floor(SpaltenCount / 2)) * 0.75 * GrafikGrundeinstellungenClass.PicScale * 24
            End If


            BemKetten(IndexInMassketten).BemText = ""
            BemKetten(IndexInMassketten).Angle = 0
            BemKetten(IndexInMassketten).AltPos = "R"c

            ' Left edge of layer 0 in the cross-section, the start of the connector edge-distance
            ' chain.
            If j = 0 Then
                BasePt.X = PcDraw(0).X
            End If

        Next

        ' Labels show the TQS values, not the substituted drawing sizes, so with default geometry
        ' the text can differ from the drawn proportions.
        IndexInMassketten = 0
        If CurCalModul_Key = "Modul13" Then
            BemKetten(IndexInMassketten).NameOfTextBox = "txt_hT2"
        Else
            BemKetten(IndexInMassketten).NameOfTextBox = "txt_hBeton"
        End If
        BemKetten(IndexInMassketten).BemText = M13.QuerschnittsWerte_t0.TQS(0).QGeo.h.ToString("0.0")

        IndexInMassketten = SpaltenCount + 1
        BemKetten(IndexInMassketten).NameOfTextBox = "txt_bT2"
        BemKetten(IndexInMassketten).BemText = M13.QuerschnittsWerte_t0.TQS(0).QGeo.b.ToString("0.0")

        IndexInMassketten = 1
        BemKetten(IndexInMassketten).NameOfTextBox = "txt_hT1"
        ' Layer 1 is read unconditionally, so at least two layers are expected.
        BemKetten(IndexInMassketten).BemText = M13.QuerschnittsWerte_t0.TQS(1).QGeo.h.ToString("0.0")

        IndexInMassketten = SpaltenCount + 2
        BemKetten(IndexInMassketten).NameOfTextBox = "txt_bT1"
        BemKetten(IndexInMassketten).BemText = M13.QuerschnittsWerte_t0.TQS(1).QGeo.b.ToString("0.0")

        If SpaltenCount = 2 Then
            IndexInMassketten = 2
            BemKetten(IndexInMassketten).NameOfTextBox = "txt_hT3"
            BemKetten(IndexInMassketten).BemText = M13.QuerschnittsWerte_t0.TQS(2).QGeo.h.ToString("0.0")

            IndexInMassketten = SpaltenCount + 3
            BemKetten(IndexInMassketten).NameOfTextBox = "txt_bT3"
            BemKetten(IndexInMassketten).BemText = M13.QuerschnittsWerte_t0.TQS(2).QGeo.b.ToString("0.0")
        End If

        ' Top edge of the drawing; all horizontal chains hang from this Y.
        BasePt.Y = CSng(AusgabeTabulator.PageProperties.BruttoHeight - GrafikGrundeinstellungenClass.PicScale * 48 - ScaleY * (1.15 * hges_max))
        ' Top to bottom: the start lies the vertical part of hStuetze below the top. Otherwise it
        ' lies that far above the bottom of the layers, which is 0.15 of the height scale above
        ' the baseline.
        PcVM.Y = CSng(AusgabeTabulator.PageProperties.BruttoHeight - GrafikGrundeinstellungenClass.PicScale * 48 - ScaleY * ((1.15 - TypeIndex) * hges_max - (-1) ^ TypeIndex * hStuetze * Sin(wVM)))

        ' X of the first row so that all rows, spaced e2, are centred on the widest layer; e.g.
        ' twmax 12, two rows, e2 4 gives offset 4.
        HoehePosUnten = PointCenterX + GrafikGrundeinstellungenClass.PicScale * 32 + ScaleX * (twmax - (NumVernageln - 1) * e2) / 2

        If SelSr = True Then
            ' Edge distance from the left of layer 0 to the first row: half of the width left
            ' after the row spacings.
            IndexInMassketten = 2 * (SpaltenCount + 1) - 1 + 1
            BemKetten(IndexInMassketten).NameOfTextBox = ""
            BemKetten(IndexInMassketten).BasePnt1 = BasePt
            BemKetten(IndexInMassketten).BasePnt2.X = HoehePosUnten
            BemKetten(IndexInMassketten).BasePnt2.Y = BasePt.Y
            BemKetten(IndexInMassketten).BemText = (0.5 * (wArray(0) - (NumVernageln - 1) * e2)).ToString("0.0")
            BemKetten(IndexInMassketten).Angle = 0
            BemKetten(IndexInMassketten).Distance = -0.75 * GrafikGrundeinstellungenClass.PicScale * 24
            BemKetten(IndexInMassketten).AltPos = "L"c
        End If

        ' Cross-section view of each row, pointing down or up by TypeIndex and drawn with the
        ' vertical projection of its length.
        For Ax = 1 To NumVernageln
            PcVM.X = HoehePosUnten + (Ax - 1) * ScaleX * e2
            draw_SchraubenAnsicht(Display, PcVM, (-1) ^ TypeIndex * 90, tBalken * Sin(wVM) * ScaleAgens, vmDistance * ScaleAgens, FIRM, 1, TypeII, ScaleAgens)
            If Ax > 1 And SelSr = True Then
                IndexInMassketten = 2 * (SpaltenCount + 1) - 1 + Ax
                BemKetten(IndexInMassketten).NameOfTextBox = ""
                ' Each spacing entry starts where the previous one ended; for Ax 2 that is the
                ' edge-distance entry, so the chain is continuous.
                BemKetten(IndexInMassketten).BasePnt1 = BemKetten(2 * (SpaltenCount + 1) - 2 + Ax).BasePnt2
                BemKetten(IndexInMassketten).BasePnt2.X = PcVM.X
                BemKetten(IndexInMassketten).BasePnt2.Y = BemKetten(IndexInMassketten).BasePnt1.Y
                BemKetten(IndexInMassketten).BemText = e2.ToString("0.0")
                BemKetten(IndexInMassketten).Angle = 0
                BemKetten(IndexInMassketten).Distance = -0.75 * GrafikGrundeinstellungenClass.PicScale * 24
                BemKetten(IndexInMassketten).AltPos = "C"c
            End If
        Next Ax
        If SelSr Then
            IndexInMassketten = 2 * (SpaltenCount + 1) + NumVernageln
            BemKetten(IndexInMassketten).NameOfTextBox = ""
            ' Closing edge distance from the last row to the right edge of layer 0.
            BemKetten(IndexInMassketten).BasePnt1 = BemKetten(2 * (SpaltenCount + 1) + NumVernageln - 1).BasePnt2
            BemKetten(IndexInMassketten).BasePnt2.X = BasePt.X + wArray(0) * ScaleX
            BemKetten(IndexInMassketten).BasePnt2.Y = BemKetten(IndexInMassketten).BasePnt1.Y
            BemKetten(IndexInMassketten).BemText = (0.5 * (wArray(0) - (NumVernageln - 1) * e2)).ToString("0.0")
            BemKetten(IndexInMassketten).Angle = 0
            BemKetten(IndexInMassketten).Distance = -0.75 * GrafikGrundeinstellungenClass.PicScale * 24
            BemKetten(IndexInMassketten).AltPos = "R"c
        End If

        ' First connector of the right segment, e1_t in from the right end plus the projection
        ' when drawn bottom-up, so the inclined connector stays inside the segment.
        PcVM.X = PointCenterX - GrafikGrundeinstellungenClass.PicScale * 16 - ScaleX * (e1_t + TypeIndex * SchraubenlaengeAchsabstand)
        draw_SchraubenAnsicht(Display, PcVM, 180 - Alfa + TypeIndex * 180, tBalken * ScaleAgens, vmDistance * ScaleAgens, FIRM, 1, TypeII, ScaleAgens)

        If SelSr Then
            IndexInMassketten = 2 * (SpaltenCount + 1) + NumVernageln + 1
            BemKetten(IndexInMassketten).NameOfTextBox = ""
            BemKetten(IndexInMassketten).BasePnt1.X = PcVM.X
            BemKetten(IndexInMassketten).BasePnt1.Y = BasePt.Y
            BemKetten(IndexInMassketten).BasePnt2.X = HoehePosOU
            BemKetten(IndexInMassketten).BasePnt2.Y = BemKetten(IndexInMassketten).BasePnt1.Y
            BemKetten(IndexInMassketten).BemText = (e1_t + SchraubenlaengeAchsabstand).ToString("0.0")
            BemKetten(IndexInMassketten).Angle = 0
            BemKetten(IndexInMassketten).Distance = -0.75 * GrafikGrundeinstellungenClass.PicScale * 24
            BemKetten(IndexInMassketten).AltPos = "R"c
        End If

        ' Second connector one spacing e1 further left; its chain entry spans exactly e1.
        PcVM.X = PcVM.X - ScaleX * e1

        draw_SchraubenAnsicht(Display, PcVM, 180 - Alfa + TypeIndex * 180, tBalken * ScaleAgens, vmDistance * ScaleAgens, FIRM, 1, TypeII, ScaleAgens)


        If SelSr Then
            IndexInMassketten = 2 * (SpaltenCount + 1) + NumVernageln + 2
            BemKetten(IndexInMassketten).NameOfTextBox = ""
            BemKetten(IndexInMassketten).BasePnt1.X = PcVM.X
            BemKetten(IndexInMassketten).BasePnt1.Y = BasePt.Y
            BemKetten(IndexInMassketten).BasePnt2 = BemKetten(2 * (SpaltenCount + 1) + NumVernageln + 1).BasePnt1
            BemKetten(IndexInMassketten).BemText = e1.ToString("0.0")
            BemKetten(IndexInMassketten).Angle = 0
            BemKetten(IndexInMassketten).Distance = -0.75 * GrafikGrundeinstellungenClass.PicScale * 24
            BemKetten(IndexInMassketten).AltPos = "L"c
        End If

        ' Mirror of the right segment: left segment left end plus e1_t, plus the projection when
        ' bottom-up, with the mirrored angle Alfa.
        PcVM.X = CSng(PointCenterX - GrafikGrundeinstellungenClass.PicScale * 16 - ScaleX * (2.05 * (2 * e1_t + e1 + SchraubenlaengeAchsabstand) - e1_t - TypeIndex * SchraubenlaengeAchsabstand))
        draw_SchraubenAnsicht(Display, PcVM, Alfa + TypeIndex * 180, tBalken * ScaleAgens, vmDistance * ScaleAgens, FIRM, 1, TypeII, ScaleAgens)

        If SelSr Then
            IndexInMassketten = 2 * (SpaltenCount + 1) + NumVernageln + 3
            BemKetten(IndexInMassketten).NameOfTextBox = ""
            BemKetten(IndexInMassketten).BasePnt1.X = XReference
            BemKetten(IndexInMassketten).BasePnt1.Y = BasePt.Y
            BemKetten(IndexInMassketten).BasePnt2.X = PcVM.X
            BemKetten(IndexInMassketten).BasePnt2.Y = BasePt.Y
            BemKetten(IndexInMassketten).BemText = (e1_t + SchraubenlaengeAchsabstand).ToString("0.0")
            BemKetten(IndexInMassketten).Angle = 0
            BemKetten(IndexInMassketten).Distance = -0.75 * GrafikGrundeinstellungenClass.PicScale * 24
            BemKetten(IndexInMassketten).AltPos = "L"c
        End If

        ' Second connector of the left segment, e1 further right.
        PcVM.X = PcVM.X + ScaleX * e1

        draw_SchraubenAnsicht(Display, PcVM, Alfa + TypeIndex * 180, tBalken * ScaleAgens, vmDistance * ScaleAgens, FIRM, 1, TypeII, ScaleAgens)

        If SelSr Then
            IndexInMassketten = 2 * (SpaltenCount + 1) + NumVernageln + 4
            BemKetten(IndexInMassketten).NameOfTextBox = ""
            BemKetten(IndexInMassketten).BasePnt1 = BemKetten(2 * (SpaltenCount + 1) + NumVernageln + 3).BasePnt2
            BemKetten(IndexInMassketten).BasePnt2.X = PcVM.X
            BemKetten(IndexInMassketten).BasePnt2.Y = BasePt.Y
            BemKetten(IndexInMassketten).BemText = e1.ToString("0.0")
            BemKetten(IndexInMassketten).Angle = 0
            BemKetten(IndexInMassketten).Distance = -0.75 * GrafikGrundeinstellungenClass.PicScale * 24
            BemKetten(IndexInMassketten).AltPos = "R"c
        End If


        If SelSr Then
            ' Connectors per half span, e.g. L 400, e1_t 10, projection 0, e1 50 gives 1 +
            ' floor(190/50) = 4. The middle chain, between the two inner drawn connectors, then
            ' reads 2x50.0-80.0-2x50.0, since the remaining gap is 400 - 2*(10+150).
            anzhoriz = CInt(1 + Floor((M13.Eingabe.L_Sys / 2 - (e1_t + SchraubenlaengeAchsabstand)) / e1))
            IndexInMassketten = UBound(BemKetten) - 1
            BemKetten(IndexInMassketten).NameOfTextBox = ""
            BemKetten(IndexInMassketten).BasePnt1 = BemKetten(2 * (SpaltenCount + 1) + NumVernageln + 4).BasePnt2
            BemKetten(IndexInMassketten).BasePnt2 = BemKetten(2 * (SpaltenCount + 1) + NumVernageln + 2).BasePnt1
            BemKetten(IndexInMassketten).BemText =
                (anzhoriz - 2).ToString("0") & "x" & e1.ToString("0.0") & "-" &
                (M13.Eingabe.L_Sys - 2 * (e1_t + SchraubenlaengeAchsabstand + (anzhoriz - 1) * e1)).ToString("0.0") & "-" &
                (anzhoriz - 2).ToString("0") & "x" & e1.ToString("0.0")
            BemKetten(IndexInMassketten).Angle = 0
            BemKetten(IndexInMassketten).Distance = -0.75 * GrafikGrundeinstellungenClass.PicScale * 24
            BemKetten(IndexInMassketten).AltPos = "C"c

        End If


        ' The formwork thickness spans from the bottom of layer 0 to the top of layer 1; Modul15
        ' links it to txt_hT2, matching the earlier check.
        IndexInMassketten = UBound(BemKetten)
        If CurCalModul_Key = "Modul15" Then
            BemKetten(IndexInMassketten).NameOfTextBox = "txt_hT2"
        Else
            BemKetten(IndexInMassketten).NameOfTextBox = "txt_tS"
        End If

        BemKetten(IndexInMassketten).BasePnt1 = BemKetten(1).BasePnt2
        BemKetten(IndexInMassketten).BasePnt2 = BemKetten(0).BasePnt1
        BemKetten(IndexInMassketten).BemText = t_Schalung.ToString("0.0")
        BemKetten(IndexInMassketten).Angle = 90
        BemKetten(IndexInMassketten).Distance = GrafikGrundeinstellungenClass.PicScale * 24
        BemKetten(IndexInMassketten).AltPos = "T"c


        ReDim PcDraw(2)
        PcDraw(0).X = XReference
        ' Support triangle with its apex at the left span end, 0.15 of the total height tall;
        ' ScaleX is used for Y because both scales are equal.
        PcDraw(0).Y = CSng(AusgabeTabulator.PageProperties.BruttoHeight - GrafikGrundeinstellungenClass.PicScale * 48 - ScaleY * 0.15 * hges_max)
        PcDraw(1).X = CSng(PcDraw(0).X + ScaleX * 0.15 * 0.6 * hges_max)
        PcDraw(1).Y = CSng(PcDraw(0).Y + ScaleX * 0.15 * hges_max)
        PcDraw(2).X = CSng(PcDraw(0).X - ScaleX * 0.15 * 0.6 * hges_max)
        PcDraw(2).Y = CSng(PcDraw(0).Y + ScaleX * 0.15 * hges_max)

        draw_Balkenabschnitt(Display, pt, 0.0#, PcDraw, "222", MyColorBlack, MyColorBlack, False, CSng(0))

        ' The same triangle moved to the right span end; only X changes.
        PcDraw(0).X = HoehePosOU
        PcDraw(1).X = CSng(PcDraw(0).X + ScaleX * 0.15 * 0.6 * hges_max)
        PcDraw(2).X = CSng(PcDraw(0).X - ScaleX * 0.15 * 0.6 * hges_max)

        draw_Balkenabschnitt(Display, pt, 0.0#, PcDraw, "222", MyColorBlack, MyColorBlack, False, CSng(0))

        If M13.Eingabe.Var_Bem = 0 Then
            ' ReDim Preserve keeps all filled entries and appends the span length as one more
            ' chain above the others.
            ReDim Preserve BemKetten(UBound(BemKetten) + 1)
            IndexInMassketten = UBound(BemKetten)
            BemKetten(IndexInMassketten).NameOfTextBox = "txt_LSys"
            BemKetten(IndexInMassketten).BasePnt1.X = XReference
            BemKetten(IndexInMassketten).BasePnt1.Y = BasePt.Y
            BemKetten(IndexInMassketten).BasePnt2.X = HoehePosOU
            BemKetten(IndexInMassketten).BasePnt2.Y = BasePt.Y
            BemKetten(IndexInMassketten).BemText = M13.Eingabe.L_Sys.ToString("0")
            BemKetten(IndexInMassketten).Angle = 0
            BemKetten(IndexInMassketten).Distance = -1.5 * GrafikGrundeinstellungenClass.PicScale * 24
            BemKetten(IndexInMassketten).AltPos = "C"c
        End If

        If M13.Eingabe.Var_Bem = 0 Then
            PcHelp(0).X = XReference
            PcHelp(0).Y = CSng(AusgabeTabulator.PageProperties.BruttoHeight - GrafikGrundeinstellungenClass.PicScale * 48 - ScaleY * 1.15 * hges_max - 2.25 * GrafikGrundeinstellungenClass.PicScale * 24)
            PcHelp(1).X = XReference + ScaleX * (2 * e1_t + e1 + SchraubenlaengeAchsabstand)
            PcHelp(1).Y = PcHelp(0).Y
            ' Distributed load above each segment, highlighted while a load text box is active.
            If NameOfCurTBox = "txt_g" Or NameOfCurTBox = "txt_q" Then
                draw_Streckenlast(Display, PcHelp(0), PcHelp(1), "Q"c, CSng(0.5 * GrafikGrundeinstellungenClass.PicScale * 24), Color.Gray, MyColorHighlight)
            Else
                draw_Streckenlast(Display, PcHelp(0), PcHelp(1), "Q"c, CSng(0.5 * GrafikGrundeinstellungenClass.PicScale * 24), Color.Gray, MyColorBlack)
            End If

            ' The second load starts at the right segment, 1.05 segment lengths from the left end,
            ' which skips the gap.
            PcHelp(0).X = CSng(XReference + ScaleX * 1.05 * (2 * e1_t + e1 + SchraubenlaengeAchsabstand))
            PcHelp(1).X = HoehePosOU

            If NameOfCurTBox = "txt_g" Or NameOfCurTBox = "txt_q" Then
                draw_Streckenlast(Display, PcHelp(0), PcHelp(1), "Q"c, CSng(0.5 * GrafikGrundeinstellungenClass.PicScale * 24), Color.Gray, MyColorHighlight)
            Else
                draw_Streckenlast(Display, PcHelp(0), PcHelp(1), "Q"c, CSng(0.5 * GrafikGrundeinstellungenClass.PicScale * 24), Color.Gray, MyColorBlack)
            End If

        End If

        ' Runs after every BemKetten entry has been set, passing the active text box name.
        draw_Bemassung(Display, NameOfCurTBox)


    End Sub

#End Region

End Class
