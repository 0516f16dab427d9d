' Draws a schematic of a continuous beam with its supports on the form, and renders the formatted
' results of the last calculation. SystemSkizzeZeichnen reads the six-character StringStatSys code
' and spaces the supports evenly along a fixed 440-pixel beam. It fills BemKetten with one
' dimension entry per overhang, support and span, and places the matching text boxes under the
' sketch. It then calls draw_Bemassung and assigns MySysBMP to the picture box. ShowSolutions
' copies the calculation results into the output object, loads a norm-specific text template from
' the database and renders it into PicErgebnis.
Imports GrafikGrundeinstellungen.GrafikGrundeinstellungenClass
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil1
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil3
Imports Ausgabe.AusgabeTabulator
Imports MyColorEinstellungen.ColorEinstellungen

Imports MyControls

Partial Public Class frm_Modul0601
    Inherits System.Windows.Forms.Form

    'only relevant for Forms

    Private Sub SystemSkizzeZeichnen()
        Dim ITemp, ILoop, GCnt, ColCtrCnt As Int32 '0 bis 15 mogliche Grafikelemente für Verbindungsmittelbemaßung

        Dim BasePnt1, BasePnt2 As Point
        ' Baseline Y of the beam's underside. It also sets the size of the red highlight ellipse
        ' around the selected support.
        Dim CurPosY As Int32 = 25
        Dim CurPosX As Int32
        Dim Abstand As Int32
        Dim Dicke As Int32
        Dim BauteilDicke As Int32
        Dim Breite As Int32
        Dim Hoehe As Int32
        Dim CurPoint As Point
        Dim StartOfNextElement As PointF

        Dim AnzahlOeffnungen As Int32
        Dim Teilungsdreieck() As String
        Dim curStylTeil As Single

        CurPosX = 30

        ' Total drawn beam length in pixels. All spans and overhangs share it, so more supports
        ' make each span narrower.
        Abstand = 440
        BauteilDicke = 10

        Dicke = 15
        Breite = 10
        Hoehe = 22

        'Änderung 17.11.2010 Koordinate Y wurde für Kippsicherheit um den Wert D geändert 
        'da die Schnittkraft D auf der Höhe -d/2! und nicht auf der Höhe 0 wie bisher vorgesehen, ausgegeben wurde!
        StartOfNextElement.X = CurPosX
        StartOfNextElement.Y = CurPosY '-d
        Dim pnts(3) As PointF

        ' First shape is the beam: an Abstand by BauteilDicke rectangle. Its Y values are
        ' negative, so it extends upward from the start point.
        pnts(0).X = 0
        pnts(0).Y = 0
        pnts(1).X = Abstand
        pnts(1).Y = 0
        pnts(2).X = Abstand  '+a
        pnts(2).Y = -BauteilDicke
        pnts(3).X = 0
        pnts(3).Y = -BauteilDicke

        '********************************************
        'Sowol bei Formen als auch bei DRucKVorschau!
        ModulGrafikInitialisieren(MyGraph)

        InitialisierePrinterPicDisplay(MySysBMP)

        MyGraph.Clear(grp12.BackColor)
        'statisches system skizzieren

        draw_Balkenabschnitt(MyGraph, StartOfNextElement, 0, pnts, "1111", MyColorEinstellungen.ColorEinstellungen.MyColorTimberHH, MyColorBlack, False, 0) 'Stabanfangszeichnen

        ' Counts span units: each of digits 2 to 5 adds its value, and each overhang digit (1 and
        ' 6) adds half. For "110001" this gives 0.5+1+0.5=2, so each span is 440/2=220 px and each
        ' overhang 110 px.
        curStylTeil = Val(Mid(StringStatSys, 1, 1)) / 2 + _
        Val(Mid(StringStatSys, 2, 1)) + _
        Val(Mid(StringStatSys, 3, 1)) + _
        Val(Mid(StringStatSys, 4, 1)) + _
        Val(Mid(StringStatSys, 5, 1)) + _
        Val(Mid(StringStatSys, 6, 1)) / 2
        ' Number of supports drawn: digits 2 to 5 plus one. "110001" gives 2, and the loop below
        ' draws supports 2 to N.
        AnzahlOeffnungen = Val(Mid(StringStatSys, 2, 1)) + _
        Val(Mid(StringStatSys, 3, 1)) + _
        Val(Mid(StringStatSys, 4, 1)) + _
        Val(Mid(StringStatSys, 5, 1)) + 1

        ' Holds one chain per support (N), one per inner span (N-1) and one per overhang flag; the
        ' upper bound is 2N-2+c1+c6, e.g. "110001" gives N=2 and bound 4.
        ReDim BemKetten(2 * AnzahlOeffnungen - 2 + Val(Mid(StringStatSys, 1, 1)) + Val(Mid(StringStatSys, 6, 1)))

        ' The same pnts array is reused for the support symbol: a Breite by Dicke rectangle that
        ' extends downward.
        pnts(0).X = 0
        pnts(0).Y = 0
        pnts(1).X = Breite
        pnts(1).Y = 0
        pnts(2).X = Breite  '+a
        pnts(2).Y = Dicke
        pnts(3).X = 0
        pnts(3).Y = Dicke


        StartOfNextElement.Y = CurPosY '-d
        ' Text box rows in pixels: span boxes at 25+15+55-2=93 and support boxes at 25+15+22-2=60.
        BasePnt2.Y = StartOfNextElement.Y + Dicke + 2.5 * Hoehe - 2
        BasePnt1.Y = StartOfNextElement.Y + Dicke + Hoehe - 2
        ' The fourth "##"-separated field of the support data chooses the vertical placement. If
        ' the text has fewer than four fields, the index at 98 fails.
        Teilungsdreieck = Split(ColTBoxLagerDaten(0).Text, "##")

        If Teilungsdreieck(3) = "A" Then
            StartOfNextElement.Y = CurPosY
        Else
            ' Any value other than "A" raises the support symbol by Dicke, so it overlaps the beam
            ' band.
            StartOfNextElement.Y = CurPosY - Dicke
        End If

        If Mid(StringStatSys, 1, 1) = "1" Then
            ' With a start overhang, the first support sits half a span in. Example:
            ' 30-5+0.5*220=135, so its centre is at 140 and the overhang entry runs from 30 to
            ' 140.
            StartOfNextElement.X = CurPosX - Breite / 2 + 0.5 * (Abstand / curStylTeil)
            ' The overhang takes slot 0 and the counter advances, so the first support lands in
            ' slot 1. Without an overhang, the first support uses slot 0.
            GCnt = ColCtrCnt
            BemKetten(GCnt).NameOfTextBox = ""
            BemKetten(GCnt).BemText = ""
            BemKetten(GCnt).BasePnt1.X = CurPosX
            BemKetten(GCnt).BasePnt1.Y = CurPosY
            BemKetten(GCnt).BasePnt2.X = StartOfNextElement.X + (Breite / 2)
            BemKetten(GCnt).BasePnt2.Y = CurPosY
            BemKetten(GCnt).Angle = 0
            BemKetten(GCnt).Distance = Dicke + 2.5 * Hoehe
            BemKetten(GCnt).AltPos = "C"c

            '22.06.09 Staberste Zeichnen
            BasePnt2.X = PicBox_StatSys.Location.X + (BemKetten(GCnt).BasePnt1.X + BemKetten(GCnt).BasePnt2.X) / 2 - ColTBoxStab(0).Size.Width / 2
            ColTBoxStab(0).Location = BasePnt2
            ColTBoxStab(0).Visible = True

            ColCtrCnt = ColCtrCnt + 1

        Else        'zurücksetzen
            ' Without a start overhang, the first support's centre is at CurPosX, so the beam
            ' begins at that support.
            StartOfNextElement.X = CurPosX - Breite / 2
            ColTBoxStab(0).Visible = False
        End If
        draw_Balkenabschnitt(MyGraph, StartOfNextElement, 0, pnts, "1111", Color.BurlyWood, MyColorBlack, False, 0) 'Lager
        ITemp = ColCtrCnt
        BemKetten(ITemp).NameOfTextBox = ""
        BemKetten(ITemp).BemText = ""
        BemKetten(ITemp).BasePnt1.X = StartOfNextElement.X
        BemKetten(ITemp).BasePnt1.Y = CurPosY + Dicke
        BemKetten(ITemp).BasePnt2.X = StartOfNextElement.X + Breite
        BemKetten(ITemp).BasePnt2.Y = CurPosY + Dicke
        BemKetten(ITemp).Angle = 0
        BemKetten(ITemp).Distance = Hoehe
        BemKetten(ITemp).AltPos = "C"c

        'Lager bemassen
        BasePnt1.X = PicBox_StatSys.Location.X + BemKetten(ITemp).BasePnt2.X + 2
        ColTBoxLagerLaengen(0).Location = BasePnt1
        ColTBoxLagerLaengen(0).Visible = True

        'Lager?
        If CurLagerNr = 1 Then
            Dim blackPen As New Pen(Color.Red, 2)
            ' The ellipse box is 2*CurPosY wide and 3*CurPosY high, centred on the bottom middle
            ' of the support. With CurPosY=25 it is 50 by 75 px, its top is at Y 2.5 and its
            ' centre at Y 40 (CurPosY+Dicke).
            CurPoint.X = StartOfNextElement.X + Breite / 2 - CurPosY
            CurPoint.Y = CurPosY + Dicke - 1.5 * CurPosY
            MyGraph.DrawEllipse(blackPen, CurPoint.X, CurPoint.Y, 2 * CurPosY, 3 * CurPosY)
            blackPen.Dispose()
        End If


        ' Each pass moves one span to the right. It adds two entries, one for the support and then
        ' one for the span ending at it, so ColCtrCnt advances twice per pass.
        For ILoop = 2 To AnzahlOeffnungen

            StartOfNextElement.X = StartOfNextElement.X + Abstand / curStylTeil

            Teilungsdreieck = Split(ColTBoxLagerDaten(ILoop - 1).Text, "##")

            If Teilungsdreieck(3) = "A" Then
                StartOfNextElement.Y = CurPosY
            Else
                StartOfNextElement.Y = CurPosY - Dicke
            End If

            draw_Balkenabschnitt(MyGraph, StartOfNextElement, 0, pnts, "1111", Color.BurlyWood, MyColorBlack, False, 0) 'Lager


            ColCtrCnt = ColCtrCnt + 1
            ITemp = ColCtrCnt
            BemKetten(ITemp).NameOfTextBox = ""
            BemKetten(ITemp).BemText = ""
            BemKetten(ITemp).BasePnt1.X = StartOfNextElement.X
            BemKetten(ITemp).BasePnt1.Y = CurPosY + Dicke
            BemKetten(ITemp).BasePnt2.X = StartOfNextElement.X + Breite
            BemKetten(ITemp).BasePnt2.Y = CurPosY + Dicke
            BemKetten(ITemp).Angle = 0
            BemKetten(ITemp).Distance = Hoehe
            BemKetten(ITemp).AltPos = "C"c

            'Lager bemassen
            BasePnt1.X = PicBox_StatSys.Location.X + BemKetten(ITemp).BasePnt2.X + 2
            ColTBoxLagerLaengen(ILoop - 1).Location = BasePnt1
            ColTBoxLagerLaengen(ILoop - 1).Visible = True

            'Lager?
            If CurLagerNr = ILoop Then
                Dim blackPen As New Pen(Color.Red, 2)
                CurPoint.X = StartOfNextElement.X + Breite / 2 - CurPosY
                CurPoint.Y = CurPosY + Dicke - 1.5 * CurPosY
                MyGraph.DrawEllipse(blackPen, CurPoint.X, CurPoint.Y, 2 * CurPosY, 3 * CurPosY)
                blackPen.Dispose()
            End If

            'Stäbe Zeichnen
            ColCtrCnt = ColCtrCnt + 1
            ITemp = ColCtrCnt
            BemKetten(ITemp).NameOfTextBox = ""
            BemKetten(ITemp).BemText = ""
            ' The span runs from the previous support's centre to this support's centre.
            BemKetten(ITemp).BasePnt1.X = StartOfNextElement.X + Breite / 2 - (Abstand / curStylTeil)
            BemKetten(ITemp).BasePnt1.Y = CurPosY
            BemKetten(ITemp).BasePnt2.X = StartOfNextElement.X + Breite / 2
            BemKetten(ITemp).BasePnt2.Y = CurPosY
            BemKetten(ITemp).Angle = 0
            BemKetten(ITemp).Distance = Dicke + 2.5 * Hoehe
            BemKetten(ITemp).AltPos = "C"c

            '22.06.09 Stabtexte Zeichnen
            BasePnt2.X = PicBox_StatSys.Location.X + (BemKetten(ITemp).BasePnt1.X + BemKetten(ITemp).BasePnt2.X) / 2 - ColTBoxStab(ILoop - 1).Size.Width / 2
            ColTBoxStab(ILoop - 1).Location = BasePnt2
            ColTBoxStab(ILoop - 1).Visible = True

        Next ILoop
        ' Hides the boxes with indices N to 4 that this system does not use. ColTBoxStab(0) and
        ' ColTBoxStab(5) belong to the overhangs and are set in their own branches.
        For ILoop = AnzahlOeffnungen + 1 To 5
            ColTBoxLagerLaengen(ILoop - 1).Visible = False
            ColTBoxStab(ILoop - 1).Visible = False
        Next ILoop

        If Mid(StringStatSys, 6, 1) = "1" Then
            'Stabende Zeichnen
            ColCtrCnt = ColCtrCnt + 1
            ITemp = ColCtrCnt
            BemKetten(ITemp).NameOfTextBox = ""
            BemKetten(ITemp).BemText = ""
            ' The end overhang runs from the last support's centre to the beam end,
            ' CurPosX+Abstand. For "110001" that is 360 to 470, i.e. 110 px.
            BemKetten(ITemp).BasePnt1.X = StartOfNextElement.X + Breite / 2
            BemKetten(ITemp).BasePnt1.Y = CurPosY
            BemKetten(ITemp).BasePnt2.X = CurPosX + Abstand
            BemKetten(ITemp).BasePnt2.Y = CurPosY
            BemKetten(ITemp).Angle = 0
            BemKetten(ITemp).Distance = Dicke + 2.5 * Hoehe
            BemKetten(ITemp).AltPos = "C"c

            BasePnt2.X = PicBox_StatSys.Location.X + (BemKetten(ITemp).BasePnt1.X + BemKetten(ITemp).BasePnt2.X) / 2 - ColTBoxStab(5).Size.Width / 2
            ColTBoxStab(5).Location = BasePnt2
            ColTBoxStab(5).Visible = True

            ColCtrCnt = ColCtrCnt + 1

        Else
            ColTBoxStab(5).Visible = False
        End If


        ' Called only after every BemKetten entry is set and all shapes are drawn. The bitmap is
        ' assigned to the picture box after this.
        draw_Bemassung(MyGraph, "NONE")

        'Image speichern
        PicBox_StatSys.Image = MySysBMP
    End Sub

