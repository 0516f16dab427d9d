' Draws a scaled two-view sketch of a timber beam end sitting on a bearing plate. The side view
' shows the bearing length, the plate's distance from the beam end and an optional restraint plate
' on top; to its right, a cross-section shows the bearing width. Geometry comes from the
' calculation object, and missing inputs, or the value in the text box being edited, are replaced
' by placeholders. Screw counts and spacings come from the selected connector or from a one-screw
' default. While drawing, each outline and screw position is written into BemKetten: slots 0 to 5
' belong to input text boxes and later slots form the screw chains. All slots must be filled
' before draw_Bemassung renders the dimensions at the end.
Imports Ausgabe
Imports MyColorEinstellungen
Imports GrafikGrundeinstellungen
Imports GrafikGrundeinstellungen.GrafikGrundeinstellungenClass

Public Class StatikM12_GrafikIso

    ''' <summary>
    ''' Firm identifier given at construction; it is handed to the fastener renderer and compared
    ''' with fixed names to switch firm-specific drawing extras.
    ''' </summary>
    Private Firm As String

    Sub New(ByVal CurFirm As String)
        Firm = CurFirm
    End Sub

    ''' <summary>
    ''' NameOfCurTBox names the input box being edited and triggers defaults for zero entries. SelSr
    ''' with SrIndex picks the connector whose screws are drawn and dimensioned. GeoFromInput takes
    ''' geometry straight from M12 instead of the guarded fallback path.
    ''' </summary>
    Sub PaintGraphikM12(ByVal Display As Graphics, ByVal M12 As StatikM12_BerechnungIso, ByVal NameOfCurTBox As String, ByVal SelSr As Boolean, ByVal PrintSrBem As Boolean, ByVal SrIndex As Integer, ByVal GeoFromInput As Boolean)

        'Konstruieren des Balkens und der Verbindungsmittel
        'Füttern der Bemassungsliste zur Ermittlung der Mindestabstände für die Bemassung
        Dim l_s As Single
        Dim n0 As Integer
        Dim n90 As Integer
        Dim a_1cG As Single
        Dim a_1G As Single
        Dim a_2cG As Single
        Dim a_2G As Single
        Dim i As Integer
        Dim d_Schr As Integer
        Dim f As PointF
        Dim s_T As Single
        Dim Index As Integer = -1

        If Firm = "TORDETRO" Or Firm = "ALDENIA" Or Firm = "SOLLAVO" Then
            Index = SrIndex
        End If

        Dim SchrGrafik As New GrafikGrundeinstellungen.GrafikFastenersIso(Display, Firm)

        Dim b_T As Single
        Dim h_T As Single
        Dim b_Lager As Single
        Dim l_Lager As Single
        Dim l1 As Single
        Dim dl_Lager As Single

        ' The usable area is the gross page size less a 124-unit margin scaled by PicScale, and
        ' both views must fit inside it.
        Dim VerfBreite As Single = AusgabeTabulator.PageProperties.BruttoWidth - PicScale * 124
        Dim VerfHoehe As Single = AusgabeTabulator.PageProperties.BruttoHeight - PicScale * 124

        Dim LagMax As Single

        Dim FaktY1 As Single
        Dim FaktZ1 As Single
        Dim OffsetY1 As Single
        Dim Faktor1 As Single

        Dim AbstStrich As Single
        Dim StPktLi As PointF
        Dim Localpoint As PointF

        Dim YPosSt As Single

        Dim Masst As PointF
        Dim Punkte1() As PointF


        With M12
            ' With input geometry every value is taken as entered, even zero. Only dl_Lager gets a
            ' default, and only while its own text box is active.
            If GeoFromInput Then
                b_T = M12.TimberElement.Querschnittswerte.b
                h_T = M12.TimberElement.Querschnittswerte.h
                b_Lager = M12.bLager
                l_Lager = M12.lLager
                l1 = M12.L1

                If M12.dl_Lager = 0 And NameOfCurTBox = "txt_dl_Lager" Then
                    dl_Lager = 0.5 * Math.Min(l_Lager, h_T)
                Else
                    dl_Lager = M12.dl_Lager
                End If

            Else
                ' This path needs a positive cross-section; otherwise the fixed placeholder below
                ' is used, so scaling here never divides by a zero height.
                If M12.TimberElement.Querschnittswerte.b > 0 And M12.TimberElement.Querschnittswerte.h > 0 Then
                    b_T = M12.TimberElement.Querschnittswerte.b
                    h_T = M12.TimberElement.Querschnittswerte.h

                    If M12.bLager > 0 And M12.lLager > 0 Then
                        b_Lager = M12.bLager
                        l_Lager = M12.lLager

                    Else
                        ' Missing bearing dimensions default to a square plate as wide as the
                        ' beam.
                        b_Lager = b_T
                        l_Lager = b_Lager
                    End If

                    If M12.dl_Lager > 0 Then
                        dl_Lager = M12.dl_Lager
                    Else
                        dl_Lager = 0
                    End If

                    l1 = M12.L1

                Else
                    ' The placeholder is a beam 24 high and 12 wide on a 12 by 12 plate, so
                    ' dl_Lager works out to 0.5 * Min(12, 24) = 6.
                    h_T = 24
                    b_T = h_T / 2
                    b_Lager = b_T
                    l_Lager = 12
                    l1 = 0
                    dl_Lager = 0.5 * Math.Min(l_Lager, h_T)

                End If

            End If
        End With

        ' Repeated after both branches, so a zero dl_Lager is replaced whenever its text box is
        ' active, whichever path produced it.
        If (dl_Lager = 0 And NameOfCurTBox = "txt_dl_Lager") Then
            dl_Lager = 0.5 * Math.Min(l_Lager, h_T)
        End If

        ' While txt_l1 is edited, a non-positive restraint length becomes the beam height, so the
        ' restraint plate is drawn at a visible distance.
        If l1 <= 0 And NameOfCurTBox = "txt_l1" Then
            l1 = h_T
        End If

        ' This is the width by which the beam exceeds the plate; half lies on each side because
        ' the plate is centred in the cross-section.
        s_T = b_T - b_Lager

        ' The selected connector supplies the drawn width (d_1), length, screw counts along (n0)
        ' and across (n90) the beam, and edge and inter-screw spacings.
        If SelSr = True Then
            AbstStrich = M12.MyConnectorList.ConnectorList.Item(SrIndex).d_1
            l_s = M12.MyConnectorList.ConnectorList.Item(SrIndex).l_s
            n0 = M12.MyConnectorList.ConnectorList.Item(SrIndex).ShearConnection.n0
            n90 = M12.MyConnectorList.ConnectorList.Item(SrIndex).ShearConnection.n90
            a_1cG = M12.MyConnectorList.ConnectorList.Item(SrIndex).HeadElementSpacing.a_1cG
            a_1G = M12.MyConnectorList.ConnectorList.Item(SrIndex).HeadElementSpacing.a_1G
            a_2cG = M12.MyConnectorList.ConnectorList.Item(SrIndex).HeadElementSpacing.a_2cG
            a_2G = M12.MyConnectorList.ConnectorList.Item(SrIndex).HeadElementSpacing.a_2G

            SchrGrafik.Fastener = M12.MyConnectorList.ConnectorList.Item(SrIndex)

        Else
            ' Without a selection, one screw half the beam height long is drawn in each view, at
            ' the middle of the plate length and width.
            AbstStrich = 0.6
            l_s = h_T / 2
            n0 = 1
            n90 = 1
            a_1cG = l_Lager / 2
            a_1G = 0
            a_2cG = b_Lager / 2
            a_2G = 0

        End If


        ' With a connector, the upper bound 5 + n0 + n90 + 1 adds one slot per screw in each view
        ' plus the closing span, giving indices 6 to 6 + n0 + n90.
        If SelSr = True Then
            ReDim BemKetten(5 + n0 + n90 + 1)
        Else
            ReDim BemKetten(5)
        End If

        ' This is the drawn beam length. With the placeholder (h 24, l_Lager 12, dl 6, l1 0),
        ' LagerTyp 1 gives Max(42, Max(48, 42)) = 48 and LagerTyp 2 gives Max(66, Max(48, 66)) =
        ' 66.
        LagMax = Math.Max(M12.LagerTyp * (0.5 * h_T + l_Lager + l1) + l_Lager + dl_Lager, Math.Max(2 * h_T, dl_Lager + l_Lager + M12.LagerTyp * h_T))

        ' For LagerTyp 2 the plate is centred in the drawn length, e.g. (66 - 12) / 2 = 27,
        ' overriding any entered dl_Lager for the drawing.
        If M12.LagerTyp = 2 Then
            dl_Lager = (LagMax - l_Lager) / 2
        End If

        ' The horizontal scale fits the side-view length plus the cross-section width. The
        ' vertical scale fits 1.4 h: 0.2 h for the bearing plate below and 0.2 h for the restraint
        ' plate above.
        FaktY1 = VerfBreite / (LagMax + b_T)
        FaktZ1 = VerfHoehe / (1.4 * h_T)
        ' The smaller factor is used on both axes so the sketch keeps its proportions.
        Faktor1 = Math.Min(FaktY1, FaktZ1)
        FaktY1 = Faktor1
        FaktZ1 = Faktor1

        'Symmetrieachse

        Localpoint.X = 0
        Localpoint.Y = 0


        'Balken
        '###### Kopfpunkt Balkenabschnitt zeichnen

        OffsetY1 = PicScale * 54 + LagMax * FaktY1

        ' Side-view beam outline: 0 top right, 1 bottom right, 2 bottom left, 3 top left, with y
        ' growing downwards. The top sits 1.2 h above the bottom margin, leaving room for the
        ' plate below.
        ReDim Punkte1(3)
        Punkte1(0).X = OffsetY1 - PicScale * 16
        Punkte1(0).Y = AusgabeTabulator.PageProperties.BruttoHeight - PicScale * 48 - FaktZ1 * 1.2 * h_T

        Punkte1(1).X = Punkte1(0).X
        Punkte1(1).Y = Punkte1(0).Y + FaktZ1 * h_T

        Punkte1(2).X = Punkte1(1).X - LagMax * FaktY1
        Punkte1(2).Y = Punkte1(1).Y

        Punkte1(3).X = Punkte1(2).X
        Punkte1(3).Y = Punkte1(0).Y

        'Textposition festlegen
        StPktLi = Punkte1(0)

        ' The screw chains use this reference line, which is raised by the restraint plate
        ' thickness so the chains clear that plate.
        If l1 >= 0 Then
            StPktLi.Y = StPktLi.Y - FaktZ1 * 0.2 * h_T
        End If

        ' The beam top y is kept because Punkte1 is reused for later shapes, and the l1 dimension
        ' is drawn at this height.
        YPosSt = Punkte1(0).Y

        'Balken zeichnen
        draw_Balkenabschnitt(Display, Localpoint, 0, Punkte1, If(M12.LagerTyp = 1, "22S2", "S2S2"), ColorEinstellungen.MyColorTimberSH,
                             ColorEinstellungen.MyColorBlack, False, Nothing)

        ' Only for one firm identifier is a fibre-direction marker added at the beam's top-left
        ' corner.
        If Firm = "TORDETRO" Then
            draw_FibreDirection(Display, Punkte1(3), 11, FaktY1 * h_T / 4, Nothing, Color.Black)
        End If

        ' Slot 3 holds the vertical height dimension at the beam end, labelled with the entered h
        ' rather than any placeholder.
        i = 3
        BemKetten(i).NameOfTextBox = "txt_hT"
        BemKetten(i).BasePnt1 = Punkte1(1)
        BemKetten(i).BasePnt2 = Punkte1(0)
        BemKetten(i).BemText = M12.TimberElement.Querschnittswerte.h.ToString("0.0")
        BemKetten(i).Angle = 90
        BemKetten(i).Distance = PicScale * 24

        BemKetten(i).AltPos = "R"

        ' Punkte1 now outlines the bearing plate. Its right edge lies dl_Lager left of the beam
        ' end, it hangs 0.2 h below the beam and spans l_Lager leftwards, with the same corner
        ' order as the beam.
        Punkte1(0).X = Punkte1(1).X - dl_Lager * FaktY1
        Punkte1(0).Y = Punkte1(1).Y
        Punkte1(1).X = Punkte1(0).X

        Punkte1(1).Y = Punkte1(0).Y + FaktZ1 * 0.2 * h_T

        Punkte1(2).X = Punkte1(1).X - l_Lager * FaktY1
        Punkte1(2).Y = Punkte1(1).Y

        Punkte1(3).X = Punkte1(2).X
        Punkte1(3).Y = Punkte1(0).Y

        ' For LagerTyp 1, screws are dimensioned from the beam end; otherwise they are dimensioned
        ' from the plate's right edge.
        If M12.LagerTyp <> 1 Then
            StPktLi.X = Punkte1(0).X
        End If

        draw_Balkenabschnitt(Display, Localpoint, 0, Punkte1, "2S22", Color.Brown, ColorEinstellungen.MyColorBlack, False, Nothing)

        ' Slot 0 dimensions the plate length along its underside.
        i = 0
        BemKetten(i).NameOfTextBox = "txt_lLager"
        BemKetten(i).BasePnt1 = Punkte1(2)
        BemKetten(i).BasePnt2 = Punkte1(1)
        BemKetten(i).BemText = M12.lLager.ToString("0.0")
        BemKetten(i).Angle = 0
        BemKetten(i).Distance = PicScale * 24

        BemKetten(i).AltPos = "L"

        i = 1
        BemKetten(i).NameOfTextBox = "txt_dl_Lager"

        BemKetten(i).BasePnt1 = Punkte1(1)
        ' Only for LagerTyp 1 does this dimension span from the plate to the beam end; otherwise
        ' it collapses to a single point.
        If M12.LagerTyp = 1 Then
            BemKetten(i).BasePnt2.X = Punkte1(1).X + FaktY1 * dl_Lager
            BemKetten(i).BasePnt2.Y = Punkte1(1).Y
        Else
            BemKetten(i).BasePnt2 = Punkte1(1)
        End If

        ' The label shows the stored M12 value, so a defaulted plate position is still labelled
        ' with the entered figure.
        BemKetten(i).BemText = M12.dl_Lager.ToString("0.0")
        BemKetten(i).Angle = 0
        BemKetten(i).Distance = PicScale * 24

        BemKetten(i).AltPos = "R"

        'Schrauben darstellen
        f.Y = Punkte1(0).Y
        ' Screws along the beam sit on the plate top, i.e. the beam underside, and are measured
        ' leftwards from the plate's right edge.
        For i = 1 To n0
            If M12.LagerTyp = 1 Then
                f.X = Punkte1(0).X - FaktY1 * (a_1cG + (i - 1) * a_1G)
            Else
                ' Otherwise the row is centred in the plate. With l_Lager 20, n0 3 and a_1G 5,
                ' screws sit at (20 - 10) / 2 = 5, then 10 and 15.
                f.X = Punkte1(0).X - FaktY1 * ((l_Lager - (n0 - 1) * a_1G) / 2 + (i - 1) * a_1G)
            End If
            SchrGrafik.draw_SchraubenAnsicht(f, -90, l_s * FaktZ1, AbstStrich * FaktY1, 1, FaktZ1)


            ' Screw i takes slot i + 5. BasePnt1 is always the screw, which is the left end;
            ' BasePnt2 is the reference point or the previous screw.
            If SelSr = True Then
                d_Schr = i + 5
                BemKetten(d_Schr).NameOfTextBox = ""

                BemKetten(d_Schr).BasePnt1.X = f.X
                BemKetten(d_Schr).BasePnt1.Y = StPktLi.Y

                If i = 1 Then
                    BemKetten(d_Schr).BasePnt2.X = StPktLi.X

                    ' For LagerTyp 1 the first label is measured from the beam end, hence dl_Lager
                    ' + a_1cG.
                    If M12.LagerTyp = 1 Then
                        BemKetten(d_Schr).BemText = (dl_Lager + a_1cG).ToString("0.0")
                    Else
                        BemKetten(d_Schr).BemText = ((l_Lager - (n0 - 1) * a_1G) / 2).ToString("0.0")
                    End If

                Else
                    BemKetten(d_Schr).BasePnt2.X = BemKetten(d_Schr - 1).BasePnt1.X
                    BemKetten(d_Schr).BemText = a_1G.ToString("0.0")

                End If

                BemKetten(d_Schr).BasePnt2.Y = StPktLi.Y
                BemKetten(d_Schr).Angle = 0
                BemKetten(d_Schr).Distance = -PicScale * 24

                BemKetten(d_Schr).AltPos = "C"

            End If
        Next

        'Grad der Einspannung
        If l1 >= 0 Then

            ' The restraint plate sits on the beam top, with its right edge l1 left of the bearing
            ' plate's right edge; corners run 0 bottom right, 1 bottom left, 2 top left, 3 top
            ' right.
            Punkte1(0).X = Punkte1(0).X - l1 * FaktY1
            Punkte1(0).Y = AusgabeTabulator.PageProperties.BruttoHeight - PicScale * 48 - FaktZ1 * 1.2 * h_T

            Punkte1(1).X = Punkte1(0).X - l_Lager * FaktY1
            Punkte1(1).Y = Punkte1(0).Y

            Punkte1(2).X = Punkte1(1).X
            Punkte1(2).Y = Punkte1(1).Y - FaktZ1 * 0.2 * h_T

            Punkte1(3).X = Punkte1(0).X
            Punkte1(3).Y = Punkte1(2).Y

            draw_Balkenabschnitt(Display, Localpoint, 0, Punkte1, "22S2", Color.Brown, ColorEinstellungen.MyColorBlack, False, Nothing)
        End If

        ' Slot 5 measures l1 at beam-top height, from the restraint plate's right edge to the
        ' bearing plate's right edge; for l1 of 0 or less it has zero length.
        i = 5
        BemKetten(i).NameOfTextBox = "txt_l1"
        BemKetten(i).BasePnt1 = Punkte1(3)
        BemKetten(i).BasePnt1.Y = YPosSt
        If l1 > 0 Then
            BemKetten(i).BasePnt2.X = Punkte1(3).X + FaktY1 * l1
            BemKetten(i).BasePnt2.Y = Punkte1(3).Y
        Else
            BemKetten(i).BasePnt2 = Punkte1(3)
        End If
        BemKetten(i).BasePnt2.Y = YPosSt
        ' The label follows M12.L1, so a restraint length defaulted for editing still reads 0.0.
        If M12.L1 > 0 Then
            BemKetten(i).BemText = M12.L1.ToString("0.0")
        Else
            BemKetten(i).BemText = "0.0"
        End If

        BemKetten(i).Angle = 0
        BemKetten(i).Distance = -PicScale * 24

        BemKetten(i).AltPos = "R"


        '###### Kopfpunkt Balkenabschnitt zeichnen
        Punkte1(0).X = OffsetY1 + PicScale * 32
        ' The cross-section starts 48 PicScale units right of the side view's end. Its corners run
        ' 0 top left, 1 top right, 2 bottom right, 3 bottom left.
        Punkte1(0).Y = AusgabeTabulator.PageProperties.BruttoHeight - PicScale * 48 - FaktZ1 * 1.2 * h_T

        Punkte1(1).X = Punkte1(0).X + FaktY1 * b_T
        Punkte1(1).Y = Punkte1(0).Y

        Punkte1(2).X = Punkte1(1).X
        Punkte1(2).Y = Punkte1(1).Y + FaktZ1 * h_T

        Punkte1(3).X = Punkte1(0).X
        Punkte1(3).Y = Punkte1(2).Y

        'Textposition festlegen
        StPktLi = Punkte1(0)

        ' As in the side view, the chain reference rises above the restraint plate, and StPktLi.X
        ' is the beam's left edge.
        If l1 >= 0 Then
            StPktLi.Y = StPktLi.Y - FaktZ1 * 0.2 * h_T
        End If


        draw_Balkenabschnitt(Display, Localpoint, 0, Punkte1, "2222", ColorEinstellungen.MyColorTimberHH, ColorEinstellungen.MyColorBlack, False, Nothing)

        ' The bearing plate is centred under the beam, inset s_T / 2 on each side and 0.2 h thick.
        Punkte1(0).X = Punkte1(0).X + (b_T - b_Lager) / 2 * FaktY1
        Punkte1(0).Y = Punkte1(2).Y

        Punkte1(1).X = Punkte1(0).X + b_Lager * FaktY1
        Punkte1(1).Y = Punkte1(0).Y

        Punkte1(2).X = Punkte1(1).X
        Punkte1(2).Y = Punkte1(1).Y + FaktZ1 * 0.2 * h_T

        Punkte1(3).X = Punkte1(0).X
        Punkte1(3).Y = Punkte1(2).Y

        draw_Balkenabschnitt(Display, Localpoint, 0, Punkte1, "22S2", Color.Brown, ColorEinstellungen.MyColorBlack, False, Nothing)

        Masst.Y = Punkte1(0).Y

        For i = 1 To n90

            ' Screws are placed from the plate's left edge, but labels are measured from the
            ' beam's left edge. Example: b_T 12, b_Lager 10, a_2cG 5 gives a first label of 1 + 5
            ' = 6.
            Masst.X = Punkte1(0).X + FaktY1 * (a_2cG + (i - 1) * a_2G)

            SchrGrafik.draw_SchraubenAnsicht(Masst, -90, l_s * FaktZ1, AbstStrich * FaktY1, 1, FaktZ1)

            ' Screw i takes slot i + 5 + n0, right after the n0 slots. Here BasePnt2 is the screw,
            ' so BasePnt1 again stays on the left.
            If SelSr = True Then
                d_Schr = i + 5 + n0
                BemKetten(d_Schr).NameOfTextBox = ""

                BemKetten(d_Schr).BasePnt2.X = Masst.X
                BemKetten(d_Schr).BasePnt2.Y = StPktLi.Y
                If i = 1 Then
                    BemKetten(d_Schr).BasePnt1.X = StPktLi.X
                    BemKetten(d_Schr).BemText = (0.5 * s_T + a_2cG).ToString("0.0")
                Else
                    BemKetten(d_Schr).BasePnt1.X = BemKetten(d_Schr - 1).BasePnt2.X
                    BemKetten(d_Schr).BemText = a_2G.ToString("0.0")
                End If

                BemKetten(d_Schr).BasePnt1.Y = StPktLi.Y
                BemKetten(d_Schr).Angle = 0
                BemKetten(d_Schr).Distance = -PicScale * 24
                BemKetten(d_Schr).AltPos = "C"

                ' The closing span runs from the last screw to the far beam edge. Its label
                ' is the beam width less the position of the last screw.
                If i = n90 Then
                    d_Schr = 5 + n0 + n90 + 1
                    BemKetten(d_Schr).NameOfTextBox = ""

                    BemKetten(d_Schr).BasePnt1.X = Masst.X
                    BemKetten(d_Schr).BasePnt1.Y = StPktLi.Y
                    BemKetten(d_Schr).BasePnt2.X = StPktLi.X + FaktY1 * b_T
                    BemKetten(d_Schr).BemText = (b_T - (0.5 * s_T + a_2cG + (i - 1) * a_2G)).ToString("0.0")

                    BemKetten(d_Schr).BasePnt2.Y = StPktLi.Y
                    BemKetten(d_Schr).Angle = 0
                    BemKetten(d_Schr).Distance = -PicScale * 24
                    BemKetten(d_Schr).AltPos = "C"
                End If

            End If
        Next

        ' Slot 2 dimensions the plate width along its underside.
        i = 2
        BemKetten(i).NameOfTextBox = "txt_bLager"
        BemKetten(i).BasePnt1 = Punkte1(3)
        BemKetten(i).BasePnt2 = Punkte1(2)
        BemKetten(i).BemText = M12.bLager.ToString("0.0")
        BemKetten(i).Angle = 0
        BemKetten(i).Distance = PicScale * 24

        BemKetten(i).AltPos = "R"

        ' Slot 4 gives the full beam width at the plate's underside, finding the beam's left edge
        ' by stepping back s_T / 2. Its 1.75-fold distance keeps it clear of the plate dimension.
        i = 4
        BemKetten(i).NameOfTextBox = "txt_bT"

        BemKetten(i).BasePnt1.X = Punkte1(0).X - FaktY1 * (b_T - b_Lager) / 2
        BemKetten(i).BasePnt1.Y = Punkte1(3).Y
        BemKetten(i).BasePnt2.X = BemKetten(i).BasePnt1.X + FaktY1 * b_T
        BemKetten(i).BasePnt2.Y = Punkte1(3).Y

        BemKetten(i).BemText = M12.TimberElement.Querschnittswerte.b.ToString("0.0")
        BemKetten(i).Angle = 0
        BemKetten(i).Distance = 1.75 * PicScale * 24

        BemKetten(i).AltPos = "R"


        'Grad der Einspannung
        If l1 >= 0 Then

            ' The cross-section restraint plate moves up by h from the bearing plate's top left to
            ' the beam top and rises 0.2 h, as wide as the bearing plate.
            Punkte1(0).X = Punkte1(0).X
            Punkte1(0).Y = Punkte1(0).Y - FaktZ1 * h_T

            Punkte1(1).X = Punkte1(0).X + FaktY1 * b_Lager
            Punkte1(1).Y = Punkte1(0).Y

            Punkte1(2).X = Punkte1(1).X
            Punkte1(2).Y = Punkte1(1).Y - FaktZ1 * 0.2 * h_T

            Punkte1(3).X = Punkte1(0).X
            Punkte1(3).Y = Punkte1(2).Y

            draw_Balkenabschnitt(Display, Localpoint, 0, Punkte1, "22S2", Color.Brown, ColorEinstellungen.MyColorBlack, False, Nothing)
        End If


        ' This call renders the dimension chains from BemKetten, so every slot must be set before
        ' it.
        draw_Bemassung(Display, NameOfCurTBox)


    End Sub

End Class
