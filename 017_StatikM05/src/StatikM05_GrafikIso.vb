' Draws a scaled drawing of a sloped Sp member joined to a Kb member by screws onto a Graphics
' surface, with dimension chains, the roof-pitch angle, two force arrows and section marks. Sizes
' and connector data come from the StatikM05_BerechnungIso result, or from fixed placeholder
' values when GeoFromInput or SelSr is False. Four outlines are built in model units with y
' pointing up, and one scale factor fits them into the page area. Fasteners are drawn through a
' GrafikFastenersIso helper, and dimension entries are written into BemKetten before
' draw_Bemassung is called.
Imports System.Math
Imports Ausgabe
Imports GrafikGrundeinstellungen.GrafikGrundeinstellungenClass
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil1
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil3, MyColorEinstellungen.ColorEinstellungen
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil4
Imports StatikStrukturenDefinieren

''' <summary>
''' Keeps the Firm value given at construction, so that each paint call can hand it to the fastener
''' helper and compare it against its list of firm values.
''' </summary>
Public Class StatikM05_GrafikIso
    Dim Firm As String
    Sub New(ByVal CurFirm As String)
        MyBase.New()
        Firm = CurFirm
    End Sub

    ''' <summary>
    ''' Precondition: when SelSr is True, SrIndex must be a valid index in both ConnectorListN and
    ''' ConnectorListV. The lower-row loop reads ConnectorListV(SrIndex) whenever WczlUL &gt; 0, and
    ''' WczlUL is 1 in the placeholder branch, so SrIndex must index that list on every call.
    ''' </summary>
    Sub PaintGraphikM05(ByVal Display As Graphics, _
                        ByVal M05 As StatikM05_BerechnungIso, _
                        ByVal NameOfCurTBox As String, _
                        ByVal SelSr As Boolean, _
                        ByVal PrintSrBem As Boolean, _
                        ByVal SrIndex As Integer, _
                        ByVal GeoFromInput As Boolean)
        Dim alpha, d_1, e21, b_Sp, h_Sp, b_Kb, h_Kb, e13, hRed, s, h1, h2, beta As Single
        Dim SrIndexLoc As Integer
        Dim Pfeil_1(), Pfeil_2() As PointF
        Dim b_h, b_n, b_s As Single
        Dim SpCountNtie, SpCountVtie As Integer
        Dim WczUL, WczlUL As Integer
        Dim i As Integer
        Dim BasePnt, TextPnt As PointF
        Dim L_h, L_n, L_s, L_ges, e22 As Single
        Dim nv, nN, ZGes As Integer
        Dim tv As Single
        Dim Ansicht(3, 3), Pi(3) As PointF
        Dim ScratchBem As String
        Dim BrutoPicHeight, BrutoPicWidth As Single
        Dim bemassungszahl As Boolean

        'Variablen aus Berechnung M05 auslesen################################
        'Geometrie[m]:
        SrIndexLoc = -1
        ' SrIndexLoc stays -1 unless Firm equals one of the three listed values, in which case it
        ' takes SrIndex.
        If Firm = "TORDETRO" Or Firm = "ALDENIA" Or Firm = "SOLLAVO" Then
            SrIndexLoc = SrIndex
        End If

        ' A new helper is created on each call, bound to this Display and Firm. Its Fastener is
        ' set only when a connector is selected.
        Dim M05_FastenersIso As New GrafikGrundeinstellungen.GrafikFastenersIso(Display, Firm)

        BasePnt.X = 0
        BasePnt.Y = 0
        ' The drawing area is the gross page size less 76·PicScale in width and 86·PicScale in
        ' height. This matches the 38·PicScale left offset and the 48·PicScale bottom offset used
        ' when mapping points to the page.
        BrutoPicWidth = (AusgabeTabulator.PageProperties.BruttoWidth - PicScale * 76)
        BrutoPicHeight = (AusgabeTabulator.PageProperties.BruttoHeight - PicScale * 86)
        'Neigungswinkel Pfettendach
        If M05.DN_GRAD > 0 Then
            ' alpha is in radians for the trigonometry, and beta keeps the same angle in degrees
            ' for the drawing calls. For example, 30° gives alpha ≈ 0.5236. A pitch of 0 or less
            ' falls back to 45°.
            alpha = M05.DN_GRAD / 180 * Math.PI
            beta = M05.DN_GRAD
        Else
            alpha = 45 / 180 * Math.PI
            beta = 45
        End If

        ' Without input geometry, hRed is never assigned here and keeps 0, so it is always derived
        ' further down.
        If GeoFromInput Then
            'Querschnittswerte in die Zeichenroutinen übertragen
            b_Sp = M05.TimberElementSp.Querschnittswerte.b
            h_Sp = M05.TimberElementSp.Querschnittswerte.h
            b_Kb = M05.TimberElementKb.Querschnittswerte.b
            h_Kb = M05.TimberElementKb.Querschnittswerte.h
            hRed = M05.h_red
        Else
            ' Placeholder cross sections are 10×20 for Sp and 10×18 for Kb, which gives a usable
            ' picture before any input exists.
            b_Sp = 10
            h_Sp = 20
            b_Kb = 10
            h_Kb = 18
        End If
        If SelSr Then
            'Verbindungsmitteldaten für die Zeichnung
            d_1 = M05.ConnectorListV.ConnectorList(SrIndex).d_1

            ' When l_s is longer than b + bKopf, every screw length is split at half of l_s.
            ' Otherwise it is split at the member heights: with l_s = 30 and h_Sp = 20 this gives
            ' b_h = 20 and b_n = 10.
            If (M05.ConnectorListV.ConnectorList(SrIndex).l_s - _
                (M05.ConnectorListV.ConnectorList(SrIndex).b + _
                 M05.ConnectorListV.ConnectorList(SrIndex).bKopf)) > 0 Then
                b_h = M05.ConnectorListN.ConnectorList(SrIndex).l_s / 2
                b_n = M05.ConnectorListN.ConnectorList(SrIndex).l_s / 2
                b_s = M05.ConnectorListV.ConnectorList(SrIndex).l_s / 2
                e21 = M05.ConnectorListV.ConnectorList(SrIndex).l_s / 2
            Else
                b_h = h_Sp
                b_n = M05.ConnectorListV.ConnectorList(SrIndex).l_s - h_Sp
                b_s = M05.ConnectorListV.ConnectorList(SrIndex).l_s - h_Kb
                e21 = h_Kb
            End If
            ' CInt rounds the stored Single counts to whole numbers. These counts size Pfeil_1,
            ' Pfeil_2 and BemKetten below, and a count of 0 simply skips its drawing and dimension
            ' loop.
            WczUL = CInt(M05.ConnectorListN.ConnectorList(SrIndex).SingleParamterList1(0))
            WczlUL = CInt(M05.ConnectorListV.ConnectorList(SrIndex).SingleParamterList1(0))
            SpCountNtie = CInt(M05.ConnectorListN.ConnectorList(SrIndex).SingleParamterList1(1))
            SpCountVtie = CInt(M05.ConnectorListV.ConnectorList(SrIndex).SingleParamterList1(1))
            h1 = M05.ConnectorListN.ConnectorList(SrIndex).SingleParamterList1(2)

            ' The edge offset is half of what the member width leaves over after
            ' SingleParamterList1(5), plus the a_2cG edge distance. For example, b = 12, list
            ' value 6 and a_2cG = 2 give 3 + 2 = 5.
            e22 = (M05.TimberElementSp.Querschnittswerte.b - M05.ConnectorListN.ConnectorList(SrIndex).SingleParamterList1(5)) / 2 + M05.ConnectorListN.ConnectorList(SrIndex).HeadElementSpacing.a_2cG
            e13 = (M05.TimberElementKb.Querschnittswerte.b - M05.ConnectorListN.ConnectorList(SrIndex).SingleParamterList1(5)) / 2 + M05.ConnectorListN.ConnectorList(SrIndex).PointElementSpacing.a_2cG
            h2 = M05.ConnectorListN.ConnectorList(SrIndex).SingleParamterList1(3)
            s = M05.ConnectorListN.ConnectorList(SrIndex).SingleParamterList1(4)
            ' The upper bound equals the last index the SelSr chains write: 4 fixed entries, then
            ' WczUL, SpCountNtie plus a closing segment, WczlUL, and SpCountVtie plus a closing
            ' segment. With 1, 2, 1, 2 this gives 11, which is the index of the last closing
            ' segment.
            ReDim BemKetten(SpCountNtie + 1 + WczUL + (SpCountVtie + 1) + WczlUL + 3)
            'Verbindungsmitteldaten für Abbund setzten
            M05_FastenersIso.Fastener = M05.ConnectorListN.ConnectorList(SrIndex)
        Else
            ' Placeholder screw data: with the default sections, 0.7 × min(20, 18) = 12.6 for each
            ' length, and min(10, 10)/3 ≈ 3.33 for the spacings.
            d_1 = 0.82
            b_h = 0.7 * Min(h_Sp, h_Kb)
            b_n = 0.7 * Min(h_Sp, h_Kb)
            b_s = 0.7 * Min(h_Sp, h_Kb)
            e21 = 0.7 * Min(h_Sp, h_Kb)
            WczUL = 1
            WczlUL = 1
            SpCountNtie = 1
            SpCountVtie = 1
            e22 = Min(b_Sp, b_Kb) / 3
            e13 = e22
            h1 = e22
            h2 = e22
            s = e22
            ' Only the four cross-section dimensions (indices 0–3) are written when no connector
            ' is selected.
            ReDim BemKetten(3)
        End If
        'Grundwerte berechnen
        If hRed = 0 Then
            ' When hRed is still 0 (never set from input, or given as 0), it is derived from the
            ' brace height. With h_Kb = 18, d_1 = 0.82 and 30° this gives 18 − 0.41 = 17.59.
            hRed = h_Kb - (d_1 * Sin(alpha))
        End If
        ' Each array holds exactly one point per drawn screw. Pfeil_2 is filled by the upper loop
        ' and then the lower loop through nN, and Pfeil_1 is filled by the SpCountNtie loop and
        ' then the SpCountVtie loop through nv.
        ReDim Pfeil_2(WczlUL + WczUL - 1), Pfeil_1(SpCountVtie + SpCountNtie - 1)
        ' L_h and L_n are the full drawn screw lengths for the upper and lower screws. L_s and
        ' L_ges only set the sizes and gaps of the outlines.
        L_h = b_h + b_n
        L_n = b_s + e21
        L_s = Max(b_Sp, b_Kb)
        ' With h_Sp = 20, h_Kb = 18 and 30°: 20·0.5 = 10 and 18·0.866 ≈ 15.59, so L_ges ≈ 15.59.
        L_ges = Max(h_Sp * Sin(alpha), h_Kb * Cos(alpha))

        'Koordinaten der Ansicht berechnen
        Ansicht(0, 0).X = 0
        ' Coordinates in member units with y pointing up. Row 0 is a sloped band of thickness
        ' h_Sp, row 1 is the member with its end cut at alpha, row 2 is a rectangle b_Sp by h_Sp
        ' turned by alpha, and row 3 is a rectangle b_Kb by h_Kb.
        Ansicht(0, 0).Y = h_Sp * Cos(alpha)
        ' The band runs along the slope for L_s + L_ges + h_Kb/sin(alpha), so it reaches past the
        ' Kb member's sloped end cut.
        Ansicht(0, 1).X = (L_s + L_ges + h_Kb / Sin(alpha)) * Cos(alpha)
        Ansicht(0, 1).Y = Ansicht(0, 0).Y + (L_s + L_ges + h_Kb / Sin(alpha)) * Sin(alpha)
        Ansicht(0, 2).X = Ansicht(0, 1).X + h_Sp * Sin(alpha)
        Ansicht(0, 2).Y = Ansicht(0, 1).Y - h_Sp * Cos(alpha)
        Ansicht(0, 3).X = h_Sp * Sin(alpha)
        Ansicht(0, 3).Y = 0

        ' Row 1 starts on the lower edge of the band, L_s along the slope. Its left edge rises
        ' h_Kb along the slope, since the x step is h_Kb/tan(alpha).
        Ansicht(1, 0).X = Ansicht(0, 3).X + L_s * Cos(alpha)
        Ansicht(1, 0).Y = L_s * Sin(alpha)
        Ansicht(1, 1).X = Ansicht(1, 0).X + h_Kb / Tan(alpha)
        Ansicht(1, 1).Y = Ansicht(1, 0).Y + h_Kb
        Ansicht(1, 2).X = Ansicht(1, 1).X + L_ges
        Ansicht(1, 2).Y = Ansicht(1, 1).Y
        Ansicht(1, 3).X = Ansicht(1, 2).X
        Ansicht(1, 3).Y = Ansicht(1, 0).Y

        ' The Sp cross section sits half of L_s further along the slope beyond the band's upper
        ' end, so the outlines do not overlap.
        Ansicht(2, 0).X = Ansicht(0, 1).X + 0.5 * L_s * Cos(alpha)
        Ansicht(2, 0).Y = Ansicht(0, 1).Y + 0.5 * L_s * Sin(alpha)
        Ansicht(2, 1).X = Ansicht(2, 0).X + b_Sp * Cos(alpha)
        Ansicht(2, 1).Y = Ansicht(2, 0).Y + b_Sp * Sin(alpha)
        Ansicht(2, 2).X = Ansicht(2, 1).X + h_Sp * Sin(alpha)
        Ansicht(2, 2).Y = Ansicht(2, 1).Y - h_Sp * Cos(alpha)
        Ansicht(2, 3).X = Ansicht(2, 2).X - b_Sp * Cos(alpha)
        Ansicht(2, 3).Y = Ansicht(2, 2).Y - b_Sp * Sin(alpha)

        ' The Kb cross section sits half of L_s to the right of row 1's right edge, level with it.
        Ansicht(3, 0).X = Ansicht(1, 3).X + 0.5 * L_s
        Ansicht(3, 0).Y = Ansicht(1, 3).Y
        Ansicht(3, 1).X = Ansicht(3, 0).X
        Ansicht(3, 1).Y = Ansicht(1, 1).Y
        Ansicht(3, 2).X = Ansicht(3, 1).X + b_Kb
        Ansicht(3, 2).Y = Ansicht(3, 1).Y
        Ansicht(3, 3).X = Ansicht(3, 2).X
        Ansicht(3, 3).Y = Ansicht(3, 0).Y

        'Ausdehnung des Bauteils feststellen und Vergrößerungsfaktor ermitteln

        Dim VergroessFak As Single
        ' One factor serves both axes so the shape is not distorted. For example, width 500 over x
        ' extent 250 gives 2, and height 300 over top y 200 gives 1.5, so the factor is 1.5.
        Dim VergroessFakx1 As Single = BrutoPicWidth / Max(Ansicht(2, 2).X, Ansicht(3, 2).X)
        Dim VergroessFakz1 As Single = BrutoPicHeight / Ansicht(2, 1).Y
        VergroessFak = Min(VergroessFakx1, VergroessFakz1)

        Dim P_n, P_v, PP As Integer

        'Ansichten für NT und Schnittweise Gebäude an den oberen Rand des Zeichenbereichs schieben
        For P_n = 0 To 3
            For P_v = 0 To 3
                ' Page x is the 38·PicScale margin plus the scaled x. Page y is flipped, because y
                ' points down on the Graphics surface while the model y points up.
                Pi(P_v).X = PicScale * 38 + VergroessFak * (Ansicht(P_n, P_v).X)
                Pi(P_v).Y = AusgabeTabulator.PageProperties.BruttoHeight - PicScale * 48 - VergroessFak * (Ansicht(P_n, P_v).Y)
            Next P_v


            'Zeichenroutinen für die einzelnen Bauteile

            Select Case P_n
                Case 0
                    '3ebene Grundriß
                    draw_Balkenabschnitt(Display, BasePnt, 0, Pi, "2S2S", MyColorTimberSH, MyColorBlack, False, 0)

                Case 1
                    'Ansicht
                    draw_Balkenabschnitt(Display, BasePnt, 0, Pi, "22S2", MyColorTimberSH, MyColorBlack, False, 0)

                Case 2
                    draw_Balkenabschnitt(Display, BasePnt, 0, Pi, "2222", MyColorTimberHH, MyColorBlack, False, 0)
                Case 3
                    'Plattenquerschnitt
                    draw_Balkenabschnitt(Display, BasePnt, 0, Pi, "2222", MyColorTimberHH, MyColorBlack, False, 0)

            End Select

        Next P_n

        'Variable für Bemassungsart (Bolzenanordnung) festlegen -> letzte und vorletzte Reihe versetzt?
        ScratchBem = "-"
        ' For example, 2 and 2 screws give "-XXX-". For 3 and 1: the first loop adds one "X", the
        ' second adds 3+1−1−2 = 1 "0", the third runs from length 3 to 3 and adds one "X", giving
        ' "-X0X-".
        If SpCountVtie = SpCountNtie Then
            For i = 1 To SpCountVtie + SpCountNtie - 1
                ScratchBem = ScratchBem & "X"
            Next
        Else
            For i = 1 To Min(SpCountVtie, SpCountNtie)
                ScratchBem = ScratchBem & "X"
            Next
            For i = 1 To SpCountVtie + SpCountNtie - 1 - 2 * Min(SpCountVtie, SpCountNtie)
                ScratchBem = ScratchBem & "0"
            Next
            For i = Len(ScratchBem) To SpCountVtie + SpCountNtie - 1
                ScratchBem = ScratchBem & "X"
            Next
        End If
        ScratchBem = ScratchBem & "-"

        'Verbindungsmittel Nebentragglied zeichnen-----------------------------------------------------------------------

        For i = 1 To WczUL
            ' The first upper screw sits half a diameter down the slope from the top of row 1's
            ' sloped end. Each further screw steps h1 down the slope, and the point is offset b_h
            ' across the slope so the screw head lies above the band.
            Pfeil_2(nN).X = PicScale * 38 + VergroessFak * (Ansicht(1, 0).X + h_Kb / Tan(alpha) - d_1 / 2 * Cos(alpha) - (i - 1) * h1 * Cos(alpha) - b_h * Sin(alpha))
            Pfeil_2(nN).Y = AusgabeTabulator.PageProperties.BruttoHeight - PicScale * 48 - VergroessFak * (Ansicht(1, 0).Y + h_Kb - d_1 / 2 * Sin(alpha) - (i - 1) * h1 * Sin(alpha) + b_h * Cos(alpha))

            'Verbindungsmittel Nebentragglied (oben)
            M05_FastenersIso.draw_SchraubenAnsicht(Pfeil_2(nN), 90 - beta, VergroessFak * L_h, d_1 * VergroessFak, 1, VergroessFak)

            'Verschiebung in Pfeilrichtung
            Pfeil_2(nN).X = Pfeil_2(nN).X + VergroessFak * b_h * Sin(alpha)
            ' After drawing, the stored point is moved b_h back across the slope. The dimension
            ' chains below measure from these moved points, not from the drawing start.
            Pfeil_2(nN).Y = Pfeil_2(nN).Y + VergroessFak * b_h * Cos(alpha)

            nN = nN + 1
        Next

        Dim VarSchraub As Single    'Variable für Versatz der letzten Reihe bei Schnittweisem Anschluß
        ' Assigning False to this Single stores 0, meaning no shift of the row.
        VarSchraub = False
        If SpCountNtie >= SpCountVtie Then
            bemassungszahl = True
        Else
            bemassungszahl = False
        End If
        ' Because the flag ends up True, every loop pass below draws a screw and fills Pfeil_1.
        ' The dimension chains index Pfeil_1 on that assumption.
        bemassungszahl = True

        ' The row is shifted by half of s when both counts are equal, or when SpCountVtie exceeds
        ' SpCountNtie by an even number. For example, 4 and 2 give a difference of 2, and 2 −
        ' 2·Floor(1) = 0, so the shift is s/2.
        If SpCountVtie = SpCountNtie Then
            VarSchraub = s / 2
        Else
            VarSchraub = False
        End If
        If (SpCountVtie - SpCountNtie) > 0 And SpCountVtie - SpCountNtie - 2 * Floor((SpCountVtie - SpCountNtie) / 2) = 0 Then
            VarSchraub = s / 2
        End If
        For i = 1 To SpCountNtie
            If bemassungszahl Then

                ' Screws are centred on the midpoint of row 2's lower edge. For 3 screws with h2 =
                ' 4 and no shift, the offsets along the slope are −4, 0 and +4.
                Pfeil_1(nv).X = PicScale * 38 + VergroessFak * ((Ansicht(2, 3).X + Ansicht(2, 2).X) / 2 + (VarSchraub - ((SpCountNtie - 1) / 2 - (i - 1)) * h2) * Cos(alpha) - b_h * Sin(alpha))
                Pfeil_1(nv).Y = AusgabeTabulator.PageProperties.BruttoHeight - PicScale * 48 - VergroessFak * ((Ansicht(2, 3).Y + Ansicht(2, 2).Y) / 2 + (VarSchraub - ((SpCountNtie - 1) / 2 - (i - 1)) * h2) * Sin(alpha) + b_h * Cos(alpha))

                'Verbindungsmittel Nebentragglied
                M05_FastenersIso.draw_SchraubenAnsicht(Pfeil_1(nv), 90 - beta, VergroessFak * L_h, d_1 * VergroessFak, b_h / (b_h + b_n), VergroessFak)

                'Verschiebung in Pfeilrichtung
                Pfeil_1(nv).X = Pfeil_1(nv).X + VergroessFak * b_h * Sin(alpha)
                Pfeil_1(nv).Y = Pfeil_1(nv).Y + VergroessFak * b_h * Cos(alpha)
                nv = nv + 1
            End If
        Next

        'Verbindungsmittel Vorholzschnitt
        For i = 1 To WczlUL
            ' Lower screws start at the hRed height on row 1's sloped end and step h1 to the left
            ' per screw.
            Pfeil_2(nN).X = PicScale * 38 + VergroessFak * (Ansicht(1, 0).X + hRed / Tan(alpha) - (i - 1) * h1)
            ' When the screw is longer than b + bKopf, y follows the hRed height, drops
            ' h1·tan(alpha) per screw and is lowered by e21. Otherwise every lower screw starts on
            ' row 1's lower edge.
            If (M05.ConnectorListV.ConnectorList(SrIndex).l_s - _
                (M05.ConnectorListV.ConnectorList(SrIndex).b + _
                 M05.ConnectorListV.ConnectorList(SrIndex).bKopf)) > 0 Then
                Pfeil_2(nN).Y = AusgabeTabulator.PageProperties.BruttoHeight - PicScale * 48 - VergroessFak * (Ansicht(1, 0).Y + hRed - (i - 1) * h1 * Tan(alpha) - e21)
            Else
                Pfeil_2(nN).Y = AusgabeTabulator.PageProperties.BruttoHeight - PicScale * 48 - VergroessFak * Ansicht(1, 0).Y
            End If
            M05_FastenersIso.draw_SchraubenAnsicht(Pfeil_2(nN), -90, VergroessFak * L_n, d_1 * VergroessFak, 1, VergroessFak)
            If i = 1 Then
                ' tv keeps the page y of the first lower screw, and the SpCountVtie screws are all
                ' placed at that height.
                tv = Pfeil_2(nN).Y
            End If
            nN = nN + 1
        Next

        ' The same parity rule is applied again for the SpCountVtie row: it gets the s/2 shift
        ' when SpCountNtie exceeds it by an even number. A shift set earlier is kept.
        If (SpCountNtie - SpCountVtie > 0) And SpCountNtie - SpCountVtie - 2 * Floor((SpCountNtie - SpCountVtie) / 2) = 0 Then
            VarSchraub = s / 2
        End If
        If SpCountNtie >= SpCountVtie Then
            bemassungszahl = False
        Else
            bemassungszahl = True
        End If
        bemassungszahl = True

        'Verbindungsmittel Vorholz oben
        For i = 1 To SpCountVtie
            If bemassungszahl Then
                ' Screws are centred on the midpoint of row 3's lower edge, moved left by
                ' VarSchraub, and spaced h2 apart horizontally.
                Pfeil_1(nv).X = PicScale * 38 + VergroessFak * ((Ansicht(3, 0).X + Ansicht(3, 3).X) / 2 - (VarSchraub + ((SpCountVtie - 1) / 2 - (i - 1)) * h2))
                Pfeil_1(nv).Y = tv

                'Verbindungsmittel Vorholz (unten)
                M05_FastenersIso.draw_SchraubenAnsicht(Pfeil_1(nv), -90, VergroessFak * L_n, d_1 * VergroessFak, e21 / (b_s + e21), VergroessFak)
                nv = nv + 1
            End If
        Next

        'Ansichten zentrieren
        For P_n = 0 To 3
            For P_v = 0 To 3
                Ansicht(P_n, P_v).X = PicScale * 38 + VergroessFak * Ansicht(P_n, P_v).X
                Ansicht(P_n, P_v).Y = AusgabeTabulator.PageProperties.BruttoHeight - PicScale * 48 - VergroessFak * Ansicht(P_n, P_v).Y
            Next P_v
        Next P_n

        'Bemassungen bezogen auf die Ansicht---------------------------------------------------------------------------------------------
        ZGes = 0
        ' Entries 0–3 are always written: width and height of the Kb section, and width and height
        ' of the Sp section, each labelled with the input value rounded to one decimal.
        BemKetten(ZGes).NameOfTextBox = "txt_bKb"
        BemKetten(ZGes).BasePnt1 = Ansicht(3, 0)
        BemKetten(ZGes).BasePnt2 = Ansicht(3, 3)
        BemKetten(ZGes).BemText = M05.TimberElementKb.Querschnittswerte.b.ToString("0.0")
        BemKetten(ZGes).Angle = 0
        ' With a connector selected, the offset grows by 1.3 so these dimension lines stay clear
        ' of the fastener chains.
        BemKetten(ZGes).Distance = PicScale * IIf(SelSr, 1.3, 1) * 24
        BemKetten(ZGes).AltPos = "R"

        'Holzhöhe Kopfband
        ZGes = 1
        BemKetten(ZGes).NameOfTextBox = "txt_hKb"
        BemKetten(ZGes).BasePnt1 = Ansicht(3, 3)
        BemKetten(ZGes).BasePnt2 = Ansicht(3, 2)
        BemKetten(ZGes).BemText = M05.TimberElementKb.Querschnittswerte.h.ToString("0.0")
        BemKetten(ZGes).Angle = 90
        BemKetten(ZGes).Distance = PicScale * 24 * 0.8
        BemKetten(ZGes).AltPos = "L"

        'a-Maß
        ZGes = 2
        BemKetten(ZGes).NameOfTextBox = "txt_bSp"
        BemKetten(ZGes).BasePnt1 = Ansicht(2, 0)
        BemKetten(ZGes).BasePnt2 = Ansicht(2, 1)
        BemKetten(ZGes).BemText = M05.TimberElementSp.Querschnittswerte.b.ToString("0.0")
        BemKetten(ZGes).Angle = beta
        BemKetten(ZGes).Distance = -PicScale * IIf(SelSr, 1.3, 1) * 24
        BemKetten(ZGes).AltPos = "R"

        'h Sparren
        ZGes = 3
        BemKetten(ZGes).NameOfTextBox = "txt_hSp"
        BemKetten(ZGes).BasePnt1 = Ansicht(2, 1)
        BemKetten(ZGes).BasePnt2 = Ansicht(2, 2)
        BemKetten(ZGes).BemText = M05.TimberElementSp.Querschnittswerte.h.ToString("0.0")
        BemKetten(ZGes).Angle = -90 + beta
        BemKetten(ZGes).Distance = -0.8 * PicScale * 24
        BemKetten(ZGes).AltPos = "R"

        'Alle weiteren Bemaßungen, nur wenn ein Verbindungsmittel in der Bemassungstableite ausgewählt ist
        Dim VerschInd As Integer = 3

        ' The chains continue after index 3. Each chain starts at a fixed corner (AltPos "L"),
        ' each later segment starts at the previous segment's end ("C"), and a closing segment
        ' reaches the opposite corner ("R") where one exists.
        If SelSr Then

            'Bemaßung Verbindungsmittel oben-------------------------------------------------------------------------------------------------------------
            'Berechnen und Koordinaten eintragen
            For P_n = 1 To WczUL
                VerschInd = VerschInd + 1
                PP = VerschInd
                BemKetten(PP).NameOfTextBox = ""
                If P_n = 1 Then
                    ' The first upper segment starts at row 1's lower-left corner, shifted h_Sp
                    ' across the slope onto the band's upper edge. Every point of this chain gets
                    ' the same shift.
                    BemKetten(PP).BasePnt1.X = (Ansicht(1, 0).X - VergroessFak * (h_Sp * Sin(alpha)))
                    BemKetten(PP).BasePnt1.Y = (Ansicht(1, 0).Y - VergroessFak * (h_Sp * Cos(alpha)))
                    BemKetten(PP).AltPos = "L"
                Else
                    BemKetten(PP).BasePnt1 = BemKetten(VerschInd - 1).BasePnt2
                    BemKetten(PP).AltPos = "C"
                End If
                ' WczUL − P_n walks the upper screws in reverse, starting with the last one drawn,
                ' which lies lowest on the slope. This keeps the chain running upward.
                BemKetten(PP).BasePnt2.X = (Pfeil_2(WczUL - P_n).X - VergroessFak * (h_Sp * Sin(alpha)))
                BemKetten(PP).BasePnt2.Y = (Pfeil_2(WczUL - P_n).Y - VergroessFak * (h_Sp * Cos(alpha)))
                ' The label is the page length divided by the scale factor, which gives model
                ' units again. For example, 30 page units at factor 1.5 gives "20.0".
                BemKetten(PP).BemText = (Sqrt((BemKetten(PP).BasePnt2.X - BemKetten(PP).BasePnt1.X) ^ 2 + (BemKetten(PP).BasePnt2.Y - BemKetten(PP).BasePnt1.Y) ^ 2) / VergroessFak).ToString("0.0")
                BemKetten(PP).Angle = beta
                BemKetten(PP).Distance = -0.8 * PicScale * 24
            Next

            For P_n = 1 To SpCountNtie
                VerschInd = VerschInd + 1
                PP = VerschInd
                BemKetten(PP).NameOfTextBox = ""
                If P_n = 1 Then
                    BemKetten(PP).BasePnt1 = Ansicht(2, 0)
                    BemKetten(PP).AltPos = "L"
                Else
                    BemKetten(PP).BasePnt1 = BemKetten(VerschInd - 1).BasePnt2
                    BemKetten(PP).AltPos = "C"
                End If
                ' Pfeil_1(0 … SpCountNtie−1) are the screws in the Sp section, shifted across the
                ' slope like the upper chain.
                BemKetten(PP).BasePnt2.X = Pfeil_1(P_n - 1).X - VergroessFak * (h_Sp * Sin(alpha))
                BemKetten(PP).BasePnt2.Y = Pfeil_1(P_n - 1).Y - VergroessFak * (h_Sp * Cos(alpha))

                BemKetten(PP).BemText = (Sqrt((BemKetten(PP).BasePnt2.X - BemKetten(PP).BasePnt1.X) ^ 2 + (BemKetten(PP).BasePnt2.Y - BemKetten(PP).BasePnt1.Y) ^ 2) / VergroessFak).ToString("0.0")
                BemKetten(PP).Angle = beta
                BemKetten(PP).Distance = -0.8 * PicScale * 24
            Next

            ' The closing segment runs from the last screw to the far lower corner of the Sp
            ' section.
            VerschInd = VerschInd + 1
            PP = VerschInd
            BemKetten(PP).NameOfTextBox = ""
            BemKetten(PP).BasePnt1 = BemKetten(VerschInd - 1).BasePnt2
            BemKetten(PP).BasePnt2 = Ansicht(2, 1)

            BemKetten(PP).BemText = (Sqrt((BemKetten(PP).BasePnt2.X - BemKetten(PP).BasePnt1.X) ^ 2 + (BemKetten(PP).BasePnt2.Y - BemKetten(PP).BasePnt1.Y) ^ 2) / VergroessFak).ToString("0.0")
            BemKetten(PP).Angle = beta
            BemKetten(PP).Distance = -0.8 * PicScale * 24
            BemKetten(PP).AltPos = "R"

            'Verbindungsmittel Nebentragglied unten
            For P_n = 1 To WczlUL
                ' The lower chain measures the Pfeil_2 entries written by the lower loop, again in
                ' reverse order, starting from row 1's lower-left corner.
                VerschInd = VerschInd + 1
                PP = VerschInd
                BemKetten(PP).NameOfTextBox = ""
                If P_n = 1 Then
                    BemKetten(PP).BasePnt1 = Ansicht(1, 0)
                    BemKetten(PP).AltPos = "L"
                Else
                    BemKetten(PP).BasePnt1 = BemKetten(VerschInd - 1).BasePnt2
                    BemKetten(PP).AltPos = "C"
                End If
                BemKetten(PP).BasePnt2.X = Pfeil_2(WczUL + WczlUL - P_n).X
                ' Copying the start y keeps every segment of this chain horizontal, so only x
                ' distances are labelled.
                BemKetten(PP).BasePnt2.Y = BemKetten(PP).BasePnt1.Y

                BemKetten(PP).BemText = (Sqrt((BemKetten(PP).BasePnt2.X - BemKetten(PP).BasePnt1.X) ^ 2 + (BemKetten(PP).BasePnt2.Y - BemKetten(PP).BasePnt1.Y) ^ 2) / VergroessFak).ToString("0.0")
                BemKetten(PP).Angle = 0
                BemKetten(PP).Distance = 0.8 * PicScale * 24
            Next

            'Bemaßung Verbindungsmittel (unten)---------------------------------------------------------------------------------
            For P_n = SpCountNtie + 1 To SpCountNtie + SpCountVtie
                VerschInd = VerschInd + 1
                PP = VerschInd
                BemKetten(PP).NameOfTextBox = ""
                If P_n = SpCountNtie + 1 Then
                    BemKetten(PP).BasePnt1 = Ansicht(3, 0)
                    BemKetten(PP).AltPos = "L"
                Else
                    BemKetten(PP).BasePnt1 = BemKetten(VerschInd - 1).BasePnt2
                    BemKetten(PP).AltPos = "C"
                End If
                ' Indices SpCountNtie … SpCountNtie+SpCountVtie−1 are the screws drawn in the Kb
                ' section.
                BemKetten(PP).BasePnt2.X = Pfeil_1(P_n - 1).X
                BemKetten(PP).BasePnt2.Y = BemKetten(PP).BasePnt1.Y

                BemKetten(PP).BemText = (Sqrt((BemKetten(PP).BasePnt2.X - BemKetten(PP).BasePnt1.X) ^ 2 + (BemKetten(PP).BasePnt2.Y - BemKetten(PP).BasePnt1.Y) ^ 2) / VergroessFak).ToString("0.0")
                BemKetten(PP).Angle = 0
                BemKetten(PP).Distance = 0.8 * PicScale * 24
            Next

            ' The closing segment runs from the last Kb-section screw to row 3's lower-right
            ' corner.
            VerschInd = VerschInd + 1
            PP = VerschInd
            BemKetten(PP).NameOfTextBox = ""
            BemKetten(PP).BasePnt1 = BemKetten(VerschInd - 1).BasePnt2
            BemKetten(PP).AltPos = "R"
            BemKetten(PP).BasePnt2 = Ansicht(3, 3)

            BemKetten(PP).BemText = (Sqrt((BemKetten(PP).BasePnt2.X - BemKetten(PP).BasePnt1.X) ^ 2 + (BemKetten(PP).BasePnt2.Y - BemKetten(PP).BasePnt1.Y) ^ 2) / VergroessFak).ToString("0.0")
            BemKetten(PP).Angle = 0
            BemKetten(PP).Distance = 0.8 * PicScale * 24

        End If

        'Bemaßung zeichnen
        draw_Bemassung(Display, NameOfCurTBox)

        'Dachneigungswinkel eintragen------------------------------------------------------------------------------------------------
        Dim Ecken As PointF, Winkel As Single, Abstand As Single, WinkelText As String
        ' The pitch arc is centred at row 1's upper-left corner, with a radius of L_ges in page
        ' units.
        Ecken = Ansicht(1, 1)
        Winkel = 0
        Abstand = VergroessFak * L_ges
        ' The label shows DN_GRAD rounded to whole degrees, while the arc uses beta.
        WinkelText = M05.DN_GRAD.ToString("0") & "°"

        ' The arc is highlighted when the current text box is txt_DN. The force arrows below
        ' follow the same rule with their own text box names.
        WinkelBemassung(Display, Ecken, Winkel, beta, Abstand, WinkelText, IIf(NameOfCurTBox = "txt_DN", MyColorHighlight, MyColorBlack))

        'Querkraft eintragen
        TextPnt.X = (Ansicht(1, 0).X + Ansicht(1, 1).X) / 2
        ' The shear arrow is placed at the middle of row 1's sloped end, raised by half of L_s,
        ' and drawn L_s long at −90°.
        TextPnt.Y = (Ansicht(1, 0).Y + Ansicht(1, 1).Y) / 2 - VergroessFak * L_s / 2
        'Koordinaten übergeben (vorgabe aus rechnung1)
        draw_SingleForce(Display, TextPnt, VergroessFak * L_s, -90, IIf(NameOfCurTBox = "txt_V_d", MyColorHighlight, MyColorBlack), "")

        'Normalenkraft einzeichnen
        TextPnt.X = Ansicht(1, 3).X - VergroessFak * 2 / 3 * L_s
        ' The normal-force arrow starts two thirds of L_s left of row 1's right edge, at
        ' mid-height of the member.
        TextPnt.Y = (Ansicht(1, 0).Y + Ansicht(1, 1).Y) / 2
        'Koordinaten übergeben (vorgabe aus rechnung1)
        draw_SingleForce(Display, TextPnt, VergroessFak * L_s, 0, IIf(NameOfCurTBox = "txt_N_d", MyColorHighlight, MyColorBlack), "")

        'Schnittverläufe einzeichnen
        Draw_SchnittSymbol(Display, Ansicht(0, 1), 90 + beta, VergroessFak * 0.5 * L_s, -1)
        ' The section marks sit at the band's upper end, drawn across the slope, and at row 1's
        ' lower-right corner, drawn vertically.
        Draw_SchnittSymbol(Display, Ansicht(1, 3), -90, VergroessFak * 0.5 * L_s, 1)
    End Sub
End Class
