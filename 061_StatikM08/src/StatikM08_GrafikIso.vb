' Draws an isometric-style sketch for the StatikM08 calculation with two views side by side on one
' page. The left view is the beam end as a polygon, with a notch of height h_e, length c and slope
' eps; the right view is the b × h cross-section. Screws are placed in both views, and force and
' dimension chains are added. Geometry comes either from the M08 calculation object or from fixed
' sample proportions. The screw data comes from the selected connector or from default values. All
' dimension chains are written into the shared BemKetten array first and drawn together by
' draw_Bemassung at the end.
Option Explicit On
Imports Microsoft.VisualBasic
Imports System.Math
Imports System.Drawing.Color
Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D
Imports System.Drawing.Bitmap
Imports System.Windows.Forms
Imports GrafikGrundeinstellungen
Imports GrafikGrundeinstellungen.GrafikGrundeinstellungenClass
Imports MyColorEinstellungen


''' <summary>
''' Holds only the Firm string; every drawing call gets its Graphics and calculation object as
''' arguments.
''' </summary>
Public Class StatikM08_GrafikIso

    ''' <summary>
    ''' Firm value passed to the constructor; it decides whether fibre direction is drawn and is
    ''' handed on to the fastener drawer.
    ''' </summary>
    Dim Firm As String

    Sub New(ByVal CurFirm As String)

        Firm = CurFirm

    End Sub


    ''' <summary>
    ''' SelSr chooses between the connector at SrIndex and default screw values. GeoFromInput
    ''' chooses between M08 geometry and fixed proportions of h. NameOfCurTBox highlights the force
    ''' arrow when it names the V_d input.
    ''' </summary>
    Public Sub PaintGraphikM08(ByVal Display As System.Drawing.Graphics, ByVal M08 As StatikM08_BerechnungIso, ByVal NameOfCurTBox As String, _
                               ByVal SelSr As Boolean, ByVal PrintSrBem As Boolean, ByVal SrIndex As Integer, ByVal GeoFromInput As Boolean)

        Dim i As Integer
        Dim alpha_SN, a_2cG, a_2G_min As Single

        Dim SrIndexUp As Integer = -1

        'Falls Sonderschrauben vorhanden sind:
        If Firm = "TORDETRO" Or Firm = "ALDENIA" Or Firm = "SOLLAVO" Then
            SrIndexUp = SrIndex
        End If

        Dim GrafikSchraube As New GrafikGrundeinstellungen.GrafikFastenersIso(Display, Firm)

        Dim LaengeRandAufl As Single
        Dim LaengeMitteAufl, HoeheMitteAufl As Single

        Dim b As Single
        Dim h As Single
        Dim t As Single
        Dim b_w As Single
        Dim l_schweiss_ges As Single
        Dim Phi As Single
        Dim c As Single
        Dim d_1 As Single
        Dim l_s As Single
        Dim n90 As Integer

        ' Page space left for the two views after reserving margins and dimension room, scaled by
        ' PicScale.
        Dim BorderWidthDist As Single = Ausgabe.AusgabeTabulator.PageProperties.BruttoWidth - GrafikGrundeinstellungenClass.PicScale * 124
        Dim BorderHeightDist As Single = Ausgabe.AusgabeTabulator.PageProperties.BruttoHeight - GrafikGrundeinstellungenClass.PicScale * 86   'Breite und Höhe inkl. Bemaßung für festeingestelltes Bild; Platz der Ränder und Bemaßung vorgeben

        'Querschnittsdaten und Geometrie holen:
        If GeoFromInput Then        'Geometriedaten aus Eingabetabelle nehmen
            b = M08.TimberElement.Querschnittswerte.b
            h = M08.TimberElement.Querschnittswerte.h
            t = M08.h_e
            c = M08.c
            Phi = M08.eps
        Else                        'Geometriedaten beliebig definieren

            ' Sample geometry used when no input geometry is wanted, e.g. h = 24 gives b = 12, t =
            ' 16.8, c = 7.2 and a vertical notch face.
            h = 24
            b = h / 2
            t = 0.7 * h
            c = 0.3 * h
            Phi = 90

        End If

        ' At 0° or 90° no horizontal run is drawn for the slope, which also avoids dividing by
        ' tan(0). For example, h = 24, t = 16.8 and Phi = 45 give b_w = 7.2.
        If Phi = 90 Or Phi = 0 Then
            b_w = 0
        Else
            b_w = (h - t) / System.Math.Tan(Phi / 180 * PI)
        End If

        ' Total width of the left view: full-height part h, sloped part b_w and reduced part 2c.
        ' With the sample values this is 24 + 0 + 14.4 = 38.4.
        l_schweiss_ges = h + 2 * c + b_w 'Länge des gesamten Schweißstößes


        If SelSr Then

            ' All screw values come from the same connector entry; SrIndex must be a valid index
            ' into ConnectorList.
            d_1 = M08.MyConnectorList.ConnectorList(SrIndex).d_1      'Verwendeter Schraubendurchmesser
            l_s = M08.MyConnectorList.ConnectorList(SrIndex).l_s      'Verwendete Schraubenlänge
            n90 = M08.MyConnectorList.ConnectorList(SrIndex).ShearConnection.n90
            alpha_SN = M08.MyConnectorList.ConnectorList(SrIndex).AxialLoadCapacityHead.s_Fastener       'Kopfstauchung
            a_2cG = M08.MyConnectorList.ConnectorList(SrIndex).HeadElementSpacing.a_2cG
            a_2G_min = M08.MyConnectorList.ConnectorList(SrIndex).HeadElementSpacing.a_2G_Min

            ' A negative head value is clamped so the screw tip is never drawn below the
            ' underside.
            If alpha_SN < 0 Then alpha_SN = 0

            GrafikSchraube.Fastener = M08.MyConnectorList.ConnectorList(SrIndex)

        Else

            ' Without a selected screw, one screw is shown. Its length is at most h and its edge
            ' distance a_2cG = b/2 centres it in the section.
            d_1 = 0.6
            l_s = Min(2 * (h - t), h)
            n90 = 1
            alpha_SN = 0 'einfach annehmen, dass die Schraube noch nicht den Grenzabminderungsfaktor erreicht...
            a_2cG = b / 2
            a_2G_min = 3

        End If

        If SelSr Then

            ' Indices 0–3 hold h_e, c, h and b; index 4 holds a_1cG. Indices 5 to 5 + n90 hold the
            ' edge and spacing chain across the cross-section.
            ReDim GrafikGrundeinstellungenClass.BemKetten(4 + n90 + 1)

        Else

            ' Without a screw, only the four geometry dimensions 0–3 are filled.
            ReDim GrafikGrundeinstellungenClass.BemKetten(3)

        End If


        ' Both views share one horizontal scale over l_schweiss_ges + b. Taking the smaller of the
        ' two scales keeps the drawing undistorted and inside the page.
        Dim ScaleX As Single = BorderWidthDist / (l_schweiss_ges + b)
        Dim ScaleY As Single = BorderHeightDist / h
        Dim ScaleXY As Single = Min(ScaleX, ScaleY)


        'Skalierung der y - Achse auf die der x - Achse anpassen:
        ScaleX = ScaleXY
        ScaleY = ScaleXY

        Dim Anfangspunkt As PointF
        Anfangspunkt.X = 0
        Anfangspunkt.Y = 0

        'x - Koordinate des Anfangspunkts: zunächst x - Koordinate der Bemaßung bestimmen:
        Dim Frontpanel_LeftPosX As Single = GrafikGrundeinstellungenClass.PicScale * 54 + l_schweiss_ges / (l_schweiss_ges + b) * BorderWidthDist

        ' Outline of the left view, traced from the bottom right. It runs left along the bottom
        ' for h, up the slope, left along the reduced underside for 2c, up t, and back along the
        ' top.
        Dim Frontpanel_RandXY(5) As PointF

        ' The bottom line sits 48·PicScale above the page bottom; panel 2 reuses this Y so both
        ' views stand on one baseline.
        Frontpanel_RandXY(0).X = Frontpanel_LeftPosX - GrafikGrundeinstellungenClass.PicScale * 16
        Frontpanel_RandXY(0).Y = Ausgabe.AusgabeTabulator.PageProperties.BruttoHeight - GrafikGrundeinstellungenClass.PicScale * 48

        Frontpanel_RandXY(1).X = Frontpanel_RandXY(0).X - h * ScaleX
        Frontpanel_RandXY(1).Y = Frontpanel_RandXY(0).Y

        ' Screen Y grows downward, so subtracting (h − t) moves the notch corner upward.
        Frontpanel_RandXY(2).X = Frontpanel_RandXY(1).X - b_w * ScaleX
        Frontpanel_RandXY(2).Y = Frontpanel_RandXY(1).Y - (h - t) * ScaleY

        Frontpanel_RandXY(3).X = Frontpanel_RandXY(2).X - 2 * c * ScaleX
        Frontpanel_RandXY(3).Y = Frontpanel_RandXY(2).Y

        Frontpanel_RandXY(4).X = Frontpanel_RandXY(3).X
        Frontpanel_RandXY(4).Y = Frontpanel_RandXY(3).Y - t * ScaleY

        Frontpanel_RandXY(5).X = Frontpanel_RandXY(0).X
        Frontpanel_RandXY(5).Y = Frontpanel_RandXY(4).Y


        Dim SpitzeFrontpanel As PointF
        ' Screw start sits a_1cG (without a screw 5 * d_1) from the lower left corner and
        ' alpha_SN above the underside.
        If SelSr Then
            ' The screw tip is measured from the start of the sloped part (point 1) along the
            ' underside.
            SpitzeFrontpanel.X = Frontpanel_RandXY(1).X + M08.MyConnectorList.ConnectorList(SrIndex).HeadElementSpacing.a_1cG * ScaleX
        Else
            SpitzeFrontpanel.X = Frontpanel_RandXY(1).X + 5 * d_1 * ScaleX
        End If
        ' alpha_SN lifts the tip above the underside, showing head embedding.
        SpitzeFrontpanel.Y = Frontpanel_RandXY(1).Y - alpha_SN * ScaleY


        'Frontpanel 1 zeichnen:
        GrafikGrundelementeBauteileTeil1.draw_Balkenabschnitt(Display, Anfangspunkt, 0, Frontpanel_RandXY, "22222S", ColorEinstellungen.MyColorTimberSH, ColorEinstellungen.MyColorBlack, False, 0)


        If Firm = "TORDETRO" Then
            '------------------------Faserrichtung eintragen----------------------------------------------------------------------
            GrafikGrundelementeBauteileTeil1.draw_FibreDirection(Display, (Frontpanel_RandXY(5)), 31, ScaleX * h / 4, 0, Black)
        End If


        '--------------------------------Randbemaßungen einfügen--------------------------------------------------------------
        'h_e eintragen:
        Dim CurTBCounter As Integer = 0
        BemKetten(CurTBCounter).NameOfTextBox = "txt_h_e"
        BemKetten(CurTBCounter).BasePnt1 = Frontpanel_RandXY(3)
        BemKetten(CurTBCounter).BasePnt2 = Frontpanel_RandXY(4)
        BemKetten(CurTBCounter).BemText = M08.h_e.ToString("0.0")
        BemKetten(CurTBCounter).Angle = 90
        BemKetten(CurTBCounter).Distance = -GrafikGrundeinstellungenClass.PicScale * 24
        BemKetten(CurTBCounter).AltPos = "L"

        'c eintragen:
        CurTBCounter = 1
        BemKetten(CurTBCounter).NameOfTextBox = "txt_c"
        ' This chain starts at the middle of the 2c segment and ends at point 1, so it spans c +
        ' b_w while showing M08.c.
        BemKetten(CurTBCounter).BasePnt1.X = (Frontpanel_RandXY(3).X + Frontpanel_RandXY(2).X) / 2
        BemKetten(CurTBCounter).BasePnt1.Y = Frontpanel_RandXY(1).Y
        BemKetten(CurTBCounter).BasePnt2 = Frontpanel_RandXY(1)
        BemKetten(CurTBCounter).BemText = M08.c.ToString("0.0")
        BemKetten(CurTBCounter).Angle = 0
        BemKetten(CurTBCounter).Distance = GrafikGrundeinstellungenClass.PicScale * 24
        BemKetten(CurTBCounter).AltPos = "L"


        'Höhe eintragen
        CurTBCounter = 2
        BemKetten(CurTBCounter).NameOfTextBox = "txt_h"
        BemKetten(CurTBCounter).BasePnt1 = Frontpanel_RandXY(0)
        BemKetten(CurTBCounter).BasePnt2 = Frontpanel_RandXY(5)
        BemKetten(CurTBCounter).BemText = M08.TimberElement.Querschnittswerte.h.ToString("0.0")
        BemKetten(CurTBCounter).Angle = 90
        BemKetten(CurTBCounter).Distance = GrafikGrundeinstellungenClass.PicScale * 24
        BemKetten(CurTBCounter).AltPos = "C"


        If SelSr Then
            ' Index 4 is only written when a screw is selected, matching the larger array size.
            CurTBCounter = 4
            BemKetten(CurTBCounter).NameOfTextBox = ""
            BemKetten(CurTBCounter).BasePnt1 = Frontpanel_RandXY(1)
            BemKetten(CurTBCounter).BasePnt2 = SpitzeFrontpanel
            BemKetten(CurTBCounter).BemText = M08.MyConnectorList.ConnectorList(SrIndex).HeadElementSpacing.a_1cG.ToString("0.0")
            BemKetten(CurTBCounter).Angle = 0
            BemKetten(CurTBCounter).Distance = GrafikGrundeinstellungenClass.PicScale * 24
            BemKetten(CurTBCounter).AltPos = "R"

        End If

        '--->------------------------------------------------------------Frontpanel 2 zeichnen:
        Dim CenterPntF As PointF
        ' The force is applied at the middle of the reduced underside, below the view at
        ' 28·PicScale from the page bottom.
        CenterPntF.X = (Frontpanel_RandXY(3).X + Frontpanel_RandXY(2).X) / 2
        CenterPntF.Y = Ausgabe.AusgabeTabulator.PageProperties.BruttoHeight - GrafikGrundeinstellungenClass.PicScale * 28

        ' The arrow length reaches from the force point up to the reduced underside.
        HoeheMitteAufl = CenterPntF.Y - Frontpanel_RandXY(3).Y


        ' Preserve keeps point 0's Y, so the self-assignment below leaves the cross-section on the
        ' same baseline.
        ReDim Preserve Frontpanel_RandXY(3)
        Frontpanel_RandXY(0).X = Frontpanel_LeftPosX + GrafikGrundeinstellungenClass.PicScale * 32
        Frontpanel_RandXY(0).Y = Frontpanel_RandXY(0).Y

        Frontpanel_RandXY(1).X = Frontpanel_RandXY(0).X
        ' The cross-section is a plain rectangle b wide and h high, drawn counter-clockwise from
        ' its bottom left.
        Frontpanel_RandXY(1).Y = Frontpanel_RandXY(0).Y - h * ScaleY

        Frontpanel_RandXY(2).X = Frontpanel_RandXY(1).X + b * ScaleX
        Frontpanel_RandXY(2).Y = Frontpanel_RandXY(1).Y

        Frontpanel_RandXY(3).X = Frontpanel_RandXY(2).X
        Frontpanel_RandXY(3).Y = Frontpanel_RandXY(0).Y

        '--------------------------------Randbemaßung Breite abtragen--------------------------------------------------------------
        CurTBCounter = 3
        ' Index 3 is filled here because it needs the panel 2 corners.
        BemKetten(CurTBCounter).NameOfTextBox = "txt_b"
        BemKetten(CurTBCounter).BasePnt1 = Frontpanel_RandXY(0)
        BemKetten(CurTBCounter).BasePnt2 = Frontpanel_RandXY(3)
        BemKetten(CurTBCounter).BemText = M08.TimberElement.Querschnittswerte.b.ToString("0.0")
        BemKetten(CurTBCounter).Angle = 0
        BemKetten(CurTBCounter).Distance = GrafikGrundeinstellungenClass.PicScale * 24
        BemKetten(CurTBCounter).AltPos = "C"


        'Frontpanel 2 zeichnen:
        GrafikGrundelementeBauteileTeil1.draw_Balkenabschnitt(Display, Anfangspunkt, 0, Frontpanel_RandXY, "2222", ColorEinstellungen.MyColorTimberHH, ColorEinstellungen.MyColorBlack, False, 0)

        ' The force is drawn in the highlight colour only while the V_d text box is active.
        GrafikGrundelementeBauteileTeil4.draw_SingleForce(Display, CenterPntF, HoeheMitteAufl, 90, IIf(NameOfCurTBox = "txt_V_d", MyColorEinstellungen.ColorEinstellungen.MyColorHighlight, MyColorEinstellungen.ColorEinstellungen.MyColorBlack), "")


        '--------------------------------Schrauben abtragen-------------------------------------------------------------------
        GrafikSchraube.draw_SchraubenAnsicht(SpitzeFrontpanel, -90, l_s * ScaleX, d_1 * ScaleY, CType(1, Single), ScaleY)

        ' This first holds the width left over after the minimum edge and spacing distances, S =
        ' 2·a_2cG + (n90 − 1)·a_2G_min.
        LaengeMitteAufl = b - (2 * a_2cG + (n90 - 1) * a_2G_min)
        ' Edge and spacing are both scaled by b/S, so the row fills b exactly. For example, b =
        ' 12, a_2cG = 3, a_2G_min = 4 and n90 = 2 give S = 10, edge 3.6 and spacing 4.8.
        LaengeRandAufl = a_2cG * (1 + 1 / (2 * a_2cG + (n90 - 1) * a_2G_min) * LaengeMitteAufl)
        LaengeMitteAufl = a_2G_min * (1 + 1 / (2 * a_2cG + (n90 - 1) * a_2G_min) * LaengeMitteAufl)

        ' A single screw is centred; this matches the edge value b/2 that the formula gives for
        ' n90 = 1.
        If n90 = 1 Then
            SpitzeFrontpanel.X = Frontpanel_RandXY(0).X + b * ScaleX / 2
        Else
            SpitzeFrontpanel.X = Frontpanel_RandXY(0).X + LaengeRandAufl * ScaleX
        End If


        If SelSr Then
            ' Index 5 runs along the top edge from the top-left corner to the first screw.
            CurTBCounter = 5
            BemKetten(CurTBCounter).NameOfTextBox = ""
            BemKetten(CurTBCounter).BasePnt1 = Frontpanel_RandXY(1)
            BemKetten(CurTBCounter).BasePnt2.X = SpitzeFrontpanel.X
            BemKetten(CurTBCounter).BasePnt2.Y = Frontpanel_RandXY(1).Y
            BemKetten(CurTBCounter).BemText = LaengeRandAufl.ToString("0.0")
            BemKetten(CurTBCounter).Angle = 0
            BemKetten(CurTBCounter).Distance = -GrafikGrundeinstellungenClass.PicScale * 24
            BemKetten(CurTBCounter).AltPos = "L"

        End If

        GrafikSchraube.draw_SchraubenAnsicht(SpitzeFrontpanel, -90, l_s * ScaleX, d_1 * ScaleY, CType(1, Single), ScaleY)

        ' Each further screw is shifted by the scaled spacing; for n90 = 1 the loop does not run.
        For i = 1 To n90 - 1

            SpitzeFrontpanel.X = SpitzeFrontpanel.X + LaengeMitteAufl * ScaleX
            GrafikSchraube.draw_SchraubenAnsicht(SpitzeFrontpanel, -90, l_s * ScaleX, d_1 * ScaleY, CType(1, Single), ScaleY)


            If SelSr Then
                ' Each chain starts where the previous one ended, giving a continuous dimension
                ' line across the top.
                CurTBCounter = 4 + 1 + i
                BemKetten(CurTBCounter).NameOfTextBox = ""
                BemKetten(CurTBCounter).BasePnt1 = BemKetten(4 + i).BasePnt2
                BemKetten(CurTBCounter).BasePnt2.X = SpitzeFrontpanel.X
                BemKetten(CurTBCounter).BasePnt2.Y = BemKetten(4 + i).BasePnt2.Y
                BemKetten(CurTBCounter).BemText = LaengeMitteAufl.ToString("0.0")
                BemKetten(CurTBCounter).Angle = 0
                BemKetten(CurTBCounter).Distance = -GrafikGrundeinstellungenClass.PicScale * 24
                BemKetten(CurTBCounter).AltPos = "C"

            End If

        Next

        If SelSr Then
            'Letztes Bemaßung:
            CurTBCounter = 4 + 1 + n90
            BemKetten(CurTBCounter).NameOfTextBox = ""
            ' The last chain closes the row from the last screw to the top-right corner, again
            ' with the scaled edge distance.
            BemKetten(CurTBCounter).BasePnt1 = BemKetten(4 + n90).BasePnt2
            BemKetten(CurTBCounter).BasePnt2 = Frontpanel_RandXY(2)
            BemKetten(CurTBCounter).BemText = LaengeRandAufl.ToString("0.0")
            BemKetten(CurTBCounter).Angle = 0
            BemKetten(CurTBCounter).Distance = -GrafikGrundeinstellungenClass.PicScale * 24
            BemKetten(CurTBCounter).AltPos = "R"

        End If

        ' draw_Bemassung receives no dimension data as arguments, so every used BemKetten entry
        ' must be written before this call.
        GrafikGrundelementeBauteileTeil3.draw_Bemassung(Display, NameOfCurTBox)

    End Sub

End Class
