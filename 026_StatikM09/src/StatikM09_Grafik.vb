' Draws a timber beam with an opening in two views. The side view shows the rectangular or
' elliptical hole cut out, a screw on each side of it, and the design moment and shear arrows; the
' cross-section shows the screw row across the width. StatikM_BerechnungObj must be set before
' painting, because its setter copies FIRM, and FIRM decides whether the chosen screw index and
' the fibre direction reach the drawing. PaintGraphikM09 takes its geometry either from the input
' or from a fixed schematic and scales both views with one common factor. It fills the BemKetten
' dimension entries as it draws and calls draw_Bemassung last.
Imports Statik_DIN
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports StatikM09.StatikM09_Berechnung
Imports GrafikGrundeinstellungen.GrafikGrundeinstellungenClass
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil1
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil2
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil3
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil4
Imports MyColorEinstellungen.ColorEinstellungen
Imports VMTreeVerwalten.VM_TreeVerwaltenClass


Public Class StatikM09_Grafik

    ''' <summary>
    ''' Source of FIRM; the drawing method itself reads no other member of this object.
    ''' </summary>
    Private _StatikM_BerechnungObj As StatikM09_Berechnung
    Private _FIRM As String

    Public Property StatikM_BerechnungObj() As StatikM09_Berechnung
        Set(ByVal value As StatikM09_Berechnung)
            _StatikM_BerechnungObj = value
            ' FIRM is copied once at assignment, so later changes to the calculation object's FIRM
            ' are not seen here; assigning Nothing throws at this line.
            _FIRM = _StatikM_BerechnungObj.FIRM
        End Set
        Get
            Return _StatikM_BerechnungObj
        End Get
    End Property


    Public ReadOnly Property FIRM() As String
        Get
            Return _FIRM
        End Get
    End Property

    '************************************************
    'Grafik mit Kraefteverlauf
    '************************************************
    Public Sub PaintGraphikM09(ByVal Display As Graphics, ByVal M09 As Statik_M09,
                               ByVal NameOfCurTBox As String, ByVal SelSr As Boolean, ByVal PrintSrBem As Boolean, ByVal SrIndex As Integer, ByVal GeoFromInput As Boolean)

        ' The side view's points run 0 bottom-right, 1 bottom-left, 2 top-left, 3 top-right; GDI Y
        ' grows downward, so a top edge is bottom Y minus height times scale.
        Dim Schnitt0 As PointF
        Dim Pkt1 As PointF
        Dim Pkt2 As PointF
        Dim POS2 As PointF
        Dim Pen1 As Pen
        Dim Dy As Single
        Dim SF As Single
        Dim RectPathLast As Drawing2D.GraphicsPath
        Dim rectf As Rectangle
        Dim SrDistY_o As Single
        Dim SrDistY_u As Single
        Dim SrDistX_l As Single
        Dim Lv As Single
        Dim Z As Integer
        Dim i As Integer
        Dim PointList() As PointF
        Dim SF_1 As Single
        Dim SF_2 As Single
        Dim SF_3 As Single
        Dim XposOfs As Single
        Dim Lbl_OffSet As Single
        Dim g_d As Single
        Dim g_h As Single
        Dim g_h_ro As Single
        Dim g_h_ru As Single
        Dim g_h_d As Single
        Dim g_AnzMsr As Single
        Dim g_a As Single
        Dim g_L_A As Single
        Dim Sr_ls As Single

        Pen1 = New Pen(Color.Black, 2)

        ' -1 is passed on to draw_SchraubenAnsicht for every FIRM value except the one checked
        ' next, which gets the real SrIndex.
        Dim SrIndexFuerGraffik As Integer = -1

        If FIRM = "TORDETRO" Then SrIndexFuerGraffik = SrIndex

        ' Usable drawing area is the gross page size less fixed margins that scale with PicScale.
        Dim FreeWidth As Single = Ausgabe.AusgabeTabulator.PageProperties.BruttoWidth - 132.0 * PicScale
        Dim FreeHeight As Single = Ausgabe.AusgabeTabulator.PageProperties.BruttoHeight - 129.0 * PicScale

        If GeoFromInput = True Then
            g_d = M09.Eingabe.b
            g_h = M09.Eingabe.h
            g_h_ro = M09.Eingabe.h_ro
            g_h_ru = M09.Eingabe.h_ru
            g_h_d = M09.Eingabe.h_d
            g_a = M09.Eingabe.a
            Lv = M09.Eingabe.L_V
            g_L_A = M09.Eingabe.L_A
        Else
            ' Fixed schematic for drawing without real dimensions: with h = 24 this gives d = 12,
            ' h_ro = h_ru = 6, h_d = a = 12, Lv = 24 and L_A = 12. The dimension texts still print
            ' the input values.
            g_h = 24
            g_d = g_h / 2
            g_h_ro = g_h / 4
            g_h_ru = g_h / 4
            g_h_d = g_h / 2
            g_a = g_h_d
            Lv = g_h
            g_L_A = g_h / 2
        End If

        ' Horizontal length of the side view: the beam before the hole, the hole, and half a
        ' height after it; the schematic gives 24 + 12 + 12 = 48.
        g_AnzMsr = Lv + g_a + g_h / 2

        If SelSr Then
            Dy = SrListe(SrIndex).d_1
            Sr_ls = SrListe(SrIndex).l_s      'Schaftllaenge der Schraube
            Z = SrListe(SrIndex).Anzahl     'Anzahl der Schrauben
            SrDistY_o = M09.SchraubenVerstaerkung.sVMmax
            SrDistY_u = M09.SchraubenVerstaerkung.sVMmin
        Else
            ' Without a selected screw, default spacing factors are written into
            ' M09.SchraubenVerstaerkung, a copy of the caller's structure. SrDistY_o and
            ' SrDistY_u stay 0, so the screws then start right at the beam edges.
            Dy = 0.6
            Sr_ls = AllgemeineRoutinen.AllgemeineRoutinenClass.Min(2 * AllgemeineRoutinen.AllgemeineRoutinenClass.Max(g_h_ro, g_h_ru), g_h)
            Z = 1
            M09.SchraubenVerstaerkung.a_1c = 5
            M09.SchraubenVerstaerkung.a_2 = 4
            M09.SchraubenVerstaerkung.a_2c = 2.5
        End If

        If SelSr = True Then
            ' Slots 0 to 7 hold the fixed dimensions, 8 and 9 the screw edge distances, and 10 to
            ' 10+Z the Z+1 gaps of the screw row; for example, Z = 3 needs index 13. Without a
            ' screw, only slots 0 to 7 are used.
            ReDim BemKetten(10 + Z)
        Else
            ReDim BemKetten(7)
        End If
        ' One scale factor for both axes keeps the proportions. For example, FreeWidth 600 over 48
        ' + 12 gives 10, and FreeHeight 300 over 24 gives 12.5, so both become 10.
        SF_1 = FreeWidth / (g_AnzMsr + g_d)
        SF_2 = FreeHeight / g_h

        SF_3 = AllgemeineRoutinen.AllgemeineRoutinenClass.Min(SF_1, SF_2)

        SF_1 = SF_3
        SF_2 = SF_3

        ' Divides the free width in the ratio of side-view length to cross-section width; the side
        ' view's right end lies a fixed margin left of this point, and the cross-section starts a
        ' fixed margin right of it.
        XposOfs = PicScale * 62.0 + g_AnzMsr / (g_AnzMsr + g_d) * FreeWidth


        'Punkte-Array bestimmen--------------------------------------------------
        ReDim PointList(3)
        PointList(0).X = XposOfs - PicScale * 1.5 * 16
        PointList(0).Y = Ausgabe.AusgabeTabulator.PageProperties.BruttoHeight - 1.5 * PicScale * 48

        PointList(1).X = PointList(0).X - g_AnzMsr * SF_1
        PointList(1).Y = PointList(0).Y

        PointList(2).X = PointList(1).X
        PointList(2).Y = PointList(1).Y - g_h * SF_2

        PointList(3).X = PointList(0).X
        PointList(3).Y = PointList(2).Y

        RectPathLast = New Drawing2D.GraphicsPath

        ' Hole sits Lv from the beam's left end and h_ro below its top edge; Rectangle takes
        ' integers, so the scaled values are rounded to whole pixels.
        rectf = New Rectangle(PointList(2).X + Lv * SF_1, PointList(2).Y + g_h_ro * SF_2, g_a * SF_1, g_h_d * SF_2)

        If M09.Eingabe.RechteckForm = True Then
            RectPathLast.AddRectangle(rectf)
        Else
            RectPathLast.AddEllipse(rectf)
        End If

        ' Excluding the hole from the clip keeps the beam fill from painting into it; the clip
        ' stays active for everything drawn later in this method.
        Display.SetClip(RectPathLast, Drawing2D.CombineMode.Exclude)


        draw_Balkenabschnitt(Display, Schnitt0, 0, PointList, "222S", MyColorTimberSH, MyColorBlack, False, 0)

        If FIRM = "TORDETRO" Then draw_FibreDirection(Display, PointList(2), 11, (SF_1 * g_h / 4), 0, Color.Black)

        If M09.Eingabe.RechteckForm = True Then
            Display.DrawRectangle(Pen1, rectf)
        Else
            Display.DrawEllipse(Pen1, rectf)
        End If

        ' Left screw sits a_1c·Dy before the hole's left edge, and the right screw sits the same
        ' distance after its right edge.
        Pkt1.X = PointList(1).X + (Lv - M09.SchraubenVerstaerkung.a_1c * Dy) * SF_1

        ' The left screw is drawn upward from the bottom edge and the right screw downward from
        ' the top edge; each one's offset is sVMmax or sVMmin, depending on whether the band below
        ' or the band above the hole is deeper.
        If g_h_ru > g_h_ro Then
            Pkt1.Y = PointList(1).Y - SrDistY_o * SF_2
        Else
            Pkt1.Y = PointList(1).Y - SrDistY_u * SF_2
        End If

        Pkt2.X = PointList(1).X + (Lv + g_a + M09.SchraubenVerstaerkung.a_1c * Dy) * SF_1

        If g_h_ro > g_h_ru Then
            Pkt2.Y = PointList(2).Y + SrDistY_o * SF_2
        Else
            Pkt2.Y = PointList(2).Y + SrDistY_u * SF_2
        End If

        'Bemassungen einstellen--------------------------------------------------
        BemKetten(0).NameOfTextBox = "txt_L_A"
        ' L_A is measured leftward from the hole's start, on the bottom edge.
        BemKetten(0).BasePnt1.X = PointList(1).X + (Lv - g_L_A) * SF_1
        BemKetten(0).BasePnt1.Y = PointList(1).Y
        BemKetten(0).BasePnt2.X = PointList(1).X + (Lv) * SF_1
        BemKetten(0).BasePnt2.Y = PointList(1).Y
        BemKetten(0).BemText = M09.Eingabe.L_A.ToString("0.0")
        BemKetten(0).Angle = 0
        BemKetten(0).Distance = 24 * PicScale
        BemKetten(0).AltPos = "L"c

        BemKetten(1).NameOfTextBox = "txt_a"
        BemKetten(1).BasePnt1.X = PointList(1).X + (Lv) * SF_1
        BemKetten(1).BasePnt1.Y = PointList(1).Y
        BemKetten(1).BasePnt2.X = BemKetten(1).BasePnt1.X + g_a * SF_1
        BemKetten(1).BasePnt2.Y = PointList(1).Y
        BemKetten(1).BemText = M09.Eingabe.a.ToString("0.0")
        BemKetten(1).Angle = 0
        BemKetten(1).Distance = 24 * PicScale
        BemKetten(1).AltPos = "R"c

        BemKetten(2).NameOfTextBox = "txt_L_V"
        BemKetten(2).BasePnt1 = PointList(1)
        BemKetten(2).BasePnt2.X = PointList(1).X + (Lv) * SF_1
        BemKetten(2).BasePnt2.Y = PointList(1).Y
        BemKetten(2).BemText = M09.Eingabe.L_V.ToString("0.0")
        BemKetten(2).Angle = 0
        ' Twice the offset of slots 0 and 1, so the overall L_V line runs outside the L_A and a
        ' lines.
        BemKetten(2).Distance = 48 * PicScale
        BemKetten(2).AltPos = "R"c

        'Bemassung Rechteck
        BemKetten(3).NameOfTextBox = "txt_h_ru"
        ' Slots 3 to 5 stack h_ru, h_d and h_ro from the bottom along the right end; slot 6 spans
        ' the full h one offset further out.
        BemKetten(3).BasePnt1 = PointList(0)
        BemKetten(3).BasePnt2.X = PointList(0).X
        BemKetten(3).BasePnt2.Y = PointList(0).Y - g_h_ru * SF_2
        BemKetten(3).BemText = M09.Eingabe.h_ru.ToString("0.0")
        BemKetten(3).Angle = 90
        BemKetten(3).Distance = 24 * PicScale
        BemKetten(3).AltPos = "L"c

        BemKetten(4).NameOfTextBox = "txt_h_d"
        BemKetten(4).BasePnt1.X = PointList(0).X
        BemKetten(4).BasePnt1.Y = PointList(0).Y - g_h_ru * SF_2
        BemKetten(4).BasePnt2.X = PointList(0).X
        BemKetten(4).BasePnt2.Y = PointList(0).Y - (g_h_ru + g_h_d) * SF_2
        BemKetten(4).BemText = M09.Eingabe.h_d.ToString("0.0")
        BemKetten(4).Angle = 90
        BemKetten(4).Distance = 24 * PicScale
        BemKetten(4).AltPos = "C"c

        BemKetten(5).NameOfTextBox = "txt_h_ro"
        BemKetten(5).BasePnt1.X = PointList(0).X
        BemKetten(5).BasePnt1.Y = PointList(0).Y - (g_h_ru + g_h_d) * SF_2
        BemKetten(5).BasePnt2 = PointList(3)
        BemKetten(5).BemText = M09.Eingabe.h_ro.ToString("0.0")
        BemKetten(5).Angle = 90
        BemKetten(5).Distance = 24 * PicScale
        BemKetten(5).AltPos = "R"c

        BemKetten(6).NameOfTextBox = "txt_h"
        BemKetten(6).BasePnt1 = PointList(0)
        BemKetten(6).BasePnt2 = PointList(3)
        BemKetten(6).BemText = M09.Eingabe.h.ToString("0.0")
        BemKetten(6).Angle = 90
        BemKetten(6).Distance = 48 * PicScale
        BemKetten(6).AltPos = "L"c


        'Bemassungen Schrauben wenn nur eine ausgewählt ist----------------------
        If SelSr Then
            ' Screw edge distances are measured along the top edge; a negative Distance puts them
            ' on the side opposite the bottom dimensions.
            BemKetten(8).NameOfTextBox = ""
            BemKetten(8).BasePnt1.X = Pkt1.X
            BemKetten(8).BasePnt1.Y = PointList(2).Y
            BemKetten(8).BasePnt2.X = PointList(1).X + (Lv) * SF_1
            BemKetten(8).BasePnt2.Y = PointList(2).Y
            BemKetten(8).BemText = (M09.SchraubenVerstaerkung.a_1c * Dy).ToString("0.0")
            BemKetten(8).Angle = 0
            BemKetten(8).Distance = -24 * PicScale
            BemKetten(8).AltPos = "L"c

            BemKetten(9).NameOfTextBox = ""
            BemKetten(9).BasePnt1.X = PointList(1).X + (Lv + g_a) * SF_1
            BemKetten(9).BasePnt1.Y = PointList(2).Y
            BemKetten(9).BasePnt2.X = Pkt2.X
            BemKetten(9).BasePnt2.Y = PointList(2).Y
            BemKetten(9).BemText = (M09.SchraubenVerstaerkung.a_1c * Dy).ToString("0.0")
            BemKetten(9).Angle = 0
            BemKetten(9).Distance = -24 * PicScale
            BemKetten(9).AltPos = "R"c
        End If


        'Einzelkraefte und Momente einzeichnen-----------------------------------
        POS2.X = PointList(0).X - (g_h / 2 - 5 * Dy) * SF_1
        POS2.Y = PointList(0).Y - (g_h_ru + g_h_d / 2) * SF_2

        ' A symbol turns to the highlight colour while the matching input box is the current one.
        draw_SingleMoment(Display, POS2, g_h_d * SF_2, 90, IIf(NameOfCurTBox = "txt_M_d", MyColorHighlight, MyColorBlack), False)
        POS2.Y = PointList(0).Y - (g_h_ru + g_h_d / 2 + g_h_d / 3) * SF_2
        draw_SingleForce(Display, POS2, 2 / 3 * g_h_d * SF_2, -90, IIf(NameOfCurTBox = "txt_V_d", MyColorHighlight, MyColorBlack), "")

        ' Mirror pair 5·Dy left of the hole's left edge, with the moment flipped and the force
        ' pointing the other way.
        POS2.X = PointList(0).X - (g_h / 2 + g_a + 5 * Dy) * SF_1
        POS2.Y = PointList(0).Y - (g_h_ru + g_h_d / 2) * SF_2

        draw_SingleMoment(Display, POS2, g_h_d * SF_2, 90, IIf(NameOfCurTBox = "txt_M_d", MyColorHighlight, MyColorBlack), True)
        POS2.Y = PointList(0).Y - (g_h_ru + g_h_d / 2 - g_h_d / 3) * SF_2
        draw_SingleForce(Display, POS2, 2 / 3 * g_h_d * SF_2, 90, IIf(NameOfCurTBox = "txt_V_d", MyColorHighlight, MyColorBlack), "")

        POS2.X = (PointList(3).X + PointList(2).X) / 2
        POS2.Y = Ausgabe.AusgabeTabulator.PageProperties.BruttoHeight - 28

        Lbl_OffSet = POS2.Y - PointList(3).Y

        ReDim Preserve PointList(3)

        PointList(0).X = XposOfs + PicScale * 32
        ' Keeps the side view's bottom Y, so the cross-section stands on the same baseline.
        PointList(0).Y = PointList(0).Y
        ' Cross-section points run 0 bottom-left, 1 top-left, 2 top-right, 3 bottom-right.
        PointList(1).X = PointList(0).X
        PointList(1).Y = PointList(0).Y - g_h * SF_2
        PointList(2).X = PointList(1).X + g_d * SF_1
        PointList(2).Y = PointList(1).Y

        PointList(3).X = PointList(2).X
        PointList(3).Y = PointList(0).Y


        BemKetten(7).NameOfTextBox = "txt_b"
        BemKetten(7).BasePnt1 = PointList(0)
        BemKetten(7).BasePnt2 = PointList(3)
        BemKetten(7).BemText = M09.Eingabe.b.ToString("0.0")
        BemKetten(7).Angle = 0
        BemKetten(7).Distance = 24 * PicScale
        BemKetten(7).AltPos = "C"c


        Schnitt0.X = 0
        Schnitt0.Y = 0
        draw_Balkenabschnitt(Display, Schnitt0, 0, PointList, "2222", MyColorTimberHH, MyColorBlack, False, 0)


        ' Side-view screws are drawn only here, after the cross-section fill, so they appear over
        ' the wood.
        draw_SchraubenAnsicht(Display, Pkt1, -90, Sr_ls * SF_1, Dy * SF_2, FIRM, 1, SrIndexFuerGraffik, SF_2)
        draw_SchraubenAnsicht(Display, Pkt2, 90, Sr_ls * SF_1, Dy * SF_2, FIRM, 1, SrIndexFuerGraffik, SF_2)

        ' Spreads the edge distances and spacings over the whole width: with n = 2·a_2c +
        ' (Z−1)·a_2, the result reduces to a_2c·d/n. For example, d = 12, Z = 3, a_2c = 2.5 and
        ' a_2 = 4 give n = 13, SF ≈ 2.31 and SrDistX_l ≈ 3.69, and 2·2.31 + 2·3.69 = 12. SF here
        ' is a distance, not a scale.
        SF = M09.SchraubenVerstaerkung.a_2c * Dy + M09.SchraubenVerstaerkung.a_2c * (g_d - (2 * M09.SchraubenVerstaerkung.a_2c + (Z - 1) * M09.SchraubenVerstaerkung.a_2) * Dy) / (2 * M09.SchraubenVerstaerkung.a_2c + (Z - 1) * M09.SchraubenVerstaerkung.a_2)
        SrDistX_l = M09.SchraubenVerstaerkung.a_2 * Dy + M09.SchraubenVerstaerkung.a_2 * (g_d - (2 * M09.SchraubenVerstaerkung.a_2c + (Z - 1) * M09.SchraubenVerstaerkung.a_2) * Dy) / (2 * M09.SchraubenVerstaerkung.a_2c + (Z - 1) * M09.SchraubenVerstaerkung.a_2)

        ' A single screw is centred; Pkt1.Y keeps the side-view value, so the cross-section screws
        ' are at the same height as the left screw.
        If Z = 1 Then
            Pkt1.X = PointList(0).X + g_d * SF_1 / 2
        Else
            Pkt1.X = PointList(0).X + SF * SF_1
        End If

        'Schraubn nur bermessen
        If SelSr Then
            BemKetten(10).NameOfTextBox = ""
            BemKetten(10).BasePnt1 = PointList(1)
            BemKetten(10).BasePnt2.X = Pkt1.X
            BemKetten(10).BasePnt2.Y = PointList(1).Y
            BemKetten(10).BemText = SF.ToString("0.0")
            BemKetten(10).Angle = 0
            BemKetten(10).Distance = -24 * PicScale
            BemKetten(10).AltPos = "L"c
        End If

        draw_SchraubenAnsicht(Display, Pkt1, -90, Sr_ls * SF_1, Dy * SF_2, FIRM, 1, SrIndexFuerGraffik, SF_2)

        For i = 1 To Z - 1

            Pkt1.X = Pkt1.X + SrDistX_l * SF_1
            draw_SchraubenAnsicht(Display, Pkt1, -90, Sr_ls * SF_1, Dy * SF_2, FIRM, 1, SrIndexFuerGraffik, SF_2)

            'Schrauben bemessen
            If SelSr Then
                BemKetten(10 + i).NameOfTextBox = ""
                ' Each gap starts where the previous entry ended, beginning with slot 10, so the
                ' chain is continuous from the left edge.
                BemKetten(10 + i).BasePnt1 = BemKetten(9 + i).BasePnt2
                BemKetten(10 + i).BasePnt2.X = Pkt1.X
                BemKetten(10 + i).BasePnt2.Y = BemKetten(9 + i).BasePnt2.Y
                BemKetten(10 + i).BemText = SrDistX_l.ToString("0.0")
                BemKetten(10 + i).Angle = 0
                BemKetten(10 + i).Distance = -24 * PicScale
                BemKetten(10 + i).AltPos = "C"c
            End If
        Next i

        'Schrauben bemessen
        If SelSr Then
            ' Closing gap from the last screw to the top-right corner; with Z = 1 this is slot 11,
            ' which follows slot 10.
            BemKetten(10 + Z).NameOfTextBox = ""
            BemKetten(10 + Z).BasePnt1 = BemKetten(9 + Z).BasePnt2
            BemKetten(10 + Z).BasePnt2 = PointList(2)
            BemKetten(10 + Z).BemText = SF.ToString("0.0")
            BemKetten(10 + Z).Angle = 0
            BemKetten(10 + Z).Distance = -24 * PicScale
            BemKetten(10 + Z).AltPos = "R"c
        End If

        '----------------------------------------------------------------------------------------------
        'Vertikalschnitt zeichnen----------------------------------------------------------------------

        ReDim PointList(2)
        ' Small three-point mark whose tip sits at the start of the L_A dimension on the beam's
        ' bottom edge; it is 8.4 wide on each side and 14.4 deep.
        PointList(0) = BemKetten(0).BasePnt1
        PointList(1).X = PointList(0).X + 8.4 * PicScale
        PointList(1).Y = PointList(0).Y + 14.4 * PicScale

        PointList(2).X = PointList(0).X - 8.4 * PicScale
        PointList(2).Y = PointList(1).Y

        draw_Balkenabschnitt(Display, Schnitt0, 0, PointList, "222", MyColorBlack, MyColorBlack, False, 0)

        '--Bemassung------------------------------------------------------------------------------------
        draw_Bemassung(Display, NameOfCurTBox)
        RectPathLast.Dispose()
        Pen1.Dispose()
    End Sub


End Class
