' Draws a scaled sketch of two stacked members joined by inclined fasteners: a side elevation
' split into two mirrored end segments, a cross-section to its right, the fasteners in both views,
' two support triangles and optional distributed loads. PaintGraphikM13 first works out member
' sizes, fastener length, spacings and end distances, taken from the selected connector or
' computed as defaults. It then fits one zoom factor to the page and places every shape relative
' to that factor. While drawing, it fills the shared BemKetten dimension array with points and
' texts, and calls draw_Bemassung only at the end, once the array is complete.
Imports System.Drawing
Imports Ausgabe.AusgabeTabulator
Imports GrafikGrundeinstellungen
Imports GrafikGrundeinstellungen.GrafikGrundeinstellungenClass
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil1
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil3
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil4
Imports MyColorEinstellungen

''' <summary>
''' Keeps only the firm string between calls; each paint call recomputes all geometry from the
''' calculation object.
''' </summary>
Public Class StatikM13_GrafikIso
    ''' <summary>
    ''' Compared against fixed firm values to switch the default fastener geometry and the
    ''' fibre-direction arrows.
    ''' </summary>
    Private Firm As String
    Sub New(ByVal CurFirm As String)
        Firm = CurFirm
    End Sub

    ''' <summary>
    ''' SelSr chooses between the connector at SrIndex and computed defaults. GeoFromInput set to
    ''' True skips the size normalisation. HBV only affects the default a_3. NameOfCurTBox drives
    ''' load highlighting and the zero-thickness interlayer rule.
    ''' </summary>
    Sub PaintGraphikM13(ByVal Display As System.Drawing.Graphics, ByVal M13 As StatikM13_BerechnungIso, ByVal NameOfCurTBox As String, ByVal SelSr As Boolean, ByVal PrintSrBem As Boolean, ByVal SrIndex As Integer, ByVal GeoFromInput As Boolean, Optional ByVal HBV As Boolean = False)
        Dim m, Alpha, Alpha_RAD, l_s, a_1, a_2, a_3, a_4 As Single
        Dim b(2) As Single, b_Max As Single
        Dim ptCursor As PointF
        Dim n, i As Integer
        Dim d_1, Dm, hSum As Single
        Dim Var_z, Gesamtzahl_Shr, Richtung, Anz_a1 As Integer
        Dim MyFastenersIso As GrafikFastenersIso
        Dim k As Integer
        Dim h(2) As Single

        Dm = 0
        Richtung = 0

        k = -1
        If Firm = "TORDETRO" Or Firm = "ALDENIA" Or Firm = "SOLLAVO" Then
            k = SrIndex
        End If

        MyFastenersIso = New GrafikFastenersIso(Display, Firm)

        Dim hMax, aSum, liSum, l_sH, FaserWidth As Single
        Dim xOffsetGeo, yOffsetGeo As Single
        Dim ptTemp As PointF
        Dim M13_Feld_max As Integer, ZoomFaktor As Single
        Dim ptGeo1, ptGeo2 As PointF
        Dim i_Sp As Single
        Dim PTArray1(), PTArray2() As PointF
        Dim t_S As Single

        M13_Feld_max = 1

        ' Usable drawing width and height after the fixed page margins, both scaled by PicScale;
        ' ZoomFaktor is fitted to these two limits.
        FaserWidth = PageProperties.BruttoWidth - PicScale * 124

        hMax = (PageProperties.BruttoHeight - PicScale * 152)

        ' Richtung is 0 when fasteners enter from the top face and 1 when they enter from the
        ' bottom; it flips start points and drawing angles further down.
        If M13.TopToBottom Then
            Richtung = 0
        Else
            Richtung = 1
        End If

        Alpha = M13.AngleGRAD_Fasterner

        ' An angle of 0 is drawn as 90 degrees, which also keeps Sin(Alpha_RAD) from being zero in
        ' the divisions below.
        If Alpha = 0 Then Alpha = 90

        Alpha_RAD = Alpha / 180 * Math.PI

        ' xOffsetGeo and yOffsetGeo briefly hold the last positive width and height (the sub
        ' element overrides the top one) as reference sizes for the normalisation; later they are
        ' reused as screen coordinates.
        b(0) = M13.TimberElementTop.Querschnittswerte.b
        If b(0) > 0 Then
            xOffsetGeo = b(0)
        End If
        If b(0) > b_Max Then b_Max = b(0)

        h(0) = M13.TimberElementTop.Querschnittswerte.h
        If h(0) > 0 Then
            yOffsetGeo = h(0)
        End If
        hSum = hSum + h(0)

        b(1) = M13.TimberElementSub.Querschnittswerte.b
        If b(1) > 0 Then
            xOffsetGeo = b(1)
        End If
        If b(1) > b_Max Then b_Max = b(1)

        h(1) = M13.TimberElementSub.Querschnittswerte.h
        If h(1) > 0 Then
            yOffsetGeo = h(1)
        End If
        hSum = hSum + h(1)

        ' A zero interlayer thickness is drawn as 2 only while its own input box is active. And
        ' binds tighter than Or here, so each module is paired with its own box name.
        t_S = M13.TimberElementLayer.Querschnittswerte.t_Fastener
        If t_S = 0 Then
            If M13.ModulKennung = "Modul13" And NameOfCurTBox = "txt_tS" Or M13.ModulKennung = "Modul15" And NameOfCurTBox = "txt_hT2" Then
                t_S = 2
            End If
        End If

        ' Unusable sizes are replaced by the reference size: e.g. b(0)=0, b(1)=8 gives
        ' xOffsetGeo=8, so b(0) becomes 8. A value of 5 times the reference or more is also
        ' replaced. hSum and b_Max are rebuilt from the corrected values.
        If Not GeoFromInput Then
            If yOffsetGeo <= 0 Then yOffsetGeo = 12
            If xOffsetGeo <= 0 Then xOffsetGeo = 12
            hSum = 0
            b_Max = 0

            For i = 0 To Math.Min(1, M13_Feld_max)
                If b(i) <= 0 Or b(i) >= 5 * xOffsetGeo Then
                    b(i) = xOffsetGeo
                End If
                If b(i) > b_Max Then b_Max = b(i)

                If h(i) <= 0 Or h(i) >= 5 * yOffsetGeo Then
                    h(i) = yOffsetGeo
                End If

                hSum = hSum + h(i)
            Next

        End If

        ' hSum now spans both members plus the interlayer and is the basis for the vertical
        ' scaling and the default spacings.
        hSum = hSum + t_S

        ' liSum ends up as the smaller of the two heights, because it is taken unconditionally
        ' while still 0. It sizes the default fastener length for one firm and the fibre-direction
        ' arrows.
        For i = 0 To Math.Min(1, M13_Feld_max)
            If h(i) < liSum Or liSum = 0 Then
                liSum = h(i)
            End If
            If h(i) > aSum Then
                aSum = h(i)
            End If
            If b(0) - b(i) > Dm Then
                Dm = b(0) - b(i)
            End If
        Next

        ' With a selected connector, diameter, length, head offset a_3, count across the width,
        ' spacing along (a_1) and across (a_2) all come from that connector.
        If SelSr Then
            d_1 = M13.MyConnectorList.ConnectorList(SrIndex).d_1
            l_s = M13.MyConnectorList.ConnectorList(SrIndex).l_s
            a_3 = M13.MyConnectorList.ConnectorList(SrIndex).AxialLoadCapacityHead.s_Fastener

            Gesamtzahl_Shr = M13.MyConnectorList.ConnectorList(SrIndex).SingleParamterList1(0)
            a_1 = M13.MyConnectorList.ConnectorList(SrIndex).SingleParamterList1(1)
            a_2 = M13.MyConnectorList.ConnectorList(SrIndex).SingleParamterList1(2)

            ' CInt rounds, so an angle such as 89.6 also takes the smaller of the head and point
            ' a_1t values.
            If CInt(Alpha) = 90 Then
                a_4 = Math.Min(M13.MyConnectorList.ConnectorList(SrIndex).HeadElementSpacing.a_1t, M13.MyConnectorList.ConnectorList(SrIndex).PointElementSpacing.a_1t)
            Else
                a_4 = M13.MyConnectorList.ConnectorList(SrIndex).HeadElementSpacing.a_1cG
            End If


            ' Upper bound is Gesamtzahl_Shr + 10. Slots 0-1 hold the heights and 2-3 the widths.
            ' Slots 4 to Gesamtzahl_Shr+4 hold the cross-section fastener chain. The next four
            ' slots hold the elevation end distances and spacings. Next to last is the spacing
            ' summary and last is the interlayer.
            ReDim BemKetten(2 * (Math.Min(1, M13_Feld_max) + 1) - 1 + 5 _
                         + Gesamtzahl_Shr + 2)

            MyFastenersIso.Fastener = M13.MyConnectorList.ConnectorList(SrIndex)
        Else
            ' Defaults for an unselected connector: with d_1=0.6, a_2=1.5 and a_4=3. With hSum=20
            ' at 90 degrees, a_1=max(24, 3)=24.
            d_1 = 0.6
            k = -1
            If Firm = "SOLLAVO" Then
                l_s = 1.8 * liSum / Math.Sin(Alpha_RAD)
                a_3 = h(0) / Math.Sin(Alpha_RAD) - l_s / 2
            Else
                If HBV Then
                    a_3 = Math.Max(0, h(0) / Math.Sin(Alpha_RAD) - 5)
                ElseIf M13.MyConnectorList.ConnectorList(SrIndex).AxialLoadCapacityHead.s_Fastener > 0 Then
                    a_3 = 0.05 * hSum
                Else
                    a_3 = 0
                End If

                ' Example: hSum=20, 90 degrees, a_3=0.05*20=1, so l_s=18-1=17.
                l_s = 0.9 * hSum / Math.Sin(Alpha_RAD) - a_3
            End If
            Gesamtzahl_Shr = 1

            a_1 = Math.Max(1.2 * hSum, 5 * d_1 / Math.Sin(Alpha_RAD))
            a_2 = 2.5 * d_1
            a_4 = 5 * d_1

            ' Only slots 0-4 here: the loop fills 0-3, and slot 4 (the upper bound) receives the
            ' interlayer dimension.
            ReDim BemKetten(2 * (Math.Min(1, M13_Feld_max) + 1) - 1 + 1)

        End If

        ' l_sH is the horizontal run of the fastener in elevation; it is 0 at 90 degrees. It
        ' widens each elevation segment to 2*a_4 + a_1 + l_sH.
        l_sH = l_s * Math.Cos(Alpha_RAD)

        ' Fits the smaller of two scales. With FaserWidth=600, a segment length of 30 and
        ' b_Max=10, the width scale is 600/73 ≈ 8.2. With hMax=400 and hSum=20, the height scale
        ' is 400/23 ≈ 17.4, so the width governs.
        ZoomFaktor = Math.Min((FaserWidth) / (2.1 * (2 * a_4 + a_1 + l_sH) + b_Max), (hMax) / (1.15 * hSum)) '23.2 - 1.75

        ptGeo1.X = 0
        ptGeo1.Y = 0

        ' Right edge of the elevation area: two segments plus a 5% gap make 2.05 segment lengths
        ' beyond the left margin.
        ptTemp.X = PicScale * 54 + 2.05 * (2 * a_4 + a_1 + l_sH) * ZoomFaktor    ' 23.2 - 1.9.5
        yOffsetGeo = 0
        ReDim PTArray1(3)
        ReDim PTArray2(3)
        ' One pass per member: the right elevation segment, then the left segment, then the
        ' cross-section, each as a four-corner polygon (top-right, bottom-right, bottom-left,
        ' top-left).
        For n = 0 To Math.Min(1, M13_Feld_max)
            PTArray1(0).X = ptTemp.X - PicScale * 16
            PTArray1(0).Y = PageProperties.BruttoHeight - PicScale * 48 - ZoomFaktor * (1.15 * hSum) + yOffsetGeo     ' 23.2 - 1.10.18
            PTArray1(1).X = PTArray1(0).X
            PTArray1(1).Y = PTArray1(0).Y + ZoomFaktor * h(n)
            PTArray1(2).X = PTArray1(1).X - (2 * a_4 + a_1 + l_sH) * ZoomFaktor
            PTArray1(2).Y = PTArray1(1).Y
            PTArray1(3).X = PTArray1(2).X
            PTArray1(3).Y = PTArray1(0).Y
            xOffsetGeo = PTArray1(0).X
            ' Offset of the next member's top edge. After the first member it is its height plus
            ' the interlayer thickness, so the lower member starts below the layer.
            yOffsetGeo = PTArray1(1).Y - PTArray1(0).Y

            If Math.Min(1, M13_Feld_max) = 1 And n = 0 Then
                yOffsetGeo = yOffsetGeo + ZoomFaktor * t_S
                If t_S > 0 Then
                    PTArray2(0) = PTArray1(1)
                    PTArray2(3) = PTArray1(2)
                    PTArray2(1).X = PTArray2(0).X
                    PTArray2(1).Y = PTArray2(0).Y + ZoomFaktor * t_S
                    PTArray2(2).X = PTArray2(3).X
                    PTArray2(2).Y = PTArray2(1).Y
                    draw_Balkenabschnitt(Display, ptGeo1, 0, PTArray2, "22S2", ColorEinstellungen.MyColorTimberHH, ColorEinstellungen.MyColorBlack, False, 0)
                End If
            End If

            ' In Modul13 both members are timber; otherwise the top member (n=0) is drawn in the
            ' concrete colour.
            If M13.ModulKennung = "Modul13" Or n > 0 Then
                draw_Balkenabschnitt(Display, ptGeo1, 0, PTArray1, "22S2", ColorEinstellungen.MyColorTimberSH, ColorEinstellungen.MyColorBlack, False, 0)
                If Firm = "TORDETRO" Then
                    draw_FibreDirection(Display, PTArray1(1), 33, ZoomFaktor * 0.65 * liSum, 0, Color.Black)
                End If
            Else
                draw_Balkenabschnitt(Display, ptGeo1, 0, PTArray1, "22S2", ColorEinstellungen.MyColorConcrete, ColorEinstellungen.MyColorBlack, False, 0)
            End If

            ' Vertical height dimension on the right edge of the right segment; its text and box
            ' name are assigned after the loop.
            BemKetten(n).NameOfTextBox = ""
            BemKetten(n).BasePnt1 = PTArray1(1)
            BemKetten(n).BasePnt2 = PTArray1(0)
            BemKetten(n).BemText = ""
            BemKetten(n).Angle = 90
            BemKetten(n).Distance = PicScale * 24     '23.3.1
            BemKetten(n).AltPos = "C"c

            ' The left segment moves left by 5% of a segment length and keeps the same Y values.
            ' The interlayer polygon also keeps its previous Y values and only updates X.
            PTArray1(0).X = PTArray1(3).X - ZoomFaktor * 0.05 * (2 * a_4 + a_1 + l_sH)
            PTArray1(1).X = PTArray1(0).X
            PTArray1(2).X = PTArray1(1).X - (2 * a_4 + a_1 + l_sH) * ZoomFaktor
            PTArray1(3).X = PTArray1(2).X
            If Math.Min(1, M13_Feld_max) = 1 And n = 0 AndAlso t_S > 0 Then
                PTArray2(0) = PTArray1(1)
                PTArray2(3) = PTArray1(2)
                PTArray2(1).X = PTArray2(0).X
                PTArray2(2).X = PTArray2(3).X
                draw_Balkenabschnitt(Display, ptGeo1, 0, PTArray2, "S222", ColorEinstellungen.MyColorTimberHH, ColorEinstellungen.MyColorBlack, False, 0)
            End If
            If M13.ModulKennung = "Modul13" Or n > 0 Then
                draw_Balkenabschnitt(Display, ptGeo1, 0, PTArray1, "S222", ColorEinstellungen.MyColorTimberSH, ColorEinstellungen.MyColorBlack, False, 0)
                If Firm = "TORDETRO" Then
                    draw_FibreDirection(Display, PTArray1(2), 13, ZoomFaktor * 0.65 * liSum, 0, Color.Black)
                End If
            Else
                draw_Balkenabschnitt(Display, ptGeo1, 0, PTArray1, "S222", ColorEinstellungen.MyColorConcrete, ColorEinstellungen.MyColorBlack, False, 0)
            End If

            ' i_Sp is the outer left end of the elevation; it serves as the left support and the
            ' span start.
            i_Sp = PTArray1(3).X

            ' Each cross-section is centred on the widest member, while the interlayer strip spans
            ' the full b_Max.
            PTArray1(0).X = ptTemp.X + PicScale * 32 + ZoomFaktor * (b_Max - b(n)) / 2
            PTArray1(1).X = PTArray1(0).X
            PTArray1(2).X = PTArray1(1).X + b(n) * ZoomFaktor
            PTArray1(3).X = PTArray1(2).X
            If Math.Min(1, M13_Feld_max) = 1 And n = 0 AndAlso t_S > 0 Then
                PTArray2(0) = PTArray1(1)
                PTArray2(3) = PTArray1(2)
                PTArray2(1).X = PTArray2(0).X
                PTArray2(2).X = PTArray2(3).X

                PTArray2(0).X = ptTemp.X + PicScale * 32
                PTArray2(1).X = PTArray2(0).X
                PTArray2(2).X = PTArray2(1).X + b_Max * ZoomFaktor
                PTArray2(3).X = PTArray2(2).X
                draw_Balkenabschnitt(Display, ptGeo1, 0, PTArray2, "2222", ColorEinstellungen.MyColorTimberHH, ColorEinstellungen.MyColorBlack, False, 0)
            End If
            If M13.ModulKennung = "Modul13" Or n > 0 Then
                draw_Balkenabschnitt(Display, ptGeo1, 0, PTArray1, "2222", ColorEinstellungen.MyColorTimberHH, ColorEinstellungen.MyColorBlack, False, 0)
            Else
                draw_Balkenabschnitt(Display, ptGeo1, 0, PTArray1, "2222", ColorEinstellungen.MyColorConcrete, ColorEinstellungen.MyColorBlack, False, 0)
            End If

            ' Width dimensions go in slots 2 and 3. For n=0 the test 0 < 0.5 places the chain
            ' above the top edge; for n=1 the test 0.5 < 0.5 fails, so it goes below the bottom
            ' edge.
            i = Math.Min(1, M13_Feld_max) + 1 + n
            BemKetten(i).NameOfTextBox = ""
            If n / 2 < Math.Min(1, M13_Feld_max) / 2 Then
                BemKetten(i).BasePnt1 = PTArray1(0)
                BemKetten(i).BasePnt2 = PTArray1(3)
                BemKetten(i).Distance = -(n + 2) * 0.75 * PicScale * 24     '23.3.1
            Else
                BemKetten(i).BasePnt1 = PTArray1(1)
                BemKetten(i).BasePnt2 = PTArray1(2)
                BemKetten(i).Distance = (n - Math.Floor(Math.Min(1, M13_Feld_max) / 2)) * 0.75 * PicScale * 24     '23.3.1
            End If
            BemKetten(i).BemText = ""
            BemKetten(i).Angle = 0
            BemKetten(i).AltPos = "R"c

            If n = 0 Then
                ptGeo2.X = PTArray1(0).X
            End If

        Next

        i = 0
        If M13.ModulKennung = "Modul13" Then
            BemKetten(i).NameOfTextBox = "txt_hT2"
        Else
            BemKetten(i).NameOfTextBox = "txt_hBeton"
        End If
        ' Dimension texts show the raw input sizes, even when the normalisation drew different
        ' ones.
        BemKetten(i).BemText = M13.TimberElementTop.Querschnittswerte.h.ToString("0.0")

        i = Math.Min(1, M13_Feld_max) + 1
        BemKetten(i).NameOfTextBox = "txt_bT2"
        BemKetten(i).BemText = M13.TimberElementTop.Querschnittswerte.b.ToString("0.0")


        i = 1
        BemKetten(i).NameOfTextBox = "txt_hT1"
        BemKetten(i).BemText = M13.TimberElementSub.Querschnittswerte.h.ToString("0.0")

        i = Math.Min(1, M13_Feld_max) + 2
        BemKetten(i).NameOfTextBox = "txt_bT1"
        BemKetten(i).BemText = M13.TimberElementSub.Querschnittswerte.b.ToString("0.0")

        ptGeo2.Y = PageProperties.BruttoHeight - PicScale * 48 - ZoomFaktor * (1.15 * hSum)     ' - 23.2 - 1.10.18
        ' For Richtung 0 the start lies a_3*sin below the top face. For Richtung 1, (1.15-1)*hSum
        ' lands on the bottom face and the start lies a_3*sin above it.
        ptCursor.Y = PageProperties.BruttoHeight - PicScale * 48 - (ZoomFaktor * ((1.15 - Richtung) * hSum - (-1) ^ Richtung * a_3 * Math.Sin(Alpha_RAD)))  ' 23.2 - 1.10.18

        ' Centres the fastener group across b_Max: with b_Max=10, two fasteners and a_2=4, the
        ' first fastener sits 3 units in from the left.
        m = ptTemp.X + PicScale * 32 + (ZoomFaktor * (b_Max - (Gesamtzahl_Shr - 1) * a_2) / 2)

        If SelSr Then
            Var_z = 2 * (Math.Min(1, M13_Feld_max) + 1) - 1 + 1
            BemKetten(Var_z).NameOfTextBox = ""
            BemKetten(Var_z).BasePnt1 = ptGeo2
            BemKetten(Var_z).BasePnt2.X = m
            BemKetten(Var_z).BasePnt2.Y = ptGeo2.Y
            ' Edge distance to the first fastener, e.g. 0.5*(10-4)=3.0; the same value closes the
            ' chain on the right.
            BemKetten(Var_z).BemText = (0.5 * (b(0) - (Gesamtzahl_Shr - 1) * a_2)).ToString("0.0")
            BemKetten(Var_z).Angle = 0
            BemKetten(Var_z).Distance = -0.75 * PicScale * 24
            BemKetten(Var_z).AltPos = "L"c
        End If

        ' Cross-section fasteners are drawn vertically, with only their vertical projection
        ' l_s*sin as length.
        For z = 1 To Gesamtzahl_Shr
            ptCursor.X = m + (z - 1) * ZoomFaktor * a_2
            MyFastenersIso.draw_SchraubenAnsicht(ptCursor, (-1) ^ Richtung * 90, l_s * Math.Sin(Alpha_RAD) * ZoomFaktor, d_1 * ZoomFaktor, 1, ZoomFaktor)

            If z > 1 And SelSr Then
                Var_z = 2 * (Math.Min(1, M13_Feld_max) + 1) - 1 + z
                BemKetten(Var_z).NameOfTextBox = ""
                ' Each spacing starts where the previous chain link ended, so the chain runs
                ' continuously from edge to edge.
                BemKetten(Var_z).BasePnt1 = BemKetten(Var_z - 1).BasePnt2
                BemKetten(Var_z).BasePnt2.X = ptCursor.X
                BemKetten(Var_z).BasePnt2.Y = BemKetten(Var_z).BasePnt1.Y
                BemKetten(Var_z).BemText = a_2.ToString("0.0")
                BemKetten(Var_z).Angle = 0
                BemKetten(Var_z).Distance = -0.75 * PicScale * 24
                BemKetten(Var_z).AltPos = "C"c
            End If

        Next

        If SelSr Then
            Var_z = 2 * (Math.Min(1, M13_Feld_max) + 1) + Gesamtzahl_Shr
            BemKetten(Var_z).NameOfTextBox = ""
            BemKetten(Var_z).BasePnt1 = BemKetten(Var_z - 1).BasePnt2
            BemKetten(Var_z).BasePnt2.X = ptGeo2.X + b(0) * ZoomFaktor
            BemKetten(Var_z).BasePnt2.Y = BemKetten(Var_z).BasePnt1.Y
            BemKetten(Var_z).BemText = (0.5 * (b(0) - (Gesamtzahl_Shr - 1) * a_2)).ToString("0.0")
            BemKetten(Var_z).Angle = 0
            BemKetten(Var_z).Distance = -0.75 * PicScale * 24
            BemKetten(Var_z).AltPos = "R"c
        End If

        ' The right elevation fastener sits a_4 in from the right end; for Richtung 1 its start
        ' shifts further by l_sH and its angle turns by 180 degrees.
        ptCursor.X = ptTemp.X - PicScale * 16 - ZoomFaktor * (a_4 + Richtung * l_sH)     '23.2 - 1.12.0
        MyFastenersIso.draw_SchraubenAnsicht(ptCursor, 180 - Alpha + Richtung * 180, l_s * ZoomFaktor, d_1 * ZoomFaktor, 1, ZoomFaktor)

        If SelSr Then
            Var_z = 2 * (Math.Min(1, M13_Feld_max) + 1) + Gesamtzahl_Shr + 1
            BemKetten(Var_z).NameOfTextBox = ""
            BemKetten(Var_z).BasePnt1.X = ptCursor.X
            BemKetten(Var_z).BasePnt1.Y = ptGeo2.Y
            BemKetten(Var_z).BasePnt2.X = xOffsetGeo
            BemKetten(Var_z).BasePnt2.Y = BemKetten(Var_z).BasePnt1.Y
            BemKetten(Var_z).BemText = a_4.ToString("0.0")
            BemKetten(Var_z).Angle = 0
            BemKetten(Var_z).Distance = -0.75 * PicScale * 24
            BemKetten(Var_z).AltPos = "R"c
        End If

        ' The second fastener of the right segment is one a_1 further toward the middle.
        ptCursor.X = ptCursor.X - ZoomFaktor * a_1
        MyFastenersIso.draw_SchraubenAnsicht(ptCursor, 180 - Alpha + Richtung * 180, l_s * ZoomFaktor, d_1 * ZoomFaktor, 1, ZoomFaktor)

        If SelSr Then
            Var_z = 2 * (Math.Min(1, M13_Feld_max) + 1) + Gesamtzahl_Shr + 2
            BemKetten(Var_z).NameOfTextBox = ""
            BemKetten(Var_z).BasePnt1.X = ptCursor.X
            BemKetten(Var_z).BasePnt1.Y = ptGeo2.Y
            BemKetten(Var_z).BasePnt2 = BemKetten(Var_z - 1).BasePnt1
            BemKetten(Var_z).BemText = a_1.ToString("0.0")
            BemKetten(Var_z).Angle = 0
            BemKetten(Var_z).Distance = -0.75 * PicScale * 24
            BemKetten(Var_z).AltPos = "L"c
        End If

        ' Mirror of the right segment: the left end lies 2.05 segment lengths left of the right
        ' end, and the angle Alpha mirrors 180-Alpha.
        ptCursor.X = ptTemp.X - PicScale * 16 - ZoomFaktor * (2.05 * (2 * a_4 + a_1 + l_sH) - a_4 - Richtung * l_sH)      '23.2 - 1.14.1
        MyFastenersIso.draw_SchraubenAnsicht(ptCursor, Alpha + Richtung * 180, l_s * ZoomFaktor, d_1 * ZoomFaktor, 1, ZoomFaktor)

        If SelSr Then
            Var_z = 2 * (Math.Min(1, M13_Feld_max) + 1) + Gesamtzahl_Shr + 3
            BemKetten(Var_z).NameOfTextBox = ""
            BemKetten(Var_z).BasePnt1.X = i_Sp
            BemKetten(Var_z).BasePnt1.Y = ptGeo2.Y
            BemKetten(Var_z).BasePnt2.X = ptCursor.X
            BemKetten(Var_z).BasePnt2.Y = ptGeo2.Y
            BemKetten(Var_z).BemText = a_4.ToString("0.0")
            BemKetten(Var_z).Angle = 0
            BemKetten(Var_z).Distance = -0.75 * PicScale * 24
            BemKetten(Var_z).AltPos = "L"c
        End If

        ptCursor.X = ptCursor.X + ZoomFaktor * a_1
        MyFastenersIso.draw_SchraubenAnsicht(ptCursor, Alpha + Richtung * 180, l_s * ZoomFaktor, d_1 * ZoomFaktor, 1, ZoomFaktor)

        If SelSr Then
            Var_z = 2 * (Math.Min(1, M13_Feld_max) + 1) + Gesamtzahl_Shr + 4
            BemKetten(Var_z).NameOfTextBox = ""
            BemKetten(Var_z).BasePnt1 = BemKetten(Var_z - 1).BasePnt2
            BemKetten(Var_z).BasePnt2.X = ptCursor.X
            BemKetten(Var_z).BasePnt2.Y = ptGeo2.Y
            BemKetten(Var_z).BemText = a_1.ToString("0.0")
            BemKetten(Var_z).Angle = 0
            BemKetten(Var_z).Distance = -0.75 * PicScale * 24
            BemKetten(Var_z).AltPos = "R"c
        End If

        If SelSr Then
            ' Fasteners per half span: L_Sys=200, a_4=3, l_sH=0, a_1=24 gives 1+floor(97/24)=5.
            ' The label reads "3x24.0-2.0-3x24.0", where 2.0 = 200-2*(3+4*24).
            Anz_a1 = 1 + Math.Floor((M13.L_Sys / 2 - (a_4 + l_sH)) / a_1)

            Var_z = UBound(BemKetten) - 1
            BemKetten(Var_z).NameOfTextBox = ""
            BemKetten(Var_z).BasePnt1 = BemKetten(2 * (Math.Min(1, M13_Feld_max) + 1) + Gesamtzahl_Shr + 4).BasePnt2
            BemKetten(Var_z).BasePnt2 = BemKetten(2 * (Math.Min(1, M13_Feld_max) + 1) + Gesamtzahl_Shr + 2).BasePnt1
            BemKetten(Var_z).BemText = (Anz_a1 - 2).ToString("0") & "x" & a_1.ToString("0.0") & "-" _
                                       & (M13.L_Sys - 2 * (a_4 + (Anz_a1 - 1) * a_1)).ToString("0.0") & "-" _
                                       & (Anz_a1 - 2).ToString("0") & "x" & a_1.ToString("0.0")
            BemKetten(Var_z).Angle = 0
            BemKetten(Var_z).Distance = -0.75 * PicScale * 24
            BemKetten(Var_z).AltPos = "C"c
        End If

        ' Interlayer dimension from the top of the lower member to the bottom of the upper one,
        ' both on the right edge.
        i = UBound(BemKetten)
        If M13.ModulKennung = "Modul15" Then
            BemKetten(i).NameOfTextBox = "txt_hT2"
        Else
            BemKetten(i).NameOfTextBox = "txt_tS"
        End If
        BemKetten(i).BasePnt1 = BemKetten(1).BasePnt2
        BemKetten(i).BasePnt2 = BemKetten(0).BasePnt1
        BemKetten(i).BemText = t_S.ToString("0.0")
        BemKetten(i).Angle = 90
        BemKetten(i).Distance = PicScale * 24    '23.3.1
        BemKetten(i).AltPos = "T"c

        ' Support triangles under the bottom face at both span ends, 0.15*hSum high and 0.18*hSum
        ' wide.
        ReDim PTArray1(2)
        PTArray1(0).X = i_Sp
        PTArray1(0).Y = PageProperties.BruttoHeight - PicScale * 48 - ZoomFaktor * (0.15 * hSum)     ' - 23.2 - 1.10.18

        PTArray1(1).X = PTArray1(0).X + ZoomFaktor * 0.15 * 0.6 * hSum
        PTArray1(1).Y = PTArray1(0).Y + ZoomFaktor * 0.15 * hSum

        PTArray1(2).X = PTArray1(0).X - ZoomFaktor * 0.15 * 0.6 * hSum
        PTArray1(2).Y = PTArray1(0).Y + ZoomFaktor * 0.15 * hSum

        draw_Balkenabschnitt(Display, ptGeo1, Nothing, PTArray1, "222", ColorEinstellungen.MyColorBlack, ColorEinstellungen.MyColorBlack, False, 0)

        PTArray1(0).X = xOffsetGeo
        PTArray1(1).X = PTArray1(0).X + ZoomFaktor * 0.15 * 0.6 * hSum
        PTArray1(2).X = PTArray1(0).X - ZoomFaktor * 0.15 * 0.6 * hSum

        draw_Balkenabschnitt(Display, ptGeo1, Nothing, PTArray1, "222", ColorEinstellungen.MyColorBlack, ColorEinstellungen.MyColorBlack, False, 0)

        If M13.Var_Bem = 0 Then

            ' Grows the shared array by one while keeping the entries already filled, then adds
            ' the span dimension twice as far out as the other chains.
            ReDim Preserve BemKetten(UBound(BemKetten) + 1)


            i = UBound(BemKetten)
            BemKetten(i).NameOfTextBox = "txt_LSys"
            BemKetten(i).BasePnt1.X = i_Sp
            BemKetten(i).BasePnt1.Y = ptGeo2.Y
            BemKetten(i).BasePnt2.X = xOffsetGeo
            BemKetten(i).BasePnt2.Y = ptGeo2.Y
            BemKetten(i).BemText = M13.L_Sys.ToString("0")
            BemKetten(i).Angle = 0
            BemKetten(i).Distance = -1.5 * PicScale * 24
            BemKetten(i).AltPos = "C"c
        End If

        If M13.Var_Bem = 0 Then
            ptCursor.X = i_Sp
            ' Load arrows run along each elevation segment, 2.25 dimension spacings above the top
            ' face, and are highlighted while the g or q box is active.
            ptCursor.Y = PageProperties.BruttoHeight - PicScale * 48 - ZoomFaktor * (1.15 * hSum) - 2.25 * PicScale * 24      ' - 23.2 - 1.10.18

            ptGeo1.X = i_Sp + ZoomFaktor * (2 * a_4 + a_1 + l_sH)
            ptGeo1.Y = ptCursor.Y
            If NameOfCurTBox = "txt_g" Or NameOfCurTBox = "txt_q" Then
                draw_Streckenlast(Display, ptCursor, ptGeo1, "Q"c, 0.5 * PicScale * 24, Color.Gray, ColorEinstellungen.MyColorHighlight)
            Else
                draw_Streckenlast(Display, ptCursor, ptGeo1, "Q"c, 0.5 * PicScale * 24, Color.Gray, ColorEinstellungen.MyColorBlack)
            End If

            ptCursor.X = i_Sp + ZoomFaktor * 1.05 * (2 * a_4 + a_1 + l_sH)
            ptGeo1.X = xOffsetGeo
            If NameOfCurTBox = "txt_g" Or NameOfCurTBox = "txt_q" Then
                draw_Streckenlast(Display, ptCursor, ptGeo1, "Q"c, 0.5 * PicScale * 24, Color.Gray, ColorEinstellungen.MyColorHighlight)
            Else
                draw_Streckenlast(Display, ptCursor, ptGeo1, "Q"c, 0.5 * PicScale * 24, Color.Gray, ColorEinstellungen.MyColorBlack)
            End If
        End If


        ' Dimensions are drawn last, after every BemKetten slot has been set.
        draw_Bemassung(Display, NameOfCurTBox)

    End Sub

End Class
