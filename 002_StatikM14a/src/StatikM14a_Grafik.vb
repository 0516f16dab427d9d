' Draws a scaled side view and cross-section of a screwed connection onto a Graphics surface: a
' middle member in two segments, reinforcement members of timber or steel beside it, supports, a
' distributed load, the screws, and then the dimension entries in the BemKetten array. Assigning
' StatikM_BerechnungObj copies that object's FIRM and DBCom into fields, and FIRM then selects the
' colours and whether the fibre direction is drawn. PaintGraphikM14a reads every dimension from
' its M14a argument and fills gaps in the geometry with fallbacks. It then derives one common
' scale from the page size and draws the parts, the screws and finally the dimensions. The number
' of dimension entries is counted before BemKetten is resized, so the counting block and the
' filling code must stay in step.
Imports Ausgabe.FormatierteAusgabe.BefehlsFkt
Imports TVM = StatikM14_a.StatikM14a_Berechnung
Imports UVM = StatikM14_a.StatikM14a_Berechnung
Imports GrafikGrundeinstellungen.GrafikGrundeinstellungenClass
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil1
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil2
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil3
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil4
Imports GrafikGrundeinstellungen.My_MathLib
Imports Ausgabe.AusgabeTabulator
Imports Ausgabe.AusgabeTabulator.PageProperties
Imports MyColorEinstellungen.ColorEinstellungen
Imports VMTreeVerwalten.VM_TreeVerwaltenClass


