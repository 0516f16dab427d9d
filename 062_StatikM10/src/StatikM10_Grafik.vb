' Draws a scaled, dimensioned sketch of a timber connection on a Graphics surface. On the left is
' a side view: a beam with a recess in its underside, the element standing in that recess, two
' rows of fasteners of diameter d_VM and the row of screws entering from below. On the right is a
' cross-section: the middle timber between one or two side members, the same fasteners and the
' screws spread across width b. Geometry comes from a StatikM10_Berechnung.Statik_M10_Eingabe
' value, and screw data come from VM_TreeVerwaltenClass.SrListe. Dimension chains are collected in
' the shared BemKetten array and drawn last by draw_Bemassung, so every chain must be filled
' before that call.
Imports GrafikGrundeinstellungen.GrafikGrundeinstellungenClass
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil1
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil2
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil3
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil4
Imports MyColorEinstellungen
Imports AllgemeineRoutinen.AllgemeineRoutinenClass
Imports StatikSchrauben
Imports VMTreeVerwalten

''' <summary>
''' Holds the calculation object whose FIRM value switches firm-specific details in PaintGraphikM10.
''' </summary>
Public Class StatikM10_Grafik
    ''' <summary>
    ''' Cache of the calculation object's FIRM. It is set only through the StatikM_BerechnungObj
    ''' setter and is Nothing until then.
    ''' </summary>
    Private _FIRM As String
    Private _StatikM_BerechnungObj As StatikM10_Berechnung

    Public Property StatikM_BerechnungObj() As StatikM10_Berechnung
        Get
            Return _StatikM_BerechnungObj
        End Get
        Set(ByVal value As StatikM10_Berechnung)
            ' The value must not be Nothing, because its FIRM is read on the next line.
            _StatikM_BerechnungObj = value
            _FIRM = _StatikM_BerechnungObj.FIRM
        End Set
    End Property

    Public ReadOnly Property FIRM() As String
        Get
            Return _FIRM
        End Get
    End Property


    ''' <summary>
    ''' Draws the whole sketch. With GeoFromInput the Geo values are used as given; otherwise zero
    ''' or out-of-range values are replaced by placeholders so the sketch stays drawable while input
    ''' is incomplete. SelSr takes screw data from SrListe(SrIndex) and adds spacing chains.
    ''' NameOfCurTBox picks the highlighted item. SrIndex must be a valid SrListe index even when
    ''' SelSr is False, because the spacing lookup below always reads it.
    ''' </summary>
    Public Sub PaintGraphikM10(ByVal Display As Graphics, ByVal Geo As StatikM10_Berechnung.Statik_M10_Eingabe, ByVal NameOfCurTBox As String, ByVal SelSr As Boolean, ByVal PrintSrBem As Boolean, ByVal SrIndex As Integer, ByVal GeoFromInput As Boolean)
        '27.03.2012 - Tabellarische Zusammenstellung und strukturelle Änderung

        Dim mypen As New Pen(Color.Black)
        Dim e1 As Single
        Dim aVM As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateVM_Abstaende

        Dim d_1 As Single  'Durchmesser Stockschraube (mm)
        Dim l_1 As Single  'Länge Stockschraube (mm)

        Dim VM_1 As PointF

        Dim i As Integer

        Dim a2 As Single  'Abstand der VMs in FR (mm)
        Dim a2c As Single 'Abstand am Ende (mm)

        Dim aNSt As Single

        Dim b As Single  'Breite eines Holzelementes (Rechteck) (mm)
        Dim h As Single  'Höhe eines Holzelementes (Rechteck) (mm)
        Dim lstpts() As PointF
        Dim h_1 As Single 'Höhe aufgeständertes Holzelement (mm)
        Dim n As Single 'Anzahl der Nägel (-) 
        Dim AnzSr As Integer 'Anzahl der Schrauben in der Reihe (-)
        Dim a1_N As Single  'Abstand der Nägel in SrNr (mm)
        Dim einseitig As Boolean 'Ausbilden einseitig --> true
        Dim a_r As Single ' Rand- und Seitenabstand (mm)
        Dim d_VM As Single ' Durchmesser VM (mm)
        Dim b_1 As Single ' t_VM (mm)

        Dim ag As Single

        Dim MasskettenIndex As Integer 'aktueller Index eines Maßkettenelementes
        Dim Masskettenanz As Integer  'Anzahl der zu zeichnenden Maßkettenelemente

        ' -1 is passed to draw_SchraubenAnsicht unless FIRM has one particular value, in which
        ' case the selected screw index is passed instead.
        Dim VM_index As Integer = -1 

        If FIRM = "TORDETRO" Then '08.08.2013
            VM_index = SrIndex 'Index verbindungsmittel
        End If

        ' Usable drawing area: the gross page size minus fixed margins of 124 and 86, both scaled
        ' by PicScale.
        Dim LP_W As Single = Ausgabe.AusgabeTabulator.PageProperties.BruttoWidth - PicScale * 124
        Dim LP_H As Single = Ausgabe.AusgabeTabulator.PageProperties.BruttoHeight - PicScale * 86

        If GeoFromInput Then
            b = Geo.b
            h = Geo.h
            h_1 = Geo.h_1
            n = Geo.n
            'Wenn a_r gleich wie 0 bleibt, aber txt_ar geändert wurde, fixen wir die Breite auf 10, sonst kommt es zur Überschneidung
            If Geo.a_r = 0 And NameOfCurTBox = "txt_ar" Then
                ' Only the drawn width changes; the a_r chain still shows Geo.a_r, so the label
                ' reads 0.0 over a gap drawn 10 wide.
                a_r = 10
            Else
                a_r = Geo.a_r
            End If

            a1_N = Geo.a_1

            d_VM = Geo.d_VM
            b_1 = Geo.t_VM
        Else 'Eingabe
            ' Both b and h must be positive to be used. Otherwise h = 24 and b = 12.
            If Geo.b > 0 And Geo.h > 0 Then
                b = Geo.b
                h = Geo.h
            Else
                h = 24
                b = h / 2
            End If


            ' h_1 must exceed h/3. For example, with h = 24 and Geo.h_1 = 5, h_1 becomes 8.
            If Geo.h_1 > 0 And Geo.h_1 > h / 3 Then
                h_1 = Geo.h_1
            Else
                h_1 = h / 3
            End If

            ' Keeps n at least 1, so the division for a1_N below never divides by zero and each
            ' fastener loop draws at least once.
            If Geo.n > 0 Then
                n = Geo.n
            Else
                n = 1
            End If

            ' When n fasteners spaced a_1 would not fit below h_1, or a_1 is 0, they are spread
            ' evenly. For example, h = 24, h_1 = 8, n = 4 and a_1 = 5 give 8 + 20 > 24, so a1_N =
            ' 16 / 4 = 4.
            If h_1 + n * Geo.a_1 > h Or Geo.a_1 = 0 Then
                a1_N = (h - h_1) / n
            Else
                a1_N = Geo.a_1
            End If
            'Wenn a_r gleich wie 0 bleibt, aber txt_ar geändert wurde, fixen wir die Breite auf 10, sonst kommt es zur Überschneidung
            If Geo.a_r = 0 And NameOfCurTBox = "txt_ar" Then
                a_r = 10
            Else
                a_r = Geo.a_r
            End If

            If Geo.d_VM > 0 Then
                d_VM = Geo.d_VM
            Else
                d_VM = 0.4
            End If

            ' t_VM must lie strictly between 0 and b; otherwise a third of b is drawn.
            If Geo.t_VM > 0 And Geo.t_VM < b Then
                b_1 = Geo.t_VM
            Else
                b_1 = b / 3
            End If
        End If
        einseitig = Geo.einseitig

        ' e1 is the margin left on each side of the a_r gap. For example, a_r = 50 gives e1 = 10;
        ' when a_r is 0 it falls back to 20 % of h.
        If a_r = 0 Then
            e1 = 0.2 * h
        Else
            e1 = 0.2 * a_r
        End If

        ' Without a selected screw, the placeholders are a diameter of 0.6, a length of 0.7·h and
        ' 4 screws.
        If SelSr Then
            d_1 = VM_TreeVerwaltenClass.SrListe(SrIndex).d_1
            l_1 = VM_TreeVerwaltenClass.SrListe(SrIndex).b
            'Anzahl der Schrauben in der Reihe
            AnzSr = VM_TreeVerwaltenClass.SrListe(SrIndex).Anzahl
        Else
            d_1 = 0.6
            l_1 = 0.7 * h
            'Anzahl der Schrauben in der Reihe
            AnzSr = 4
        End If
        ' Fixed chain slots are 0 = h, 1 = a_r, 2 = h_1, 3 = b, 4 = t_VM and 5 = a_1. The ReDim
        ' clears all chains left from the previous paint.
        Masskettenanz = 5
        ReDim BemKetten(Masskettenanz)

        ' The drawing is 1.4·a_r + 1.5·h + 1.5·b wide and 1.5·h high. Taking the smaller factor
        ' keeps both axes equal. For example, LP_W = 600, a_r = 50, h = b = 100 gives 600 / 370 ≈
        ' 1.62, and LP_H = 300 gives 2, so ag = 1.62.
        Dim scale_za As Single = LP_W / (1.4 * a_r + 1.5 * h + 1.5 * b)
        Dim scale_za_h As Single = LP_H / (1.5 * h)

        ag = Min(scale_za, scale_za_h)
        scale_za = ag
        scale_za_h = ag

        Dim ZA_0 As New PointF(0, 0)

        'Abstand gesamt: Stockschrauben in die PIC
        Dim ZA_STxRand As Single = PicScale * 54 + (2 * e1 + a_r + 1.5 * h) / (2 * e1 + a_r + 1.5 * h + 1.5 * b) * LP_W
        ' The eight points trace the beam outline counter-clockwise from its lower right corner.
        ' They run 0.75·h left, then up (h − 0.9·h_1) into the recess, across the recess width
        ' 2·e1 + a_r, then down, another 0.75·h left, and up the full height h. The underside lies
        ' 0.5·h above the baseline.
        ReDim lstpts(7)
        lstpts(0).X = ZA_STxRand - PicScale * 16
        lstpts(0).Y = (Ausgabe.AusgabeTabulator.PageProperties.BruttoHeight - PicScale * 48 - 0.5 * h * scale_za_h)
        lstpts(1).X = lstpts(0).X - 0.75 * h * scale_za
        lstpts(1).Y = lstpts(0).Y
        lstpts(2).X = lstpts(1).X
        lstpts(2).Y = lstpts(1).Y - (h - 0.9 * h_1) * scale_za_h
        lstpts(3).X = lstpts(2).X - (2 * e1 + a_r) * scale_za
        lstpts(3).Y = lstpts(2).Y
        lstpts(4).X = lstpts(3).X
        lstpts(4).Y = lstpts(1).Y
        lstpts(5).X = lstpts(4).X - 0.75 * h * scale_za
        lstpts(5).Y = lstpts(4).Y
        lstpts(6).X = lstpts(5).X
        lstpts(6).Y = lstpts(5).Y - h * scale_za_h
        lstpts(7).X = lstpts(0).X
        lstpts(7).Y = lstpts(6).Y
        'Linkes Ende Balken, Position, wo Mitte Balkenhöhe sein soll
        Dim St_P As PointF
        ' Horizontal middle of the recess at beam-underside level. The load arrow starts here.
        St_P.X = (lstpts(3).X + lstpts(2).X) / 2
        St_P.Y = lstpts(0).Y

        draw_Balkenabschnitt(Display, ZA_0, 0, lstpts, "22222S2S", ColorEinstellungen.MyColorTimberSH, ColorEinstellungen.MyColorBlack, False, 0)

        If FIRM = "TORDETRO" Then '08.08.2013
            ' The fibre-direction mark is drawn only for the same FIRM value that sets VM_index.
            draw_FibreDirection(Display, lstpts(0), 33, scale_za * h / 4, 0, Color.Black)
        End If

        Dim MKIndex As Integer = 0
        'Position h
        BemKetten(MKIndex).NameOfTextBox = "txt_h"
        BemKetten(MKIndex).BasePnt1 = lstpts(0)
        BemKetten(MKIndex).BasePnt2 = lstpts(7)

        BemKetten(MKIndex).BemText = Geo.h.ToString("0.0")
        BemKetten(MKIndex).Angle = 90
        BemKetten(MKIndex).Distance = PicScale * 24
        BemKetten(MKIndex).AltPos = "L"c

        MKIndex = 1
        'Position a_r
        BemKetten(MKIndex).NameOfTextBox = "txt_ar"
        ' The a_r chain runs along the baseline between the recess edges, each moved inward by e1.
        BemKetten(MKIndex).BasePnt1.X = lstpts(3).X + e1 * scale_za
        BemKetten(MKIndex).BasePnt1.Y = Ausgabe.AusgabeTabulator.PageProperties.BruttoHeight - PicScale * 48
        BemKetten(MKIndex).BasePnt2.X = lstpts(2).X - e1 * scale_za
        BemKetten(MKIndex).BasePnt2.Y = BemKetten(MKIndex).BasePnt1.Y
        BemKetten(MKIndex).BemText = Geo.a_r.ToString("0.0")
        BemKetten(MKIndex).Angle = 0
        BemKetten(MKIndex).Distance = PicScale * 24
        BemKetten(MKIndex).AltPos = "L"c

        '30.8.2010 für variable h_1
        MKIndex = 2
        'Position h_1
        BemKetten(MKIndex).NameOfTextBox = "txt_h1"
        BemKetten(MKIndex).BasePnt1.X = lstpts(6).X
        ' This point lies 0.1·h_1 below the recess top, which is exactly h_1 below the beam top.
        ' For example, with h = 24 and h_1 = 8, the recess top is 16.8 above the underside and the
        ' point is 16.0.
        BemKetten(MKIndex).BasePnt1.Y = lstpts(3).Y + 0.1 * h_1 * scale_za_h
        BemKetten(MKIndex).BasePnt2 = lstpts(6)

        BemKetten(MKIndex).BemText = Geo.h_1.ToString("0.0")
        BemKetten(MKIndex).Angle = 90
        BemKetten(MKIndex).Distance = -PicScale * 24
        BemKetten(MKIndex).AltPos = "R"c
        '------------------------


        MKIndex = 5
        '30.8.2010 für variable h_1
        'Position a_1
        BemKetten(MKIndex).NameOfTextBox = "txt_a1"
        BemKetten(MKIndex).BasePnt1.X = lstpts(6).X
        ' The a_1 chain continues downward from the h_1 point by the drawn spacing a1_N, while its
        ' label shows Geo.a_1, which differs when a1_N was recomputed.
        BemKetten(MKIndex).BasePnt1.Y = lstpts(3).Y + (0.1 * h_1 + a1_N) * scale_za_h
        BemKetten(MKIndex).BasePnt2 = BemKetten(2).BasePnt1
        BemKetten(MKIndex).BemText = Geo.a_1.ToString("0.0")
        BemKetten(MKIndex).Angle = 90
        BemKetten(MKIndex).Distance = -PicScale * 24
        BemKetten(MKIndex).AltPos = "L"c

        '------------------------


        'Rechter Seitenbalken --> da der Startpunkt erst im EIng. bekannt --> hier eingefügt
        ReDim Preserve lstpts(3)

        ' Points 0–3 are kept, and old points 2 and 3 are swapped, using slot 0 as a temporary.
        ' New point 3 is the recess's right top corner and new point 2 its left one. Points 0 and
        ' 1 are then dropped to the baseline, giving the rectangle standing in the recess.
        lstpts(0) = lstpts(2)
        lstpts(2) = lstpts(3)
        lstpts(3) = lstpts(0)

        'Linkes Ende Balken, Position, wo Mitte Balkenhöhe sein soll
        lstpts(0).X = lstpts(3).X
        lstpts(0).Y = Ausgabe.AusgabeTabulator.PageProperties.BruttoHeight - PicScale * 48

        lstpts(1).X = lstpts(2).X
        lstpts(1).Y = lstpts(0).Y

        draw_Balkenabschnitt(Display, ZA_0, 0, lstpts, "S222", ColorEinstellungen.MyColorTimberSH, ColorEinstellungen.MyColorBlack, False, 0)

        'Nudel einzeichnen
        Dim ZA_Nudeln As New PointF

        ' Each fastener appears as two circles, e1 and e1 + a_r from the element's left edge. The
        ' first sits h_1 below the beam top, and each further one sits a1_N lower. The d_VM/2
        ' offsets turn the centre into the top-left corner DrawEllipse expects.
        For i = 1 To n

            ZA_Nudeln.X = lstpts(2).X + (e1 - d_VM / 2) * scale_za  'Anfangsposition, wo nächstes Element beginnen soll
            ZA_Nudeln.Y = lstpts(0).Y - (1.5 * h - h_1 - (i - 1) * a1_N + d_VM / 2) * scale_za_h  'Anfangsposition, wo nächstes Element beginnen soll

            Display.DrawEllipse(mypen, ZA_Nudeln.X, ZA_Nudeln.Y, d_VM * ag, d_VM * ag)
            ZA_Nudeln.X = ZA_Nudeln.X + a_r * scale_za
            Display.DrawEllipse(mypen, ZA_Nudeln.X, ZA_Nudeln.Y, d_VM * ag, d_VM * ag)
        Next


        'Mittlerer Hölzer einzeichnen

        ReDim Preserve lstpts(3)

        ' The middle timber sits 32 units plus a quarter of b right of the boundary, leaving room
        ' for a side member 0.25·b wide. Its underside is level with the beam underside.
        lstpts(0).X = ZA_STxRand + 32 + 0.25 * b * scale_za
        lstpts(0).Y = (Ausgabe.AusgabeTabulator.PageProperties.BruttoHeight - (PicScale * 48) - 0.5 * h * scale_za_h)

        lstpts(1).X = lstpts(0).X
        lstpts(1).Y = lstpts(0).Y - h * scale_za_h

        lstpts(2).X = lstpts(1).X + b * scale_za
        lstpts(2).Y = lstpts(1).Y

        lstpts(3).X = lstpts(2).X
        lstpts(3).Y = lstpts(0).Y
        draw_Balkenabschnitt(Display, ZA_0, 0, lstpts, "2222", ColorEinstellungen.MyColorTimberHH, ColorEinstellungen.MyColorBlack, False, 0)


        MKIndex = 4
        'Position t_VM
        BemKetten(MKIndex).NameOfTextBox = "txt_tVM"
        BemKetten(MKIndex).BasePnt1 = lstpts(0)
        ' The t_VM chain runs along the middle timber's underside from its left face.
        BemKetten(MKIndex).BasePnt2.X = lstpts(0).X + b_1 * scale_za
        BemKetten(MKIndex).BasePnt2.Y = lstpts(0).Y
        BemKetten(MKIndex).BemText = Geo.t_VM.ToString("0.0")
        BemKetten(MKIndex).Angle = 0
        BemKetten(MKIndex).Distance = PicScale * 24
        BemKetten(MKIndex).AltPos = "L"c


        'Linker Seitenbalken --> da der Startpunkt erst im Eing. bekannt --> hier eingefügt
        lstpts(0).Y = Ausgabe.AusgabeTabulator.PageProperties.BruttoHeight - PicScale * 48

        lstpts(1).X = lstpts(0).X - 0.25 * b * scale_za
        lstpts(1).Y = lstpts(0).Y

        lstpts(2).X = lstpts(1).X
        ' The side member rises from the baseline to the same height (1.5·h − 0.9·h_1) as the
        ' element in the side view.
        lstpts(2).Y = Ausgabe.AusgabeTabulator.PageProperties.BruttoHeight - PicScale * 48 - (1.5 * h - 0.9 * h_1) * scale_za_h

        lstpts(3).X = lstpts(0).X
        lstpts(3).Y = lstpts(2).Y

        draw_Balkenabschnitt(Display, ZA_0, 0, lstpts, "S222", ColorEinstellungen.MyColorTimberSH, ColorEinstellungen.MyColorBlack, False, 0)

        'Nudel einzeichnen
        ZA_Nudeln.X = lstpts(1).X
        For i = 1 To n
            ZA_Nudeln.Y = lstpts(0).Y - ((1.5 * h - h_1 - (i - 1) * a1_N) * scale_za_h) - d_VM / 2 * ag
            ' Each fastener is drawn as a rectangle from the side member's outer face, 0.25·b +
            ' b_1 long, so it reaches t_VM into the middle timber. The rows match the circles in
            ' the side view.
            Display.DrawRectangle(mypen, ZA_Nudeln.X, ZA_Nudeln.Y, CSng((0.25 * b + b_1) * scale_za), d_VM * ag)
        Next


        MKIndex = 3
        '-----------------------------------------------------
        'Position b
        BemKetten(MKIndex).NameOfTextBox = "txt_b"
        ' lstpts(0) now lies on the baseline, so the b chain is drawn along the baseline.
        BemKetten(MKIndex).BasePnt1 = lstpts(0)
        BemKetten(MKIndex).BasePnt2.X = lstpts(0).X + b * scale_za
        BemKetten(MKIndex).BasePnt2.Y = lstpts(0).Y
        BemKetten(MKIndex).BemText = Geo.b.ToString("0.0")
        BemKetten(MKIndex).Angle = 0
        BemKetten(MKIndex).Distance = PicScale * 24
        BemKetten(MKIndex).AltPos = "L"c

        If Not einseitig Then
            'Rechter Seitenbalken --> da der Startpunkt erst im Eing. bekannt --> hier eingefügt
            lstpts(0).X = lstpts(0).X + b * scale_za
            lstpts(1).X = lstpts(0).X + 0.25 * b * scale_za
            lstpts(2).X = lstpts(1).X
            lstpts(3).X = lstpts(0).X

            draw_Balkenabschnitt(Display, ZA_0, 0, lstpts, "S222", ColorEinstellungen.MyColorTimberSH, ColorEinstellungen.MyColorBlack, False, 0)

            'Nudel einzeichnen
            ZA_Nudeln.X = ZA_Nudeln.X + (1.25 * b - b_1) * scale_za
            For i = 1 To n
                ZA_Nudeln.Y = lstpts(0).Y - ((1.5 * h - h_1 - (i - 1) * a1_N) * scale_za_h) - d_VM / 2 * ag
                Display.DrawRectangle(mypen, ZA_Nudeln.X, ZA_Nudeln.Y, CSng((0.25 * b + b_1) * scale_za), d_VM * ag)
            Next
        End If


        'hier Kraft einzeichnen
        Dim Kraft_P As New PointF

        Kraft_P = St_P  'Startpunkt ist Oberkante aufgeständertes Element, Mitte

        ' The load arrow, 0.4·h long, points up from the recess middle and is highlighted while
        ' txt_V_d is the current text box.
        draw_SingleForce(Display, Kraft_P, 0.4 * h * scale_za_h, -90, IIf(NameOfCurTBox = "txt_V_d", ColorEinstellungen.MyColorHighlight, ColorEinstellungen.MyColorBlack), "")

        'Lage der réelle Positionen der VerbindungsMittel
        aVM = Statik_SchraubenTordetro.get_aVM_M10(VM_TreeVerwaltenClass.SrListe(SrIndex).VM_Typ)

        'Anzahl der Stockschrauben in einer Reihe
        Dim nSt1 As Integer
        If a_r = 0 Then
            nSt1 = 2
        Else
            nSt1 = Math.Floor((a_r - d_VM - d_1) / (aVM.a1 * d_1)) + 3
        End If
        '-------------------------------------
        'Anzahl der Stockschrauben in der Reihe über die gesamte Balkenlänge
        Dim nSt2 As Integer
        Dim Anz_VM_perSpalte As Integer
        Dim SpaltenAnz As Integer

        ' Counts how many screws fit across b. For example, b = 100, d_1 = 6, a2c = 3 and a2 = 5
        ' give Floor(64 / 30) + 1 = 3. At least 1 is kept so the following division never divides
        ' by zero.
        nSt2 = Math.Floor((b - 2 * aVM.a2c * d_1) / (aVM.a2 * d_1)) + 1
        If nSt2 < 1 Then nSt2 = 1

        ' Sets the number of screw columns along the beam. It is at least 2 whenever there is more
        ' than one screw or a_r is 0. For example, 4 screws with 3 per column give 2 columns of 2.
        SpaltenAnz = Math.Ceiling(AnzSr / nSt2)

        If SpaltenAnz = 1 And AnzSr > 1 Then SpaltenAnz = 2
        If a_r = 0 And SpaltenAnz = 1 Then SpaltenAnz = 2

        Anz_VM_perSpalte = Math.Ceiling(AnzSr / SpaltenAnz)
        If AnzSr / SpaltenAnz - Anz_VM_perSpalte > 0 Then Anz_VM_perSpalte += 1

        ' Makes room for the column chains at indices 6 … 5 + SpaltenAnz − 1 and for the
        ' cross-section chains at 5 + SpaltenAnz … 5 + SpaltenAnz + Anz_VM_perSpalte. With 2 × 2
        ' this is 6 and then 7–9, exactly up to the new bound of 9.
        ReDim Preserve BemKetten(Masskettenanz + (SpaltenAnz - 1) + (Anz_VM_perSpalte + 1))
        Dim TempPnt As PointF
        ' When all column spacings fit inside the clear gap, the columns are centred on the middle
        ' of the a_r chain. Column i is offset ((SpaltenAnz − 1) / 2 − i)·a1·d_1, for example −15
        ' and +15 for two columns with a1 = 5 and d_1 = 6.
        If (SpaltenAnz - 1) * aVM.a1 * d_1 < a_r - d_VM - d_1 Then
            'Erste Stockschraube in erster Reihe mittig anordnen
            For i = 0 To SpaltenAnz - 1
                TempPnt.X = (BemKetten(1).BasePnt1.X + BemKetten(1).BasePnt2.X) / 2 - ((SpaltenAnz - 1) / 2 - i) * aVM.a1 * d_1 * scale_za
                TempPnt.Y = Ausgabe.AusgabeTabulator.PageProperties.BruttoHeight - PicScale * 48 - 0.5 * h * scale_za_h
                draw_SchraubenAnsicht(Display, TempPnt, -90, l_1 * scale_za, d_1 * scale_za_h, FIRM, 1, VM_index, scale_za_h)

                ' The chains between neighbouring columns are placed at beam-top level and
                ' labelled with the factor a1.
                If SelSr And i <> 0 Then
                    MasskettenIndex = Masskettenanz + i
                    BemKetten(MasskettenIndex).NameOfTextBox = ""
                    BemKetten(MasskettenIndex).BasePnt1.X = TempPnt.X - aVM.a1 * d_1 * scale_za
                    BemKetten(MasskettenIndex).BasePnt1.Y = Ausgabe.AusgabeTabulator.PageProperties.BruttoHeight - PicScale * 48 - 1.5 * h * scale_za_h
                    BemKetten(MasskettenIndex).BasePnt2 = TempPnt
                    BemKetten(MasskettenIndex).BemText = aVM.a1.ToString("0.0")
                    BemKetten(MasskettenIndex).Angle = 0
                    BemKetten(MasskettenIndex).Distance = -PicScale * 24
                    BemKetten(MasskettenIndex).AltPos = "C"c
                End If
            Next
        Else
            Dim nMitte As Integer
            If a_r = 0 Then
                nMitte = 0
            Else
                nMitte = Math.Floor((a_r - d_VM - d_1) / (aVM.a1 * d_VM)) + 1 'vorläufig weights Kreuz
            End If
            If SpaltenAnz - nMitte > 0 Then
                nMitte = Math.Max(0, SpaltenAnz - 2)
            End If
            If nMitte = 0 Then
                TempPnt.X = -(aVM.a1 * d_1)
            Else
                TempPnt.X = -((nMitte - 1) / 2 + 1) * aVM.a1 * d_1
            End If

            ' If the trial offset falls within (d_VM + d_1) / 2 of −a_r / 2, aVM.a1 is replaced
            ' before the columns are laid out.
            If TempPnt.X > -a_r / 2 - (d_VM + d_1) / 2 And TempPnt.X < -a_r / 2 + (d_VM + d_1) / 2 Then
                If nMitte = 0 Then
                    aVM.a1 = 2 * (a_r / 2 + (d_VM + d_1) / 2)
                Else
                    aVM.a1 = (a_r / 2 + (d_VM + d_1) / 2) / (((nMitte - 1) / 2 + 1) * d_1)
                End If
            End If

            ' The leftmost column is centred the same way as above, and the columns then step
            ' right by a1·d_1.
            VM_1.X = (BemKetten(1).BasePnt1.X + BemKetten(1).BasePnt2.X) / 2 - (SpaltenAnz - 1) / 2 * aVM.a1 * d_1 * scale_za
            VM_1.Y = Ausgabe.AusgabeTabulator.PageProperties.BruttoHeight - PicScale * 48 - 0.5 * h * scale_za_h

            TempPnt.X = (BemKetten(1).BasePnt1.X + BemKetten(1).BasePnt2.X) / 2 - (SpaltenAnz - 1) / 2 * aVM.a1 * d_1 * scale_za

            For i = 0 To SpaltenAnz - 1
                TempPnt.X = VM_1.X + i * (aVM.a1 * d_1) * scale_za
                TempPnt.Y = VM_1.Y
                draw_SchraubenAnsicht(Display, TempPnt, -90, l_1 * scale_za, d_1 * scale_za_h, FIRM, 1, VM_index, scale_za_h)

                If SelSr And i <> 0 Then
                    MasskettenIndex = Masskettenanz + i
                    BemKetten(MasskettenIndex).NameOfTextBox = ""
                    BemKetten(MasskettenIndex).BasePnt1.X = VM_1.X + (i - 1) * (aVM.a1 * d_1) * scale_za
                    BemKetten(MasskettenIndex).BasePnt1.Y = Ausgabe.AusgabeTabulator.PageProperties.BruttoHeight - PicScale * 48 - 1.5 * h * scale_za_h
                    BemKetten(MasskettenIndex).BasePnt2 = TempPnt
                    BemKetten(MasskettenIndex).BemText = aVM.a1.ToString("0.0")
                    BemKetten(MasskettenIndex).Angle = 0
                    BemKetten(MasskettenIndex).Distance = -PicScale * 24
                    BemKetten(MasskettenIndex).AltPos = "C"c
                End If
            Next
        End If

        'hier werden die tatsächlichen Holzelement-Flächen berechnet
        aNSt = b - (2 * aVM.a2c + (Anz_VM_perSpalte - 1) * aVM.a2) * d_1
        'Übersetzung: aNSt - reale ausbreitung der Dübel/Ende Dübel bis Holzrand links (mm) // reale überstäbde pro dübel in [mm]
        a2c = aVM.a2c + aVM.a2c / (2 * aVM.a2c + (Anz_VM_perSpalte - 1) * aVM.a2) * aNSt / d_1 ' seitenand Randabstand ModFakt (Seitenabstand zwischen den mitten der beiden äußersten Schrauben/Nägel)
        'Übersetzung: a2c - seitenand Randabstand + ModFakt (Seitenabstand zwischen den mitten der beiden äußersten Schrauben/Nägel) (mm)    // ModFakt ((Seitenabstand zwischen den mitten der beiden äußersten Schrauben/Nägel)
        a2 = aVM.a2 + aVM.a2 / (2 * aVM.a2c + (Anz_VM_perSpalte - 1) * aVM.a2) * aNSt / d_1
        'Übersetzung: a2 - seitenabstand (mm) + ModFakt (Seitenabstand zwischen den mitten der beiden äußersten Schrauben/Nägel)
        aVM.a2 = a2 'Abstand in Faserrichtung
        aVM.a2c = a2c 'Abstand in Faserrichtung Ende 

        If Anz_VM_perSpalte = 1 Then
            ' lstpts(0).X is the middle timber's right face when both side members were drawn and
            ' its left face otherwise. A single screw lands in the middle of b either way; with
            ' more screws the first is a2c·d_1 from the left face in both cases.
            TempPnt.X = lstpts(0).X - IIf(einseitig, -1, 1) * b * scale_za / 2
        Else
            TempPnt.X = lstpts(0).X - IIf(einseitig, 0, b) * scale_za + aVM.a2c * d_1 * scale_za
        End If


        draw_SchraubenAnsicht(Display, TempPnt, -90, l_1 * scale_za, d_1 * scale_za_h, FIRM, 1, VM_index, scale_za_h)
        If SelSr Then
            ' The first cross-section chain runs from the middle timber's left face (same formula
            ' as its outline) to the first screw, at beam-top level.
            MasskettenIndex = Masskettenanz + SpaltenAnz
            BemKetten(MasskettenIndex).NameOfTextBox = ""
            BemKetten(MasskettenIndex).BasePnt1.X = ZA_STxRand + 32 + 0.25 * b * scale_za
            BemKetten(MasskettenIndex).BasePnt1.Y = Ausgabe.AusgabeTabulator.PageProperties.BruttoHeight - PicScale * 48 - 1.5 * h * scale_za_h
            BemKetten(MasskettenIndex).BasePnt2.X = TempPnt.X
            BemKetten(MasskettenIndex).BasePnt2.Y = BemKetten(MasskettenIndex).BasePnt1.Y
            BemKetten(MasskettenIndex).BemText = aVM.a2c.ToString("0.0")
            BemKetten(MasskettenIndex).Angle = 0
            BemKetten(MasskettenIndex).Distance = -PicScale * 24
            BemKetten(MasskettenIndex).AltPos = "L"c
        End If

        ' Further screws step a2·d_1 to the right, and each chain starts at the end of the
        ' previous one.
        For i = 1 To Anz_VM_perSpalte - 1
            TempPnt.X = TempPnt.X + aVM.a2 * d_1 * scale_za

            draw_SchraubenAnsicht(Display, TempPnt, -90, l_1 * scale_za, d_1 * scale_za_h, FIRM, 1, VM_index, scale_za_h)

            If SelSr Then
                MasskettenIndex = Masskettenanz + SpaltenAnz + i
                BemKetten(MasskettenIndex).NameOfTextBox = ""
                BemKetten(MasskettenIndex).BasePnt1 = BemKetten(Masskettenanz + SpaltenAnz + i - 1).BasePnt2
                BemKetten(MasskettenIndex).BasePnt2.X = TempPnt.X
                BemKetten(MasskettenIndex).BasePnt2.Y = BemKetten(MasskettenIndex).BasePnt1.Y
                BemKetten(MasskettenIndex).BemText = aVM.a2.ToString("0.0")
                BemKetten(MasskettenIndex).Angle = 0
                BemKetten(MasskettenIndex).Distance = -PicScale * 24
                BemKetten(MasskettenIndex).AltPos = "C"c
            End If
        Next
        If SelSr Then
            ' The closing chain runs from the last screw to the right face, which is the left face
            ' plus b.
            MasskettenIndex = Masskettenanz + SpaltenAnz + Anz_VM_perSpalte
            BemKetten(MasskettenIndex).NameOfTextBox = ""
            BemKetten(MasskettenIndex).BasePnt1 = BemKetten(Masskettenanz + SpaltenAnz + Anz_VM_perSpalte - 1).BasePnt2
            BemKetten(MasskettenIndex).BasePnt2.X = ZA_STxRand + 32 + 1.25 * b * scale_za
            BemKetten(MasskettenIndex).BasePnt2.Y = BemKetten(MasskettenIndex).BasePnt1.Y
            BemKetten(MasskettenIndex).BemText = aVM.a2c.ToString("0.0")
            BemKetten(MasskettenIndex).Angle = 0
            BemKetten(MasskettenIndex).Distance = -PicScale * 24
            BemKetten(MasskettenIndex).AltPos = "R"c
        End If

        ' Runs last, because it renders every BemKetten entry filled above; the current text-box
        ' name is passed along.
        draw_Bemassung(Display, NameOfCurTBox)
    End Sub

End Class
