' Draws a to-scale sketch of a timber member joined to a timber or steel reinforcement by
' fasteners: an elevation in two segments, a cross-section to its right, fastener heads and side
' views, supports, line loads and dimension chains. PaintGraphikM14 reads all sizes from a
' StatikM14_BerechnungIso and fills in fallbacks where values are missing or zero. It then derives
' one scale factor that fits both page width and height, and draws every part in page coordinates
' from that factor. Fastener head grids go through VM_Bild_zeichnen, and angled screws go through
' a GrafikFastenersIso. Dimension entries are written into the shared BemKetten array while
' drawing proceeds, and draw_Bemassung is called only at the very end, after every entry is set.
Option Strict Off
Option Explicit On
Imports System.Drawing
Imports GrafikGrundeinstellungen.GrafikGrundeinstellungenClass
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil1
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil2
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil3
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil4
Imports Ausgabe.AusgabeTabulator
Imports MyColorEinstellungen


''' <summary>
''' Keeps only the Firm string between calls. Every call to PaintGraphikM14 rebuilds its geometry
''' from the calculation object it is given, apart from what it writes into BemKetten.
''' </summary>
Public Class StatikM14_GrafikIso

    ''' <summary>
    ''' Compared against a few fixed firm names to choose the connector index, the reinforcement
    ''' colours, the fibre-direction arrows and how the line load is split.
    ''' </summary>
    Private Firm As String

    Sub New(ByVal CurFirm As String)
        Firm = CurFirm
    End Sub


    ''' <summary>
    ''' SelSr means the connector at SrIndex in M14.MyConnectorList is used for sizes and
    ''' dimensions. Otherwise spacings and screw length are estimated from d_Sr = 0.6. NameOfCurTBox
    ''' selects highlight colours and the Lq fallback. When GeoFromInput is False, zero or negative
    ''' cross-section sizes are repaired before drawing.
    ''' </summary>
    Public Sub PaintGraphikM14(ByVal Display As Graphics, ByVal M14 As StatikM14_BerechnungIso, ByVal NameOfCurTBox As String, ByVal SelSr As Boolean, ByVal PrintSrBem As Boolean, ByVal SrIndex As Integer, ByVal GeoFromInput As Boolean)
        '-----------------------------------------------------------------------------------------
        '------------ aktuelle Abmessungen --------------------------------------------------------
        '-----------------------------------------------------------------------------------------
        Dim nMasskettenIst As Integer = 5        'aktuelle Anzahl benötigter Bemassungsketten

        '-----------------------------------------------------------------------------------------
        '------------ Allgemeine Variablen --------------------------------------------------------
        '-----------------------------------------------------------------------------------------
        Dim a, b, c, d, A2, Lsys, Lq As Single
        Dim BasePnt, BasePnt1 As PointF
        Dim FP As Integer
        Dim Alpha, Alpha_rad As Single
        Dim h0, b0, hHA, bHA, bStahl As Single
        Dim bh0, bb0, bhHA, bbHA As String

        '-----------------------------------------------------------------------------------------
        '------------ Fenster ---------------------------------------------------------------------
        '-----------------------------------------------------------------------------------------
        Dim RightBorder As Single
        ' x1 and x2 are the right and left ends of the whole elevation, x3 and x4 the left and
        ' right ends of the reinforcement segments, y1 and y3 the top and bottom of the main
        ' member, and y2 the height of the upper dimension line.
        Dim x1, x2, x3, x4, y1, y2, y3 As Single

        '-----------------------------------------------------------------------------------------
        '------------ Maßstab und Skalierung für Displaybereich -----------------------------------
        '-----------------------------------------------------------------------------------------
        Dim MaxDimension, MinDimension As Single
        ' DispScale and DispScale2 start as horizontal and vertical fits, but both are overwritten
        ' with Umrechnungsf, so x and y use the same factor from then on.
        Dim DispScale, DispScale2, Umrechnungsf As Single
        Dim Index As Integer
        Dim CouplingFlag As Boolean             ' gibt an, ob Verbinder mit Kopplung (zwei Stabdübel) oder Einzelverbinder (nur eine Schraube)
        Dim MyFastener As GrafikGrundeinstellungen.GrafikFastenersIso
        Dim AT As Integer
        Dim l_s, tH, IL, lmin, d_Sr As Single
        Dim bVH, b1 As Single
        Dim Di, Dj As Integer
        Dim VPnt As Integer
        Dim nFin As Integer
        Dim VPntAct As Integer
        Dim Pntr1, Pntr2, HPnt1, HPnt2 As PointF
        Dim btop As Single
        Dim Polygr(7) As PointF
        Dim tVC, tVH As String
        Dim Nr As Integer
        Dim SrBasePnt As PointF
        ' Sv_Grp offsets the screw start inward along its axis. A3_Grp is the group spacing from
        ' the connector data, and aGrp is the spacing actually shown between groups.
        Dim Sv_Grp, A3_Grp, aGrp As Single
        ' Distance drawn between the two fastener groups on each side of the elevation; it is
        ' capped so that long spacings do not stretch the picture.
        Dim DrehW As Single
        Dim hKoppelElementA, AbstandTV As Single
        Dim npos1, VPntb, VPntc As Integer
        Dim nConnector As Integer               'gibt an, ob aktueller Verbinder mit SR bemaßt werden soll

        '-----------------------------------------------------------------------------------------
        CouplingFlag = False
        nConnector = -1

        ' For these three Firm values nConnector follows SrIndex; for every other value it stays
        ' at -1.
        If Firm = "TORDETRO" Or Firm = "ALDENIA" Or Firm = "SOLLAVO" Then
            nConnector = SrIndex
        End If

        ' Created on every call with the current Graphics. It receives the selected connector
        ' below only when SelSr is True, and it draws all angled and perpendicular screw side
        ' views.
        MyFastener = New GrafikGrundeinstellungen.GrafikFastenersIso(Display, Firm)
        ' Number of rows across the height. Zero is treated as one, and a coupled fastener needs
        ' at least two rows, so nVM_vertikal = 1 with FastenerCouple gives nFin = 2.
        nFin = M14.nVM_vertikal
        If nFin = 0 Then nFin = 1
        If M14.FastenerCouple = True And nFin = 1 Then nFin = 2
        ' Number of fasteners per row along the length; zero is treated as one so the later
        ' (VPntAct - 1) * a terms are never negative.
        VPntAct = M14.nVM_horizontal
        If VPntAct = 0 Then VPntAct = 1
        ' FP is the number of fasteners per position: 2 when coupled, else 1. It drives the loop
        ' bounds, the spacing b and the size of Polygr1.
        If M14.FastenerCouple Then
            FP = 2
        Else
            FP = 1
        End If
        '------------------------------------------------------------------------------------------------------------
        '--------------------- Berechnung aktueller Maßstab für die Maßstäbliche, grafische Darstellung -------
        '------------------------------------------------------------------------------------------------------------
        MaxDimension = PageProperties.BruttoWidth - GrafikGrundeinstellungenClass.PicScale * 159
        MinDimension = PageProperties.BruttoHeight - GrafikGrundeinstellungenClass.PicScale * (120 + 32)

        ' Alpha is measured from the member axis, so a fastener at 90 degrees gives Alpha = 0 and
        ' Alpha_rad = 0. Later formulas treat that case specially.
        Alpha = 90 - M14.AngleFastenerGRAD                        'Rückdrehwinkel von Verbindungsmitteln berechnen
        Alpha_rad = Alpha / 180 * Math.PI
        '
        '---------- Elemente (inkl. Verstärkung) geometrisch aufbereiten -------
        h0 = M14.TimberElementOld.Querschnittswerte.h
        ' The label strings are formatted from the calculation values before any repair below, so
        ' dimension texts show the entered sizes even when the drawing uses substituted ones.
        bh0 = M14.TimberElementOld.Querschnittswerte.h.ToString("0.0")
        b0 = M14.TimberElementOld.Querschnittswerte.b
        bb0 = M14.TimberElementOld.Querschnittswerte.b.ToString("0.0")

        ' The reinforcement comes from the timber element when VerstaerkungHolz is set, otherwise
        ' from the steel element. bStahl is only assigned in the steel branch.
        If M14.VerstaerkungHolz Then
            hHA = M14.TimberElementReI.Querschnittswerte.h
            bhHA = M14.TimberElementReI.Querschnittswerte.h.ToString("0.0")
            bHA = M14.TimberElementReI.Querschnittswerte.b
            bbHA = M14.TimberElementReI.Querschnittswerte.b.ToString("0.0")
        Else
            hHA = M14.SteelElement.Querschnittswerte.h
            bhHA = M14.SteelElement.Querschnittswerte.h.ToString("0.0")
            bHA = M14.SteelElement.Querschnittswerte.b
            bbHA = M14.SteelElement.Querschnittswerte.b.ToString("0.0")
            bStahl = M14.SteelElement.Querschnittswerte.b
        End If

        'Bei Importdaten aus AutoCAD sind die Zahlen für die Geometrie wegen möglicher Fehler etc. nicht geeignet
        'es muss daher zunächst sichergestellt werden, dass gültige Zahlen für den Querschitt vorliegen 
        'Zahlen für die Geometrie werden daher so aufbereitet, dass sie für die grafische Darstellung geeignet sind

        If GeoFromInput = False Then

            '---------------- Aufbereiten der Geometriedimensionen für die grafische Darstellung aus Geodaten von AutoCAD (Koordinaten in mm) -------
            If hHA > 0 And bHA > 0 Then
                ' Only one side is missing here, so it is rebuilt from the reinforcement. For
                ' example, bHA = 8 with b0 = 0 gives b0 = 16, and a missing h0 takes hHA.
                If h0 <= 0 Or b0 <= 0 Then
                    If b0 <= 0 Then
                        b0 = 2 * bHA
                    End If
                    If h0 <= 0 Then
                        h0 = hHA
                    End If
                End If

            ElseIf h0 > 0 And b0 > 0 Then
                ' Mirror of the case above: a valid main member fills in a missing reinforcement,
                ' with half the width and the same height. For example, b0 = 12 gives bHA = 6.
                If hHA <= 0 Or bHA <= 0 Then
                    If bHA <= 0 Then
                        bHA = b0 / 2
                    End If
                    If hHA <= 0 Then
                        hHA = h0
                    End If
                End If
            Else
                ' Wenn keine Holzdicke eingegeben wird, wird die Startgeometrie eingesetzt
                h0 = 24
                b0 = 12
                ' hHA copies the fallback height so both members are equally tall; with h0 = IL
                ' the dashed edge lines further down are not drawn.
                hHA = h0
                bHA = 6
            End If
        End If

        '--------------------------------------------------------------------------------------------------------------------
        Lsys = M14.LSys
        ' A system length of zero is replaced by 400 for drawing only. The LSys label later still
        ' prints M14.LSys.
        If Lsys = 0 Then Lsys = 400

        ' IL, the taller of the two heights, sets the vertical scale, the clamp on b, the support
        ' size and the screw-head dimension offsets. lmin, the smaller height, limits screw length
        ' and arrow size.
        IL = Math.Max(hHA, h0)
        lmin = Math.Min(hHA, h0)
        b1 = Math.Min(bHA, b0)
        ' Total cross-section width. For example, b0 = 12, bHA = 6 and two reinforcements give bVH
        ' = 24.
        bVH = b0 + M14.nBauteile * bHA

        '-------------------------------------------------------------------
        ' ... nur wenn eine Schraube (ausgewählte) gefunden wird

        If SelSr Then   'wurde ausgewählt
            ' With a selection, diameter, length and head offset come from the chosen connector.
            ' Edge and row spacings come from CalculationParameters, looked up by that connector's
            ' ID.
            d_Sr = M14.MyConnectorList.ConnectorList(SrIndex).d_1

            l_s = M14.MyConnectorList.ConnectorList(SrIndex).l_s
            Sv_Grp = M14.MyConnectorList.ConnectorList(SrIndex).AxialLoadCapacityHead.s_Fastener
            ' ReDim without Preserve discards the previous entries, so each paint starts with an
            ' empty chain sized for the fixed slots plus the fastener chains.
            ReDim BemKetten(6 + M14.nBauteile + (nFin + 1) + ((FP * VPntAct) - 1) + 1 + 2 + 1)
            With M14.CalculationParameters.Item(M14.MyConnectorList.ConnectorList(SrIndex).ID)
                A3_Grp = M14.MyConnectorList.ConnectorList(SrIndex).SingleParamterList1(3)
                tH = .a1c
                d = .a1x
                a = .a1   'Abstand der VM untereinander
                ' At 90 degrees the rows are spread evenly over h_ef_Fasteners. For example, h_ef
                ' = 12 and nFin = 3 give c = 6, and a single row gives c = 0 so that nFin - 1 is
                ' never a divisor of zero.
                If CInt(M14.AngleFastenerGRAD) = 90 Then
                    If nFin = 1 Then
                        c = 0
                    Else
                        c = .h_ef_Fasteners / (nFin - 1)
                    End If
                End If
            End With

            If (M14.MyConnectorList.ConnectorList(SrIndex).l_s - (M14.MyConnectorList.ConnectorList(SrIndex).bKopf + M14.MyConnectorList.ConnectorList(SrIndex).b)) > 0 Then
                CouplingFlag = True
            End If

            MyFastener.Fastener = (M14.MyConnectorList.ConnectorList(SrIndex))
        Else        ' es wird kein Verbinder ausgewählt

            ' Without a selection, a nominal diameter of 0.6 sets the spacings. At 90 degrees this
            ' gives tH = 6, a = 3 and d = 0; at other angles tH = 3, a = 3 and d = 1.5.
            A3_Grp = 0
            d_Sr = 0.6
            nConnector = -1
            If CInt(M14.AngleFastenerGRAD) = 90 Then
                tH = 10 * d_Sr
                a = 5 * d_Sr
                d = 0
            Else
                tH = 5 * d_Sr
                a = 5 * d_Sr
                d = a / 2
            End If

            If M14.SchraubeDurchgehend Then
                ' A through screw is 90 percent of the shorter of its paths across the full width
                ' and across the smaller height. At 45 degrees with bVH = lmin = 24, both give
                ' 33.9, so l_s is about 30.5. At 90 degrees the sine is 0, the height term becomes
                ' infinite, and Min keeps bVH.
                l_s = 0.9 * (Math.Min((bVH / Math.Cos(Alpha_rad)), (lmin / Math.Sin(Alpha_rad))))
            Else
                If M14.VerstaerkungHolz Then
                    If M14.RichtungVH Then
                        ' The member the screw enters first is crossed fully, and the second only
                        ' to 80 percent. RichtungVH decides which of the two that is.
                        l_s = Math.Min(bHA / Math.Cos(Alpha_rad), hHA / 2 / Math.Sin(Alpha_rad)) + 0.8 * Math.Min(b0 / Math.Cos(Alpha_rad), h0 / 2 / Math.Sin(Alpha_rad))
                    Else
                        l_s = 0.8 * Math.Min(bHA / Math.Cos(Alpha_rad), hHA / 2 / Math.Sin(Alpha_rad)) + Math.Min(b0 / Math.Cos(Alpha_rad), h0 / 2 / Math.Sin(Alpha_rad))
                    End If
                Else
                    ' With steel, a flat bar adds its width to 80 percent of b0; for a profile
                    ' only 80 percent of b0 is drawn.
                    If M14.SteelElement.FlachStahl Then
                        l_s = bHA + 0.8 * b0
                    Else
                        l_s = 0.8 * b0
                    End If
                End If

            End If

            ' With a nonzero sFastener the screw start is pulled in by 5 percent of the
            ' reinforcement width; otherwise it starts at the face.
            If M14.sFastener > 0 Then
                Sv_Grp = 0.05 * bHA
            Else
                Sv_Grp = 0
            End If
            ' Only the fixed entries 0 to 3, LSys and the optional second-reinforcement width are
            ' needed when no connector is selected.
            ReDim BemKetten(2 + M14.nBauteile + 1)
        End If

        Lq = M14.aVerstaerkung
        ' While the reinforcement offset box is being edited and the offset is still zero, a
        ' length of 15 * d_Sr is drawn so the offset stays visible.
        If NameOfCurTBox = "txt_aGrp1" And Lq = 0 Then
            Lq = 15 * d_Sr
        End If

        '------------------------------------------------------------------------------------

        If A3_Grp = 0 Then
            ' With no group spacing, the spacing between groups falls back to a, the end distance
            ' to tH, and four positions are assumed, so the middle chain label shows 1x.
            A3_Grp = a
            b = tH
            aGrp = 0
            VPnt = 4
        Else

                ' wenn keine Verstärkung vorliegt, sind die Abstände und Randabstände zu überprüfen
                If M14.aVerstaerkung = 0 Then
                    ' Without a reinforcement offset, the number of groups follows from the system
                    ' length, with at least four. For example, Lsys = 400 and A3_Grp = 60 give
                    ' VPnt = 7, b = 28.6 (unless tH is larger) and aGrp = (400 - 57.1) / 6 = 57.1.
                    VPnt = Math.Max(4, Math.Ceiling(Lsys / A3_Grp))
                    b = Lsys / VPnt / 2
                    If b < tH Then
                        b = tH
                    End If
                    aGrp = (Lsys - 2 * b) / (VPnt - 1)
                Else
                    VPnt = M14.nVM_Grp
                    ' The end distance adds half the width of the fastener pattern. For example,
                    ' FP = 2, VPntAct = 2 and a = 5 give tH + 1.5 * 5 / 2 = tH + 3.75.
                    b = tH + ((((FP * VPntAct) - 1) / 2) * a / FP)
                    aGrp = A3_Grp

                End If

            End If

        ' The label is taken before the clamp on the next line, so it keeps the true end distance
        ' while the drawing may use a shorter one.
        tVC = b.ToString("0.0")

        ' Keeps the end distance within 0.625 of the taller height. For example, IL = 24 and b =
        ' 20 give 20 / 24 = 0.83, so b becomes 15.
        If b / IL > 0.625 Then b = 0.625 * IL


        '---------- Abstand der Scheibe zur jeweils diagonal gegenüberliegenden Scheibe (Bogen) ------
        If A3_Grp > ((VPntAct - 1) * 3) * a And A3_Grp > (2 * IL) Then
            DrehW = Math.Max(((VPntAct - 1) * 3) * a, (2 * IL))
        Else
            DrehW = A3_Grp
        End If
        tVH = aGrp.ToString("0.0")

        '------------------------------------------------------------------------------------------------------------
        '--------------------- Skalierungsfaktor (maßstäbliche Darstellung) ---------------------------------------
        '------------------------------------------------------------------------------------------------------------

        DispScale = MaxDimension / (2.05 * ((Lq + 1.5 * b + DrehW + ((VPntAct - 1) * a) + d)) + bVH)
        ' The vertical fit leaves 15 percent of IL above the members for the dimension line and
        ' loads.
        DispScale2 = MinDimension / (1.15 * IL)
        ' The smaller factor is used in both directions so the sketch stays undistorted and fits
        ' the page both ways.
        Umrechnungsf = Math.Min(DispScale, DispScale2)
        DispScale = Umrechnungsf
        DispScale2 = Umrechnungsf
        BasePnt.X = 0
        BasePnt.Y = 0

        '------------------------------------------------------------------------------------------------------------
        '--------------------- Pfosten --------------------------------------------------------------------------
        '------------------------------------------------------------------------------------------------------------


        RightBorder = PicScale * 73 + 2.05 * ((Lq + 1.5 * b + DrehW + ((VPntAct - 1) * a) + d)) * DispScale
        Dim Polygr1(3) As PointF


        ' The right main-member segment ends 16 * PicScale left of the border and is W long.
        Polygr1(0).X = RightBorder - PicScale * 16
        ' The top edge centres h0 inside the height IL. For example, IL = 24 and h0 = 20 lift the
        ' top by 1.15 * 24 - 2 = 25.6 units above the base line.
        Polygr1(0).Y = PageProperties.BruttoHeight - PicScale * 48 - (DispScale2 * (1.15 * IL - 0.5 * (IL - h0)))
        Polygr1(1).X = Polygr1(0).X
        Polygr1(1).Y = Polygr1(0).Y + DispScale2 * h0
        Polygr1(2).X = Polygr1(1).X - ((Lq + 1.5 * b + DrehW + ((VPntAct - 1) * a) + d) * DispScale)
        Polygr1(2).Y = Polygr1(1).Y
        Polygr1(3).X = Polygr1(2).X
        Polygr1(3).Y = Polygr1(0).Y

        ' These captured corners become x1, y1 and y3 for the supports, the dashed edge lines and
        ' the dimension chains.
        x1 = Polygr1(0).X
        y1 = Polygr1(0).Y
        y3 = Polygr1(1).Y

        ' The style string passed to draw_Balkenabschnitt has one character per polygon point. The
        ' right and left segments use the S marker at opposite positions.
        draw_Balkenabschnitt(Display, BasePnt, 0, Polygr1, "22S2", ColorEinstellungen.MyColorTimberSH, ColorEinstellungen.MyColorBlack, False, 0)

        ' The left segment starts a gap of 0.05W further left and has the same length W, so the
        ' whole elevation spans 2.05W.
        Polygr1(0).X = Polygr1(3).X - 0.05 * (Lq + 1.5 * b + DrehW + (VPntAct - 1) * a + d) * DispScale
        Polygr1(1).X = Polygr1(0).X
        Polygr1(2).X = Polygr1(1).X - ((Lq + 1.5 * b + DrehW + (VPntAct - 1) * a + d) * DispScale)
        Polygr1(3).X = Polygr1(2).X

        draw_Balkenabschnitt(Display, BasePnt, 0, Polygr1, "S222", ColorEinstellungen.MyColorTimberSH, ColorEinstellungen.MyColorBlack, False, 0)
        If (Firm = "TORDETRO") Then
            ' Fibre-direction arrows are added for one firm only, sized to a quarter of the scaled
            ' height.
            draw_FibreDirection(Display, Polygr1(3), 11, (DispScale2 * IL) / 4, 0, Color.Black)
        End If


        ' x2 is the left end of the whole elevation and the start of the LSys dimension and of the
        ' line loads.
        x2 = Polygr1(3).X
        ' The reinforcement starts Lq in from the member end and is Lq shorter than W, so the
        ' offset Lq shows at the outer end of both segments.
        Polygr1(0).X = RightBorder - PicScale * 16 - Lq * DispScale
        Polygr1(0).Y = PageProperties.BruttoHeight - PicScale * 48 - (DispScale2 * (1.15 * IL - 0.5 * (IL - hHA)))
        Polygr1(1).X = Polygr1(0).X
        Polygr1(1).Y = Polygr1(0).Y + DispScale2 * hHA
        Polygr1(2).X = Polygr1(1).X - ((1.5 * b + DrehW + ((VPntAct - 1) * a) + d) * DispScale)
        Polygr1(2).Y = Polygr1(1).Y
        Polygr1(3).X = Polygr1(2).X
        Polygr1(3).Y = Polygr1(0).Y

        ' x4 is the right end of the right reinforcement segment; the right-hand fastener groups
        ' are measured back from it.
        x4 = Polygr1(0).X

        Dim MyPen As New Pen(ColorEinstellungen.MyColorBlack, 1)

        ' Timber reinforcement is drawn in steel colour for one firm and in timber colour
        ' otherwise; steel always uses the steel colour.
        If M14.VerstaerkungHolz Then

            If Firm = "ELBETIA" Then
                draw_Balkenabschnitt(Display, BasePnt, 0, Polygr1, "22S2", ColorEinstellungen.MyColorSteel, ColorEinstellungen.MyColorBlack, False, 0)
            Else
                draw_Balkenabschnitt(Display, BasePnt, 0, Polygr1, "22S2", ColorEinstellungen.MyColorTimberSH, ColorEinstellungen.MyColorBlack, False, 0)
            End If

        Else

            draw_Balkenabschnitt(Display, BasePnt, 0, Polygr1, "22S2", ColorEinstellungen.MyColorSteel, ColorEinstellungen.MyColorBlack, False, 0)
            ' For a steel profile, two lines at flange thickness from the top and bottom edges
            ' mark the flanges in elevation.
            If Not M14.SteelElement.FlachStahl Then
                MyPen.DashStyle = Drawing2D.DashStyle.Solid
                Display.DrawLine(MyPen, Polygr1(0).X, Polygr1(0).Y + DispScale2 * M14.SteelElement.Querschnittswerte.t_Gurt, Polygr1(2).X, Polygr1(0).Y + DispScale2 * M14.SteelElement.Querschnittswerte.t_Gurt)
                Display.DrawLine(MyPen, Polygr1(0).X, Polygr1(1).Y - DispScale2 * M14.SteelElement.Querschnittswerte.t_Gurt, Polygr1(2).X, Polygr1(1).Y - DispScale2 * M14.SteelElement.Querschnittswerte.t_Gurt)
            End If


        End If
        ' When the main member is lower than the reinforcement, its top and bottom edges are drawn
        ' dashed across the reinforcement.
        If h0 < IL Then
            MyPen.DashStyle = Drawing2D.DashStyle.Dash
            Display.DrawLine(MyPen, Polygr1(0).X, y1, Polygr1(2).X, y1)
            Display.DrawLine(MyPen, Polygr1(0).X, y3, Polygr1(2).X, y3)
        End If

        ' The left reinforcement segment uses the same gap of 0.05W, so its left end lands at x2 +
        ' Lq.
        Polygr1(0).X = Polygr1(3).X - 0.05 * (Lq + 1.5 * b + DrehW + (VPntAct - 1) * a + d) * DispScale
        Polygr1(1).X = Polygr1(0).X
        Polygr1(2).X = Polygr1(1).X - ((1.5 * b + DrehW + (VPntAct - 1) * a + d) * DispScale)
        Polygr1(3).X = Polygr1(2).X

        If M14.VerstaerkungHolz Then
            If Firm = "ELBETIA" Then
                draw_Balkenabschnitt(Display, BasePnt, 0, Polygr1, "S222", ColorEinstellungen.MyColorSteel, ColorEinstellungen.MyColorBlack, False, 0)
            Else
                draw_Balkenabschnitt(Display, BasePnt, 0, Polygr1, "S222", ColorEinstellungen.MyColorTimberSH, ColorEinstellungen.MyColorBlack, False, 0)
            End If

            If (Firm = "TORDETRO") Then
                draw_FibreDirection(Display, Polygr1(2), 13, (DispScale2 * lmin) / 4, 0, Color.Black)
            End If
        Else
            draw_Balkenabschnitt(Display, BasePnt, 0, Polygr1, "S222", ColorEinstellungen.MyColorSteel, ColorEinstellungen.MyColorBlack, False, 0)
            If Not M14.SteelElement.FlachStahl Then
                MyPen.DashStyle = Drawing2D.DashStyle.Solid
                Display.DrawLine(MyPen, Polygr1(0).X, Polygr1(0).Y + DispScale2 * M14.SteelElement.Querschnittswerte.t_Gurt, Polygr1(2).X, Polygr1(0).Y + DispScale2 * M14.SteelElement.Querschnittswerte.t_Gurt)
                Display.DrawLine(MyPen, Polygr1(0).X, Polygr1(1).Y - DispScale2 * M14.SteelElement.Querschnittswerte.t_Gurt, Polygr1(2).X, Polygr1(1).Y - DispScale2 * M14.SteelElement.Querschnittswerte.t_Gurt)
            End If
        End If
        If h0 < IL Then
            MyPen.DashStyle = Drawing2D.DashStyle.Dash
            Display.DrawLine(MyPen, Polygr1(0).X, y1, Polygr1(2).X, y1)
            Display.DrawLine(MyPen, Polygr1(0).X, y3, Polygr1(2).X, y3)
        End If
        ' x3 = x2 + Lq: the left end of the left reinforcement segment and the reference for the
        ' left fastener groups.
        x3 = Polygr1(3).X
        ' y2 is the same height as the LSys dimension line, so all horizontal chains of the
        ' elevation share one baseline.
        y2 = PageProperties.BruttoHeight - PicScale * 48 - (DispScale2 * 1.15 * IL)              'mit Bemaßungskette


        ' Slot 4 holds the overall length from x2 to x1 and is tied to the txt_LSys box.
        Dim nPos As Integer = 4
        BemKetten(nPos).NameOfTextBox = "txt_LSys"
        BemKetten(nPos).BasePnt1.Y = PageProperties.BruttoHeight - PicScale * 48 - (DispScale2 * 1.15 * IL)
        BemKetten(nPos).BasePnt1.X = x2
        BemKetten(nPos).BasePnt2.X = x1
        BemKetten(nPos).BasePnt2.Y = BemKetten(nPos).BasePnt1.Y
        ' M14.LSys is printed rather than the local Lsys, so the 400 fallback never appears as a
        ' label.
        BemKetten(nPos).BemText = M14.LSys.ToString("0")
        BemKetten(nPos).Angle = 0
        BemKetten(nPos).Distance = -PicScale * 1.5 * 24
        BemKetten(nPos).AltPos = "T"c

        ' The cross-section begins 48 * PicScale right of the elevation border, and is shifted by
        ' bHA so the reinforcement fits to the left of the main member.
        Polygr1(0).X = RightBorder + PicScale * 1.5 * 32 + DispScale * bHA
        Polygr1(0).Y = PageProperties.BruttoHeight - PicScale * 48 - (DispScale2 * (1.15 * IL - 0.5 * (IL - h0)))
        Polygr1(1).X = Polygr1(0).X + DispScale * b0
        Polygr1(1).Y = Polygr1(0).Y
        Polygr1(2).X = Polygr1(1).X
        Polygr1(2).Y = Polygr1(1).Y + DispScale2 * h0
        Polygr1(3).X = Polygr1(0).X
        Polygr1(3).Y = Polygr1(2).Y
        ' The main member is drawn in the timber colour for the cross-section view.
        draw_Balkenabschnitt(Display, BasePnt, 0, Polygr1, "2222", ColorEinstellungen.MyColorTimberHH, ColorEinstellungen.MyColorBlack, False, 0)


        '------------ Bemassungen setzen Holz ----------------

        nPos = 0
        ' Slots 0 to 3 are tied to the input boxes for the two heights and widths. The extra bHA
        ' in Distance moves the h1 line past the reinforcement drawn to its left.
        BemKetten(nPos).NameOfTextBox = "txt_h1"
        BemKetten(nPos).BasePnt1 = Polygr1(3)
        BemKetten(nPos).BasePnt2 = Polygr1(0)
        BemKetten(nPos).BemText = bh0
        BemKetten(nPos).Angle = 90
        BemKetten(nPos).Distance = -PicScale * 0.75 * 24 - (DispScale * bHA)
        BemKetten(nPos).AltPos = "T"c

        nPos = 1
        BemKetten(nPos).NameOfTextBox = "txt_b1"
        BemKetten(nPos).BasePnt1 = Polygr1(3)
        BemKetten(nPos).BasePnt2 = Polygr1(2)
        BemKetten(nPos).BemText = bb0
        BemKetten(nPos).Angle = 0
        BemKetten(nPos).Distance = PicScale * 24
        BemKetten(nPos).AltPos = "T"c


        ' Timber and flat-steel reinforcements are plain rectangles in the cross-section. Only a
        ' steel profile takes the eight-point outline in the Else branch.
        If M14.VerstaerkungHolz Or M14.SteelElement.FlachStahl Then
            '-----------Darstellung der Verstärkung als Holz-------------

            Polygr1(0).Y = PageProperties.BruttoHeight - PicScale * 48 - (DispScale2 * (1.15 * IL - 0.5 * (IL - hHA)))
            ' The rectangle extends left from the main member's left face, with hHA centred inside
            ' IL like the elevation.
            Polygr1(1).X = Polygr1(0).X - (bHA * DispScale)
            Polygr1(1).Y = Polygr1(0).Y
            Polygr1(2).X = Polygr1(1).X
            Polygr1(2).Y = Polygr1(1).Y + DispScale2 * hHA
            Polygr1(3).X = Polygr1(0).X
            Polygr1(3).Y = Polygr1(2).Y

            If M14.VerstaerkungHolz Then
                If Firm = "ELBETIA" Then
                    draw_Balkenabschnitt(Display, BasePnt, 0, Polygr1, "2222", ColorEinstellungen.MyColorSteel, ColorEinstellungen.MyColorBlack, False, 0)
                Else
                    draw_Balkenabschnitt(Display, BasePnt, 0, Polygr1, "2222", ColorEinstellungen.MyColorTimberHH, ColorEinstellungen.MyColorBlack, False, 0)
                End If
            Else
                draw_Balkenabschnitt(Display, BasePnt, 0, Polygr1, "2222", ColorEinstellungen.MyColorSteel, ColorEinstellungen.MyColorBlack, False, 0)
            End If
        Else
            '----------- Darstellung der Verstärkung als Stahl-------------
            Polygr(0).X = Polygr1(0).X
            ' The outline forms two flanges of thickness t_Gurt joined by a web of thickness
            ' t_Steg that lies against the main member's left face, opening to the left.
            Polygr(0).Y = PageProperties.BruttoHeight - PicScale * 48 - (DispScale2 * (1.15 * IL - 0.5 * (IL - M14.SteelElement.Querschnittswerte.h)))
            Polygr(1).X = Polygr(0).X - DispScale * M14.SteelElement.Querschnittswerte.b
            Polygr(1).Y = Polygr(0).Y

            Polygr(2).X = Polygr(1).X
            Polygr(2).Y = Polygr(1).Y + DispScale2 * M14.SteelElement.Querschnittswerte.t_Gurt

            Polygr(3).X = Polygr(2).X + DispScale * (M14.SteelElement.Querschnittswerte.b - M14.SteelElement.Querschnittswerte.t_Steg)
            Polygr(3).Y = Polygr(2).Y
            Polygr(4).X = Polygr(3).X
            Polygr(4).Y = Polygr(3).Y + DispScale2 * (M14.SteelElement.Querschnittswerte.h - (2 * M14.SteelElement.Querschnittswerte.t_Gurt))

            Polygr(5).X = Polygr(1).X
            Polygr(5).Y = Polygr(4).Y
            Polygr(6).X = Polygr(5).X
            Polygr(6).Y = Polygr(5).Y + DispScale2 * M14.SteelElement.Querschnittswerte.t_Gurt
            Polygr(7).X = Polygr(0).X
            Polygr(7).Y = Polygr(6).Y


            draw_Balkenabschnitt(Display, BasePnt, 0, Polygr, "22222222", ColorEinstellungen.MyColorSteel, ColorEinstellungen.MyColorBlack, False, 0)

            ' The outer corners of the profile are copied into Polygr1 so the h2 and b2 entries
            ' below can use the same indices as in the rectangle case.
            Polygr1(1) = Polygr(1)
            Polygr1(2) = Polygr(6)
            Polygr1(3) = Polygr(7)


        End If

        '------------ Bemassungen setzen Verstärkung ----------------

        nPos = 2
        ' The height is measured along the outer face of the reinforcement, from bottom to top.
        BemKetten(nPos).NameOfTextBox = "txt_h2"
        BemKetten(nPos).BasePnt1 = Polygr1(2)
        BemKetten(nPos).BasePnt2 = Polygr1(1)
        BemKetten(nPos).BemText = bhHA
        BemKetten(nPos).Angle = 90
        BemKetten(nPos).Distance = -PicScale * 1.5 * 24
        BemKetten(nPos).AltPos = "T"c

        ' The width is measured along the bottom of the reinforcement, below the view.
        nPos = 3
        BemKetten(nPos).NameOfTextBox = "txt_b2"
        BemKetten(nPos).BasePnt1 = Polygr1(2)
        BemKetten(nPos).BasePnt2 = Polygr1(3)
        BemKetten(nPos).BemText = bbHA
        BemKetten(nPos).Angle = 0
        BemKetten(nPos).Distance = PicScale * 24
        BemKetten(nPos).AltPos = "T"c

        '------------------------------------------------------------------------------------------------------------
        '--------------------- Zweite Verstärkung ------------------------------------------------------------------
        '------------------------------------------------------------------------------------------------------------
        If M14.nBauteile = 2 Then

            If M14.VerstaerkungHolz Or M14.SteelElement.FlachStahl Then

                ' The second reinforcement mirrors the first onto the main member's right face:
                ' Polygr1(0).X still holds the left face, so adding b0 reaches the right face.
                Polygr1(0).X = Polygr1(0).X + DispScale * b0
                Polygr1(1).X = Polygr1(0).X + DispScale * bHA
                Polygr1(2).X = Polygr1(1).X
                Polygr1(3).X = Polygr1(0).X

                If M14.VerstaerkungHolz Then
                    If Firm = "ELBETIA" Then
                        draw_Balkenabschnitt(Display, BasePnt, 0, Polygr1, "2222", ColorEinstellungen.MyColorSteel, ColorEinstellungen.MyColorBlack, False, 0)
                    Else
                        draw_Balkenabschnitt(Display, BasePnt, 0, Polygr1, "2222", ColorEinstellungen.MyColorTimberHH, ColorEinstellungen.MyColorBlack, False, 0)

                    End If
                Else
                    draw_Balkenabschnitt(Display, BasePnt, 0, Polygr1, "2222", ColorEinstellungen.MyColorSteel, ColorEinstellungen.MyColorBlack, False, 0)

                End If

            Else
                ' The mirrored profile keeps its web against the main member, so its flanges open
                ' to the right.
                Polygr(0).X = RightBorder + PicScale * 1.5 * 32 + DispScale * (bHA + b0)
                Polygr(1).X = Polygr(0).X + DispScale * M14.SteelElement.Querschnittswerte.b
                Polygr(2).X = Polygr(1).X
                Polygr(3).X = Polygr(2).X - DispScale * (M14.SteelElement.Querschnittswerte.b - M14.SteelElement.Querschnittswerte.t_Steg)
                Polygr(4).X = Polygr(3).X
                Polygr(5).X = Polygr(1).X
                Polygr(6).X = Polygr(5).X
                Polygr(7).X = Polygr(0).X
                Polygr1(3) = Polygr(7)
                Polygr1(2) = Polygr(6)

                draw_Balkenabschnitt(Display, BasePnt, 0, Polygr, "22222222", ColorEinstellungen.MyColorSteel, ColorEinstellungen.MyColorBlack, False, 0)
            End If


            ' Slot 5 carries the second reinforcement's width. Raising nMasskettenIst to 6 stops
            ' the fastener chain from overwriting it; with one reinforcement the chain starts at
            ' slot 5.
            nPos = 5
            BemKetten(nPos).NameOfTextBox = "txt_bv"
            BemKetten(nPos).BasePnt1 = Polygr1(3)
            BemKetten(nPos).BasePnt2 = Polygr1(2)
            BemKetten(nPos).BemText = bbHA
            BemKetten(nPos).Angle = 0
            BemKetten(nPos).Distance = PicScale * 24
            BemKetten(nPos).AltPos = "T"c
            nMasskettenIst = 6


        End If

        ' Half the height covered by an angled screw in the member it enters first: its width
        ' times tan(Alpha), at most half that member's height. For example, bHA = 6 at 45 degrees
        ' gives 6; at 90 degrees Alpha is 0 and the result is 0.
        If M14.RichtungVH Then
            hKoppelElementA = Math.Min(bHA * IIf(Alpha = 0, 0, Math.Tan(Alpha_rad)), 0.5 * hHA)
        Else
            hKoppelElementA = Math.Min(b0 * IIf(Alpha = 0, 0, Math.Tan(Alpha_rad)), 0.5 * h0)
        End If

        ' At 90 degrees, A2 centres the rows within h0; for example, h0 = 24, nFin = 3 and c = 6
        ' give A2 = 6. At other angles, the two screw ends sit 2 * hKoppelElementA apart around
        ' the middle.
        If CInt(M14.AngleFastenerGRAD) = 90 Then
            A2 = (h0 - ((nFin - 1) * c)) / 2
        Else
            A2 = (h0 / 2) - hKoppelElementA
            c = 2 * hKoppelElementA
        End If

        ' AbstandTV is the vertical centre of both elevation members: top plus half of h0 comes
        ' out at 0.65 * IL above the base line whatever h0 is.
        AbstandTV = PageProperties.BruttoHeight - PicScale * 48 - (DispScale2 * 0.65 * IL)

        '-----------------------------------------------------------------------------------------------------------
        '------------ Verbindungsmittel zeichnen --------------------------------------------------------------
        '-----------------------------------------------------------------------------------------------------------
        MyPen.Dispose()
        ' A new pen twice as thick is used for all fastener heads and symbols; the first pen is
        ' disposed before it is replaced.
        MyPen = New Pen(ColorEinstellungen.MyColorBlack, 2)
        MyPen.DashStyle = Drawing2D.DashStyle.Solid
        ' Di to Dj in steps of 2 gives the screw sides drawn at angles below 90 degrees: -1 and 1
        ' for a coupled pair, only -1 for a single fastener.
        If FP = 2 Then
            Di = -1
            Dj = 1
            Nr = 0
        Else
            If CInt(M14.AngleFastenerGRAD) = 90 Then
                Di = 1
                Dj = nFin
                Nr = 0
            Else
                If M14.nBauteile = 1 Then
                    Di = -1
                    Dj = -1
                    Nr = 1
                Else
                    Di = -1
                    Dj = -1
                    Nr = 1
                End If
            End If
        End If
        ' Resized to hold one point per angled screw plus a top and a bottom point, at indices 0
        ' to FP + 1.
        ReDim Polygr1(2 + FP)

        SrBasePnt.Y = AbstandTV
        ' The first left group sits one end distance b right of x3, less half the coupling offset
        ' d.
        SrBasePnt.X = x3 + (DispScale * ((b - d / 2)))
        Pntr2 = SrBasePnt

        ' Shifting by half the row width centres the row of heads on SrBasePnt.
        BasePnt1.X = SrBasePnt.X - DispScale * (M14.nVM_horizontal - 1) / 2 * a

        ' A single angled fastener is moved half of c up or down, depending on RichtungVH.
        ' Otherwise the block of rows is centred vertically on AbstandTV.
        If FP = 1 And CInt(M14.AngleFastenerGRAD) < 90 Then
            If M14.RichtungVH Then
                BasePnt1.Y = SrBasePnt.Y - DispScale2 * c / 2
            Else
                BasePnt1.Y = SrBasePnt.Y + DispScale2 * c / 2
            End If
        Else
            BasePnt1.Y = SrBasePnt.Y - (DispScale2 * (nFin - 1) / 2 * c)
        End If

        ' Draws the head grid of the first group. Later groups reuse BasePnt1.Y and only change X.
        VM_Bild_zeichnen(M14, BasePnt1, Display, SrIndex, MyPen, Umrechnungsf, d_Sr, a, c)


        ' The left chain reads offset Lq, then end distance tVC, then group spacing tVH; each
        ' entry starts where the previous one ended.
        If SelSr Then   '-----Maßangaben einfügen ------
            If Lq > 0 Then
                npos1 = nMasskettenIst
                BemKetten(npos1).NameOfTextBox = ""
                    BemKetten(npos1).BasePnt1.X = x2
                    BemKetten(npos1).BasePnt1.Y = y2
                    BemKetten(npos1).BasePnt2.X = x3
                    BemKetten(npos1).BasePnt2.Y = y2
                    BemKetten(npos1).BemText = M14.aVerstaerkung.ToString("0.0")
                    BemKetten(npos1).Angle = 0
                    BemKetten(npos1).Distance = -PicScale * 0.75 * 24
                    BemKetten(npos1).AltPos = "L"c
                nMasskettenIst = nMasskettenIst + 1
            End If

            ' The end distance runs from the reinforcement end x3 to the centre of the first
            ' group.
            npos1 = nMasskettenIst
            BemKetten(npos1).NameOfTextBox = ""
                BemKetten(npos1).BasePnt1.X = x3
                BemKetten(npos1).BasePnt1.Y = y2
                BemKetten(npos1).BasePnt2.X = SrBasePnt.X
                BemKetten(npos1).BasePnt2.Y = y2
            BemKetten(npos1).BemText = tVC
            BemKetten(npos1).Angle = 0
            BemKetten(npos1).Distance = -PicScale * 0.75 * 24
            BemKetten(npos1).AltPos = "L"c
            nMasskettenIst = nMasskettenIst + 1

        End If
        ' The second left group is DrehW further right, measured from the same reinforcement end.
        SrBasePnt.X = x3 + (DispScale * (DrehW + b - (d / 2)))
        BasePnt1.X = SrBasePnt.X - DispScale * (M14.nVM_horizontal - 1) / 2 * a
        VM_Bild_zeichnen(M14, BasePnt1, Display, SrIndex, MyPen, Umrechnungsf, d_Sr, a, c)

        If SelSr Then   '-----Maßangaben einfügen ------
            ' VPntc keeps the index of this entry so the middle chain can start at its end point
            ' later.
            VPntc = nMasskettenIst
            npos1 = nMasskettenIst
            BemKetten(npos1).NameOfTextBox = ""
                BemKetten(npos1).BasePnt1 = BemKetten(npos1 - 1).BasePnt2
                BemKetten(npos1).BasePnt2.X = SrBasePnt.X
                BemKetten(npos1).BasePnt2.Y = y2
            BemKetten(npos1).BemText = tVH
            BemKetten(npos1).Angle = 0
            BemKetten(npos1).Distance = -PicScale * 0.75 * 24
            BemKetten(npos1).AltPos = "R"c
            nMasskettenIst = nMasskettenIst + 1

        End If


                ' The right groups mirror the left ones back from x4. RichtungsFaktor -1 mirrors
                ' the stagger of coupled rows.
                SrBasePnt.X = x4 - (DispScale * (b + (d / 2)))
                    BasePnt1.X = SrBasePnt.X - DispScale * (M14.nVM_horizontal - 1) / 2 * a
                    VM_Bild_zeichnen(M14, BasePnt1, Display, SrIndex, MyPen, Umrechnungsf, d_Sr, a, c, -1)


        If SelSr Then   '-----Maßangaben einfügen ------
            If Lq > 0 Then
                npos1 = nMasskettenIst
                BemKetten(npos1).NameOfTextBox = ""
                    BemKetten(npos1).BasePnt1.X = x4
                    BemKetten(npos1).BasePnt1.Y = y2
                    BemKetten(npos1).BasePnt2.X = x1
                    BemKetten(npos1).BasePnt2.Y = y2
                    BemKetten(npos1).BemText = M14.aVerstaerkung.ToString("0.0")
                    BemKetten(npos1).Angle = 0
                    BemKetten(npos1).Distance = -PicScale * 0.75 * 24
                    BemKetten(npos1).AltPos = "R"c
                nMasskettenIst = nMasskettenIst + 1
            End If

            npos1 = nMasskettenIst
            BemKetten(npos1).NameOfTextBox = ""
                BemKetten(npos1).BasePnt1.X = SrBasePnt.X
                BemKetten(npos1).BasePnt1.Y = y2
                BemKetten(npos1).BasePnt2.X = x4
                BemKetten(npos1).BasePnt2.Y = y2
            BemKetten(npos1).BemText = tVC
            BemKetten(npos1).Angle = 0
            BemKetten(npos1).Distance = -PicScale * 0.75 * 24
            BemKetten(npos1).AltPos = "R"c
            nMasskettenIst = nMasskettenIst + 1

        End If


                SrBasePnt.X = x4 - (DispScale * ((DrehW + b) + (d / 2)))
                    BasePnt1.X = SrBasePnt.X - DispScale * (M14.nVM_horizontal - 1) / 2 * a
                    VM_Bild_zeichnen(M14, BasePnt1, Display, SrIndex, MyPen, Umrechnungsf, d_Sr, a, c, -1)

        If SelSr Then   '-----Maßangaben einfügen ------
            ' VPntb keeps the index of this entry so the middle chain can end at its start point.
            VPntb = nMasskettenIst
            npos1 = nMasskettenIst
            BemKetten(npos1).NameOfTextBox = ""
            BemKetten(npos1).BasePnt1.X = SrBasePnt.X
            BemKetten(npos1).BasePnt1.Y = y2
            ' This entry ends at the start of the previous one, the first right group's centre, so
            ' the right chain reads from inside outward.
            BemKetten(npos1).BasePnt2 = BemKetten(nMasskettenIst - 1).BasePnt1
            BemKetten(npos1).BemText = tVH
            BemKetten(npos1).Angle = 0
            BemKetten(npos1).Distance = -PicScale * 0.75 * 24
            BemKetten(npos1).AltPos = "L"c
            nMasskettenIst = nMasskettenIst + 1

        End If

        ' The row spacing chain sits below the member, starting at the first left group. Coupled
        ' rows use steps of d, single rows steps of a.
        If SelSr Then  '-----Maßangaben einfügen ------
            If FP = 2 Then
                For AT = 1 To (2 * M14.nVM_horizontal - 1)
                    npos1 = nMasskettenIst
                    BemKetten(npos1).NameOfTextBox = ""
                    If AT = (2 * M14.nVM_horizontal - 1) Then
                        ' The last entry is stretched back to the chain start and carries the only
                        ' text. For example, two coupled fasteners per row give three entries, and
                        ' the third spans 3d with the label 3x followed by d.
                        BemKetten(npos1).BasePnt1.X = Pntr2.X - (DispScale * (((M14.nVM_horizontal - 1) / 2 + 0.25) * a))
                        If (2 * M14.nVM_horizontal - 1) = 1 Then
                            BemKetten(npos1).BemText = d.ToString("0.0")
                        Else
                            BemKetten(npos1).BemText = AT.ToString("0") + "x" + d.ToString("0.0")
                        End If
                    Else
                        BemKetten(npos1).BasePnt1.X = Pntr2.X - (DispScale * (((M14.nVM_horizontal - 1) / 2 + 0.25) * a - (AT - 1) * d))
                        BemKetten(npos1).BemText = ""
                    End If
                    BemKetten(npos1).BasePnt1.Y = AbstandTV + (DispScale2 * IL / 2)
                    BemKetten(npos1).BasePnt2.X = Pntr2.X - (DispScale * (((M14.nVM_horizontal - 1) / 2 + 0.25) * a - AT * d))
                    BemKetten(npos1).BasePnt2.Y = BemKetten(npos1).BasePnt1.Y
                    BemKetten(npos1).Angle = 0
                    BemKetten(npos1).Distance = PicScale * 0.75 * 24
                    BemKetten(npos1).AltPos = "R"c
                    nMasskettenIst = nMasskettenIst + 1
                Next
            Else
                ' A single fastener per row has no spacing, so no chain is added.
                If M14.nVM_horizontal > 1 Then

                    For AT = 1 To M14.nVM_horizontal - 1

                        npos1 = nMasskettenIst
                        BemKetten(npos1).NameOfTextBox = ""
                        If AT = M14.nVM_horizontal - 1 Then
                            BemKetten(npos1).BasePnt1.X = Pntr2.X - (DispScale * ((M14.nVM_horizontal - 1) / 2 * a))
                            If (M14.nVM_horizontal - 1) = 1 Then
                                BemKetten(npos1).BemText = a.ToString("0.0")
                            Else
                                BemKetten(npos1).BemText = AT.ToString("0") + "x" + a.ToString("0.0")
                            End If
                        Else
                            BemKetten(npos1).BasePnt1.X = Pntr2.X - (DispScale * ((M14.nVM_horizontal - 1) / 2 * a - (AT - 1) * a))
                            BemKetten(npos1).BemText = ""
                        End If
                        BemKetten(npos1).BasePnt1.Y = AbstandTV + (DispScale2 * IL / 2)
                        BemKetten(npos1).BasePnt2.X = Pntr2.X - (DispScale * ((M14.nVM_horizontal - 1) / 2 * a - (AT * a)))
                        BemKetten(npos1).BasePnt2.Y = BemKetten(npos1).BasePnt1.Y
                        BemKetten(npos1).Angle = 0
                        BemKetten(npos1).Distance = PicScale * 0.75 * 24
                        BemKetten(npos1).AltPos = "R"c
                        nMasskettenIst = nMasskettenIst + 1
                    Next


                End If

            End If

        End If
        '------------------------------------------------------------------------------------------------------------
        '--------------------- Verbindungsmittel zeichnen -------------------------------------------------------

        If CInt(M14.AngleFastenerGRAD) < 90 Then
            ' Each angled screw is drawn in the side view of the cross-section. AT = -1 is the one
            ' above the centre line and AT = 1 the one below.
            For AT = Di To Dj Step 2
                Index = Index + 1

                If M14.RichtungVH Or M14.nBauteile = 2 Then              'oder wenn es 2 Bauteile gibt
                    ' The head point sits hKoppelElementA from the centre, pulled back by the
                    ' start offset's vertical part. Polygr1 stores the unshifted point.
                    SrBasePnt.Y = AbstandTV + (DispScale2 * AT * (hKoppelElementA - Sv_Grp * Math.Sin(Math.Abs(Alpha_rad))))
                    Polygr1(Index).Y = AbstandTV + (DispScale2 * AT * hKoppelElementA)

                    If M14.VerstaerkungHolz Or M14.SteelElement.FlachStahl Then
                        ' The screw starts inside the reinforcement by its width less the
                        ' horizontal reach of half its height. IIf evaluates both branches, and 0
                        ' is used when Alpha is 90 degrees. For example, bHA = 6, hHA = 24 and 45
                        ' degrees give 6 - 6 = 0, so the start is at the outer face plus Sv_Grp *
                        ' cos(Alpha).
                        SrBasePnt.X = RightBorder + PicScale * 1.5 * 32 + DispScale * (bHA - Math.Min(bHA, 0.5 * hHA * IIf(Alpha_rad = CSng(Math.PI / 2), 0, 1 / Math.Tan(Alpha_rad))) + (Sv_Grp * Math.Cos(Alpha_rad)))
                    Else
                        SrBasePnt.X = RightBorder + PicScale * 1.5 * 32 + DispScale * (bHA - Math.Min(bStahl, 0.5 * hHA * IIf(Alpha_rad = CSng(Math.PI / 2), 0, 1 / Math.Tan(Alpha_rad))) + (Sv_Grp * Math.Cos(Alpha_rad)))
                    End If
                    ' The rotation is -AT * Alpha, so the two screws of a pair point in mirrored
                    ' directions.
                    MyFastener.draw_SchraubenAnsicht(SrBasePnt, (-AT * Alpha), l_s * Umrechnungsf, d_Sr * Umrechnungsf, 1, Umrechnungsf)

                End If

                If Not M14.RichtungVH Or M14.nBauteile = 2 Then   'oder wenn es 2 Bauteile gibt


                    ' Entering from the main member side, the screw starts on the far face and is
                    ' turned by 180 - Alpha to point back toward the reinforcement.
                    If M14.nBauteile = 1 Then
                        SrBasePnt.Y = AbstandTV - (DispScale2 * AT * (hKoppelElementA - Sv_Grp * Math.Sin(Math.Abs(Alpha_rad))))
                        Polygr1(Index).Y = AbstandTV - (DispScale2 * AT * hKoppelElementA)

                        SrBasePnt.X = RightBorder + PicScale * 1.5 * 32 + DispScale * (bHA + Math.Min(b0, 0.5 * h0 * IIf(Alpha_rad = CSng(Math.PI / 2), 0, 1 / Math.Tan(Alpha_rad))) - (Sv_Grp * Math.Cos(Alpha_rad)))
                        MyFastener.draw_SchraubenAnsicht(SrBasePnt, (AT * (180 - Alpha)), l_s * Umrechnungsf, d_Sr * Umrechnungsf, 1, Umrechnungsf)

                    Else
                        ' With two reinforcements, the second screw starts on the right outer face
                        ' at 2 * bHA + b0, less the start offset.
                        SrBasePnt.X = RightBorder + PicScale * 1.5 * 32 + DispScale * ((2 * bHA) + b0 - (Sv_Grp * Math.Cos(Alpha_rad)))


                        MyFastener.draw_SchraubenAnsicht(SrBasePnt, (-AT * (180 - Alpha)), l_s * Umrechnungsf, d_Sr * Umrechnungsf, 1, Umrechnungsf)
                    End If
                End If
                Polygr1(Index).X = RightBorder - (PicScale * 16) - (2.05 * (1.5 * b + DrehW) * DispScale)
            Next

        Else

            ' At 90 degrees the screws are horizontal. Only their start point and, with two
            ' reinforcements, the opposite start distance btop are needed.
            If M14.VerstaerkungHolz Or M14.SteelElement.FlachStahl Then
                If M14.RichtungVH Or M14.nBauteile = 2 Then
                    SrBasePnt.X = RightBorder + PicScale * 1.5 * 32 + DispScale * Sv_Grp
                    If M14.nBauteile = 1 Then
                        btop = 0
                    Else
                        ' btop = 2 * bHA + b0 is the full cross-section width, so the second screw
                        ' of a pair starts on the opposite outer face.
                        btop = 2 * bHA + b0
                    End If
                Else
                    If M14.nBauteile = 1 Then
                        SrBasePnt.X = RightBorder + PicScale * 1.5 * 32 + DispScale * ((M14.nBauteile * bHA + b0) - Sv_Grp)
                        btop = 0
                    Else
                        SrBasePnt.X = RightBorder + PicScale * 1.5 * 32 + DispScale * Sv_Grp
                        btop = 2 * bHA + b0
                    End If

                End If
            Else
                ' For a steel profile the start point lies bStahl inside the reinforcement's outer
                ' position.
                SrBasePnt.X = RightBorder + PicScale * 1.5 * 32 + DispScale * (bHA - bStahl)
                If M14.nBauteile = 1 Then
                    btop = 0
                Else
                    btop = 2 * bStahl + b0
                End If
            End If
            Pntr2.X = SrBasePnt.X
            ' The first row is A2 above the member bottom y3; each loop step moves up by c.
            Pntr2.Y = y3 - DispScale2 * A2

            For AT = 1 To nFin
                SrBasePnt.X = Pntr2.X
                SrBasePnt.Y = Pntr2.Y - DispScale2 * (AT - 1) * c

                If M14.nBauteile = 1 Then
                    If M14.RichtungVH Then
                        MyFastener.draw_SchraubenAnsicht(SrBasePnt, 0, l_s * Umrechnungsf, d_Sr * Umrechnungsf, 1, Umrechnungsf)
                    Else
                        MyFastener.draw_SchraubenAnsicht(SrBasePnt, 180, l_s * Umrechnungsf, d_Sr * Umrechnungsf, 1, Umrechnungsf)
                    End If
                Else
                    ' With two reinforcements, each row gets one screw from the left face at 0
                    ' degrees and one from the right face at 180 degrees.
                    MyFastener.draw_SchraubenAnsicht(SrBasePnt, 0, l_s * Umrechnungsf, d_Sr * Umrechnungsf, 1, Umrechnungsf)
                    SrBasePnt.X = SrBasePnt.X + DispScale * btop
                    MyFastener.draw_SchraubenAnsicht(SrBasePnt, 180, l_s * Umrechnungsf, d_Sr * Umrechnungsf, 1, Umrechnungsf)
                End If
            Next

        End If

        ' The middle entry bridges the two inner chains and lumps the remaining spacings. Two of
        ' the VPnt - 1 spacings are shown singly, so for example VPnt = 7 gives 4x57.1.
        If SelSr Then   '-----Maßangaben einfügen ------
            npos1 = nMasskettenIst
            BemKetten(npos1).NameOfTextBox = ""
            BemKetten(npos1).BasePnt1 = BemKetten(VPntc).BasePnt2
            BemKetten(npos1).BasePnt2 = BemKetten(VPntb).BasePnt1
            BemKetten(npos1).BemText = (VPnt - 3).ToString("0") + "x" + tVH
            BemKetten(npos1).Angle = 0
            BemKetten(npos1).Distance = -PicScale * 0.75 * 24
            BemKetten(npos1).AltPos = "C"c
            nMasskettenIst = nMasskettenIst + 1
        End If

        Polygr1(0).X = RightBorder - PicScale * 16 - (2.05 * (1.5 * b + DrehW) * DispScale)
        Polygr1(0).Y = y1
        Polygr1(Index + 1).X = RightBorder - PicScale * 16 - (2.05 * (1.5 * b + DrehW) * DispScale)
        Polygr1(Index + 1).Y = y3

        If M14.RichtungVH = False Then
            Pntr1 = Polygr1(1)
            Polygr1(1) = Polygr1(FP)
            Polygr1(FP) = Pntr1
        End If


        '-----Maßangaben einfügen ------
        If SelSr Then
            npos1 = nMasskettenIst
            BemKetten(npos1).NameOfTextBox = ""
                BemKetten(npos1).BasePnt1.X = x2
                BemKetten(npos1).BasePnt1.Y = y3
                BemKetten(npos1).BasePnt2.X = x2
            ' For a single angled screw entering from the reinforcement, the bottom distance is
            ' the remainder h0 - A2, measured down from the top.
            If CInt(M14.AngleFastenerGRAD) < 90 And FP = 1 And M14.RichtungVH Then
                BemKetten(npos1).BasePnt2.Y = y1 + (Umrechnungsf * A2)
                BemKetten(npos1).BemText = (h0 - A2).ToString("0.0")
            Else
                BemKetten(npos1).BasePnt2.Y = y3 - (Umrechnungsf * A2)
                BemKetten(npos1).BemText = A2.ToString("0.0")
            End If
            BemKetten(npos1).Angle = 90
            BemKetten(npos1).Distance = -PicScale * 0.75 * 24
            BemKetten(npos1).AltPos = "L"c
            nMasskettenIst = nMasskettenIst + 1

            ' One entry per gap between rows is added, each going up by c from the previous end.
            For Index = 1 To nFin - 1
                npos1 = nMasskettenIst
                BemKetten(npos1).NameOfTextBox = ""
                BemKetten(npos1).BasePnt1 = BemKetten(npos1 - 1).BasePnt2
                BemKetten(npos1).BasePnt2.X = BemKetten(npos1).BasePnt1.X
                BemKetten(npos1).BasePnt2.Y = BemKetten(npos1).BasePnt1.Y - (Umrechnungsf * c)
                If Index = nFin - 1 Then
                    ' The last row entry is stretched back to the first row so that it carries the
                    ' combined label, for example 2x6.0 for three rows.
                    BemKetten(npos1).BasePnt1.Y = y3 - (Umrechnungsf * A2)
                    If nFin = 2 Then
                        BemKetten(npos1).BemText = c.ToString("0.0")
                    Else
                        BemKetten(npos1).BemText = (nFin - 1).ToString("0") + "x" + c.ToString("0.0")
                    End If
                Else
                    BemKetten(npos1).BemText = ""
                End If
                BemKetten(npos1).Angle = 90
                BemKetten(npos1).Distance = -PicScale * 0.75 * 24
                BemKetten(npos1).AltPos = "T"c
                nMasskettenIst = nMasskettenIst + 1
            Next

            ' The closing entry runs from the last row to the top edge y1, so the chain adds up to
            ' h0.
            npos1 = nMasskettenIst
            BemKetten(npos1).NameOfTextBox = ""
            BemKetten(npos1).BasePnt1 = BemKetten(npos1 - 1).BasePnt2
            BemKetten(npos1).BasePnt2.X = x2
            BemKetten(npos1).BasePnt2.Y = y1
            If CInt(M14.AngleFastenerGRAD) < 90 And FP = 1 And (M14.RichtungVH = False) Then
                BemKetten(npos1).BemText = (h0 - A2).ToString("0.0")
            Else
                BemKetten(npos1).BemText = A2.ToString("0.0")
            End If

            BemKetten(npos1).Angle = 90
            BemKetten(npos1).Distance = -PicScale * 0.75 * 24
            BemKetten(npos1).AltPos = "R"c
            nMasskettenIst = nMasskettenIst + 1
        End If

        '----------------------------------------------------------------------------------------------------------------
        '------------ Auflagersymbole ---------------------------------------------------------------------------------
        '----------------------------------------------------------------------------------------------------------------

        ReDim Polygr1(2)
        ' The supports are triangles with their tip at x2 and x1. The tip is at the member bottom
        ' when there is an offset, otherwise near the base line.
        Polygr1(0).X = x2
        If Lq > 0 Then
            Polygr1(0).Y = y3
        Else
            Polygr1(0).Y = PageProperties.BruttoHeight - PicScale * 48 - (DispScale2 * 0.15 * IL)
        End If

        ' Each triangle is 0.15 * IL high and 0.18 * IL wide; for example, IL = 24 gives 3.6 by
        ' 4.32 units before scaling.
        Polygr1(1).X = Polygr1(0).X + DispScale * 0.15 * 0.6 * IL
        Polygr1(1).Y = Polygr1(0).Y + DispScale * 0.15 * IL
        Polygr1(2).X = Polygr1(0).X - DispScale * 0.15 * 0.6 * IL
        Polygr1(2).Y = Polygr1(0).Y + DispScale * 0.15 * IL

        draw_Balkenabschnitt(Display, BasePnt, 0, Polygr1, "222", ColorEinstellungen.MyColorBlack, ColorEinstellungen.MyColorBlack, False, 0)

        Polygr1(0).X = x1
        Polygr1(1).X = Polygr1(0).X + DispScale * 0.15 * 0.6 * IL
        Polygr1(2).X = Polygr1(0).X - DispScale * 0.15 * 0.6 * IL
        draw_Balkenabschnitt(Display, BasePnt, 0, Polygr1, "222", ColorEinstellungen.MyColorBlack, ColorEinstellungen.MyColorBlack, False, 0)

        '----------------------------------------------------------------------------------------------------------------
        '------------ Belastungspfeile -------------------------------------------------------------------------------
        '----------------------------------------------------------------------------------------------------------------

        HPnt1.X = x2
        ' The load line sits 2.25 * 24 * PicScale above the dimension line y2, clear of the
        ' chains.
        HPnt1.Y = PageProperties.BruttoHeight - PicScale * 48 - (DispScale2 * 1.15 * IL) - 2.25 * PicScale * 24
        ' The first load covers only the left segment, from x2 over one length W.
        HPnt2.X = x2 + (DispScale * (Lq + 1.5 * b + DrehW + ((VPntAct - 1) * a) + d))
        HPnt2.Y = HPnt1.Y

        ' For most firms the load is split: the left segment is drawn here and the right one from
        ' x2 + 1.05W to x1, skipping the gap. For one firm a single load spans x2 to x1.
        If Firm <> "ELBETIA" Then
            If NameOfCurTBox = "txt_g" Or NameOfCurTBox = "txt_q" Then
                draw_Streckenlast(Display, HPnt1, HPnt2, "Q"c, 0.5 * PicScale * 24, Color.Gray, ColorEinstellungen.MyColorHighlight)
            Else
                draw_Streckenlast(Display, HPnt1, HPnt2, "Q"c, 0.5 * PicScale * 24, Color.Gray, ColorEinstellungen.MyColorBlack)
            End If
            HPnt1.X = x2 + (DispScale * 1.05 * (Lq + 1.5 * b + DrehW + ((VPntAct - 1) * a) + d))
            HPnt2.X = x1
        Else
            HPnt2.X = x1

        End If
        ' The load is highlighted while the g or q input box is active.
        If NameOfCurTBox = "txt_g" Or NameOfCurTBox = "txt_q" Then
            draw_Streckenlast(Display, HPnt1, HPnt2, "Q"c, 0.5 * PicScale * 24, Color.Gray, ColorEinstellungen.MyColorHighlight)

        Else

            draw_Streckenlast(Display, HPnt1, HPnt2, "Q"c, 0.5 * PicScale * 24, Color.Gray, ColorEinstellungen.MyColorBlack)
        End If
        '------------ Bemaßung schließen ---------------------------------------------------------------
        MyPen.Dispose()
        ' Called last, after every BemKetten entry for this view has been written, with the active
        ' box name.
        draw_Bemassung(Display, NameOfCurTBox)

    End Sub

    ''' <summary>
    ''' Draws a grid of nFin rows by nVM_horizontal heads starting at NewBasePnt, with a1 between
    ''' columns and a2 between rows, both multiplied by Scale. The row and pair counts are derived
    ''' exactly as in PaintGraphikM14 so the grid matches the caller's chains.
    ''' </summary>
    Private Sub VM_Bild_zeichnen(ByVal M14 As StatikM14_BerechnungIso, ByVal NewBasePnt As PointF, ByVal Display As Graphics, ByVal SrIndex As Integer, ByVal CurPen As Pen, ByVal Scale As Single, ByVal d_Sr As Single, ByVal a1 As Single, ByVal a2 As Single, Optional ByVal RichtungsFaktor As Single = 1)

        Dim ai0, Ai1 As Integer
        Dim BasePnt As PointF
        Dim VPntI As Integer
        Dim nFin As Integer = M14.nVM_vertikal

        If nFin = 0 Then nFin = 1
        If M14.FastenerCouple = True And nFin = 1 Then nFin = 2

        VPntI = M14.nVM_horizontal
        If VPntI = 0 Then VPntI = 1
        Dim FP As Integer
        If M14.FastenerCouple Then
            FP = 2
        Else
            FP = 1
        End If

        ' Coupled fasteners at an angle are staggered: all rows except the last start 0.25 * a1
        ' back, and the last row is moved 0.5 * a1 forward. With two rows, the heads sit a1/2
        ' apart in the direction given by RichtungsFaktor.
        If CInt(M14.AngleFastenerGRAD) < 90 And FP = 2 Then
            NewBasePnt.X = NewBasePnt.X - RichtungsFaktor * 0.25 * Scale * a1
        End If

        For ai0 = 1 To nFin
            If ai0 = nFin And CInt(M14.AngleFastenerGRAD) < 90 And FP = 2 Then
                NewBasePnt.X = NewBasePnt.X + RichtungsFaktor * 0.5 * Scale * a1
            End If
            For Ai1 = 1 To VPntI
                BasePnt.X = NewBasePnt.X + (Scale * (Ai1 - 1) * a1)
                BasePnt.Y = NewBasePnt.Y + (Scale * (ai0 - 1) * a2)

                ' Hexagon heads are drawn as a six-point polygon from the connector diameter. Any
                ' other head form is drawn as a circle.
                If M14.MyConnectorList.ConnectorList(SrIndex).Kopfform = "Sechskantkopf" Then
                    Dim ConnectorEdges(5) As PointF
                    get_PointsSechskant(BasePnt, M14.MyConnectorList.ConnectorList(SrIndex).d_1, Scale, ConnectorEdges)
                    Display.DrawPolygon(CurPen, ConnectorEdges)
                Else
                    ' DrawEllipse takes the top-left corner and size, so the circle of radius d_Sr
                    ' * Scale is centred on BasePnt.
                    Display.DrawEllipse(CurPen, (BasePnt.X - (d_Sr * Scale)), (BasePnt.Y - (d_Sr * Scale)), (2 * d_Sr * Scale), (2 * d_Sr * Scale))
                End If
            Next
        Next

    End Sub


End Class