''' <summary>
''' Holds the calculation object and mirrors its firm identifier and DB command object; the drawing
''' routine takes all geometry from its M14a argument rather than from this object.
''' </summary>
Public Class StatikM14a_Grafik

    Private _StatikM_BerechnungObj As StatikM14a_Berechnung

    Private _FIRM As String
    Private _DBCom As MyDBCom.DBCommands

    Property StatikM_BerechnungObj As StatikM14a_Berechnung
        Get
            Return _StatikM_BerechnungObj
        End Get

        Set(value As StatikM14a_Berechnung)
            ' FIRM and DBCom are read once here, so later changes to the calculation object's own
            ' FIRM are not seen until the property is set again; assigning Nothing fails at the
            ' FIRM read because the value is dereferenced.
            _StatikM_BerechnungObj = value
            _FIRM = _StatikM_BerechnungObj.FIRM
            _DBCom = _StatikM_BerechnungObj.DBCom

        End Set
    End Property

    ''' <summary>
    ''' Nothing until StatikM_BerechnungObj has been set; PaintGraphikM14a compares it with two
    ''' fixed values to choose fill colours and whether the fibre direction is drawn.
    ''' </summary>
    ReadOnly Property FIRM As String
        Get
            Return _FIRM
        End Get

    End Property

    ReadOnly Property DBCom As MyDBCom.DBCommands

        Get
            Return _DBCom
        End Get

    End Property

    ''' <summary>
    ''' Display is the target surface, NameOfCurTBox the input box that currently has focus, and
    ''' SelSr tells whether spacing results for the screw at SrIndex are available. SrIndex is read
    ''' from SrListe even when SelSr is False, for the default spacings, for D at angles other than
    ''' 90° and for every screw head, so it must point at an existing entry. GeoFromInput False
    ''' allows missing dimensions to be replaced by fallbacks.
    ''' </summary>
    Sub PaintGraphikM14a(Display As Graphics, M14a As StatikM14a_Berechnung.StatikM14a, NameOfCurTBox As String,
                           SelSr As Boolean, PrintSrBem As Boolean, SrIndex As Integer, GeoFromInput As Boolean)
        '-------------------------------------------------------------------------------------------------------------------
        'Gibt die Grafikdaten an Form_Schrauben weiter und enthaelt somit alle Anweisungen, 
        'die zum Zeichnen als notwendig erachtet wurden.
        '-------------------------------------------------------------------------------------------------------------------


        'Lokale Variablen-------------------------------------------------------
        Dim h2, b1, h1, e1t_unten, e1t_oben, e2t_unten, e2t_oben, e2t, a2t, t_Holz2, t_min, e2, e1, D As Single
        Dim a1c, a1, a2 As String
        Dim NrOfBem, i, k, u As Integer
        Dim dL, L_Lager, L_Kopplung, ALFA_Sr_RAD, ALFA_Sr_GRAD, dy_UK, LSys As Single
        Dim BaseValue1, BaseValue2, BaseValue3 As Single
        Dim Skala, Skala_X, Skala_Y, X_Start As Single
        Dim P1, P2 As PointF
        Dim d_Sr As Single
        Dim FD As Integer = -1 ' Bei -1 wird die Faserrichtung nicht gezeichnet, ist er nicht -1 dann wird auch 
        'die Laengenskala mit uebergeben und somit die Faserrichtung gezeichnet
        Dim L_Sr As Single
        Dim nVM_vertikal, nVM_horizontal, j As Integer
        Dim Pen1 As Pen
        Dim e1c_Sr As Single
        Dim setztiefe As Single
        Dim breiteDV As Single
        Dim H_Gesamt As Single
        Dim BreiteGesamt As Single
        Dim t_Stahl As Single
        Dim PointArr1(), PointArr3(), PointArr4(), PointArr6(), PointArr7(), PointArr8(), PointArr9() As PointF
        '-----------------------------------------------------------------------


        '--------------- Daten holen -------------------------------------------

        If FIRM = "TORDETRO" Or FIRM = "FINNFOREST" Then

            ' A value other than -1 makes draw_SchraubenAnsicht draw the fibre direction, as the
            ' comment on FD describes. With no screw selected it is reset to -1 further down.
            FD = SrIndex

        End If

        ' Example: an input angle of 60° becomes 30° here and about 0.524 rad, and an input of 90°
        ' becomes 0, so Sin gives 0 and Cos gives 1. Only the Sin and Cos terms use this rotated
        ' value; every branch and every draw_SchraubenAnsicht call uses the unrotated input angle.
        ALFA_Sr_GRAD = 90 - M14a.Eingabe.ALFA_Sr_GRAD 'Um 90° gedreht, da es sich hier um den Zug handelt.
        ALFA_Sr_RAD = ALFA_Sr_GRAD / 180 * Math.PI

        t_Holz2 = M14a.Para.Holz2.t
        a2 = M14a.Para.Holz2.t.ToString("0.0")
        h2 = M14a.Para.Holz2.h
        L_Lager = M14a.Eingabe.L_Lager
        dL = M14a.Eingabe.dL
        L_Kopplung = M14a.Eingabe.L_Kopplung

        ' A count of 0 is raised to 1, so the screw loops run at least once and the (n - 1) terms
        ' in the dimension count cannot go negative; for example, 0 vertical screws still reserve
        ' (1 - 1) + 2 = 2 vertical entries.
        nVM_vertikal = M14a.Ergebnisse.nVM_vertikal    ' Anzahl der Verbindungsmittel einer senkrechten Reihe
        If nVM_vertikal = 0 Then nVM_vertikal = 1
        nVM_horizontal = M14a.Ergebnisse.nVM_horizontal 'Anzahl der Verbindungsmittel einer waggerechten Reihe
        If nVM_horizontal = 0 Then nVM_horizontal = 1

        ' dy_UK is the height of the reinforcement's lower edge above the middle member's lower
        ' edge in the drawing; a negative value puts the reinforcement below the middle member, as
        ' the point offsets further down show.
        dy_UK = M14a.Eingabe.dy_UK 'Schwerpunktexzentrizitaet

        ' The usable area is the gross page size minus fixed margins of 159 and 158 units scaled
        ' by PicScale; the common scale is fitted into this area.
        BreiteGesamt = (PageProperties.BruttoWidth - PicScale * 159)
        H_Gesamt = PageProperties.BruttoHeight - (PicScale * 158)
        '-----------------------------------------------------------------------


        '------------- Holzquerschnitte der Verstärkung einholen--------------

        If M14a.Eingabe.VerstaerkungHolz Then

            ' h1 and b1 are the reinforcement's height and width, taken from the timber or the
            ' steel section; t_Stahl is set only for steel and stays 0 for timber.
            h1 = M14a.Para.Holz1.h
            a1c = M14a.Para.Holz1.h.ToString("0.0") ' hie werden zwei Stringvariablen belegt -> nur zur Bemaßung der Graphic
            b1 = M14a.Para.Holz1.t
            a1 = M14a.Para.Holz1.t.ToString("0.0")

        Else

            h1 = M14a.Para.Stahl.Querschnittswerte.h
            a1c = M14a.Para.Stahl.Querschnittswerte.h.ToString("0.0")
            b1 = M14a.Para.Stahl.Querschnittswerte.b
            a1 = M14a.Para.Stahl.Querschnittswerte.b.ToString("0.0")
            t_Stahl = M14a.Para.Stahl.t

        End If
        '-----------------------------------------------------------------------


        '------------ Räumlicher Verbinder einholen, um eventuelle Fehlmaße zu korrigieren ------------------

        If GeoFromInput = False Then 'Daten holen, an denen der Tester seinen Fehler gefunden hat

            ' Zero or negative sizes would make the scale infinite or collapse the parts, so each
            ' missing member is derived from the other one. Example: h1 = 20, b1 = 8, h2 = 0 and
            ' t_Holz2 = 0 give t_Holz2 = 16 and h2 = 20. Only the locals change; M14a keeps its
            ' values.
            If h1 > 0 And b1 > 0 Then 'gehe in dieser Schieflage der Berechnung in Schleife ein

                If h2 <= 0 Or t_Holz2 <= 0 Then

                    If t_Holz2 <= 0 Then t_Holz2 = 2 * b1
                    If h2 <= 0 Then h2 = h1

                End If

            Else

                If h2 > 0 And t_Holz2 > 0 Then 'gehe in dieser Schieflage der Berechnung in Schleife ein

                    If h1 <= 0 Or b1 <= 0 Then

                        If b1 <= 0 Then b1 = t_Holz2 / 2
                        If h1 <= 0 Then h1 = h2

                    End If

                Else 'Defaul werte setzen

                    ' With neither member usable, fixed sizes are used: the middle member is 24
                    ' high and 12 thick, and the reinforcement is 24 high and 6 wide.
                    h2 = 24
                    t_Holz2 = 12

                    h1 = h2
                    b1 = 6

                End If

            End If


        End If

        If M14a.Eingabe.LSys = 0 Then

            LSys = 400

        Else

            LSys = M14a.Eingabe.LSys

        End If
        '-----------------------------------------------------------------------

        '--- weitere relevante Längen und Breiten bestimmen ---------------

        BaseValue1 = Math.Max(h1, h2)
        ' BaseValue1 is the larger and BaseValue2 the smaller of the two heights; BaseValue1 feeds
        ' the dL fallback, the gap between segments and the support sizes.
        BaseValue2 = Math.Min(h1, h2)

        ' BaseValue3 is the combined height of both members including the offset, and it reserves
        ' vertical space in the scale. Example: h1 = 20, h2 = 24 and dy_UK = -4 give Max(20, 28) =
        ' 28.
        If dy_UK < 0 Then

            BaseValue3 = Math.Max(h1, h2 - dy_UK)

        Else

            BaseValue3 = Math.Max(h2, h1 - dy_UK)

        End If

        ' t_min, the thinner of the two widths, limits the fallback screw length.
        t_min = Math.Min(b1, t_Holz2)
        breiteDV = t_Holz2 + 2 * b1

        ' A zero dL would remove the free length between support and middle member, so the larger
        ' height is used instead; for example, BaseValue1 = 24 gives dL = 24.
        If dL = 0 Then

            dL = BaseValue1

        End If

        ' The support length is filled in only while its own input box has focus, so a support of
        ' placeholder size is shown during editing; otherwise zero keeps the triangular supports
        ' drawn further down.
        If L_Lager = 0 And NameOfCurTBox = "txt_Lager" Then

            L_Lager = BaseValue1

        End If

        ' Example: dL = 24 with no coupling length entered gives L_Kopplung = 48.
        If L_Kopplung = 0 Then

            L_Kopplung = 2 * dL

        End If
        '-----------------------------------------------------------------------


        '-------------  bestimme Anzahl der Bemassungselemente ----------------
        NrOfBem = 8

        ' This counts only the stored support length. The L_Lager entry below is written whenever
        ' the local L_Lager is above 0. Base count 8 covers a_V, L_V, LSys, the three widths and
        ' the two heights.
        If M14a.Eingabe.L_Lager > 0 Then

            ' Each increment reserves one slot in BemKetten before ReDim; a slot left unused keeps
            ' its default values.
            NrOfBem += 1

        End If

        ' A nonzero eccentricity reserves one further slot.
        If M14a.Eingabe.dy_UK <> 0 Then

            NrOfBem += 1

        End If

        ' With a screw selected, diameter, length and edge distances come from the screw list and
        ' the calculation results; e2 belongs to the right screw group and e1 to the left one,
        ' matching the dimension texts written later.
        If SelSr = True Then

            d_Sr = VM_TreeVerwaltenClass.SrListe(SrIndex).d_1

            L_Sr = VM_TreeVerwaltenClass.SrListe(SrIndex).l_s

            setztiefe = M14a.Para.VM.Setztiefe

            e2 = M14a.Ergebnisse.aVM_1.a1c
            e1 = M14a.Ergebnisse.aVM_2.a1c
            ' One spacing along the row, the larger of the two results, is used for both screw
            ' groups so that they are drawn alike.
            e1c_Sr = Math.Max(M14a.Ergebnisse.aVM_1.a1, M14a.Ergebnisse.aVM_2.a1)

            e2t_unten = M14a.Ergebnisse.a2t_unten_1
            e2t_oben = M14a.Ergebnisse.a2t_oben_1

            ' Example for 90° with 3 screws per row and 2 rows: horizontal entries (3 - 1) * 2 + 3
            ' = 7, that is one edge and two spacings per group plus the middle gap, and vertical
            ' entries (2 - 1) + 2 = 3, that is bottom, one spacing and top.
            If M14a.Eingabe.ALFA_Sr_GRAD = 90 Then

                NrOfBem += (nVM_horizontal - 1) * 2 + 3 'Horizontale Abstände
                NrOfBem += ((nVM_vertikal - 1) + 2) 'Vertikale Abstände

                e1t_unten = M14a.Ergebnisse.a2t_unten_2
                e1t_oben = M14a.Ergebnisse.a2t_oben_2
                a2t = Math.Max(M14a.Ergebnisse.aVM_1.a2, M14a.Ergebnisse.aVM_2.a2)
                D = 0

            Else

                ' Angled screws produce 2n - 1 segments per group; for n = 2 that gives (2 * 2 -
                ' 1) * 2 + 3 = 9 horizontal entries, matching the loops that write them.
                D = 1.5 * VM_TreeVerwaltenClass.SrListe(SrIndex).d_1
                NrOfBem += (2 * nVM_horizontal - 1) * 2 + 3 'Horizontale Abstände
                NrOfBem += ((nVM_vertikal - 1) + 2) 'Vertikale Abstände

            End If

            ' For angled screws e2t is the head height plus the setting depth; the angled block
            ' below measures the vertical offsets of the heads with it.
            e2t = M14a.Para.VM.VMKopf.s + M14a.Para.VM.Setztiefe

        Else

            ' Without a selected screw a fixed diameter of 0.6 stands in, and FD is reset so that
            ' no fibre direction is drawn.
            d_Sr = 0.6
            FD = -1

            If M14a.Eingabe.ALFA_Sr_GRAD = 90 Then
                e2 = 10 * d_Sr
                e1 = 10 * d_Sr
                e1c_Sr = 5 * d_Sr
                D = 0
            Else
                e2 = 5 * d_Sr
                e1 = 5 * d_Sr
                e1c_Sr = 5 * d_Sr
                D = 2.5 * d_Sr
            End If

            ' Fallback screw length: 90 % of the shorter of the path through two thin widths and
            ' the path through the smaller height at the screw angle. At 90° input the angle here
            ' is 0, so BaseValue2 / Sin gives +Infinity for Single and Min picks 2 * t_min; t_min
            ' = 6 gives 0.9 * 12 = 10.8.
            L_Sr = 0.9 * Math.Min(2 * t_min / Math.Cos(ALFA_Sr_RAD), BaseValue2 / Math.Sin(ALFA_Sr_RAD))

            ' A positive setting depth in the calculation is drawn as 5 % of b1; for b1 = 8 the
            ' heads sit 0.4 inside the face.
            If M14a.Para.VM.Setztiefe > 0 Then
                setztiefe = 0.05 * b1
            Else
                setztiefe = 0
            End If

            ' These replace the e2, e1 and e1c_Sr set just above with 10, 10 and 5 times the
            ' listed screw's diameter, and D is set again before drawing, so only these values
            ' reach the drawing.
            e2 = 10 * VM_TreeVerwaltenClass.SrListe(SrIndex).d_1
            e1 = 10 * VM_TreeVerwaltenClass.SrListe(SrIndex).d_1
            e1c_Sr = 5 * VM_TreeVerwaltenClass.SrListe(SrIndex).d_1

            'h2-------------
            '     |
            '    e2c       h2/2
            '     |
            '   h2/2        |
            '     |---e2---
            '   h2/2
            '     |
            '    e2c
            '     |
            '----------------

            If dy_UK < 0 Then
                ' BaseValue1 is reused here as the height both members share, and the scale,
                ' segment gap and support sizes below use this new value. Example: h1 = 20, h2 =
                ' 24 and dy_UK = -4 give 16, so e2t_unten = 8 + 4 = 12 and e2t_oben = 20 - 12 = 8.
                BaseValue1 = Math.Min(h1 + dy_UK, h2)
                e2t_unten = BaseValue1 / 2 - dy_UK
                e2t_oben = h1 - e2t_unten
                e1t_unten = BaseValue1 / 2
                e1t_oben = h2 - e1t_unten
            Else
                ' Example: h1 = 20, h2 = 24 and dy_UK = 0 give a shared height of 20, so e2t_unten
                ' = 10 and e2t_oben = 10, centring the screws on the reinforcement.
                BaseValue1 = Math.Min(h2 - dy_UK, h1)
                e1t_unten = BaseValue1 / 2 + dy_UK
                e1t_oben = h2 - e2t_unten
                e2t_unten = BaseValue1 / 2
                e2t_oben = h1 - e2t_unten
            End If


            ' Applies only to inclined screws; the distance is the shorter of crossing the
            ' reinforcement width and reaching half its height along the screw.
            If M14a.Eingabe.ALFA_Sr_GRAD < 90 Then

                ' aus der qiucken Berechnung gewonnen (hier muss nur die qualitative Lage der Verbindungsmittel gegeben sein
                e2t = Math.Min(b1 / Math.Cos(ALFA_Sr_RAD), 0.5 * h1 / Math.Sin(ALFA_Sr_RAD))

            End If

        End If
        '------------------------------------------------------------


        'Sonderfall wenn die Kraft vertikal nicht im 90° Winkel steht
        If M14a.Eingabe.ALFA_Sr_GRAD < 90 Then 'Sonderfall wenn die Kraft vertikal nicht im 90° Winkel steht

            'jetzt kann e2t_unten bestimmt werden, 
            If dy_UK < 0 Then
                ' The pair of crossed screws is centred on half the shared height: the lower head
                ' sits one vertical rise of e2t below the centre. Example: h1 = 20, h2 = 24, dy_UK
                ' = 0, e2t = 9.24 and 30° give 10 - 4.62 = 5.38.
                e2t_unten = Math.Min(h1 + dy_UK, h2) / 2 - dy_UK - e2t * Math.Sin(ALFA_Sr_RAD)
            Else
                e2t_unten = Math.Min(h1, h2 - dy_UK) / 2 - e2t * Math.Sin(ALFA_Sr_RAD)
            End If
            ' Continuing the example, e2t_oben = 20 - (5.38 + 9.24) = 5.38, so the upper head is
            ' as far from the top edge as the lower head is from the bottom edge.
            e2t_oben = h1 - (e2t_unten + 2 * e2t * Math.Sin(ALFA_Sr_RAD))

            ' The vertical spacing between the two heads is twice the rise, 9.24 in the example,
            ' and it is also the value shown in the vertical dimension chain.
            a2t = 2 * e2t * Math.Sin(ALFA_Sr_RAD)

        Else 'Defaul Werte

            ' At 90° or more, any height left over after both edge distances is spread evenly over
            ' the rows. Example: h1 = 20, edges 4 and 4, 3 rows and a2t = 5 give 12 > 10, so a2t =
            ' 6; a single row gets 0.
            If h1 - (e2t_oben + e2t_unten) > (nVM_vertikal - 1) * a2t Then

                If nVM_vertikal = 1 Then

                    a2t = 0

                Else

                    a2t = (h1 - (e2t_oben + e2t_unten)) / (nVM_vertikal - 1)

                End If

            End If

        End If
        '-----------------------------------------------------------------------

        '------------------------------------- Bemassungskettenarray -------------------------------------
        ReDim BemKetten(NrOfBem)
        '-----------------------------------------------------------------------


        '----------- Beginne mit dem Malen der Ansichten ----------------------

        i = 0

        ' D is set again here whatever happened above, so the head offset of inclined screws and
        ' their dimension steps are always 2.5 times the listed screw's diameter.
        If M14a.Eingabe.ALFA_Sr_GRAD = 90 Then

            D = 0

        Else

            D = 2.5 * VM_TreeVerwaltenClass.SrListe(SrIndex).d_1

        End If

        ' The width sum is the side-view terms plus the cross-section width 2 * b1 + t_Holz2; the
        ' same side-view terms give X_Start below.
        Skala_X = BreiteGesamt / (2.25 * BaseValue1 + 2 * L_Lager + dL + L_Kopplung + 2 * b1 + t_Holz2)
        ' The height sum is the combined height with 30 % reserve, a further BaseValue1 and a band
        ' of 24 * PicScale for the load arrow.
        Skala_Y = H_Gesamt / (1.3 * BaseValue3 + BaseValue1 + (PicScale * 24))
        ' Both axes use the smaller scale so the parts keep their proportions. Example: 600 / 300
        ' = 2 across and 400 / 250 = 1.6 down give 1.6 for both.
        Skala = Math.Min(Skala_X, Skala_Y)
        Skala_X = Skala
        Skala_Y = Skala

        ' P1 is the zero start point handed to draw_Balkenabschnitt, so the corner points below
        ' are absolute page coordinates.
        P1.X = 0
        P1.Y = 0

        ' The cross-section starts to the right of the side view. The side view's width comes from
        ' the same terms as the width sum in Skala_X plus the left margin of 73 * PicScale.
        X_Start = (PicScale * 73) + ((2.25 * BaseValue1 + 2 * L_Lager + dL + L_Kopplung) * Skala_X)
        '-----------------------------------------------------------------------


        '-------------- Krücken bzw. Verstärkung-----------------------------

        ReDim PointArr1(3)

        PointArr1(0).X = X_Start - (PicScale * 16)
        PointArr1(0).Y = PageProperties.BruttoHeight - (PicScale * 120) - (Skala_Y * (BaseValue1 + IIf(dy_UK < 0, -dy_UK, 0)))
        PointArr1(1).X = PointArr1(0).X
        PointArr1(1).Y = PointArr1(0).Y - (Skala_Y * h2)
        PointArr1(2).X = PointArr1(1).X - ((L_Lager + BaseValue1) * Skala_X)
        PointArr1(2).Y = PointArr1(1).Y
        PointArr1(3).X = PointArr1(2).X
        PointArr1(3).Y = PointArr1(0).Y

        ' Kruecke1X, the right end of the right segment, later places the right support, the load
        ' end and the LSys and h1 dimensions.
        Dim Kruecke1X As Single = PointArr1(0).X
        Dim PositionY1 As Single = PointArr1(0).Y
        Dim PositionY2 As Single = PointArr1(1).Y

        draw_Balkenabschnitt(Display:=Display, StartPoint:=P1, Drehwinkel:=0, Points:=PointArr1,
                                   fill:="22S2", FColor:=MyColorTimberSH, LineColor:=MyColorBlack)

        ' Fibre direction is drawn only for the two FIRM values checked, starting at the segment's
        ' lower left corner.
        If FIRM = "TORDETRO" Or FIRM = "FINNFOREST" Then

            draw_FibreDirection(Display, PointArr1(3), 13, Skala_Y * BaseValue1 / 4, 0, Color.Black)

        End If

        ' The left segment keeps the Y values and lies 0.25 * BaseValue1 to the left of the right
        ' one, with a length of BaseValue1 + L_Kopplung.
        PointArr1(0).X = PointArr1(3).X - (0.25 * BaseValue1 * Skala_X)
        PointArr1(1).X = PointArr1(0).X
        PointArr1(2).X = PointArr1(1).X - ((BaseValue1 + L_Kopplung) * Skala_X)
        PointArr1(3).X = PointArr1(2).X

        ' The left end of the left segment is the reference from which the left screw group and
        ' its dimensions are measured.
        Dim Kruecke2X As Single = PointArr1(2).X

        draw_Balkenabschnitt(Display:=Display, StartPoint:=P1, Drehwinkel:=0, Points:=PointArr1,
                                   fill:="S222", FColor:=MyColorTimberSH, LineColor:=MyColorBlack)

        ' The reinforcement's right edge lies BaseValue1 inside the left segment, and it runs
        ' L_Kopplung + dL + L_Lager to the left, so exactly L_Kopplung of it overlaps the segment.
        ReDim PointArr4(3)
        PointArr4(0).X = PointArr1(0).X - (Skala_X * BaseValue1)
        ' Subtracting dy_UK moves the reinforcement's lower edge relative to the middle member;
        ' negative values move it down on screen because Y grows downward.
        PointArr4(0).Y = PointArr1(0).Y + (Skala_Y * (-dy_UK))
        PointArr4(1).X = PointArr4(0).X
        PointArr4(1).Y = PointArr4(0).Y - (Skala_Y * h1)
        PointArr4(2).X = PointArr4(1).X - ((L_Kopplung + dL + L_Lager) * Skala_X)
        PointArr4(2).Y = PointArr4(1).Y
        PointArr4(3).X = PointArr4(2).X
        PointArr4(3).Y = PointArr4(0).Y

        ' This one pen draws the flange lines, the dashed edges and every screw head, and it is
        ' disposed of just before the dimensions are drawn.
        Pen1 = New Pen(MyColorBlack, 1)

        ' For one of the two FIRM values a timber reinforcement is filled with the steel colour.
        If M14a.Eingabe.VerstaerkungHolz Then

            If FIRM = "FINNFOREST" Then

                draw_Balkenabschnitt(Display:=Display, StartPoint:=P1, Drehwinkel:=0, Points:=PointArr4,
                                     fill:="2222", FColor:=MyColorSteel, LineColor:=MyColorBlack)

            Else

                draw_Balkenabschnitt(Display:=Display, StartPoint:=P1, Drehwinkel:=0, Points:=PointArr4,
                                     fill:="2222", FColor:=MyColorTimberSH, LineColor:=MyColorBlack)

            End If

            If FIRM = "TORDETRO" Or FIRM = "FINNFOREST" Then

                draw_FibreDirection(Display, PointArr4(3), 13, Skala_Y * BaseValue1 / 4, 0, Color.Black)

            End If

        Else

            draw_Balkenabschnitt(Display:=Display, StartPoint:=P1, Drehwinkel:=0, Points:=PointArr4,
                                fill:="2222", FColor:=MyColorSteel, LineColor:=MyColorBlack)


            ' A profile that is not flat steel gets two solid lines at flange thickness inside its
            ' top and bottom edges, along the full length.
            If M14a.Para.Stahl.Flachstahl = False Then


                Pen1.DashStyle = Drawing2D.DashStyle.Solid
                Display.DrawLine(Pen1, PointArr4(0).X, PointArr4(0).Y - Skala_Y *
                             M14a.Para.Stahl.Querschnittswerte.t_Gurt, PointArr4(2).X, PointArr4(0).Y -
                             Skala_Y * M14a.Para.Stahl.Querschnittswerte.t_Gurt)

                Display.DrawLine(Pen1, PointArr4(0).X, PointArr4(1).Y + Skala_Y *
                             M14a.Para.Stahl.Querschnittswerte.t_Gurt, PointArr4(2).X, PointArr4(1).Y +
                             Skala_Y * M14a.Para.Stahl.Querschnittswerte.t_Gurt)

            End If

        End If

        ' The pen stays dashed from here on, so the screw heads drawn later are dashed as well.
        Pen1.DashStyle = Drawing2D.DashStyle.Dash

        ' Edges of the middle member that run behind the reinforcement are drawn dashed; below
        ' zero, the lower edge is continued up to the reinforcement's right end.
        If dy_UK < 0 Then

            Display.DrawLine(Pen1, PointArr1(3).X, PointArr1(3).Y, PointArr4(0).X, PointArr1(3).Y)

        End If

        ' When the reinforcement reaches above the middle member, the middle member's top edge is
        ' continued dashed in the same way.
        If h1 + dy_UK > h2 Then

            Display.DrawLine(Pen1, PointArr1(2).X, PointArr1(2).Y, PointArr4(1).X, PointArr1(2).Y)

        End If

        ' A vertical dashed line at the left end of the left segment closes the hidden outline;
        ' each of its ends is the middle member's or the reinforcement's edge, depending on which
        ' one lies outside.
        If dy_UK < 0 Then

            If (h1 + dy_UK) > h2 Then

                Display.DrawLine(Pen1, PointArr1(3).X, PointArr1(3).Y, PointArr1(2).X, PointArr1(2).Y)

            Else

                Display.DrawLine(Pen1, PointArr1(3).X, PointArr1(3).Y, PointArr1(2).X, PointArr4(2).Y)

            End If

        Else

            If (h1 + dy_UK) > h2 Then

                Display.DrawLine(Pen1, PointArr1(3).X, PointArr4(3).Y, PointArr1(2).X, PointArr1(2).Y)

            Else

                Display.DrawLine(Pen1, PointArr1(3).X, PointArr1(3).Y, PointArr1(2).X, PointArr4(2).Y)

            End If

        End If


        '-------------------------------------------------------------------


        '---------------  Herauf Gehts mit der Holzansicht -------------

        ReDim PointArr3(3)

        ' The cross-section starts 48 * PicScale (1.5 * 32) right of X_Start, and the middle
        ' member occupies b1 to b1 + t_Holz2 from there, at the same heights as in the side view
        ' so that both views line up.
        PointArr3(0).X = X_Start + (PicScale * 1.5 * 32) + (Skala_X * (t_Holz2 + b1))
        PointArr3(0).Y = PointArr1(0).Y

        PointArr3(1).X = PointArr3(0).X
        PointArr3(1).Y = PointArr1(1).Y

        PointArr3(2).X = PointArr3(1).X - (Skala_X * t_Holz2)
        PointArr3(2).Y = PointArr1(2).Y

        PointArr3(3).X = PointArr3(2).X
        PointArr3(3).Y = PointArr1(3).Y

        draw_Balkenabschnitt(Display:=Display, StartPoint:=P1, Drehwinkel:=0, Points:=PointArr3,
                                       fill:="2222", FColor:=MyColorTimberHH, LineColor:=MyColorBlack)

        '--------------- nun noch die zweite Verstärkung ----------

        If M14a.Eingabe.VerstaerkungHolz = True Or M14a.Para.Stahl.Flachstahl = True Then


            ' Rectangular side pieces are b1 wide and take the reinforcement's heights from the
            ' side view.
            ReDim PointArr6(3)

            PointArr6(0).X = X_Start + (PicScale * 1.5 * 32) + (Skala_X * b1)
            PointArr6(0).Y = PointArr4(0).Y

            PointArr6(1).X = PointArr6(0).X
            PointArr6(1).Y = PointArr4(1).Y

            PointArr6(2).X = PointArr6(1).X - (Skala_X * b1)
            PointArr6(2).Y = PointArr4(2).Y

            PointArr6(3).X = PointArr6(2).X
            PointArr6(3).Y = PointArr4(3).Y

            If FIRM = "FINNFOREST" Then

                draw_Balkenabschnitt(Display:=Display, StartPoint:=P1, Drehwinkel:=0, Points:=PointArr6,
                                           fill:="2222", FColor:=MyColorSteel, LineColor:=MyColorBlack)

            Else

                draw_Balkenabschnitt(Display:=Display, StartPoint:=P1, Drehwinkel:=0, Points:=PointArr6,
                                           fill:="2222", FColor:=MyColorTimberHH, LineColor:=MyColorBlack)

            End If


            ' Moving by t_Holz2 + b1 places the copy on the far face. Example with scale 1, start
            ' 100, b1 = 8 and t_Holz2 = 12: left piece 100 to 108, middle 108 to 120, right piece
            ' 120 to 128.
            PointArr6(0).X = PointArr6(0).X + (Skala_X * (t_Holz2 + b1))
            PointArr6(1).X = PointArr6(1).X + (Skala_X * (t_Holz2 + b1))
            PointArr6(2).X = PointArr6(2).X + (Skala_X * (t_Holz2 + b1))
            PointArr6(3).X = PointArr6(3).X + (Skala_X * (t_Holz2 + b1))

            If FIRM = "FINNFOREST" Then

                draw_Balkenabschnitt(Display:=Display, StartPoint:=P1, Drehwinkel:=0, Points:=PointArr6,
                                         fill:="2222", FColor:=MyColorSteel, LineColor:=MyColorBlack)

            Else

                draw_Balkenabschnitt(Display:=Display, StartPoint:=P1, Drehwinkel:=0, Points:=PointArr6,
                                           fill:="2222", FColor:=MyColorTimberHH, LineColor:=MyColorBlack)

            End If

        Else  'L-förmiger Stahl

            ' The section polygon has eight corners. Its web lies against the middle member and
            ' its flanges point away from it; the copy drawn next is mirrored onto the other face.
            ReDim PointArr6(7)

            PointArr6(0).X = X_Start + (PicScale * 1.5 * 32) + (Skala_X * b1)
            PointArr6(0).Y = PointArr4(0).Y

            PointArr6(1).X = PointArr6(0).X - (Skala_X * M14a.Para.Stahl.Querschnittswerte.b)
            PointArr6(1).Y = PointArr6(0).Y

            PointArr6(2).X = PointArr6(1).X
            PointArr6(2).Y = PointArr6(1).Y - (Skala_Y * M14a.Para.Stahl.t)

            PointArr6(3).X = PointArr6(2).X + (Skala_X * (M14a.Para.Stahl.Querschnittswerte.b -
                M14a.Para.Stahl.t))
            PointArr6(3).Y = PointArr6(2).Y

            PointArr6(4).X = PointArr6(3).X
            PointArr6(4).Y = PointArr6(3).Y - (Skala_Y * (M14a.Para.Stahl.Querschnittswerte.h -
                2 * M14a.Para.Stahl.t))

            PointArr6(5).X = PointArr6(1).X
            PointArr6(5).Y = PointArr6(4).Y

            PointArr6(6).X = PointArr6(5).X
            PointArr6(6).Y = PointArr6(5).Y - (Skala_Y * M14a.Para.Stahl.t)

            PointArr6(7).X = PointArr6(0).X
            PointArr6(7).Y = PointArr6(6).Y

            draw_Balkenabschnitt(Display:=Display, StartPoint:=P1, Drehwinkel:=0, Points:=PointArr6,
                                       fill:="22222222", FColor:=MyColorSteel, LineColor:=MyColorBlack)

            '---------------

            PointArr6(0).X = PointArr6(0).X + (Skala_X * t_Holz2)
            ' With corner 0 moved by t_Holz2 onto the far face, the X values are rebuilt to the
            ' right while the Y values of the first copy are kept, which yields the mirror image.
            PointArr6(1).X = PointArr6(0).X + (Skala_X * M14a.Para.Stahl.Querschnittswerte.b)
            PointArr6(2).X = PointArr6(1).X
            PointArr6(3).X = PointArr6(2).X - (Skala_X * (M14a.Para.Stahl.Querschnittswerte.b -
                M14a.Para.Stahl.t))
            PointArr6(4).X = PointArr6(3).X
            PointArr6(5).X = PointArr6(1).X
            PointArr6(6).X = PointArr6(5).X
            PointArr6(7).X = PointArr6(0).X

            draw_Balkenabschnitt(Display:=Display, StartPoint:=P1, Drehwinkel:=0, Points:=PointArr6,
                                       fill:="22222222", FColor:=MyColorSteel, LineColor:=MyColorBlack)

        End If

        '--------------Auflager--------------------------

        If L_Lager > 0 Then

            ' Square supports of side L_Lager hang below the reinforcement's left end, extending
            ' right, and below the right segment's right end, extending left; the equal scales
            ' make them square on screen.
            ReDim PointArr7(3)

            PointArr7(0) = PointArr4(3)
            PointArr7(1).X = PointArr7(0).X + (Skala_X * L_Lager)
            PointArr7(1).Y = PointArr7(0).Y
            PointArr7(2).X = PointArr7(1).X
            ' Skala_X is also used for Y because both scales were made equal, so the support
            ' is a square of L_Lager.
            PointArr7(2).Y = PointArr7(1).Y + (Skala_X * L_Lager)
            PointArr7(3).X = PointArr7(0).X
            PointArr7(3).Y = PointArr7(2).Y

            draw_Balkenabschnitt(Display:=Display, StartPoint:=P1, Drehwinkel:=0, Points:=PointArr7,
                                 fill:="2222", FColor:=MyColorTimberHH, LineColor:=MyColorBlack)

            ReDim PointArr8(3)

            PointArr8(0).X = Kruecke1X
            PointArr8(0).Y = PointArr1(0).Y
            PointArr8(1).X = PointArr8(0).X - (Skala_X * L_Lager)
            PointArr8(1).Y = PointArr8(0).Y
            PointArr8(2).X = PointArr8(1).X
            PointArr8(2).Y = PointArr8(1).Y + (Skala_X * L_Lager)
            PointArr8(3).X = PointArr8(0).X
            PointArr8(3).Y = PointArr8(2).Y

            draw_Balkenabschnitt(Display:=Display, StartPoint:=P1, Drehwinkel:=0, Points:=PointArr8,
                                 fill:="2222", FColor:=MyColorTimberHH, LineColor:=MyColorBlack)

        Else

            ' Without a support length, black triangles are drawn instead, with the apex at the
            ' same corner, 0.15 * BaseValue1 high and 0.09 * BaseValue1 to each side; BaseValue1 =
            ' 24 at scale 2 gives 7.2 by 4.32 each way.
            ReDim PointArr7(2)

            PointArr7(0) = PointArr4(3)
            PointArr7(1).X = PointArr7(0).X + (Skala_X * 0.15 * 0.6 * BaseValue1)
            PointArr7(1).Y = PointArr7(0).Y + (Skala_X * 0.15 * BaseValue1)
            PointArr7(2).X = PointArr7(0).X - (Skala_X * 0.15 * 0.6 * BaseValue1)
            PointArr7(2).Y = PointArr7(0).Y + (Skala_X * 0.15 * BaseValue1)

            draw_Balkenabschnitt(Display:=Display, StartPoint:=P1, Drehwinkel:=0, Points:=PointArr7,
                                 fill:="222", FColor:=MyColorBlack, LineColor:=MyColorBlack)

            ReDim PointArr8(2)

            PointArr8(0).X = Kruecke1X
            PointArr8(0).Y = PointArr1(0).Y
            PointArr8(1).X = PointArr8(0).X + (Skala_X * 0.15 * 0.6 * BaseValue1)
            PointArr8(1).Y = PointArr8(0).Y + (Skala_X * 0.15 * BaseValue1)
            PointArr8(2).X = PointArr8(0).X - (Skala_X * 0.15 * 0.6 * BaseValue1)
            PointArr8(2).Y = PointArr8(0).Y + (Skala_X * 0.15 * BaseValue1)

            draw_Balkenabschnitt(Display:=Display, StartPoint:=P1, Drehwinkel:=0, Points:=PointArr8,
                                 fill:="222", FColor:=MyColorBlack, LineColor:=MyColorBlack)

        End If


        '----- Ansichtspositionen (Abfuhren der Kräfte) festsetzen --------------

        P2.X = PointArr4(2).X + (Skala_X * L_Lager)
        ' The load runs between the inner edges of the two supports, on a line placed at the top
        ' of the height reserved in Skala_Y.
        P2.Y = PageProperties.BruttoHeight - (PicScale * 120) - (Skala_Y * (1.3 * BaseValue3 + BaseValue1))
        P1.X = Kruecke1X - (Skala_X * L_Lager)
        P1.Y = P2.Y

        '--------- Streckenlast zeichnen ---

        If NameOfCurTBox = "txt_g" Or NameOfCurTBox = "txt_q" Then

            ' The load is drawn in the highlight colour while the input box for g or q has focus.
            draw_Streckenlast(Display, P2, P1, "Q"c, 0.5 * PicScale * 24, Color.Gray, MyColorHighlight)

        Else

            draw_Streckenlast(Display, P2, P1, "Q"c, 0.5 * PicScale * 24, Color.Gray, MyColorBlack)

        End If

        ' Inclined screws are drawn as one row of pairs per column, with the upper head of each
        ' pair added inside the loop; otherwise every row is drawn.
        If M14a.Eingabe.ALFA_Sr_GRAD < 90 Then

            u = 1

        Else

            u = nVM_vertikal

        End If

        ' Each pass draws one column of the left group, counted from Kruecke2X + e1, and the
        ' mirrored column of the right group, counted from the reinforcement's right edge minus
        ' e2.
        For j = 1 To nVM_horizontal

            For k = 1 To u '------------ schrauben Malen ------------


                If M14a.Eingabe.ALFA_Sr_GRAD < 90 Then

                    ' The upper head of an inclined pair is offset by D towards the middle.
                    ' Example: Kruecke2X = 100, scale 2, e1 = 6, e1c_Sr = 3, D = 1.5 and j = 2
                    ' give x = 100 + 2 * 10.5 = 121.
                    P1.X = Kruecke2X + (Skala_X * (e1 + (j - 1) * e1c_Sr + D))
                    P1.Y = PointArr4(0).Y - (Skala_Y * (h1 - e2t_oben))

                    If VM_TreeVerwaltenClass.SrListe(SrIndex).Kopfform = "Sechskantkopf" Then

                        ReDim PointArr9(5)
                        ' get_PointsSechskant fills the six corners around P1 scaled by Skala; any
                        ' other head shape is drawn as a circle of radius d_Sr * Skala.
                        get_PointsSechskant(P1, VM_TreeVerwaltenClass.SrListe(SrIndex).d_1, Skala, PointArr9)
                        Display.DrawPolygon(Pen1, PointArr9)

                    Else

                        Display.DrawEllipse(Pen1, P1.X - (d_Sr * Skala),
                                        P1.Y - (d_Sr * Skala), 2 * d_Sr * Skala, 2 * d_Sr * Skala)

                    End If

                End If

                ' The lower or row head, at e2t_unten plus one a2t per row above the
                ' reinforcement's lower edge.
                P1.X = Kruecke2X + (Skala_X * (e1 + (j - 1) * e1c_Sr))
                P1.Y = PointArr4(0).Y - (Skala_Y * (e2t_unten + (k - 1) * a2t))

                If VM_TreeVerwaltenClass.SrListe(SrIndex).Kopfform = "Sechskantkopf" Then

                    ReDim PointArr9(5)
                    get_PointsSechskant(P1, VM_TreeVerwaltenClass.SrListe(SrIndex).d_1, Skala, PointArr9)
                    Display.DrawPolygon(Pen1, PointArr9)

                Else

                    Display.DrawEllipse(Pen1, P1.X - (d_Sr * Skala),
                                    P1.Y - (d_Sr * Skala), 2 * d_Sr * Skala, 2 * d_Sr * Skala)

                End If

                If M14a.Eingabe.ALFA_Sr_GRAD < 90 Then

                    ' Mirror of the offset upper head for the right group, moved by D towards the
                    ' middle.
                    P1.X = PointArr4(0).X - (Skala_X * (e2 + (j - 1) * e1c_Sr + D))
                    P1.Y = PointArr4(0).Y - (Skala_Y * (h1 - e2t_oben))

                    If VM_TreeVerwaltenClass.SrListe(SrIndex).Kopfform = "Sechskantkopf" Then

                        ReDim PointArr9(5)
                        get_PointsSechskant(P1, VM_TreeVerwaltenClass.SrListe(SrIndex).d_1, Skala, PointArr9)
                        Display.DrawPolygon(Pen1, PointArr9)

                    Else

                        Display.DrawEllipse(Pen1, P1.X - (d_Sr * Skala),
                                       P1.Y - (d_Sr * Skala), 2 * d_Sr * Skala, 2 * d_Sr * Skala)

                    End If

                End If

                ' Right-group head in the same row, mirrored about the reinforcement's right edge.
                P1.X = PointArr4(0).X - (Skala_X * (e2 + (j - 1) * e1c_Sr))
                P1.Y = PointArr4(0).Y - (Skala_Y * (e2t_unten + (k - 1) * a2t))

                If VM_TreeVerwaltenClass.SrListe(SrIndex).Kopfform = "Sechskantkopf" Then

                    ReDim PointArr9(5)
                    get_PointsSechskant(P1, VM_TreeVerwaltenClass.SrListe(SrIndex).d_1, Skala, PointArr9)
                    Display.DrawPolygon(Pen1, PointArr9)

                Else

                    Display.DrawEllipse(Pen1, P1.X - (d_Sr * Skala),
                                    P1.Y - (d_Sr * Skala), 2 * d_Sr * Skala, 2 * d_Sr * Skala)

                End If

            Next

        Next


        If M14a.Eingabe.ALFA_Sr_GRAD < 90 Then

            ' In the cross-section, inclined screws enter from both outer faces at the upper and
            ' lower head heights, with angles of plus or minus the input angle on the left and
            ' plus or minus (90 + angle) on the right.
            P1.X = X_Start + (PicScale * 1.5 * 32)
            P1.Y = PointArr4(0).Y - (Skala_Y * (h1 - e2t_oben))

            draw_SchraubenAnsicht(Display, P1, M14a.Eingabe.ALFA_Sr_GRAD, L_Sr * Skala, d_Sr * Skala, FIRM, 1, FD,
                                  Skala)

            P1.Y = PointArr4(0).Y - (Skala_Y * e2t_unten)


            draw_SchraubenAnsicht(Display, P1, -M14a.Eingabe.ALFA_Sr_GRAD, L_Sr * Skala, d_Sr * Skala, FIRM, 1, FD,
                                  Skala)

            ' The right outer face lies 2 * b1 + t_Holz2 from the left one.
            P1.X = X_Start + (PicScale * 1.5 * 32) + (Skala_X * (2 * b1 + t_Holz2))

            draw_SchraubenAnsicht(Display, P1, -(90 + M14a.Eingabe.ALFA_Sr_GRAD), L_Sr * Skala, d_Sr * Skala, FIRM, 1, FD,
                                  Skala)

            P1.Y = PointArr4(0).Y - (Skala_Y * (h1 - e2t_oben))

            draw_SchraubenAnsicht(Display, P1, M14a.Eingabe.ALFA_Sr_GRAD + 90, L_Sr * Skala, d_Sr * Skala, FIRM, 1, FD,
                                  Skala)


        Else

            ' Perpendicular screws: one per row from each outer face, with angle 0 from the left
            ' and 180 from the right.
            For k = 1 To u

                If M14a.Eingabe.VerstaerkungHolz Then

                    ' A timber head is sunk by the setting depth; a steel head starts at the web
                    ' face that looks away from the middle member, b1 - t_Stahl from the left
                    ' face, and mirrored on the right.
                    P1.X = X_Start + (PicScale * 1.5 * 32) + (Skala_X * setztiefe)

                Else

                    P1.X = X_Start + (PicScale * 1.5 * 32) + (Skala_X * (b1 - t_Stahl))

                End If

                P1.Y = PointArr4(0).Y - (Skala_Y * (e2t_unten + (k - 1) * a2t))

                draw_SchraubenAnsicht(Display, P1, 0, L_Sr * Skala, d_Sr * Skala, FIRM, 1, FD, Skala)

                If M14a.Eingabe.VerstaerkungHolz Then

                    P1.X = X_Start + (PicScale * 1.5 * 32) + (Skala_X * (2 * b1 + t_Holz2 - setztiefe))

                Else

                    P1.X = X_Start + (PicScale * 1.5 * 32) + (Skala_X * (b1 + t_Holz2 + t_Stahl))

                End If

                draw_SchraubenAnsicht(Display, P1, 180, L_Sr * Skala, d_Sr * Skala, FIRM, 1, FD, Skala)

            Next

        End If
        '------------------------------------------------------------------------

        '############ Bemassung ###############################

        '------------------------------- Lagerabstand Vertikal ------------------------------------

        If L_Lager > 0 Then

            ' Dimension texts come from the input values rather than the defaulted locals, so a
            ' placeholder support is labelled with the stored value.
            BemKetten(i).NameOfTextBox = "txt_Lager"
            BemKetten(i).BasePnt1 = PointArr7(3)  'Krückenmitte
            BemKetten(i).BasePnt2 = PointArr7(2)
            BemKetten(i).BemText = M14a.Eingabe.L_Lager.ToString("0.0")
            BemKetten(i).Angle = 0
            BemKetten(i).Distance = PicScale * 2 * 24
            BemKetten(i).AltPos = "L"c
            i += 1

        End If

        ' a_V starts at the right support's inner corner, or at the triangle's apex when no
        ' support length is given, and ends at the left end of the left segment.
        BemKetten(i).NameOfTextBox = "txt_a_V"

        If L_Lager > 0 Then

            BemKetten(i).BasePnt1.X = PointArr7(2).X

        Else

            BemKetten(i).BasePnt1.X = PointArr7(0).X

        End If

        BemKetten(i).BasePnt1.Y = PointArr7(2).Y
        BemKetten(i).BasePnt2.X = PointArr1(3).X 'Holzmitte
        BemKetten(i).BasePnt2.Y = BemKetten(i).BasePnt1.Y
        BemKetten(i).BemText = M14a.Eingabe.dL.ToString("0.0")
        BemKetten(i).Angle = 0
        BemKetten(i).Distance = PicScale * 2 * 24
        BemKetten(i).AltPos = "T"c
        i += 1

        BemKetten(i).NameOfTextBox = "txt_L_V"
        ' Chained to the previous entry's end, so together they run from the support to the
        ' reinforcement's right edge; the spanned length is L_Kopplung.
        BemKetten(i).BasePnt1 = BemKetten(i - 1).BasePnt2
        BemKetten(i).BasePnt2.X = PointArr4(0).X
        BemKetten(i).BasePnt2.Y = BemKetten(i).BasePnt1.Y
        BemKetten(i).BemText = M14a.Eingabe.L_Kopplung.ToString("0.0")
        BemKetten(i).Angle = 0
        BemKetten(i).Distance = PicScale * 2 * 24
        BemKetten(i).AltPos = "R"c
        i += 1

        BemKetten(i).NameOfTextBox = "txt_LSys"
        ' Starts where a_V starts, two entries back, and ends at the inner edge of the right
        ' support; a larger Distance puts it outside the other chain.
        BemKetten(i).BasePnt1 = BemKetten(i - 2).BasePnt1
        BemKetten(i).BasePnt2.X = Kruecke1X - (L_Lager * Skala_X)
        BemKetten(i).BasePnt2.Y = BemKetten(i - 1).BasePnt2.Y
        ' The stored length is divided by 100 and shown with two decimals; for example, 450
        ' becomes 4.50.
        BemKetten(i).BemText = (M14a.Eingabe.LSys / 100).ToString("0.00") 'LSys
        BemKetten(i).Angle = 0
        BemKetten(i).Distance = PicScale * 3 * 24
        BemKetten(i).AltPos = "T"c
        i += 1


        '------------- Holzstäbe Vertikal -----------------------


        BemKetten(i).NameOfTextBox = "txt_b2"
        ' Width of the left side piece in the cross-section; flat steel shows ten times Stahl.t
        ' under its own box name, and a profile gets no box name.
        If M14a.Eingabe.VerstaerkungHolz = True Then

            BemKetten(i).BemText = M14a.Para.Holz1.t.ToString("0.0") 'Zuerst Holz Stab 1

        Else

            If M14a.Para.Stahl.Flachstahl = True Then

                BemKetten(i).BemText = (10 * M14a.Para.Stahl.t).ToString("0.0")
                BemKetten(i).NameOfTextBox = "txt_bStahl"

            Else

                BemKetten(i).BemText = M14a.Para.Stahl.Querschnittswerte.b.ToString("0.0") 'Stahl
                BemKetten(i).NameOfTextBox = ""

            End If

        End If

        ' Spans from the left outer face to the middle member's left face at the height of the
        ' support's lower edge.
        BemKetten(i).BasePnt1.X = PointArr3(3).X - (Skala_X * b1)
        BemKetten(i).BasePnt1.Y = PointArr7(2).Y 'Krückenmitte
        BemKetten(i).BasePnt2.X = PointArr3(3).X 'Holzmitte
        BemKetten(i).BasePnt2.Y = BemKetten(i).BasePnt1.Y
        BemKetten(i).Angle = 0
        BemKetten(i).Distance = PicScale * 2 * 24
        BemKetten(i).AltPos = "L"c
        i += 1

        BemKetten(i).NameOfTextBox = "txt_b1"
        BemKetten(i).BemText = M14a.Para.Holz2.t.ToString("0.0")
        ' The middle member's width, then the right side piece, each chained to the end of the
        ' previous entry.
        BemKetten(i).BasePnt1 = BemKetten(i - 1).BasePnt2
        BemKetten(i).BasePnt2.X = PointArr3(0).X
        BemKetten(i).BasePnt2.Y = BemKetten(i).BasePnt1.Y
        BemKetten(i).Angle = 0
        BemKetten(i).Distance = PicScale * 2 * 24
        BemKetten(i).AltPos = "T"c
        i += 1

        BemKetten(i).NameOfTextBox = "txt_b2"
        If M14a.Eingabe.VerstaerkungHolz = True Then

            BemKetten(i).BemText = M14a.Para.Holz1.t.ToString("0.0") 'zweiter Holz stab

        Else
            If M14a.Para.Stahl.Flachstahl = True Then

                BemKetten(i).BemText = (10 * M14a.Para.Stahl.t).ToString("0.0")
                BemKetten(i).NameOfTextBox = "txt_bStahl"

            Else

                BemKetten(i).BemText = M14a.Para.Stahl.Querschnittswerte.b.ToString("0.0")  'Stahl
                BemKetten(i).NameOfTextBox = ""

            End If

        End If
        BemKetten(i).BasePnt1 = BemKetten(i - 1).BasePnt2
        ' PointArr6(1) after the mirrored copy is the right piece's outer corner in both the
        ' rectangular and the steel profile case.
        BemKetten(i).BasePnt2.X = PointArr6(1).X
        BemKetten(i).BasePnt2.Y = BemKetten(i).BasePnt1.Y
        BemKetten(i).Angle = 0
        BemKetten(i).Distance = PicScale * 2 * 24
        BemKetten(i).AltPos = "R"c
        i += 1

        ' The reinforcement height is measured along its left end in the side view and labelled
        ' from the same source as the width entries above.
        BemKetten(i).NameOfTextBox = "txt_h2"
        If M14a.Eingabe.VerstaerkungHolz = True Then

            BemKetten(i).BemText = M14a.Para.Holz1.h.ToString("0.0") 'Höhe

        Else

            If M14a.Para.Stahl.Flachstahl = True Then

                BemKetten(i).BemText = (10 * M14a.Para.Stahl.h).ToString("0.0")
                BemKetten(i).NameOfTextBox = "txt_hStahl"

            Else

                BemKetten(i).BemText = M14a.Para.Stahl.Querschnittswerte.h.ToString("0.0")   'Stahl
                BemKetten(i).NameOfTextBox = ""

            End If

        End If
        BemKetten(i).BasePnt1 = PointArr4(3)
        BemKetten(i).BasePnt2 = PointArr4(2)
        BemKetten(i).Angle = 90
        ' Negative Distance puts this dimension on the opposite side of its base line from the
        ' positive ones.
        BemKetten(i).Distance = -PicScale * 0.75 * 24
        BemKetten(i).AltPos = "R"c
        i += 1

        ' Height of the middle member at the right end of the right segment.
        BemKetten(i).NameOfTextBox = "txt_h1"
        BemKetten(i).BemText = M14a.Para.Holz2.h.ToString("0.0")
        BemKetten(i).BasePnt1.X = Kruecke1X
        BemKetten(i).BasePnt1.Y = PointArr1(0).Y
        BemKetten(i).BasePnt2.X = Kruecke1X
        BemKetten(i).BasePnt2.Y = PointArr1(1).Y
        BemKetten(i).Angle = 90
        BemKetten(i).Distance = PicScale * 1 * 24
        BemKetten(i).AltPos = "T"c
        i += 1

        '--------------------- Schraubenabstände ---------------

        If SelSr = True Then

            ' Screw spacings are written only when a screw is selected, matching the slots counted
            ' for SelSr. This first entry is the left group's edge distance from Kruecke2X.
            BemKetten(i).NameOfTextBox = ""

            BemKetten(i).BemText = M14a.Ergebnisse.aVM_2.a1c.ToString("0.0")
            BemKetten(i).BasePnt1.X = Kruecke2X
            BemKetten(i).BasePnt1.Y = PointArr7(2).Y
            BemKetten(i).BasePnt2.X = BemKetten(i).BasePnt1.X + (Skala_X * e1)
            BemKetten(i).BasePnt2.Y = BemKetten(i).BasePnt1.Y

            BemKetten(i).Angle = 0
            BemKetten(i).Distance = PicScale * 1 * 24
            BemKetten(i).AltPos = "L"c

            i += 1

            ' The group is split into 2n - 1 steps of D; only the last entry carries text and
            ' spans the whole group from its start. Example: n = 2 and D = 1.5 give two unlabelled
            ' steps and a third labelled 3x1.5.
            If M14a.Eingabe.ALFA_Sr_GRAD < 90 Then

                For j = 1 To (2 * nVM_horizontal - 1)

                    BemKetten(i).NameOfTextBox = ""

                    ' The last step restarts at the group's first screw so that its base line
                    ' covers all steps, while the earlier steps chain one after another.
                    If j = 2 * nVM_horizontal - 1 Then

                        If (2 * nVM_horizontal - 1) = 1 Then

                            BemKetten(i).BemText = (D).ToString("0.0")

                        Else

                            BemKetten(i).BemText = (2 * nVM_horizontal - 1) & "x" & (D).ToString("0.0")

                        End If

                        BemKetten(i).BasePnt1.X = Kruecke2X + (Skala_X * e1)
                        BemKetten(i).BasePnt1.Y = PointArr7(2).Y

                    Else

                        BemKetten(i).BemText = ""
                        BemKetten(i).BasePnt1 = BemKetten(i - 1).BasePnt2

                    End If

                    BemKetten(i).BasePnt2.X = BemKetten(i - 1).BasePnt2.X + (Skala_X * D)
                    BemKetten(i).BasePnt2.Y = BemKetten(i).BasePnt1.Y
                    BemKetten(i).Angle = 0
                    BemKetten(i).Distance = PicScale * 1 * 24
                    BemKetten(i).AltPos = "T"c
                    i += 1

                Next

            Else

                ' At 90° there are n - 1 spacings and none when n = 1. Example: n = 3 and e1c_Sr =
                ' 4.2 give one unlabelled step and one entry spanning 8.4 labelled 2x4.2.
                For j = 1 To (nVM_horizontal - 1)

                    BemKetten(i).NameOfTextBox = ""

                    If j = nVM_horizontal - 1 Then

                        If (nVM_horizontal - 1) = 1 Then

                            BemKetten(i).BemText = (e1c_Sr).ToString("0.0")

                        Else

                            BemKetten(i).BemText = (nVM_horizontal - 1) & "x" & (e1c_Sr).ToString("0.0")

                        End If

                        BemKetten(i).BasePnt1.X = Kruecke2X + (Skala_X * e1)
                        BemKetten(i).BasePnt1.Y = PointArr7(2).Y

                    Else

                        BemKetten(i).BemText = ""
                        BemKetten(i).BasePnt1 = BemKetten(i - 1).BasePnt2

                    End If

                    BemKetten(i).BasePnt2.X = BemKetten(i - 1).BasePnt2.X + (Skala_X * e1c_Sr)
                    BemKetten(i).BasePnt2.Y = BemKetten(i).BasePnt1.Y
                    BemKetten(i).Angle = 0
                    BemKetten(i).Distance = PicScale * 1 * 24
                    BemKetten(i).AltPos = "T"c
                    i += 1

                Next

            End If

            ' This keeps the end of the left screw group so the middle gap below can span from
            ' there to the start of the right group.
            P2 = BemKetten(i - 1).BasePnt2

            ' Right group, mirrored: the edge distance ends at the reinforcement's right edge and
            ' the chain then grows leftward from BasePnt1.
            BemKetten(i).NameOfTextBox = ""
            BemKetten(i).BemText = M14a.Ergebnisse.aVM_1.a1c.ToString("0.0")

            ' BasePnt2 is set first because the start point is derived from it.
            BemKetten(i).BasePnt2.X = PointArr4(0).X
            BemKetten(i).BasePnt2.Y = PointArr7(2).Y
            BemKetten(i).BasePnt1.X = BemKetten(i).BasePnt2.X - (Skala_X * e2)
            BemKetten(i).BasePnt1.Y = BemKetten(i).BasePnt2.Y

            BemKetten(i).Angle = 0
            BemKetten(i).Distance = PicScale * 1 * 24
            BemKetten(i).AltPos = "R"c

            i += 1

            ' Mirror of the left loop: each step moves the previous start leftward by D, and the
            ' last one spans from the group's right end.
            If M14a.Eingabe.ALFA_Sr_GRAD < 90 Then

                For j = 1 To (2 * nVM_horizontal - 1)

                    BemKetten(i).NameOfTextBox = ""

                    If j = 2 * nVM_horizontal - 1 Then

                        If (2 * nVM_horizontal - 1) = 1 Then

                            BemKetten(i).BemText = (D).ToString("0.0")

                        Else

                            BemKetten(i).BemText = (2 * nVM_horizontal - 1) & "x" & (D).ToString("0.0")

                        End If

                        BemKetten(i).BasePnt2.X = PointArr4(0).X - (Skala_X * e2)
                        BemKetten(i).BasePnt2.Y = PointArr7(2).Y

                    Else

                        BemKetten(i).BemText = ""
                        ' Earlier steps end where the previous entry began, keeping the chain
                        ' continuous from right to left.
                        BemKetten(i).BasePnt2 = BemKetten(i - 1).BasePnt1
                        BemKetten(i).BasePnt2.Y = PointArr7(2).Y

                    End If

                    BemKetten(i).BasePnt1.X = BemKetten(i - 1).BasePnt1.X - (Skala_X * D)
                    BemKetten(i).BasePnt1.Y = BemKetten(i).BasePnt2.Y
                    BemKetten(i).Angle = 0
                    BemKetten(i).Distance = PicScale * 1 * 24
                    BemKetten(i).AltPos = "T"c
                    i += 1

                Next

            Else

                ' Mirror of the 90° loop, stepping left by e1c_Sr.
                For j = 1 To (nVM_horizontal - 1)

                    BemKetten(i).NameOfTextBox = ""

                    If j = nVM_horizontal - 1 Then

                        If (nVM_horizontal - 1) = 1 Then

                            BemKetten(i).BemText = (e1c_Sr).ToString("0.0")

                        Else

                            BemKetten(i).BemText = (nVM_horizontal - 1) & "x" & (e1c_Sr).ToString("0.0")

                        End If

                        BemKetten(i).BasePnt2.X = PointArr4(0).X - (Skala_X * e2)
                        BemKetten(i).BasePnt2.Y = PointArr7(2).Y

                    Else

                        BemKetten(i).BemText = ""
                        BemKetten(i).BasePnt2 = BemKetten(i - 1).BasePnt1
                        BemKetten(i).BasePnt2.Y = PointArr7(2).Y

                    End If

                    BemKetten(i).BasePnt1.X = BemKetten(i - 1).BasePnt1.X - (Skala_X * e1c_Sr)
                    BemKetten(i).BasePnt1.Y = BemKetten(i).BasePnt2.Y
                    BemKetten(i).Angle = 0
                    BemKetten(i).Distance = PicScale * 1 * 24
                    BemKetten(i).AltPos = "T"c
                    i += 1

                Next

            End If

            '------------ Lage der Mittelpunkte der losen Stahlbleche ----------


            BemKetten(i).NameOfTextBox = ""
            ' The middle gap is the coupling length minus both edge distances and both group
            ' widths. Example at 90°: 60 - 6 - 2 * 2 * 4 - 6 = 32 with n = 3 and e1c_Sr = 4.
            If M14a.Eingabe.ALFA_Sr_GRAD < 90 Then

                BemKetten(i).BemText = (M14a.Eingabe.L_Kopplung - M14a.Ergebnisse.aVM_2.a1c - 2 * (2 * nVM_horizontal - 1) * D -
                                        M14a.Ergebnisse.aVM_1.a1c).ToString("0.0")

            Else

                BemKetten(i).BemText = (M14a.Eingabe.L_Kopplung - M14a.Ergebnisse.aVM_2.a1c - 2 * (nVM_horizontal - 1) * e1c_Sr -
                                        M14a.Ergebnisse.aVM_1.a1c).ToString("0.0")

            End If
            ' Spans from the end of the left group's chain, saved in P2, to the leftmost point of
            ' the right group's chain; with n = 1 both are the edge-distance entries.
            BemKetten(i).BasePnt1 = P2
            BemKetten(i).BasePnt2 = BemKetten(i - 1).BasePnt1
            BemKetten(i).Angle = 0
            BemKetten(i).Distance = PicScale * 1 * 24
            BemKetten(i).AltPos = "T"c
            i += 1

            '------------ Verbinder Schwerpunkt uk ----------


            BemKetten(i).NameOfTextBox = ""
            ' The vertical chain on the cross-section sits at the first corner of the last side
            ' piece drawn and runs from the reinforcement's lower edge to its upper edge.
            BemKetten(i).BemText = e2t_unten.ToString("0.0")

            ' Its parts add up to e2t_unten + (n - 1) * a2t + e2t_oben; with h1 = 20, edges 4 and
            ' 4 and 3 rows at 6 that is the full 20.
            BemKetten(i).BasePnt1 = PointArr6(0)
            BemKetten(i).BasePnt2.X = PointArr6(0).X
            BemKetten(i).BasePnt2.Y = PointArr6(0).Y - (e2t_unten * Skala_Y)

            BemKetten(i).Angle = 90
            BemKetten(i).Distance = PicScale * 1.5 * 24
            BemKetten(i).AltPos = "L"c

            i += 1

            ' Same labelling rule as the horizontal chains: only the last row step carries text, n
            ' - 1 times a2t, and it spans from the lowest head.
            For j = 1 To (nVM_vertikal - 1)

                BemKetten(i).NameOfTextBox = ""

                If j = nVM_vertikal - 1 Then


                    If (nVM_vertikal - 1) = 1 Then

                        BemKetten(i).BemText = (a2t).ToString("0.0")

                    Else

                        BemKetten(i).BemText = (nVM_vertikal - 1) & "x" & (a2t).ToString("0.0")

                    End If

                    BemKetten(i).BasePnt1.X = PointArr6(0).X
                    BemKetten(i).BasePnt1.Y = PointArr6(0).Y - (e2t_unten * Skala_Y)

                Else

                    BemKetten(i).BemText = ""
                    BemKetten(i).BasePnt1 = BemKetten(i - 1).BasePnt2

                End If


                BemKetten(i).BasePnt2.X = PointArr6(0).X
                BemKetten(i).BasePnt2.Y = BemKetten(i - 1).BasePnt2.Y - (a2t * Skala_Y)

                BemKetten(i).Angle = 90
                BemKetten(i).Distance = PicScale * 1.5 * 24
                BemKetten(i).AltPos = "T"c

                i += 1

            Next

            ' The top edge distance closes the chain at the reinforcement's upper edge from the
            ' side view.
            BemKetten(i).NameOfTextBox = ""
            BemKetten(i).BemText = e2t_oben.ToString("0.0")
            BemKetten(i).BasePnt1 = BemKetten(i - 1).BasePnt2
            BemKetten(i).BasePnt2.X = PointArr6(0).X
            BemKetten(i).BasePnt2.Y = PointArr4(1).Y
            BemKetten(i).Angle = 90
            BemKetten(i).Distance = PicScale * 1.5 * 24
            BemKetten(i).AltPos = "R"c

            i += 1


            '-----------------------------------------------------------------

        End If
        '-----------------------------------------------------------------------

        '####### Aufruf des Bemassungsmalprogramms

        Pen1.Dispose()

        ' Called last so that every entry in BemKetten is complete; the name of the focused input
        ' box is passed along.
        draw_Bemassung(Display, NameOfCurTBox)

        '#############


    End Sub

End Class
