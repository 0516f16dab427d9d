' Draws a dimensioned two-view sketch of a beam connection into a Graphics surface: a side view of
' the secondary beam with its rectangular or round web opening and the load symbols on both sides
' of it, and a cross-section of the main girder beside it. Geometry comes either from the M09
' calculation object or from fixed proportions of a 24-unit height, and the screw data comes from
' M09's connector list at SrIndex. One common scale keeps both views inside the page area. The
' method fills the BemKetten dimension chains as it places each shape, and the final
' draw_Bemassung call then renders those chains.
Imports System.Math
Imports GrafikGrundeinstellungen.GrafikGrundeinstellungenClass
Imports Ausgabe.AusgabeTabulator
Imports AllgemeineRoutinen.General_in_und_Output

''' <summary>
''' Keeps only the Firm string from its constructor; every drawing call re-reads all geometry from
''' the M09 object it is given.
''' </summary>
Public Class StatikM09_GrafikIso

    ''' <summary>
    ''' Compared against fixed literals to switch per-firm drawing details, and passed to the
    ''' fastener drawer.
    ''' </summary>
    Private Firm As String

    Sub New(ByVal CurFirm As String)

        Me.Firm = CurFirm

    End Sub

    ''' <summary>
    ''' SelSr chooses the data of the selected screw; otherwise spacing values come from
    ''' HeadElementSpacing. In both cases SrIndex must be a valid index into
    ''' M09.MyConnectorList.ConnectorList. GeoFromInput chooses between real dimensions and a
    ''' schematic shape. NameOfCurTBox highlights the load symbol that belongs to the focused text
    ''' box.
    ''' </summary>
    Overloads Sub PaintGraphikM09(ByVal Display As Graphics, ByVal M09 As StatikM09_BerechnungIso, _
                                  ByVal NameOfCurTBox As String, ByVal SelSr As Boolean, ByVal PrintSrBem As Boolean, _
                                  ByVal SrIndex As Integer, ByVal GeoFromInput As Boolean)

        Dim b As Single
        Dim h As Single
        Dim d_1 As Single
        Dim l_s As Single
        Dim Temp As Single
        Dim n90 As Integer

        Dim s As Single
        Dim h_ro As Single
        Dim h_ru As Single
        Dim h_d As Single

        Dim a As Single

        Dim X As Single
        Dim L_Edge As Single
        Dim M As Single
        Dim MAtt() As PointF
        Dim i As Integer
        Dim PG As Drawing2D.GraphicsPath
        Dim Rec As Rectangle
        Dim TempSr As GrafikGrundeinstellungen.GrafikFastenersIso

        Dim PosOfYCs As PointF = Nothing
        Dim dPosOfYCs As PointF
        Dim PenForYCs As New Pen(Color.Black, 2)
        Dim CurSrIndex As Integer = -1

        ' For three specific Firm values CurSrIndex takes SrIndex; for all other firms it stays
        ' -1.
        If Me.Firm = "TORDETRO" Or Me.Firm = "ALDENIA" Or Me.Firm = "SOLLAVO" Then
            CurSrIndex = SrIndex

        End If

        ' Holds the fastener used by every later draw_SchraubenAnsicht call, so it must be set up
        ' before any screw is drawn.
        TempSr = New GrafikGrundeinstellungen.GrafikFastenersIso(Display, Me.Firm)

        Dim Picture_Width_Left As Single
        Dim Picture_Height_Left As Single


        ' Drawing area is the gross page size less fixed margins of 132 and 129 PicScale units.
        Picture_Width_Left = CType(Ausgabe.AusgabeTabulator.PageProperties.BruttoWidth - 132.0 * PicScale, Single)
        Picture_Height_Left = CType(Ausgabe.AusgabeTabulator.PageProperties.BruttoHeight - 129.0 * PicScale, Single)

        Dim l_f As Single
        Dim l_a As Single
        Dim a_1cG_add As Single
        Dim a_1cG_a As Single
        Dim a_2G_a As Single
        Dim l As Single
        Dim b_s As Single

        '***************************************************************
        ' Retrieving the geometry information of the connection
        '***************************************************************

        If GeoFromInput Then

            b = M09.TimberElement.Querschnittswerte.b
            h = M09.TimberElement.Querschnittswerte.h
            h_ro = M09.h_ro
            h_ru = M09.h_ru
            h_d = M09.h_d
            a = M09.a
            l_f = M09.L_V
            l_a = M09.L_A

        Else

            ' Schematic proportions used when no real input is drawn. The dimension texts further
            ' down still read M09's own values, so the labels can differ from the drawn
            ' proportions.
            h = 24
            b = h / 2
            h_ro = h / 4
            h_ru = h / 4
            h_d = h / 2
            a = h_d
            l_f = h
            l_a = h / 2

        End If

        ' Drawn length of the secondary beam: the part up to the opening, the opening, and half a
        ' beam height past it. Defaults: 24 + 12 + 12 = 48.
        l = l_f + a + h / 2

        '----------------------------------------------------------------
        ' Get geometry data of selected dowel type and connector position
        '----------------------------------------------------------------

        If SelSr Then

            d_1 = M09.MyConnectorList.ConnectorList(SrIndex).d_1
            l_s = M09.MyConnectorList.ConnectorList(SrIndex).l_s
            n90 = M09.MyConnectorList.ConnectorList(SrIndex).ShearConnection.n90
            ' SingleParamterList1 must hold at least two entries: index 0 gives the edge offset
            ' b_s and index 1 gives the offset s.
            b_s = M09.MyConnectorList.ConnectorList(SrIndex).SingleParamterList1(0)
            s = M09.MyConnectorList.ConnectorList(SrIndex).SingleParamterList1(1)
            ' Screws sit 3 diameters from the opening edges, and the girder spacing starts from
            ' half the width at each edge.
            a_1cG_a = 3
            a_2G_a = b / 2
            a_1cG_add = 3
            TempSr.Fastener = M09.MyConnectorList.ConnectorList(SrIndex)

        Else

            d_1 = 0.6
            ' s and b_s stay 0 in this branch, so the screws sit on the lower and upper beam
            ' edges. Example: h_ro=h_ru=6, h=24 gives l_s=12.
            l_s = Min(2 * (Max(h_ro, h_ru)), h)
            n90 = 1
            a_1cG_a = M09.MyConnectorList.ConnectorList(SrIndex).HeadElementSpacing.a_1cG
            a_2G_a = M09.MyConnectorList.ConnectorList(SrIndex).HeadElementSpacing.a_2cG
            a_1cG_add = M09.MyConnectorList.ConnectorList(SrIndex).HeadElementSpacing.a_2G_Min

        End If

        '------------------------------------------------------------------------
        ' Erzeuge BemKetten
        '------------------------------------------------------------------------

        If SelSr Then

            ' Indices 0 to 7 hold the fixed chains, 8 and 9 hold the screw-to-opening distances,
            ' and 10 to 10+n90 hold the girder-width chain, which has n90+1 segments for n90
            ' screws.
            ReDim BemKetten(10 + n90)

        Else

            ' Without a selected screw, only chains 0 to 7 are written, so eight slots are enough.
            ReDim BemKetten(7)

        End If

        '------------------------------------------------------------------------
        ' Calculate the scale factor for the draw.
        '------------------------------------------------------------------------

        Dim ScaleY As Single
        Dim ScaleX As Single
        Dim Scale As Single
        Dim Distance As Single

        ' The width must fit the side-view length plus the girder width, and the height must fit
        ' h. Defaults: X scale = W/60 and Y scale = H/24.
        ScaleX = (Picture_Width_Left / (l + b))
        ScaleY = (Picture_Height_Left / (h))


        ' Taking the smaller factor for both axes keeps the views undistorted, so the X and Y
        ' scales are interchangeable from here on.
        Scale = Min(ScaleX, ScaleY)
        ScaleX = Scale
        ScaleY = Scale
        ' Sets the x position for the right end of the side view, as its share l/(l+b) of the
        ' width plus a margin. With the defaults this is 62*PicScale + 0.8*W.
        Distance = CType(PicScale * 62.0 + l / (l + b) * Picture_Width_Left, Single)

        '------------------------------------------------------------------------
        ' Zeichne die Nebenträger
        '------------------------------------------------------------------------

        Dim PointOfSection As PointF

        ' Secondary-beam outline corners: 0 is bottom-right, 1 bottom-left, 2 top-left, 3
        ' top-right.
        ReDim MAtt(3)
        MAtt(0).X = CType(Distance - PicScale * 1.5 * 16, Single)
        MAtt(0).Y = CType(Ausgabe.AusgabeTabulator.PageProperties.BruttoHeight - 1.5 * PicScale * 48, Single)
        MAtt(1).X = MAtt(0).X - (l * ScaleX)
        MAtt(1).Y = MAtt(0).Y
        MAtt(2).X = MAtt(1).X
        MAtt(2).Y = MAtt(1).Y - (h * ScaleY)
        MAtt(3).X = MAtt(0).X
        MAtt(3).Y = MAtt(2).Y

        PG = New Drawing2D.GraphicsPath()
        ' The opening starts l_f from the left end and h_ro below the top edge. It is a units wide
        ' and h_d high.
        Rec = New Rectangle(CInt(MAtt(2).X + (l_f * ScaleX)), CInt(MAtt(2).Y + (h_ro * ScaleY)), CInt(a * ScaleX), CInt(h_d * ScaleY))

        If M09.RechteckForm = True Then
            PG.AddRectangle(Rec)

        Else
            PG.AddEllipse(Rec)
        End If

        ' Excluding the opening from the clip keeps the beam fill out of it. The clip stays active
        ' for all later drawing on Display.
        Display.SetClip(PG, Drawing2D.CombineMode.Exclude)
        ' PointOfSection has not been assigned yet, so it is passed as its zero default.
        Call GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil1.draw_Balkenabschnitt(Display, PointOfSection, 0, _
                                                         MAtt, "222S", MyColorEinstellungen.ColorEinstellungen.MyColorTimberSH, MyColorEinstellungen.ColorEinstellungen.MyColorBlack, _
                                                         False, 0)

        ' Only one Firm value gets the fibre-direction mark. It is placed at the top-left corner,
        ' with a length of a quarter of the scaled height.
        If Me.Firm = "TORDETRO" Then
            ' Draw the fibre direction
            Call GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil1.draw_FibreDirection(Display, MAtt(2), 11, _
                                                            ScaleX * h / 4, 0, Color.Black)

        End If

        ' The outline is drawn after the fill, with the 2-pixel pen, so the opening edge stays
        ' visible.
        If M09.RechteckForm = True Then
            Display.DrawRectangle(PenForYCs, Rec)
        Else
            Display.DrawEllipse(PenForYCs, Rec)
        End If


        ' Left screw sits a_1cG_a*d_1 before the opening. It is raised by s when the lower
        ' residual height is larger, otherwise by b_s. When h_ru and h_ro are equal, both screws
        ' use b_s.
        PosOfYCs.X = MAtt(1).X + ((l_f - a_1cG_a * d_1) * ScaleX)

        If h_ru > h_ro Then
            PosOfYCs.Y = MAtt(1).Y - (s * ScaleY)
        Else
            PosOfYCs.Y = MAtt(1).Y - (b_s * ScaleY)

        End If

        ' The right screw mirrors the left one on the far side of the opening. It hangs from the
        ' top edge MAtt(2).Y and is offset downward.
        dPosOfYCs.X = MAtt(1).X + ((l_f + a + a_1cG_a * d_1) * ScaleX)

        If h_ro > h_ru Then
            dPosOfYCs.Y = MAtt(2).Y + (s * ScaleY)
        Else
            dPosOfYCs.Y = MAtt(2).Y + (b_s * ScaleY)

        End If

        '**************************************************************
        ' Draw Bounding Boxes
        '**************************************************************

        Dim i1 As Integer

        i1 = 0
        ' Chains 0 to 6 name a text box, which lets draw_Bemassung match them against
        ' NameOfCurTBox.
        BemKetten(i1).NameOfTextBox = "txt_L_A"
        BemKetten(i1).BasePnt1.X = MAtt(1).X + (l_f - l_a) * ScaleX
        BemKetten(i1).BasePnt1.Y = MAtt(1).Y
        BemKetten(i1).BasePnt2.X = MAtt(1).X + l_f * ScaleX
        BemKetten(i1).BasePnt2.Y = MAtt(1).Y
        BemKetten(i1).BemText = M09.L_A.ToString("0.0")
        BemKetten(i1).Angle = 0
        BemKetten(i1).Distance = 24 * PicScale
        BemKetten(i1).AltPos = "L"c

        ' a

        i1 = 1
        BemKetten(i1).NameOfTextBox = "txt_a"
        BemKetten(i1).BasePnt1.X = MAtt(1).X + l_f * ScaleX
        BemKetten(i1).BasePnt1.Y = MAtt(1).Y
        BemKetten(i1).BasePnt2.X = BemKetten(i1).BasePnt1.X + a * ScaleX
        BemKetten(i1).BasePnt2.Y = MAtt(1).Y
        BemKetten(i1).BemText = M09.a.ToString("0.0")
        BemKetten(i1).Angle = 0
        BemKetten(i1).Distance = 24 * PicScale
        BemKetten(i1).AltPos = "R"c

        ' l_F

        i1 = 2
        BemKetten(i1).NameOfTextBox = "txt_L_V"
        BemKetten(i1).BasePnt1 = MAtt(1)
        BemKetten(i1).BasePnt2.X = MAtt(1).X + l_f * ScaleX
        BemKetten(i1).BasePnt2.Y = MAtt(1).Y
        BemKetten(i1).BemText = M09.L_V.ToString("0.0")
        BemKetten(i1).Angle = 0
        BemKetten(i1).Distance = 48 * PicScale
        BemKetten(i1).AltPos = "R"c


        ' h_ru

        i1 = 3
        ' Chains 3 to 5 stack up the right end of the beam from bottom to top: h_ru, then h_d,
        ' then h_ro up to the top corner MAtt(3).
        BemKetten(i1).NameOfTextBox = "txt_h_ru"
        BemKetten(i1).BasePnt1 = MAtt(0)
        BemKetten(i1).BasePnt2.X = MAtt(0).X
        BemKetten(i1).BasePnt2.Y = MAtt(0).Y - h_ru * ScaleY
        BemKetten(i1).BemText = M09.h_ru.ToString("0.0")
        BemKetten(i1).Angle = 90
        BemKetten(i1).Distance = 24 * PicScale
        BemKetten(i1).AltPos = "L"c

        ' h_d

        i1 = 4
        BemKetten(i1).NameOfTextBox = "txt_h_d"
        BemKetten(i1).BasePnt1.X = MAtt(0).X
        BemKetten(i1).BasePnt1.Y = MAtt(0).Y - h_ru * ScaleY
        BemKetten(i1).BasePnt2.X = MAtt(0).X
        BemKetten(i1).BasePnt2.Y = MAtt(0).Y - (h_ru + h_d) * ScaleY
        BemKetten(i1).BemText = M09.h_d.ToString("0.0")
        BemKetten(i1).Angle = 90
        BemKetten(i1).Distance = 24 * PicScale
        BemKetten(i1).AltPos = "C"c

        ' h_ro

        i1 = 5
        BemKetten(i1).NameOfTextBox = "txt_h_ro"
        BemKetten(i1).BasePnt1.X = MAtt(0).X
        BemKetten(i1).BasePnt1.Y = MAtt(0).Y - (h_ru + h_d) * ScaleY
        BemKetten(i1).BasePnt2 = MAtt(3)
        BemKetten(i1).BemText = M09.h_ro.ToString("0.0")
        BemKetten(i1).Angle = 90
        BemKetten(i1).Distance = 24 * PicScale
        BemKetten(i1).AltPos = "R"c

        ' h

        i1 = 6
        ' The total height chain sits at twice the offset, outside the three partial chains.
        BemKetten(i1).NameOfTextBox = "txt_h"
        BemKetten(i1).BasePnt1 = MAtt(0)
        BemKetten(i1).BasePnt2 = MAtt(3)
        BemKetten(i1).BemText = M09.TimberElement.Querschnittswerte.h.ToString("0.0")
        BemKetten(i1).Angle = 90
        BemKetten(i1).Distance = 48 * PicScale
        BemKetten(i1).AltPos = "L"c

        If SelSr Then

            ' Chains 8 and 9 have an empty text-box name and a negative distance, so they are
            ' placed on the other side of the top edge.
            i1 = 8
            BemKetten(i1).NameOfTextBox = ""
            BemKetten(i1).BasePnt1.X = PosOfYCs.X
            BemKetten(i1).BasePnt1.Y = MAtt(2).Y
            BemKetten(i1).BasePnt2.X = MAtt(1).X + l_f * ScaleX
            BemKetten(i1).BasePnt2.Y = MAtt(2).Y
            BemKetten(i1).BemText = (a_1cG_a * d_1).ToString("0.0")
            BemKetten(i1).Angle = 0
            BemKetten(i1).Distance = -24 * PicScale
            BemKetten(i1).AltPos = "L"c

            i1 = 9
            BemKetten(i1).NameOfTextBox = ""
            BemKetten(i1).BasePnt1.X = MAtt(1).X + (l_f + a) * ScaleX
            BemKetten(i1).BasePnt1.Y = MAtt(2).Y
            BemKetten(i1).BasePnt2.X = dPosOfYCs.X
            BemKetten(i1).BasePnt2.Y = MAtt(2).Y
            BemKetten(i1).BemText = (a_1cG_a * d_1).ToString("0.0")
            BemKetten(i1).Angle = 0
            BemKetten(i1).Distance = -24 * PicScale
            BemKetten(i1).AltPos = "R"c

        End If

        ' Drawing of bending moments

        PointOfSection.X = MAtt(0).X - (h / 2 - 5 * d_1) * ScaleX
        PointOfSection.Y = MAtt(0).Y - (h_ru + h_d / 2) * ScaleY

        ' The load pair on the right sits at the opening's mid-height, h/2 - 5*d_1 in from the
        ' beam end. A second, mirrored pair sits h/2 + a + 5*d_1 in, left of the opening. In each
        ' pair the force arrow is shifted by h_d/3 above or below that mid-height.
        GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil4.draw_SingleMoment(Display, PointOfSection, h_d * ScaleY, 90, CType(IIf(NameOfCurTBox = "txt_M_d", MyColorEinstellungen.ColorEinstellungen.MyColorHighlight, MyColorEinstellungen.ColorEinstellungen.MyColorBlack), Drawing.Color), False)

        ' The force arrow length is two thirds of the opening height.
        PointOfSection.Y = MAtt(0).Y - (h_ru + h_d / 2 + h_d / 3) * ScaleY
        GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil4.draw_SingleForce(Display, PointOfSection, CType(2 / 3 * h_d * ScaleY, Single), -90, CType(IIf(NameOfCurTBox = "txt_V_d", MyColorEinstellungen.ColorEinstellungen.MyColorHighlight, MyColorEinstellungen.ColorEinstellungen.MyColorBlack), Drawing.Color), "")

        PointOfSection.X = MAtt(0).X - (h / 2 + a + 5 * d_1) * ScaleX
        PointOfSection.Y = MAtt(0).Y - (h_ru + h_d / 2) * ScaleY

        GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil4.draw_SingleMoment(Display, PointOfSection, h_d * ScaleY, 90, CType(IIf(NameOfCurTBox = "txt_M_d", MyColorEinstellungen.ColorEinstellungen.MyColorHighlight, MyColorEinstellungen.ColorEinstellungen.MyColorBlack), _
                                                  Drawing.Color), True)
        PointOfSection.Y = MAtt(0).Y - (h_ru + h_d / 2 - h_d / 3) * ScaleY
        GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil4.draw_SingleForce(Display, PointOfSection, CType(2 / 3 * h_d * ScaleY, Single), 90, CType(IIf(NameOfCurTBox = "txt_V_d", MyColorEinstellungen.ColorEinstellungen.MyColorHighlight, MyColorEinstellungen.ColorEinstellungen.MyColorBlack), Drawing.Color), "")

        ' *******************************************************************
        ' Draw the main girder
        ' *******************************************************************

        PointOfSection.X = (MAtt(3).X + MAtt(2).X) / 2
        PointOfSection.Y = Ausgabe.AusgabeTabulator.PageProperties.BruttoHeight - 28

        Temp = PointOfSection.Y - MAtt(3).Y
        ' Preserve keeps MAtt(0).Y, so the girder section shares the side view's bottom line.
        ReDim Preserve MAtt(3)

        ' The girder's left edge is 56*PicScale to the right of the side view's end, which is at
        ' Distance - 24*PicScale.
        MAtt(0).X = Distance + PicScale * 32
        MAtt(0).Y = MAtt(0).Y
        MAtt(1).X = MAtt(0).X
        MAtt(1).Y = MAtt(0).Y - (h * ScaleY)
        MAtt(2).X = MAtt(1).X + (b * ScaleX)
        MAtt(2).Y = MAtt(1).Y
        MAtt(3).X = MAtt(2).X
        MAtt(3).Y = MAtt(0).Y

        ' The chain for b is filled here because it needs the girder corners, although its slot 7
        ' comes before the screw chains.
        i1 = 7
        BemKetten(i1).NameOfTextBox = "txt_b"
        BemKetten(i1).BasePnt1 = MAtt(0)
        BemKetten(i1).BasePnt2 = MAtt(3)
        BemKetten(i1).BemText = M09.TimberElement.Querschnittswerte.b.ToString("0.0")
        BemKetten(i1).Angle = 0
        BemKetten(i1).Distance = 24 * PicScale
        BemKetten(i1).AltPos = "C"c

        ' Draw the main girder
        PointOfSection.X = 0
        ' Resets the section point for the girder call.
        PointOfSection.Y = 0

        Call GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil1.draw_Balkenabschnitt(Display, PointOfSection, 0, _
                                                         MAtt, "2222", MyColorEinstellungen.ColorEinstellungen.MyColorTimberHH, MyColorEinstellungen.ColorEinstellungen.MyColorBlack, False, 0)

        ' Side-view screws: the left one points with -90 and the right one with 90. Length and
        ' diameter are scaled by the shared factor.
        Call TempSr.draw_SchraubenAnsicht(PosOfYCs, -90, l_s * ScaleX, d_1 * ScaleY, 1, ScaleY)

        Call TempSr.draw_SchraubenAnsicht(dPosOfYCs, 90, l_s * ScaleX, d_1 * ScaleY, 1, ScaleY)

        ' M is the width left over once the minimum spacings are placed. It can be negative.
        M = b - (2 * a_2G_a + (n90 - 1) * a_1cG_add)
        ' Both spacings are scaled by b/(2*a_2G_a+(n90-1)*a_1cG_add), so that 2*L_Edge + (n90-1)*X
        ' = b. Example: b=12, a_2G_a=6, a_1cG_add=3, n90=2 gives a sum of 15, L_Edge=4.8 and
        ' X=2.4.
        L_Edge = a_2G_a * (1 + (1 / (2 * a_2G_a + (n90 - 1) * a_1cG_add) * M))
        X = a_1cG_add * (1 + (1 / (2 * a_2G_a + (n90 - 1) * a_1cG_add) * M))

        ' Zeichne die Verbindungsmittel
        If n90 = 1 Then
            ' A single screw is centred. With a selected screw this equals L_Edge, because a_2G_a
            ' = b/2.
            PosOfYCs.X = MAtt(0).X + ((b * ScaleX) / 2)
        Else
            PosOfYCs.X = MAtt(0).X + (L_Edge * ScaleX)
        End If

        ' Measure
        If SelSr Then

            ' Chain 10 runs from the girder's top-left corner to the first screw.
            i1 = 10
            BemKetten(i1).NameOfTextBox = ""
            BemKetten(i1).BasePnt1 = MAtt(1)
            BemKetten(i1).BasePnt2.X = PosOfYCs.X
            BemKetten(i1).BasePnt2.Y = MAtt(1).Y
            BemKetten(i1).BemText = L_Edge.ToString("0.0")
            BemKetten(i1).Angle = 0
            BemKetten(i1).Distance = -24 * PicScale
            BemKetten(i1).AltPos = "L"c

        End If

        ' Girder screws keep PosOfYCs.Y from the left side-view screw, so they are drawn at the
        ' same height.
        Call TempSr.draw_SchraubenAnsicht(PosOfYCs, -90, l_s * ScaleX, d_1 * ScaleY, 1, ScaleY)

        For i = 1 To n90 - 1

            PosOfYCs.X = PosOfYCs.X + (X * ScaleX)
            Call TempSr.draw_SchraubenAnsicht(PosOfYCs, -90, l_s * ScaleX, d_1 * ScaleY, 1, ScaleY)

            If SelSr Then

                i1 = 10 + i
                BemKetten(i1).NameOfTextBox = ""
                ' Each gap chain starts where the previous one ended, so indices 10 to 9+n90 form
                ' one continuous row.
                BemKetten(i1).BasePnt1 = BemKetten(9 + i).BasePnt2
                BemKetten(i1).BasePnt2.X = PosOfYCs.X
                BemKetten(i1).BasePnt2.Y = BemKetten(9 + i).BasePnt2.Y
                BemKetten(i1).BemText = X.ToString("0.0")
                BemKetten(i1).Angle = 0
                BemKetten(i1).Distance = -24 * PicScale
                BemKetten(i1).AltPos = "C"c

            End If

        Next

        If SelSr Then

            ' The last chain closes the row at the top-right corner MAtt(2).
            i1 = 10 + n90
            BemKetten(i1).NameOfTextBox = ""
            BemKetten(i1).BasePnt1 = BemKetten(9 + n90).BasePnt2
            BemKetten(i1).BasePnt2 = MAtt(2)
            BemKetten(i1).BemText = L_Edge.ToString("0.0")
            BemKetten(i1).Angle = 0
            BemKetten(i1).Distance = -24 * PicScale
            BemKetten(i1).AltPos = "R"c


        End If

        '**************************************************************
        ' Draw arrow for Bounding Boxes
        '**************************************************************

        ReDim MAtt(0 To 2)

        ' Small filled triangle: its tip is at the start of the L_A chain on the lower edge, and
        ' its base lies 14.4*PicScale below.
        MAtt(0) = BemKetten(0).BasePnt1
        MAtt(1).X = CType(MAtt(0).X + (PicScale * 8.4), Single)
        MAtt(1).Y = CType(MAtt(0).Y + (PicScale * 14.4), Single)
        MAtt(2).X = CType(MAtt(0).X - (PicScale * 8.4), Single)
        MAtt(2).Y = MAtt(1).Y

        Call GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil1.draw_Balkenabschnitt(Display, PointOfSection, 0, MAtt, _
                               "222", MyColorEinstellungen.ColorEinstellungen.MyColorBlack, MyColorEinstellungen.ColorEinstellungen.MyColorBlack, False, 0)

        ' Malen der Bemassung

        Call GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil3.draw_Bemassung(Display, NameOfCurTBox)

        ' Clean-up

        PG.Dispose()
        ' Disposes the path and pen created in this method. TempSr is left untouched.
        PenForYCs.Dispose()

    End Sub

End Class
