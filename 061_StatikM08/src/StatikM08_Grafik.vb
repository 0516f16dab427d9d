' Draws a dimensioned sketch of a notched beam end onto a Graphics surface: a side view showing
' the notch, and a cross-section of width b, with screws shown in both views. PaintGraphikM08
' takes its dimensions either from the Geo input or from fixed default proportions. It derives one
' uniform scale from the page size, builds the outline points and draws them, then places the
' screws. Along the way it fills the BemKetten array with dimension entries tied to textbox names,
' and it calls draw_Bemassung only at the end, after every entry has been set.
Imports GrafikGrundeinstellungen.GrafikGrundeinstellungenClass
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil1
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil2
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil3
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil4
Imports Ausgabe.AusgabeTabulator
Imports MyColorEinstellungen.ColorEinstellungen
Imports VMTreeVerwalten.VM_TreeVerwaltenClass
Imports AllgemeineRoutinen.AllgemeineRoutinenClass
''' <summary>
''' The class keeps only FIRM; page size, PicScale, SrListe and BemKetten are used here but not
''' declared in it.
''' </summary>
Public Class StatikM08_Grafik

    ''' <summary>
    ''' Compared with one fixed literal; only an exact match adds the fibre-direction arrow and
    ''' passes SrIndex as the screw help-line index.
    ''' </summary>
    Public Property FIRM As String

    ''' <summary>
    ''' GeoFromInput picks input geometry or default proportions, SelSr picks screw data from
    ''' SrListe(SrIndex) or defaults, and NameOfCurTBox selects the highlighted force arrow.
    ''' </summary>
    Public Sub PaintGraphikM08(ByVal Display As Graphics, ByVal Geo As StatikM08_Berechnung.Statik_Ausklinkung, ByVal NameOfCurTBox As String, ByVal SelSr As Boolean, ByVal PrintSrBem As Boolean, ByVal SrIndex As Integer, ByVal GeoFromInput As Boolean)
        Dim b As Single, additiveMoveX As Single, distHorSr As Single, distVerSr As Single
        Dim length_1 As Single, PDFInsertPoint As PointF
        Dim m11 As Single, DistHorStartSr As Single, distVerStartSr As Single, Indexer As Integer
        Dim xRef As Single, yRef As Single, lengthOfForce As Single
        Dim midPoint As PointF, basePoint As PointF, contourPnt() As PointF, bauteilLength As Single
        Dim bauteilHeight As Single, e1 As Single, h_eff As Single, anzahlSr As Integer
        Dim eps As Single

        Dim IndexOfHelpLine As Integer = -1 'this is a line which helpes to group screws together in a VM
        If FIRM = "TORDETRO" Then
            IndexOfHelpLine = SrIndex
        End If

        ' Usable drawing area is the page size minus fixed margins of 124 and 86 units, scaled by
        ' PicScale.
        Dim Breite As Single = (PageProperties.BruttoWidth - PicScale * 124)
        Dim Hoehe As Single = (PageProperties.BruttoHeight - PicScale * 86)

        If GeoFromInput Then
            b = Geo.Eingabe.b
            bauteilHeight = Geo.Eingabe.h
            h_eff = Geo.Eingabe.h_e
            e1 = Geo.Eingabe.c
            eps = Geo.Eingabe.eps
        Else
            ' Default proportions: h = 24 gives b = 12, h_e = 16.8, c = 7.2 and a vertical notch
            ' face (eps = 90).
            bauteilHeight = 24
            b = bauteilHeight / 2
            h_eff = 0.7 * bauteilHeight
            e1 = 0.3 * bauteilHeight
            eps = 90
        End If

        ' m11 is the horizontal run of the sloped notch face, which rises h - h_e at angle eps;
        ' for 90 and 0 it is set to 0 without calling Tan. Example: h = 24, h_e = 16.8, eps = 45
        ' gives 7.2 / 1 = 7.2.
        If eps = 90 Or eps = 0 Then
            m11 = 0
        Else
            m11 = (bauteilHeight - h_eff) / Math.Tan((eps / 180) * Math.PI)
        End If

        ' Side-view length is the full-height part h, plus the notch underside 2c, plus the slope
        ' run; with the defaults this is 24 + 14.4 + 0 = 38.4.
        bauteilLength = bauteilHeight + 2 * e1 + m11

        If SelSr Then
            distVerSr = SrListe(SrIndex).d_1
            lengthOfForce = SrListe(SrIndex).l_s
            anzahlSr = SrListe(SrIndex).Anzahl
            ' A negative offset is clamped to 0, so the screw start never lies below the bottom
            ' edge of the side view.
            distVerStartSr = Geo.SchraubenVerstaerkung.sVM
            If distVerStartSr < 0 Then
                distVerStartSr = 0
            End If
        Else
            distVerSr = 0.6
            ' Default screw length is twice the notch depth, capped at h; with the defaults it is
            ' 2 * 7.2 = 14.4.
            lengthOfForce = Min(2 * (bauteilHeight - h_eff), bauteilHeight)
            anzahlSr = 1
            distVerStartSr = 0
        End If

        ' With n screws, entries 0 to 5, one entry per further screw and a closing entry reach
        ' index 5 + n; without screws only indices 0 to 3 are filled.
        If SelSr Then
            ReDim BemKetten(5 + anzahlSr)
        Else
            ReDim BemKetten(3)
        End If

        ' One scale must fit side view plus cross-section (length + b) into the width, and h into
        ' the height; the smaller keeps the aspect ratio. Example: Breite 800, Hoehe 400, defaults
        ' give 800 / 50.4 ≈ 15.9 and 400 / 24 ≈ 16.7, so 15.9.
        xRef = Breite / (bauteilLength + b)
        yRef = Hoehe / (bauteilHeight)

        'Set Scalingfactor
        Dim ScalingFactor As Single = Min(xRef, yRef)
        xRef = ScalingFactor
        yRef = ScalingFactor

        'Draw Coordinate-System
        midPoint.X = 0
        midPoint.Y = 0

        'Definiere Stützbalken
        additiveMoveX = PicScale * 54 + bauteilLength / (bauteilLength + b) * Breite
        ' Point 0 is bottom right, 1 is the notch corner h to the left, 2 is the top of the slope,
        ' 3 is 2c further left, 4 is the top left at reduced height h_e, and 5 is top right;
        ' screen Y grows downward, so subtracting moves up.
        ReDim contourPnt(5)
        contourPnt(0).X = additiveMoveX - PicScale * 16
        contourPnt(0).Y = PageProperties.BruttoHeight - PicScale * 48

        contourPnt(1).X = contourPnt(0).X - (bauteilHeight) * xRef
        contourPnt(1).Y = contourPnt(0).Y

        contourPnt(2).X = contourPnt(1).X - m11 * xRef
        contourPnt(2).Y = contourPnt(1).Y - (bauteilHeight - h_eff) * yRef

        contourPnt(3).X = contourPnt(2).X - 2 * e1 * xRef
        contourPnt(3).Y = contourPnt(2).Y

        contourPnt(4).X = contourPnt(3).X
        contourPnt(4).Y = contourPnt(3).Y - h_eff * yRef

        contourPnt(5).X = contourPnt(0).X
        contourPnt(5).Y = contourPnt(4).Y

        ' Screw position is measured from the notch corner by a_1c diameters (5 by default) and
        ' lifted from the bottom edge by the start offset.
        If SelSr Then
            basePoint.X = contourPnt(1).X + Geo.SchraubenVerstaerkung.a_1c * distVerSr * xRef
        Else
            basePoint.X = contourPnt(1).X + 5 * distVerSr * xRef
        End If
        basePoint.Y = contourPnt(1).Y - distVerStartSr * yRef

        draw_Balkenabschnitt(Display, midPoint, 0, contourPnt, "22222S", MyColorTimberSH, MyColorBlack, False, 0)

        If FIRM = "TORDETRO" Then
            draw_FibreDirection(Display, contourPnt(5), 31, xRef * bauteilHeight / 4, 0, Color.Black)
        End If

        Indexer = 0

        ' Each entry ties a dimension to an input textbox by name; Angle 90 gives a vertical
        ' dimension, and the sign of Distance picks its side.
        BemKetten(Indexer).NameOfTextBox = "txt_h_e"
        BemKetten(Indexer).BasePnt1 = contourPnt(3)
        BemKetten(Indexer).BasePnt2 = contourPnt(4)
        BemKetten(Indexer).BemText = Geo.Eingabe.h_e.ToString("0.0")
        BemKetten(Indexer).Angle = 90
        BemKetten(Indexer).Distance = -PicScale * 24
        BemKetten(Indexer).AltPos = "L"c

        Indexer = 1

        BemKetten(Indexer).NameOfTextBox = "txt_c"
        ' Dimension c runs from the middle of the notch underside to the bottom notch corner.
        BemKetten(Indexer).BasePnt1.X = (contourPnt(3).X + contourPnt(2).X) / 2
        BemKetten(Indexer).BasePnt1.Y = contourPnt(1).Y
        BemKetten(Indexer).BasePnt2 = contourPnt(1)
        BemKetten(Indexer).BemText = Geo.Eingabe.c.ToString("0.0")
        BemKetten(Indexer).Angle = 0
        BemKetten(Indexer).Distance = PicScale * 24
        BemKetten(Indexer).AltPos = "L"c

        Indexer = 2

        BemKetten(Indexer).NameOfTextBox = "txt_h"
        BemKetten(Indexer).BasePnt1 = contourPnt(0)
        BemKetten(Indexer).BasePnt2 = contourPnt(5)
        BemKetten(Indexer).BemText = Geo.Eingabe.h.ToString("0.0")
        BemKetten(Indexer).Angle = 90
        BemKetten(Indexer).Distance = PicScale * 24
        BemKetten(Indexer).AltPos = "C"c

        If SelSr Then
            Indexer = 4
            BemKetten(Indexer).NameOfTextBox = ""
            BemKetten(Indexer).BasePnt1 = contourPnt(1)
            BemKetten(Indexer).BasePnt2 = basePoint
            BemKetten(Indexer).BemText = (Geo.SchraubenVerstaerkung.a_1c * distVerSr).ToString("0.0")
            BemKetten(Indexer).Angle = 0
            BemKetten(Indexer).Distance = PicScale * 24
            BemKetten(Indexer).AltPos = "R"c
        End If

        'Set Point for PDF
        PDFInsertPoint.X = (contourPnt(3).X + contourPnt(2).X) / 2
        PDFInsertPoint.Y = PageProperties.BruttoHeight - PicScale * 28
        length_1 = PDFInsertPoint.Y - contourPnt(3).Y

        ' Preserve keeps the first four points; point 0 still holds the bottom-line Y, which the
        ' self-assignment keeps. The new rectangle is the cross-section: 0 bottom left, 1 top
        ' left, 2 top right, 3 bottom right.
        ReDim Preserve contourPnt(3)
        contourPnt(0).X = additiveMoveX + PicScale * 32
        contourPnt(0).Y = contourPnt(0).Y

        contourPnt(1).X = contourPnt(0).X
        contourPnt(1).Y = contourPnt(0).Y - bauteilHeight * yRef

        contourPnt(2).X = contourPnt(1).X + b * xRef
        contourPnt(2).Y = contourPnt(1).Y

        contourPnt(3).X = contourPnt(2).X
        contourPnt(3).Y = contourPnt(0).Y

        Indexer = 3

        BemKetten(Indexer).NameOfTextBox = "txt_b"
        BemKetten(Indexer).BasePnt1 = contourPnt(0)
        BemKetten(Indexer).BasePnt2 = contourPnt(3)
        BemKetten(Indexer).BemText = Geo.Eingabe.b.ToString("0.0")
        BemKetten(Indexer).Angle = 0
        BemKetten(Indexer).Distance = PicScale * 24
        BemKetten(Indexer).AltPos = "C"c

        'Balken zeichnen
        draw_Balkenabschnitt(Display, midPoint, 0, contourPnt, "2222", MyColorTimberHH, MyColorBlack, False, 0)

        'P2-Pfeil zeichnen nachdem Stützbalken gezeichnet wurde, da andernfalls der Pfeil 
        'optisch teilweise hinter den Balken zu liegen kommt
        '-----------------------------------------------------------------------------------
        draw_SingleForce(Display, PDFInsertPoint, length_1, 90, CType(IIf(NameOfCurTBox = "txt_V_d", MyColorHighlight, MyColorBlack), Color), "")

        'Schrauben des Hauptlastfalls nun zeichnen
        '-----------------------------------------

        'Draw hidden SR
        draw_SchraubenAnsicht(Display, basePoint, -90, lengthOfForce * xRef, distVerSr * yRef, FIRM, 1, IndexOfHelpLine, yRef)

        ' Simplifies to a_2c * b / T with T = 2 a_2c + (n - 1) a_2, and distHorSr to a_2 * b / T,
        ' so two edge distances plus n - 1 spacings fill b exactly. Example: b = 12, a_2c = 3, a_2
        ' = 5, n = 2 give T = 11, edge 3.27, spacing 5.45, and 3.27 + 5.45 + 3.27 = 12.
        DistHorStartSr = (Geo.SchraubenVerstaerkung.a_2c * distVerSr + (Geo.SchraubenVerstaerkung.a_2c * (b - ((2 * Geo.SchraubenVerstaerkung.a_2c + (anzahlSr - 1) * Geo.SchraubenVerstaerkung.a_2) * distVerSr)) / (2 * Geo.SchraubenVerstaerkung.a_2c + (anzahlSr - 1) * Geo.SchraubenVerstaerkung.a_2))) * xRef

        distHorSr = (Geo.SchraubenVerstaerkung.a_2 * distVerSr + (Geo.SchraubenVerstaerkung.a_2 * (b - ((2 * Geo.SchraubenVerstaerkung.a_2c + (anzahlSr - 1) * Geo.SchraubenVerstaerkung.a_2) * distVerSr)) / (2 * Geo.SchraubenVerstaerkung.a_2c + (anzahlSr - 1) * Geo.SchraubenVerstaerkung.a_2))) * xRef

        ' For n = 1 the formula also gives b / 2, so the label written at index 5 matches the
        ' centred position.
        If anzahlSr = 1 Then ' center the screw if only one is given 
            basePoint.X = contourPnt(0).X + b * xRef / 2
        Else
            basePoint.X = contourPnt(0).X + DistHorStartSr
        End If

        If SelSr Then
            ' Starts the screw chain at the top-left corner; each later entry begins at the
            ' previous entry's BasePnt2, so index 5 must be set before the loop.
            Indexer = 5
            BemKetten(Indexer).NameOfTextBox = ""
            BemKetten(Indexer).BasePnt1 = contourPnt(1)
            BemKetten(Indexer).BasePnt2.X = basePoint.X
            BemKetten(Indexer).BasePnt2.Y = contourPnt(1).Y
            BemKetten(Indexer).BemText = (DistHorStartSr / xRef).ToString("0.0")
            BemKetten(Indexer).Angle = 0
            BemKetten(Indexer).Distance = -PicScale * 24
            BemKetten(Indexer).AltPos = "L"c
        End If

        'Draw visible SR
        draw_SchraubenAnsicht(Display, basePoint, -90, lengthOfForce * xRef, distVerSr * yRef, FIRM, 1, IndexOfHelpLine, yRef)

        'Draw additional Screws
        '----------------------
        For Indexer = 1 To anzahlSr - 1

            ' Each further screw moves one spacing right, and entry 5 + Indexer starts where entry
            ' 4 + Indexer ended.
            basePoint.X = basePoint.X + distHorSr
            draw_SchraubenAnsicht(Display, basePoint, -90, lengthOfForce * xRef, distVerSr * yRef, FIRM, 1, IndexOfHelpLine, yRef)
            If SelSr Then
                Dim counter As Integer = 5 + Indexer
                BemKetten(counter).NameOfTextBox = ""
                BemKetten(counter).BasePnt1 = BemKetten(4 + Indexer).BasePnt2
                BemKetten(counter).BasePnt2.X = basePoint.X
                BemKetten(counter).BasePnt2.Y = BemKetten(4 + Indexer).BasePnt2.Y
                BemKetten(counter).BemText = (distHorSr / xRef).ToString("0.0")
                BemKetten(counter).Angle = 0
                BemKetten(counter).Distance = -PicScale * 24
                BemKetten(counter).AltPos = "C"c
            End If

        Next

        ' Closes the chain from the last screw to the top-right corner, labelled with the edge
        ' distance because both edges are equal; for n = 1 this is index 6, starting at the end of
        ' index 5.
        If SelSr Then
            Dim counter As Integer = 5 + anzahlSr
            BemKetten(counter).NameOfTextBox = ""
            BemKetten(counter).BasePnt1 = BemKetten(4 + anzahlSr).BasePnt2
            BemKetten(counter).BasePnt2 = contourPnt(2)
            BemKetten(counter).BemText = (DistHorStartSr / xRef).ToString("0.0")
            BemKetten(counter).Angle = 0
            BemKetten(counter).Distance = -PicScale * 24
            BemKetten(counter).AltPos = "R"c
        End If

        'Draw Bemaßung
        draw_Bemassung(Display, NameOfCurTBox)

    End Sub

End Class