#Region "Ausgabe Ergebnisse"
    ''' <summary>
    ''' Writes the inputs and results of the last calculation into the output variables and
    ''' draws their text code into PicErgebnis.
    ''' </summary>
    Private Sub ShowSolutions()
        ' The bitmap matches the picture box's client area, so the rendered text fills it without
        ' scaling.
        Dim SoluBMP As New Bitmap(PicErgebnis.ClientSize.Width, PicErgebnis.ClientSize.Height)
        Dim gr3 As Graphics = Graphics.FromImage(SoluBMP)
        InitialisiereBITMAP(SoluBMP)

        ' The output variables have to be filled from the calculation object before the template
        ' below is rendered.
        StatikM0601_Ausgabe_Obj.set_OutputVariablesM0601(MyStatikM0601_Berechnung_Obj)

        Dim StrSql As String
        ' Only this exact norm identifier selects the DIN template key; every other norm uses the
        ' Eurocode key.
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            StrSql = "SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='M0601-D-DIN1052-08';"
        Else
            StrSql = "SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='M0601-D-EC';"
        End If
        ' Takes TextCode from the first row. If the key matches no row, Rows(0) throws.
        Dim OutputText As String = CStr(DBCom.getDataTableFromDB(StrSql, DBCom.DB_MainSystem).Rows(0).Item("TextCode"))

        ' Clears to the picture box's back colour so the text is drawn on a uniform background.
        gr3.Clear(PicErgebnis.BackColor)
        AusgabeFormelObj.SendOutputToDisplay(gr3, OutputText, BMPCollection, LogoBMP)
        PicErgebnis.Image = SoluBMP
    End Sub
#End Region


End Class
