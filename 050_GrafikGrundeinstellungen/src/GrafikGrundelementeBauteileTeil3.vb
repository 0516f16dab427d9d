Imports System.Drawing
Imports MyColorEinstellungen
Imports GrafikGrundeinstellungen.GrafikGrundeinstellungenClass

''' <summary>
''' Every routine restores the caller's Display.Transform before returning.
''' </summary>
Public Class GrafikGrundelementeBauteileTeil3

    #Region "Grafik_Masskette"
    '*************************************************************
    Public Shared Sub draw_Bemassung(ByRef Display As Graphics, ByVal NameOfCurrentTextBox As String)
        '*************************************************************
        'Subroutine zur Anzeige von allen, im Formular Sto_BE0
        'Aktuell eingegebenen Bemassungen!
        '*************************************************************
        Dim i As Integer
        Dim CurColor As Color
        ' An entry is highlighted only when its text box name equals NameOfCurrentTextBox and is
        ' not empty.
        For i = 0 To UBound(BemKetten)
            'Aktuelle Farbe festlegen 
            If BemKetten(i).NameOfTextBox = NameOfCurrentTextBox And BemKetten(i).NameOfTextBox <> "" Then
                CurColor = ColorEinstellungen.MyColorHighlight
            Else
                CurColor = ColorEinstellungen.MyColorBlack
            End If
            'Zeichnen der eingestellten Maßketten!
            draw_Masskette(Display, BemKetten(i).Angle, BemKetten(i).BasePnt1, _
                            BemKetten(i).BasePnt2, BemKetten(i).Distance, BemKetten(i).BemText, CurColor, BemKetten(i).AltPos)
        Next i
    End Sub
    ''' <summary>
    ''' Draws a chain from Pnt_A to Pnt_B, offset by dY_BaseLine across direction Angle (degrees,
    ''' counter-clockwise on screen); positive offsets go below. Coincident points draw nothing.
    ''' </summary>
    Private Shared Sub draw_Masskette(ByRef Display As Graphics, ByVal Angle As Single, ByVal Pnt_A As PointF, ByVal Pnt_B As PointF, _
                             ByVal dY_BaseLine As Single, ByVal MassText As String, ByVal CurColor As Color, _
                             ByVal AltPos As Char)
        '*************************************************************
        'PURPOSE: Zeichnet eine Maßkette oberhalb 
        'oder unterhalb der Linie "Pnt_A --> Pnt_B".
        'Hierbei sind die Pfeile parallel zur Linie "Pnt_A --> Pnt_B".
        'Angle = Angle of BasePoints (Azimuth) - in °
        'Abtrad von Pnt_A" für Zeichnung der Maßkette
        'Pnt_A = Anfangspunkt der Maßkette
        'Pnt_B = Endpunkt der Maßkette
        'LOGIC: Es wird das lokale Koordinatensystem,
        'welches durch Pnt_A und Pnt_B aufgespannt wird
        'verwendet.
        'FORM-INPUT: Display -  "Graphics" object of desired form on which you want to draw;
        'MassText - Maßtext
        'AltPos - Lage des Maßtextes (L, R, T, C)
        'PARAMETER FORM: -> "frmMeeting"
        'LastEdition: 26.07.06
        '*************************************************************
        Dim Pnt_ As PointF
        Dim Pnt_OriginDistanceBaseLine As PointF
        Dim Pnt_OriginArrow As PointF
        Dim Old_BaseMatrix As System.Drawing.Drawing2D.Matrix
        Dim Pen_ As Pen
        Dim Arrows_() As PointF
        Dim RefLen As Single
        Dim Angle_Azimus As Single
        Dim Angle_BaseLine As Single
        Dim AngleArrow As Single
        Dim BemOben As Boolean
        Dim MassTextFont As Font
        Dim MassTextBrush As SolidBrush
        'Zuweisung Farbe "Maskette"
        Pen_ = New Pen(CurColor)
        'Mass-Punkte innerhalb der Instanz "Masskette" ermittlen!
        Old_BaseMatrix = Display.Transform
        'Origin der Matrix der Masskette ist "Pnt_A" und Drehung ist "FI_" [degrees]
        Pnt_.X = Pnt_B.X - Pnt_A.X
        ' Taken as A minus B because screen Y grows downward.
        Pnt_.Y = Pnt_A.Y - Pnt_B.Y
        RefLen = CSng(Math.Sqrt(Math.Pow(Pnt_.X, 2) + Math.Pow(Pnt_.Y, 2)))
        If RefLen = 0 Then
            Pen_.Dispose()
            Exit Sub
        End If
        Pnt_.X /= RefLen
        Pnt_.Y /= RefLen
        'Drehwinkel von Transform-Matrix zum Drehen der Höhenlage
        Angle_Azimus = Angle
        ' Avoids dividing by zero; B above A gives π/2, B below A gives -π/2.
        If Pnt_.X = 0 Then
            'Angle of BasePoints (Azimuth)
            Angle_BaseLine = CSng(Math.Sign(Pnt_.Y) * Math.PI / 2)
        Else
            'Angle of BasePoints (Azimuth)
            Angle_BaseLine = CSng(Math.Atan2(Pnt_.Y, Pnt_.X))
        End If
        'Winkel: zwischen Pfeilrichtung und Display-Drehung
        AngleArrow = CSng(Angle_BaseLine - Angle_Azimus / 180 * Math.PI)
        'Punkte der Pfeilspitze in der lokalen Masskettengeometrie 
        'Pnt_ = Pnt_A der Masskette und der Window-Geomgetrie
        Pnt_OriginArrow.X = CSng(RefLen * Math.Cos(AngleArrow))
        Pnt_OriginArrow.Y = CSng(-RefLen * Math.Sin(AngleArrow))
        ' An offset toward B's side is counted from B's level so the chain clears both points:
        ' with the example, -20 gives a baseline at -70, +20 stays at 20.
        If Math.Sign(Pnt_OriginArrow.Y) = Math.Sign(dY_BaseLine) Then
            'Vorzeichen der Pfeilspitze gleich Vorzeichen der Maskette
            Pnt_OriginDistanceBaseLine.X = 0
            'Grafik-Höhenlage       
            Pnt_OriginDistanceBaseLine.Y = Pnt_OriginArrow.Y + dY_BaseLine
        Else
            'Vorzeichen der Pfeilspitze ungleich Vorzeichen der Maskette
            Pnt_OriginDistanceBaseLine.X = 0
            'Grafik-Höhenlage       
            Pnt_OriginDistanceBaseLine.Y = dY_BaseLine
        End If
        'Lage der Maßkette
        If dY_BaseLine > 0 Then
            'unten          
            BemOben = False
        Else
            'oben          
            BemOben = True
        End If
        'Transformation in die lokale Masskettengeometrie
        Display.TranslateTransform(Pnt_A.X, Pnt_A.Y)
        Display.RotateTransform(-Angle_Azimus)
        Display.TranslateTransform(Pnt_OriginDistanceBaseLine.X, Pnt_OriginDistanceBaseLine.Y)

        ReDim Arrows_(1)
        'kleiner Offset für die Ditemnsionslinien
        'Offset(Senkrechte vom Startpunkt A
        Arrows_(0).X = -PicScale * 3
        Arrows_(0).Y = 0
        'Endpunkt der kleinen Senkrechten von A
        Arrows_(1).X = Pnt_OriginArrow.X + PicScale * 3
        Arrows_(1).Y = 0
        'kleiner Offset für die Ditemnsionslinien
        Display.DrawPolygon(Pen_, Arrows_)
        'Enden der Basislinie für die Textposition links/rechts
        Dim TextPosLinks As Single = Arrows_(0).X
        Dim TextPosRechts As Single = Arrows_(1).X
        'Senkrechte von A über die Basis
        Arrows_(0).X = 0
        Arrows_(1).X = 0
        ' A chain above (offset zero or negative) gets extension lines reaching 8*PicScale down
        ' toward the points; a chain below the other way round.
        If BemOben Then
            Arrows_(0).Y = -PicScale * 3
            Arrows_(1).Y = PicScale * 8
        Else
            Arrows_(0).Y = -PicScale * 8
            Arrows_(1).Y = PicScale * 3
        End If
        Display.DrawPolygon(Pen_, Arrows_)
        'Senkrechte vom Endpunkt über die Basis
        Arrows_(0).X = Pnt_OriginArrow.X
        Arrows_(1).X = Pnt_OriginArrow.X
        Display.DrawPolygon(Pen_, Arrows_)
        'Erzeugung der oben liegenden Dimensionslinia

        'obere Kreuzlinie
        Arrows_(0).X = -PicScale * 2
        Arrows_(0).Y = -PicScale * 2

        Arrows_(1).X = PicScale * 2
        Arrows_(1).Y = PicScale * 2
        Display.DrawPolygon(Pen_, Arrows_)

        'untere Kreuzlinie
        Arrows_(0).X = Pnt_OriginArrow.X - PicScale * 2
        Arrows_(0).Y = -PicScale * 2

        Arrows_(1).X = Pnt_OriginArrow.X + PicScale * 2
        Arrows_(1).Y = PicScale * 2
        Display.DrawPolygon(Pen_, Arrows_)

        'obere Y Lage der Senkrechten:
        Dim TextPosOben As Single = Arrows_(1).Y

        'Maßtext eintragen!
        MassTextFont = New Font("MS Sans Serif", 9)
        MassTextBrush = New SolidBrush(CurColor)
        'Länge der aktuellen Maßes - Matrix-Format!
        Dim FormatMass As StringFormat 'Objekt StringFormat
        FormatMass = StringFormat.GenericTypographic
        FormatMass.FormatFlags = StringFormatFlags.MeasureTrailingSpaces
        'Breite des Buchstabens "MassText"           
        Dim MeasuredWidth As Single
        MeasuredWidth = Display.MeasureString(MassText, MassTextFont, 0, FormatMass).Width
        Dim MeasuredHeight As Single
        MeasuredHeight = Display.MeasureString(MassText, MassTextFont, 0, FormatMass).Height
        ''Eintragung in grafischer Ausgabe-Fläche

        If Pnt_OriginArrow.X < MeasuredWidth And Not AltPos = "C" Then
            Select Case AltPos
                Case "L"c
                    Display.DrawString(MassText, MassTextFont, MassTextBrush, TextPosLinks - MeasuredWidth, -1.3 * MeasuredHeight)
                Case "R"c
                    Display.DrawString(MassText, MassTextFont, MassTextBrush, TextPosRechts, -1.3 * MeasuredHeight)
                Case "T"c
                    Display.DrawString(MassText, MassTextFont, MassTextBrush, (Pnt_OriginArrow.X - MeasuredWidth) / _
                                    2, TextPosOben - 2.5 * MeasuredHeight)
            End Select
        Else
            Display.DrawString(MassText, MassTextFont, MassTextBrush, (Pnt_OriginArrow.X - MeasuredWidth) / _
                                    2, -1.3 * MeasuredHeight)
        End If
        'Objekte gezielt zerstören!
        MassTextFont.Dispose()
        MassTextBrush.Dispose()
        Pen_.Dispose()
T_500_Exit:
        'Rückschreiben der Transformation in "Display.Transform"
        Display.Transform = Old_BaseMatrix
    End Sub
    ''' <summary>
    ''' Draws an angle of d_ALFA_GRAD degrees from ALFA_0_GRAD around Origin, with an arc of radius
    ''' R; positive angles turn counter-clockwise on screen.
    ''' </summary>
    Public Shared Sub WinkelBemassung(ByRef Display As Graphics, ByVal Origin As PointF, _
            ByVal ALFA_0_GRAD As Single, ByVal d_ALFA_GRAD As Single, ByVal R As Single, _
            ByVal BemText As String, ByVal CurColor As Color)
        '*************************************************************
        'SUB: Zeichnen eines Winkels zwischen 2 Geraden, sowie dessen Maßkette
        'INPUT: Display -  aktuelles Graphik-Element
        '       Origin - Mittelpunkt des Winkels
        '       ALFA_0_GRAD - Anfangswinkel [°]
        '       d_ALFA_GRAD - Öffnungswinkel [°]
        '       R - Radius des Maßkettenbogens
        '       BemText - Maßtext
        '       CurColor - Farbgebung
        'Last Edition: 01.08.07
        '*************************************************************
        'Pen-Objekte werden zugewiesen
        Dim Old_BaseMatrix As System.Drawing.Drawing2D.Matrix
        Dim Pen_ As Pen
        Dim Font_Size As Single
        '****************************************************
        'Zwischenspeichern Grund-Matrix von Display Transform
        '****************************************************
        Old_BaseMatrix = Display.Transform
        Dim MassTextBrush As SolidBrush
        Dim MassTextFont As Font
        Dim textsizeX As Single
        Dim textsizeY As Single

        Pen_ = New Pen(CurColor)
        MassTextFont = New Font("MS Sans Serif", 9)
        MassTextBrush = New SolidBrush(CurColor)
        '*****************************************************************************
        'Definieren der Maßkettensperrung für gegebenen Winkel x_ [in °(Degree)]
        '*****************************************************************************
        Font_Size = CSng(PicScale * 3 / (2 * Math.PI * R) * 360)
        '*****************************************
        'Transformation mit Drehung und Translation
        '* zu erst Translation - auf Fläche des Monitors
        '* zu zweit Drehung zum Azimus
        '*****************************************
        Display.TranslateTransform(Origin.X, Origin.Y)
        Display.RotateTransform(-ALFA_0_GRAD)
        '*****************************************
        'Eigentliche Zeichnung - Maßkettenbogen
        '*****************************************

        Dim RotBoundingRect As Rectangle
        RotBoundingRect = New Rectangle(CInt(-R), CInt(-R), CInt(2 * (R)), CInt(2 * (R)))
        '****************
        'Graphics Display
        '****************
        With Display
            '*************************************************************************
            'Aktivierung der lokalen Transformation in Display in Abhängigkeit Vorgabe:
            '* 1. Greenwich-0-Meridian (local: 0 [m])
            '*************************************************************************
            If Val(BemText) = 0 Then
                'Zeichnen Maßkettebogen von 0 [°] bis -25 [°]
                .DrawArc(Pen_, RotBoundingRect, 0, -25)
                '1. Greenwich-0-Meridian (local: 0 [m])
                'Fahrt über lokale Ost-West-Achse
                .RotateTransform(-25)
                ' Reached when Val(BemText) is 0, as for "0", empty or non-numeric text: a fixed
                ' 25° arc is drawn and d_ALFA_GRAD is ignored.
                .TranslateTransform(R, 0)
                Dim Arrows_(2) As Point
                Arrows_(0).X = -5
                Arrows_(0).Y = 10
                Arrows_(1).X = 5
                Arrows_(1).Y = 10
                ' The third point stays at the origin, so the head tips at the arc's end and
                ' points along it.
                .FillPolygon(MassTextBrush, Arrows_)
                ' Set after arc and head, so only the two rays are dashed.
                Pen_.DashStyle = Drawing2D.DashStyle.Dash
                .TranslateTransform(-R, 0)
                .DrawLine(Pen_, 0, 0, R, 0)
                .RotateTransform(25)
                .DrawLine(Pen_, 0, 0, R, 0)
            Else
                ' Starts Font_Size degrees before the start ray, overhanging 3*PicScale there, and
                ' ends on the end ray.
                .DrawArc(Pen_, RotBoundingRect, Font_Size, -(d_ALFA_GRAD + Font_Size))

                .DrawLine(Pen_, R - PicScale * 3, 0, R + PicScale * 8, 0)
                .DrawLine(Pen_, R - PicScale * 2, -PicScale * 2, R + PicScale * 2, PicScale * 2)
                .RotateTransform(-d_ALFA_GRAD)
                .DrawLine(Pen_, R - PicScale * 3, 0, R + PicScale * 8, 0)
                .DrawLine(Pen_, R - PicScale * 2, -PicScale * 2, R + PicScale * 2, PicScale * 2)
                'Länge der aktuellen Maßes - Matrix-Format!
                Dim FormatMass As StringFormat 'Objekt StringFormat

                FormatMass = StringFormat.GenericTypographic
                FormatMass.FormatFlags = StringFormatFlags.MeasureTrailingSpaces


                textsizeX = .MeasureString(BemText, MassTextFont, 0, FormatMass).Width
                textsizeY = Display.MeasureString(BemText, MassTextFont, 0, FormatMass).Height
                ' Bisector at ALFA_0_GRAD + d_ALFA_GRAD / 2. Above 180° or below 0° the frame is
                ' turned a further 180° so the text stays upright; these two branches give the
                ' same net turn. Example: 200° and 40° give 220°, first branch.
                If ALFA_0_GRAD + d_ALFA_GRAD / 2 - 90 > 90 Then
                    .RotateTransform(d_ALFA_GRAD / 2 - 90)
                    .TranslateTransform(0, R)
                    ' Here -Y points to the centre, so the text lies inside the arc; in the last
                    ' branch it lies outside.
                    .DrawString(BemText, MassTextFont, MassTextBrush, -textsizeX / 2, -1.3 * textsizeY)
                ElseIf ALFA_0_GRAD + d_ALFA_GRAD / 2 - 90 < -90 Then
                    .RotateTransform(d_ALFA_GRAD / 2 + 270)
                    .TranslateTransform(0, R)
                    .DrawString(BemText, MassTextFont, MassTextBrush, -textsizeX / 2, -1.3 * textsizeY)
                Else
                    .RotateTransform(d_ALFA_GRAD / 2 + 90)
                    .TranslateTransform(0, -R)
                    .DrawString(BemText, MassTextFont, MassTextBrush, -textsizeX / 2, -1.3 * textsizeY)
                End If

            End If

        End With
        MassTextFont.Dispose()
        MassTextBrush.Dispose()
        Pen_.Dispose()
        'die Alpha Transformationsmatrix über definierte 
        Display.Transform = Old_BaseMatrix
    End Sub
#End Region

End Class
