' Draws a two-view sketch of a timber beam sitting on bearing plates with screws, scaled to fit
' the page, and records the dimension lines that will be labelled. The StatikM_BerechnungObj
' setter caches the calculation object's FIRM, which PaintGraphikM12 later reads to choose the
' screw type and whether to draw the fibre direction. PaintGraphikM12 first settles the geometry
' from the input, falling back to defaults where needed. It then picks one scale for both views
' and draws the side view to the left and the cross-section to the right. Along the way it fills
' the shared BemKetten array slot by slot, and finally passes that array to draw_Bemassung.
Imports System.Math
Imports Ausgabe.AusgabeTabulator
Imports MyColorEinstellungen.ColorEinstellungen
Imports GrafikGrundeinstellungen.GrafikGrundeinstellungenClass
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil1
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil2
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil3
Imports AllgemeineRoutinen
Imports VMTreeVerwalten.VM_TreeVerwaltenClass

Public Class StatikM12_Grafik

    Private _StatikM_BerechnungObj As StatikM12_Berechnung
    ''' <summary>
    ''' Cached copy of the calculation object's FIRM; it changes only when StatikM_BerechnungObj is
    ''' assigned.
    ''' </summary>
    Private _FIRM As String

    Public Property StatikM_BerechnungObj() As StatikM12_Berechnung
        Get
            Return Me._StatikM_BerechnungObj
        End Get
        Set(ByVal value As StatikM12_Berechnung)
            Me._StatikM_BerechnungObj = value
            ' FIRM is read from the new value at once, so the value assigned must not be Nothing.
            Me._FIRM = Me._StatikM_BerechnungObj.FIRM
        End Set
    End Property

    Public ReadOnly Property FIRM() As String
        Get
            Return _FIRM
        End Get
    End Property

    ''' <summary>
    ''' M12 supplies the input and the calculated screw layout. SelSr chooses between the calculated
    ''' screws and a single placeholder screw per view. NameOfCurTBox lets a dimension that is
    ''' currently zero but being edited still get a visible size.
    ''' </summary>
    Sub PaintGraphikM12(ByVal Display As Graphics, ByVal M12 As StatikM12_Berechnung.Statik_M12, ByVal NameOfCurTBox As String, ByVal SelSr As Boolean, ByVal PrintSrBem As Boolean, ByVal SrIndex As Integer, ByVal GeoFromInput As Boolean)

        Dim h_I, b_I, bLager, d1, lS, l1, tmp_Ueb, lHO, Bem_l1, l_Lager, hLager As Single
        Dim pt As PointF                            'Variablen zur Positionsbestimmung der Bemassungslinien
        Dim Pt2 As PointF
        Dim ptNull As PointF
        Dim Contour() As PointF
        Dim SrIntervall0, SrIntervall90 As Integer
        Dim aSr As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateVM_Abstaende

        Dim Faktor, Faktor_x, Faktor_y As Single
        Dim dx As Single
        Dim dx2, TmpZaehler As Integer
        Dim SRTyp As Integer = -1

        ' SRTyp stays -1 for draw_SchraubenAnsicht unless FIRM matches this one value, in which
        ' case the screw list index is passed through.
        If FIRM = "TORDETRO" Then
            SRTyp = SrIndex
        End If

        ' The available drawing area is the page size less a 124*PicScale margin in each
        ' direction.
        Dim BreiteVerf As Single = PageProperties.BruttoWidth - 124 * PicScale
        Dim HoeheVerf As Single = PageProperties.BruttoHeight - 124 * PicScale

        ' With GeoFromInput the input is used as it stands, even zero values. Only a zero bearing
        ' offset is replaced, and only while its text box is being edited.
        If GeoFromInput Then
            h_I = M12.Input.hT
            b_I = M12.Input.bT
            bLager = M12.Input.bLager
            l_Lager = M12.Input.lLager
            l1 = M12.Input.L1
            If M12.Input.dl_Lager = 0 And NameOfCurTBox = "txt_dl_Lager" Then
                hLager = 0.5 * Min(l_Lager, h_I)
            Else
                hLager = M12.Input.dl_Lager
            End If
        Else
            ' Without GeoFromInput a usable beam size is required. A bearing that is not fully
            ' given takes the beam width for both its width and its length.
            If M12.Input.bT > 0 And M12.Input.hT > 0 Then
                b_I = M12.Input.bT
                h_I = M12.Input.hT
                If M12.Input.bLager > 0 And M12.Input.lLager > 0 Then
                    bLager = M12.Input.bLager
                    l_Lager = M12.Input.lLager
                Else
                    bLager = b_I
                    l_Lager = bLager
                End If
                If M12.Input.dl_Lager > 0 Then
                    hLager = M12.Input.dl_Lager
                Else
                    hLager = 0
                End If
                l1 = M12.Input.L1
            Else
                ' Default geometry when the beam size is missing: h=24, b=12, bearing 12 by 12,
                ' l1=0, and hLager = 0.5*Min(12,24) = 6.
                h_I = 24 : b_I = h_I / 2 : bLager = b_I
                l_Lager = 12 : l1 = 0 : hLager = 0.5 * Min(l_Lager, h_I)
            End If


        End If
        ' While the offset or l1 is being edited, a zero value is given a visible length so its
        ' dimension line can still be placed.
        If hLager = 0 And NameOfCurTBox = "txt_dl_Lager" Then
            hLager = 0.5 * Min(l_Lager, h_I)
        End If
        If l1 <= 0 And NameOfCurTBox = "txt_l1" Then
            l1 = h_I
        End If
        ' Total overhang of the beam beyond the bearing width; half of it lies on each side of the
        ' centred plate.
        Bem_l1 = (b_I - bLager)
        If SelSr Then
            d1 = SrListe(SrIndex).d_1
            lS = SrListe(SrIndex).l_s
            SrIntervall0 = M12.Calcul.n0
            SrIntervall90 = M12.Calcul.n90
            aSr = M12.Calcul.aSr
        Else
            d1 = 0.6
            lS = AllgemeineRoutinenClass.Min({h_I / 2})
            SrIntervall0 = 1
            SrIntervall90 = 1
            aSr.a1c = l_Lager / 2
            aSr.a1t = l_Lager / 2
            aSr.a2c = bLager / 2
        End If
        ' Slots 0-5 hold the fixed dimensions: lLager, dl_Lager, bLager, hT, bT and l1. With
        ' screws, 6..5+n0 hold the side-view spacings, the next n90 hold the cross-section
        ' spacings, and the last slot holds the outer rest. For n0=3 and n90=2 the upper bound is
        ' 11. ReDim clears any earlier entries.
        If SelSr Then
            ReDim BemKetten(5 + M12.Calcul.n0 + M12.Calcul.n90 + 1)
        Else
            ReDim BemKetten(5)
        End If
        ' Drawn beam length in the side view. Example: LagerTyp=1, h=24, l_Lager=12, l1=0,
        ' hLager=6 gives Max(42, 48, 42) = 48. With LagerTyp=2 the same values give Max(66, 48,
        ' 66) = 66.
        lHO = AllgemeineRoutinenClass.Max({M12.Input.LagerTyp * (0.5 * h_I + l_Lager + l1) + l_Lager + hLager, 2 * h_I, hLager + l_Lager + M12.Input.LagerTyp * h_I})
        ' For LagerTyp 2 the bearing is centred on the drawn length. In the example above, hLager
        ' becomes (66-12)/2 = 27.
        If M12.Input.LagerTyp = 2 Then
            hLager = (lHO - l_Lager) / 2
        End If
        ' The width must hold both views side by side, lHO+b_I. The height must hold the beam plus
        ' a 0.2*h plate above and below, 1.4*h. The smaller factor is used for both axes so the
        ' drawing is not distorted.
        Faktor_x = BreiteVerf / (lHO + b_I)          'Scalierungsfaktor
        Faktor_y = HoeheVerf / (1.4 * h_I)
        Faktor = AllgemeineRoutinenClass.Min({Faktor_x, Faktor_y})
        Faktor_x = Faktor
        Faktor_y = Faktor
        ptNull.X = 0 : ptNull.Y = 0
        ' dx is just right of the side view. The side view ends at dx-16*PicScale and the
        ' cross-section starts at dx+32*PicScale.
        dx = 54 * PicScale + lHO * Faktor_x

        ReDim Contour(3)

        Contour(0).X = dx - 16 * PicScale
        ' Screen Y grows downward. The beam top is 1.2*h above the bottom margin, which leaves
        ' 0.2*h below the beam for the lower plate. The points run top-right, bottom-right,
        ' bottom-left, top-left.
        Contour(0).Y = PageProperties.BruttoHeight - 48 * PicScale - Faktor_y * 1.2 * h_I
        Contour(1).X = Contour(0).X
        Contour(1).Y = Contour(0).Y + Faktor_y * h_I
        Contour(2).X = Contour(1).X - lHO * Faktor_x
        Contour(2).Y = Contour(1).Y
        Contour(3).X = Contour(2).X
        Contour(3).Y = Contour(0).Y
        ' Pt2 is the baseline for the screw dimension chain. It sits on the top edge of the upper
        ' plate, 0.2*h above the beam, whenever that plate is drawn.
        Pt2 = Contour(0)
        If l1 >= 0 Then
            Pt2.Y = Pt2.Y - Faktor_y * 0.2 * h_I
        End If
        ' Beam top Y is kept for the l1 dimension, since Contour is reused for each plate.
        tmp_Ueb = Contour(0).Y
        Call draw_Balkenabschnitt(Display, ptNull, 0, Contour, IIf(M12.Input.LagerTyp = 1, "22S2", "S2S2"), _
                          ColorEinstellungen.MyColorTimberSH, ColorEinstellungen.MyColorBlack, False, 0)


        ' The fibre direction is drawn at the beam's top-left corner only for the same FIRM value
        ' that sets SRTyp.
        If FIRM = "TORDETRO" Then
            Call draw_FibreDirection(Display, Contour(3), 11, Faktor_x * h_I / 4, 0, Color.Black)
        End If


        ' Beam height, measured up the right end of the side view.
        BemKetten(3).NameOfTextBox = "txt_hT"
        BemKetten(3).BasePnt1 = Contour(1)
        BemKetten(3).BasePnt2 = Contour(0)
        BemKetten(3).BemText = M12.Input.hT.ToString("0.0")
        BemKetten(3).Angle = 90
        BemKetten(3).Distance = 24 * PicScale
        BemKetten(3).AltPos = "R"

        '###################################################################################


        Contour(0).X = Contour(1).X - hLager * Faktor_x
        ' Lower plate: its right edge lies hLager left of the beam end, and it extends 0.2*h below
        ' the beam and l_Lager to the left.
        Contour(0).Y = Contour(1).Y
        Contour(1).X = Contour(0).X
        Contour(1).Y = Contour(0).Y + Faktor_y * 0.2 * h_I
        Contour(2).X = Contour(1).X - l_Lager * Faktor_x
        Contour(2).Y = Contour(1).Y
        Contour(3).X = Contour(2).X
        Contour(3).Y = Contour(0).Y
        ' For bearing types other than 1, the screw chain starts at the plate edge instead of the
        ' beam end, matching the centred first offset written below.
        If M12.Input.LagerTyp <> 1 Then
            Pt2.X = Contour(0).X
        End If
        Call draw_Balkenabschnitt(Display, ptNull, 0, Contour, _
                          "2S22", Color.Brown, ColorEinstellungen.MyColorBlack, False, 0)
        ' Bearing length, measured along the plate's bottom edge.
        BemKetten(0).NameOfTextBox = "txt_lLager"
        BemKetten(0).BasePnt1 = Contour(2)
        BemKetten(0).BasePnt2 = Contour(1)
        BemKetten(0).BemText = M12.Input.lLager.ToString("0.0")
        BemKetten(0).Angle = 0
        BemKetten(0).Distance = 24 * PicScale
        BemKetten(0).AltPos = "L"
        '###################################################################################

        '###################################################################################
        BemKetten(1).NameOfTextBox = "txt_dl_Lager"
        BemKetten(1).BasePnt1 = Contour(1)
        ' For type 1 the offset runs from the plate edge to the beam end. Otherwise both points
        ' coincide and the dimension has zero length.
        If (M12.Input.LagerTyp = 1) Then
            BemKetten(1).BasePnt2.X = Contour(1).X + Faktor_x * hLager
            BemKetten(1).BasePnt2.Y = Contour(1).Y
        Else
            BemKetten(1).BasePnt2 = Contour(1)
        End If
        BemKetten(1).BemText = M12.Input.dl_Lager.ToString("0.0")
        BemKetten(1).Angle = 0
        BemKetten(1).Distance = 24 * PicScale
        BemKetten(1).AltPos = "R"

        '###################################################################################

        pt.Y = Contour(0).Y
        ' Screws are set along the plate's top edge, which is also the beam's bottom edge. For
        ' type 1 they are measured leftward from the plate's right edge: a1c for the first, then
        ' a1 between each.
        For dx2 = 1 To SrIntervall0
            If (M12.Input.LagerTyp = 1) Then
                pt.X = Contour(0).X - Faktor_x * (aSr.a1c + (dx2 - 1) * aSr.a1)
            Else
                ' The screw group is centred in the bearing. For l_Lager=20, n0=3, a1=5 the first
                ' offset is (20-10)/2=5, so the screws sit at 5, 10 and 15.
                pt.X = Contour(0).X - Faktor_x * ((l_Lager - (SrIntervall0 - 1) * aSr.a1) / 2 + (dx2 - 1) * aSr.a1)

            End If

            Call draw_SchraubenAnsicht(Display, pt, -90, lS * Faktor_y, d1 * Faktor_x, FIRM, 1, SRTyp, Faktor_y)
            If SelSr Then
                ' Side-view spacings take slots 6..5+n0 in screw order.
                TmpZaehler = 5 + dx2

                BemKetten(TmpZaehler).NameOfTextBox = ""
                BemKetten(TmpZaehler).BasePnt1.X = pt.X
                BemKetten(TmpZaehler).BasePnt1.Y = Pt2.Y
                ' The first segment runs from the chain start to the first screw. Each later one
                ' starts at the previous slot's screw X, so the slots must be filled in this
                ' order.
                If dx2 = 1 Then
                    BemKetten(TmpZaehler).BasePnt2.X = Pt2.X
                    If M12.Input.LagerTyp = 1 Then
                        BemKetten(TmpZaehler).BemText = (hLager + aSr.a1c).ToString("0.0")
                    Else
                        BemKetten(TmpZaehler).BemText = ((l_Lager - (SrIntervall0 - 1) * aSr.a1) / 2).ToString("0.0")
                    End If

                Else
                    BemKetten(TmpZaehler).BasePnt2.X = BemKetten(5 + dx2 - 1).BasePnt1.X
                    BemKetten(TmpZaehler).BemText = aSr.a1.ToString("0.0")
                End If
                BemKetten(TmpZaehler).BasePnt2.Y = Pt2.Y
                BemKetten(TmpZaehler).Angle = 0
                BemKetten(TmpZaehler).Distance = -24 * PicScale
                BemKetten(TmpZaehler).AltPos = "C"
            End If
        Next
        '###################################################################################
        If l1 >= 0 Then
            ' Upper plate: it sits on the beam top, shifted l1 left of the lower plate's right
            ' edge, is 0.2*h high and l_Lager long. It is not drawn when l1 is negative.
            Contour(0).X = Contour(0).X - l1 * Faktor_x
            Contour(0).Y = PageProperties.BruttoHeight - 48 * PicScale - Faktor_y * 1.2 * h_I
            Contour(1).X = Contour(0).X - l_Lager * Faktor_x
            Contour(1).Y = Contour(0).Y
            Contour(2).X = Contour(1).X
            Contour(2).Y = Contour(1).Y - Faktor_y * 0.2 * h_I
            Contour(3).X = Contour(0).X
            Contour(3).Y = Contour(2).Y
            Call draw_Balkenabschnitt(Display, ptNull, 0, Contour, _
                                  "22S2", Color.Brown, ColorEinstellungen.MyColorBlack, False, 0)
        End If
        ' l1 runs from the upper plate's right edge to the lower plate's right edge at beam-top
        ' height. When l1 is not positive, both points coincide.
        BemKetten(5).NameOfTextBox = "txt_l1"
        BemKetten(5).BasePnt1 = Contour(3)
        BemKetten(5).BasePnt1.Y = tmp_Ueb

        If l1 > 0 Then
            BemKetten(5).BasePnt2.X = Contour(3).X + Faktor_x * l1
            BemKetten(5).BasePnt2.Y = Contour(3).Y
        Else
            BemKetten(5).BasePnt2 = Contour(3)
        End If

        BemKetten(5).BasePnt2.Y = tmp_Ueb

        ' The label shows the input value. When editing set l1 to h_I for drawing, the label still
        ' reads the original input.
        If M12.Input.L1 > 0 Then
            BemKetten(5).BemText = M12.Input.L1.ToString("0.0")
        Else
            BemKetten(5).BemText = "0.0"
        End If

        BemKetten(5).Angle = 0
        BemKetten(5).Distance = -24 * PicScale
        BemKetten(5).AltPos = "R"
        '###################################################################################

        Contour(0).X = dx + 32 * PicScale
        ' Cross-section: a b_I by h_I rectangle with the same top as the side view. Pt2 again
        ' marks the chain baseline 0.2*h above its top-left corner.
        Contour(0).Y = PageProperties.BruttoHeight - 48 * PicScale - Faktor_y * 1.2 * h_I
        Contour(1).X = Contour(0).X + Faktor_x * b_I
        Contour(1).Y = Contour(0).Y
        Contour(2).X = Contour(1).X
        Contour(2).Y = Contour(1).Y + Faktor_y * h_I
        Contour(3).X = Contour(0).X
        Contour(3).Y = Contour(2).Y
        Pt2 = Contour(0)
        If l1 >= 0 Then
            Pt2.Y = Pt2.Y - Faktor_y * 0.2 * h_I
        End If

        Call draw_Balkenabschnitt(Display, ptNull, 0, Contour, "2222", _
                          ColorEinstellungen.MyColorTimberHH, ColorEinstellungen.MyColorBlack, False, 0)

        ' Lower plate in the cross-section, centred under the beam: it is indented (b_I-bLager)/2
        ' on each side and 0.2*h deep.
        Contour(0).X = Contour(0).X + Faktor_x * (b_I - bLager) / 2
        Contour(0).Y = Contour(2).Y
        Contour(1).X = Contour(0).X + Faktor_x * bLager
        Contour(1).Y = Contour(0).Y
        Contour(2).X = Contour(1).X
        Contour(2).Y = Contour(1).Y + Faktor_y * 0.2 * h_I
        Contour(3).X = Contour(0).X
        Contour(3).Y = Contour(2).Y
        Call draw_Balkenabschnitt(Display, ptNull, 0, Contour, "22S2", Color.Brown, ColorEinstellungen.MyColorBlack, False, 0)

        '###################################################################################
        pt.Y = Contour(0).Y
        For dx2 = 1 To SrIntervall90
            ' Cross-section screws start a2c from the plate's left edge and are spaced a2 apart.
            pt.X = Contour(0).X + Faktor_x * (aSr.a2c + (dx2 - 1) * aSr.a2)

            Call draw_SchraubenAnsicht(Display, pt, -90, lS * Faktor_y, d1 * Faktor_x, FIRM, 1, SRTyp, Faktor_y)

            If SelSr Then
                ' These slots follow the n0 side-view slots. Here the chain runs left to right, so
                ' BasePnt1 is the earlier point.
                TmpZaehler = 5 + M12.Calcul.n0 + dx2
                BemKetten(TmpZaehler).NameOfTextBox = ""
                BemKetten(TmpZaehler).BasePnt2.X = pt.X
                BemKetten(TmpZaehler).BasePnt2.Y = Pt2.Y
                If dx2 = 1 Then
                    BemKetten(TmpZaehler).BasePnt1.X = Pt2.X
                    ' Distance from the beam edge to the first screw. Example: b=16, bLager=12,
                    ' a2c=3 gives 0.5*4+3 = 5.
                    BemKetten(TmpZaehler).BemText = (0.5 * Bem_l1 + aSr.a2c).ToString("0.0")
                Else
                    BemKetten(TmpZaehler).BasePnt1.X = BemKetten(5 + M12.Calcul.n0 + dx2 - 1).BasePnt2.X
                    BemKetten(TmpZaehler).BemText = aSr.a2.ToString("0.0")
                End If
                BemKetten(TmpZaehler).BasePnt1.Y = Pt2.Y
                BemKetten(TmpZaehler).Angle = 0
                BemKetten(TmpZaehler).Distance = -24 * PicScale
                BemKetten(TmpZaehler).AltPos = "C"
                ' After the last screw one extra slot closes the chain to the beam's right edge.
                ' Continuing the example with a2=6 and n90=2, the second screw is 11 from the edge
                ' and the rest is 16-11 = 5.
                If dx2 = SrIntervall90 Then
                    'nun Außenmaß
                    TmpZaehler = 5 + M12.Calcul.n0 + SrIntervall90 + 1
                    BemKetten(TmpZaehler).NameOfTextBox = ""
                    BemKetten(TmpZaehler).BasePnt1.X = pt.X
                    BemKetten(TmpZaehler).BasePnt1.Y = Pt2.Y
                    BemKetten(TmpZaehler).BasePnt2.X = Pt2.X + Faktor * b_I
                    BemKetten(TmpZaehler).BemText = (b_I - (0.5 * Bem_l1 + aSr.a2c + (dx2 - 1) * aSr.a2)).ToString("0.0")
                    BemKetten(TmpZaehler).BasePnt2.Y = Pt2.Y
                    BemKetten(TmpZaehler).Angle = 0
                    BemKetten(TmpZaehler).Distance = -24 * PicScale
                    BemKetten(TmpZaehler).AltPos = "C"
                End If
            End If
        Next

        '##############################################################################################################
        BemKetten(2).NameOfTextBox = "txt_bLager"
        ' Bearing width, along the lower plate's bottom edge.
        BemKetten(2).BasePnt1 = Contour(3)
        BemKetten(2).BasePnt2 = Contour(2)
        BemKetten(2).BemText = M12.Input.bLager.ToString("0.0")
        BemKetten(2).Angle = 0
        BemKetten(2).Distance = 24 * PicScale
        BemKetten(2).AltPos = "R"

        '###################################################################################
        BemKetten(4).NameOfTextBox = "txt_bT"
        ' Beam width on the same baseline as bLager. It starts (b_I-bLager)/2 left of the plate,
        ' at the beam edge, and is offset 1.75 times as far.
        BemKetten(4).BasePnt1.X = Contour(0).X - Faktor_x * (b_I - bLager) / 2
        BemKetten(4).BasePnt1.Y = Contour(3).Y
        BemKetten(4).BasePnt2.X = BemKetten(4).BasePnt1.X + Faktor_x * b_I
        BemKetten(4).BasePnt2.Y = Contour(3).Y
        BemKetten(4).BemText = M12.Input.bT.ToString("0.0")
        BemKetten(4).Angle = 0
        BemKetten(4).Distance = 1.75 * 24 * PicScale
        BemKetten(4).AltPos = "R"
        '######
        If l1 >= 0 Then
            Contour(0).X = Contour(0).X
            ' Upper plate in the cross-section, on the beam top at the lower plate's X, bLager
            ' wide and 0.2*h high. It is skipped for negative l1, as in the side view.
            Contour(0).Y = Contour(0).Y - Faktor_y * h_I
            Contour(1).X = Contour(0).X + Faktor_x * bLager
            Contour(1).Y = Contour(0).Y
            Contour(2).X = Contour(1).X
            Contour(2).Y = Contour(1).Y - Faktor_y * 0.2 * h_I
            Contour(3).X = Contour(0).X
            Contour(3).Y = Contour(2).Y

            Call draw_Balkenabschnitt(Display, ptNull, 0, Contour, "22S2", Color.Brown, ColorEinstellungen.MyColorBlack, False, 0)
        End If
        '###################################################################################


        Call draw_Bemassung(Display, NameOfCurTBox)
    End Sub

End Class
