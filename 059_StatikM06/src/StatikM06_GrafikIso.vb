' Draws a two-view detail sketch of a screwed timber connection between a main member (HT) and a
' secondary member (NT), using the section sizes, angles and screw geometry held by a
' StatikM06_BerechnungIso object. PaintGraphikM06 first takes the geometry either from that object
' or from fixed preview values. It then derives one common scale so both views fit the page, and
' draws the left view (main member section with the sloping secondary member) and then the right
' view (main member turned, secondary member at its horizontal angle), placing screws through
' GrafikFastenersIso. Dimension entries are collected in fixed slots of the BemKetten array while
' drawing and are rendered together by draw_Bemassung near the end, so every slot must be filled
' before that call.
Imports MyColorEinstellungen
Imports GrafikGrundeinstellungen
Imports GrafikGrundeinstellungen.GrafikGrundeinstellungenClass
Imports Ausgabe
Imports AllgemeineRoutinen.AllgemeineRoutinenClass
Public Class StatikM06_GrafikIso

    ''' <summary>
    ''' Set once by the constructor; handed to GrafikFastenersIso and compared against literal
    ''' values to switch on fibre-direction marks and an alternative spacing label.
    ''' </summary>
    Private Firm As String

    Public Sub New(ByVal CurFirm As String)
        Firm = CurFirm
    End Sub

    ''' <summary>
    ''' SelSr chooses real connector data at SrIndex or a generic screw; GeoFromInput chooses
    ''' section sizes and angles from M06 or fixed preview values; NameOfCurTBox names the active
    ''' input box whose force arrow or angle arc is drawn highlighted.
    ''' </summary>
    Public Sub PaintGraphikM06(ByVal Display As System.Drawing.Graphics, ByVal M06 As StatikM06_BerechnungIso, ByVal NameOfCurTBox As String, ByVal SelSr As Boolean, ByVal PrintSrBem As Boolean, ByVal SrIndex As Integer, ByVal GeoFromInput As Boolean)
        ' Grafische Ausgabe des statischen Systems
        Dim DeltaX As Single            ' Skalierungsfaktor für x
        Dim DeltaY As Single            ' Skalierungsfaktor für y
        Dim hHT As Single
        Dim bHT As Single
        Dim hNT As Single
        Dim bNT As Single
        Dim ALFA_Vertical_RAD As Single
        Dim ALFA_Horizontal_RAD As Single
        Dim ALFA_Horizontal_GRAD As Single
        Dim BETA_Vertical_RAD As Single
        Dim BETA_Horizontal_RAD As Single
        Dim Beta_Grad As Single

        Dim SrId As Integer = SrIndex

        ' Runs even when SelSr is False, so SrIndex must address an existing connector and its ID
        ' must be a key of FastenerParameterList on every call.
        Dim MyFastenerParameter As StatikM06_FastenerCalculationParameters = M06.FastenerParameterList(M06.MyConnectorListHTNT.ConnectorList(SrIndex).ID)

        Dim LpSr, LpShtV, LpSchnt1V, LpSchnt2V, LvSR, LnSchrV, sKrit, LSchrD, dSchaft As Single
        Dim Schraube As GrafikFastenersIso
        Dim nGrp As Integer
        Dim a1, a2, a3 As Single
        Dim uhh As Single
        Dim unn As Integer
        Dim i As Integer
        Dim temp, tHolz() As Single
        Dim Pts() As PointF
        Dim PT0, PtLp, PtA, PtB, ptInt As PointF
        Dim rSkizze As Single
        Dim BS As Single
        Dim ox As Single
        Dim Beta_Rad As Single

        ' Diameter der Schraube laden
        Schraube = New GrafikFastenersIso(Display, Firm)

        ' ************************************************************************************************************************************
        ' *** Grafik vorbereiten *** Grafik vorbereiten *** Grafik vorbereiten *** Grafik vorbereiten *** Grafik vorbereiten *** Grafik vorber
        ' ************************************************************************************************************************************
        rSkizze = Ausgabe.AusgabeTabulator.PageProperties.BruttoWidth - PicScale * 124      ' Skalierungsfaktor
        ' rSkizze and BS are the usable drawing width and height: the gross page size minus fixed
        ' margins scaled by PicScale.
        BS = Ausgabe.AusgabeTabulator.PageProperties.BruttoHeight - PicScale * 89.8
        ' ****************************************************************************************************************************************
        ' ************************************************************************************************************************************

        ' Geometrie und Lasten auf den Schirm übertragen
        If GeoFromInput Then
            ' Holzquerschnittswerte
            bHT = M06.TimberElementHT.Querschnittswerte.b
            hHT = M06.TimberElementHT.Querschnittswerte.h
            bNT = M06.TimberElementNT.Querschnittswerte.b
            hNT = M06.TimberElementNT.Querschnittswerte.h
            '''' Dachgeometrie
            ALFA_Vertical_RAD = M06.ALFA_Vertical_RAD
            ALFA_Horizontal_RAD = M06.ALFA_Horizontal_RAD
            ALFA_Horizontal_GRAD = M06.ALFA_Horizontal_GRAD
            ' Abs keeps the screw inclination between 0 and 90 degrees; a zero component 1 gives
            ' an infinite ratio and thus 90 degrees, unless component 2 is zero as well.
            Beta_Rad = Math.Abs(Math.Atan(M06.vSchr2(2) / M06.vSchr2(1)))
        Else
            ' Holzquerschnittswerte
            bHT = 10
            ' Preview values: 10 x 20 sections, no vertical slope, a 90 degree horizontal angle
            ' and a 45 degree screw, giving a neutral sketch before real input exists.
            hHT = 20
            bNT = 10
            hNT = 20
            '''' Dachgeometrie
            ALFA_Vertical_RAD = 0
            ALFA_Horizontal_RAD = 0.5 * Math.PI
            ALFA_Horizontal_GRAD = 90
            Beta_Rad = 0.25 * Math.PI
        End If

        Dim AddText As Char
        ' Rounding to one decimal lets 89.96 count as 90 (899.6 rounds to 900) while 89.94 does
        ' not; the marker stays blank at 90 degrees or when SrVar is 2, and otherwise is appended
        ' to several dimension texts.
        If Math.Round(ALFA_Horizontal_GRAD * 10) / 10 = 90 Or M06.SrVar = 2 Then
            AddText = " "c
        Else
            AddText = "*"c
        End If

        ' The secondary member in the left view slopes by the same vertical angle as the roof
        ' geometry.
        BETA_Vertical_RAD = ALFA_Vertical_RAD

        If SelSr Then '
            dSchaft = M06.MyConnectorListHTNT.ConnectorList(SrIndex).d_1
            sKrit = M06.MyConnectorListHTNT.ConnectorList(SrIndex).l_s

            LpSr = MyFastenerParameter.mMassHtH
            LpSchnt2V = MyFastenerParameter.mMassNt

            ' Adds the horizontal run of the vertical edge distance along the screw angle, e.g.
            ' mMassHtH 5, mMassHtV 3 at 45 degrees gives 5 + 3 / 1 = 8; with mMassHtV 0 it equals
            ' mMassHtH.
            LpShtV = MyFastenerParameter.mMassHtH + (MyFastenerParameter.mMassHtV / Math.Tan(CType(M06.FastenerHTNT_HT_ANGLE_RAD_Vertikal, Double)))
            LpSchnt1V = MyFastenerParameter.mMassNt

            ' neu 07.2014
            LSchrD = MyFastenerParameter.FastenerHTNT_HT.L_Frei + M06.Min_sSchrOK
            LnSchrV = MyFastenerParameter.FastenerNTHT_NT.L_Frei + M06.Min_sSchrOK
            nGrp = MyFastenerParameter.nGrp
            ' Spacings are rounded to 0.1 so drawn positions match the labels printed later.
            a1 = Math.Round(MyFastenerParameter.a2c * 10) / 10
            a2 = Math.Round(MyFastenerParameter.a90x * 10) / 10
            ' For several groups a3 spreads the remaining width evenly over nGrp - 1 gaps, e.g.
            ' bNT 12, a1 2, a2 3, nGrp 3 paired gives (12 - 4 - 3) / 2 = 2.5, unpaired (12 - 4) /
            ' 2 = 4.0.
            If nGrp = 1 Then
                a3 = Math.Round(MyFastenerParameter.a90xx * 10) / 10
            Else
                If M06.SrPaare Then
                    a3 = Math.Round(10 * (bNT - 2 * a1 - a2) / (nGrp - 1)) / 10
                Else
                    a3 = Math.Round(10 * (bNT - 2 * a1) / (nGrp - 1)) / 10
                End If
            End If
            ' Only this branch hands a connector to the drawing helper; the generic branch draws
            ' with whatever Schraube holds by default.
            Schraube.Fastener = M06.MyConnectorListHTNT.ConnectorList(SrIndex)
        Else
            LnSchrV = 0
            dSchaft = 0.7
            ' Generic screw length is 80 % of the smallest of 2 bHT, hHT and hNT times the square
            ' root of 2, e.g. preview sizes give 16 x 1.414 = 22.6.
            sKrit = 0.8 * Math.Min(2 * bHT, Math.Min(hHT, hNT)) * Math.Sqrt(2)
            ' With LnSchrV 0 this is half the screw length projected at 45 degrees, e.g. 22.6 / 2
            ' x 0.707 = 8.0.
            LpSchnt1V = (sKrit / 2 + LnSchrV) * 0.707
            LpShtV = LpSchnt1V * (1 + Math.Tan(M06.DELTA_ALFA_Schr))

            ' LSchrD must be computed before LpSchnt1V is divided by the cosine on the next line,
            ' because it uses the undivided value.
            LSchrD = (LpShtV - LpSchnt1V) / Math.Cos(M06.DELTA_ALFA_Schr)
            LpSchnt1V = LpSchnt1V / Math.Cos(M06.DELTA_ALFA_Schr)
            nGrp = 1
            a2 = 2
            a3 = 2
            a1 = (bNT - a2) / 2
        End If

        ' ab hier Texteinträge festlegen |----------------------------------------------------------------------------------------------------
        If SelSr Then
            ' Slots 0 to 3 hold section dimensions, 4 and 5 screw edge distances, 6 the first
            ' spacing and 7 onward the following spacings up to 5 + UBound(tHolz); e.g. paired
            ' with nGrp 2 gives indices 0 to 9 and tHolz up to 4, so the last slot is 9. ReDim
            ' drops all entries from an earlier call.
            ReDim BemKetten(5 + IIf(M06.SrPaare, 2, 1) * nGrp)
        Else
            ReDim BemKetten(3)
        End If

        ' ab hier kundenspezifische Festlegungen treffen
        If M06.SrPaare Then
            ' Paired screws need two positions per group; only the upper bound of tHolz is read
            ' later, to size the spacing chain.
            ReDim tHolz(2 * nGrp)     ' (Holz-Holz erster Spalt)
        Else
            ReDim tHolz(nGrp)
        End If

        ' ab hier x-Verschiebung der Detailskizze festlegen
        DeltaY = rSkizze / (2 * hNT + bHT + Math.Max(0.5 * bNT, 2 * hNT * Math.Cos(ALFA_Horizontal_RAD)) + bNT / Math.Sin(ALFA_Horizontal_RAD) + 0.5 * bNT)   ' Skalierungsfaktor
        ' ab hier x-Verschiebung der Detailskizze festlegen
        temp = BS / (Math.Max(hHT, Math.Max(2 * hNT * Math.Tan(BETA_Vertical_RAD) + hNT * Math.Cos(BETA_Vertical_RAD), bHT + Math.Max(1.5 * bNT * Math.Cos(ALFA_Horizontal_RAD), hNT))))
        ' DeltaY divides the width by the combined horizontal extent of both views and temp
        ' divides the height by the tallest view; the smaller is used for both axes so the sketch
        ' is not distorted. Preview sizes give an extent of 40 + 10 + 5 + 10 + 5 = 70 wide and
        ' max(20, 20, 30) = 30 high.
        DeltaX = Math.Min(DeltaY, temp)
        DeltaY = DeltaX
        temp = DeltaX
        ' ab hier x-Verschiebung der Detailskizze festlegen
        PT0.X = 0
        PT0.Y = 0
        ' ox marks the split between the views: the left margin plus the left view's share of the
        ' width, e.g. 30 / 70 of rSkizze with preview sizes.
        ox = PicScale * 54 + (2 * hNT + bHT) / (2 * hNT + bHT + Math.Max(0.5 * bNT, 2 * hNT * Math.Cos(ALFA_Horizontal_RAD)) + bNT / Math.Sin(ALFA_Horizontal_RAD) + 0.5 * bNT) * rSkizze
        ReDim Pts(3)
        ' Left view main member: a rectangle whose top-right corner sits 16 units left of ox,
        ' drawn leftward by bHT; its height is hHT for HtRiegel, otherwise large enough to contain
        ' the secondary member.
        Pts(0).X = ox - PicScale * 16
        Pts(0).Y = PicScale * 38
        Pts(1).X = Pts(0).X
        If M06.HtRiegel Then
            Pts(1).Y = Pts(0).Y + DeltaX * hHT
        Else
            Pts(1).Y = Pts(0).Y + DeltaX * Math.Max(hHT, Math.Max(2 * hNT * Math.Tan(BETA_Vertical_RAD) + hNT * Math.Cos(BETA_Vertical_RAD), bHT + hNT))
        End If
        Pts(2).X = Pts(1).X - DeltaY * bHT
        Pts(2).Y = Pts(1).Y

        Pts(3).X = Pts(2).X
        Pts(3).Y = Pts(0).Y

        If M06.HtRiegel Then
            ' ab hier Hauptträger zeichnen (ganze Breite)
            GrafikGrundelementeBauteileTeil1.draw_Balkenabschnitt(Display, PT0, 0, Pts, "2222", ColorEinstellungen.MyColorTimberHH, ColorEinstellungen.MyColorBlack, False, 0)

            ' ab hier Bemaßung Traghöhe
            i = 0
            ' Slot 0 is set here only for HtRiegel; otherwise it is set in the right view. The
            ' larger distance when mMassHtV is nonzero keeps it clear of slot 4, which then
            ' dimensions the same right edge.
            BemKetten(i).NameOfTextBox = "txt_hHT"
            BemKetten(i).BasePnt1 = Pts(1)          ' second base point
            BemKetten(i).BasePnt2 = Pts(0)          ' first base Param1
            BemKetten(i).BemText = M06.TimberElementHT.Querschnittswerte.h.ToString("0.0")             ' "32"
            BemKetten(i).Angle = 90
            BemKetten(i).Distance = PicScale * IIf(MyFastenerParameter.mMassHtV = 0, 1, 1.5) * 24
            BemKetten(i).AltPos = "L"c
        Else
            ' ab hier Hauptträger zeichnen (ganze Breite)
            GrafikGrundelementeBauteileTeil1.draw_Balkenabschnitt(Display, PT0, 0, Pts, "2S22", ColorEinstellungen.MyColorTimberSH, ColorEinstellungen.MyColorBlack, False, 0)
        End If

        ' ab hier Bemaßung Trägerbreite
        i = 1
        BemKetten(i).NameOfTextBox = "txt_bHT"
        BemKetten(i).BasePnt1 = Pts(2)          ' second base point
        BemKetten(i).BasePnt2 = Pts(1)          ' first base Param1
        BemKetten(i).BemText = M06.TimberElementHT.Querschnittswerte.b.ToString("0.0")             ' "32"
        BemKetten(i).Angle = 0
        BemKetten(i).Distance = PicScale * 24
        BemKetten(i).AltPos = "L"c


        ' ab hier Verbindungsstück zeichnen
        ' Punkt 0
        Pts(0).X = Pts(3).X
        Pts(0).Y = Pts(3).Y
        ' Punkt 1
        Pts(1).X = Pts(0).X
        Pts(1).Y = Pts(0).Y + DeltaX * hNT / Math.Cos(BETA_Vertical_RAD)
        ' Punkt 3
        Pts(3).X = Pts(0).X - DeltaY * 2 * hNT
        Pts(3).Y = Pts(0).Y + DeltaX * 2 * hNT * Math.Tan(BETA_Vertical_RAD)
        ' Punkt 2
        Pts(2).X = Pts(3).X + DeltaY * hNT * Math.Sin(BETA_Vertical_RAD)
        Pts(2).Y = Pts(3).Y + DeltaX * hNT * Math.Cos(BETA_Vertical_RAD)

        ' PtA keeps the joint's top corner for the vertical angle arc and the edge distance
        ' dimensions in slots 4 and 5.
        PtA = Pts(0)

        GrafikGrundelementeBauteileTeil1.draw_Balkenabschnitt(Display, PT0, 0, Pts, "22S2", ColorEinstellungen.MyColorTimberSH, ColorEinstellungen.MyColorBlack, False, 0)

        ' Fibre-direction marks are drawn only for one specific Firm value.
        If Firm = "TORDETRO" Then GrafikGrundelementeBauteileTeil1.draw_FibreDirection(Display, Pts(2), 13, DeltaY * hNT / 4, BETA_Vertical_RAD, Color.Black)

        ' ab hier Bemaßung Sekundärträgerhöhe
        i = 2
        BemKetten(i).NameOfTextBox = "txt_hNT"
        BemKetten(i).BasePnt1 = Pts(3)          ' second base point
        BemKetten(i).BasePnt2 = Pts(2)          ' first base Param1
        BemKetten(i).BemText = M06.TimberElementNT.Querschnittswerte.h.ToString("0.0")             ' "32"
        ' Turns the height dimension to stand across the sloping member, e.g. beta 10 degrees
        ' gives -80.
        BemKetten(i).Angle = -1 * (90 - BETA_Vertical_RAD * 180 / Math.PI)
        BemKetten(i).Distance = PicScale * 24
        BemKetten(i).AltPos = "C"c


        ' The load arrow sits 24 units above the joint corner and is highlighted while the load
        ' input box is active.
        PtLp = Pts(0)
        PtLp.Y = PtLp.Y - PicScale * 24

        ' ab hier Verbindungsmittel zeichnen (nur zur Bemaßung
        GrafikGrundelementeBauteileTeil4.draw_SingleForce(Display, PtLp, PicScale * 24, -90, IIf(NameOfCurTBox = "txt_V_d", ColorEinstellungen.MyColorHighlight, ColorEinstellungen.MyColorBlack), "")

        ' ab hier Schraube zeichnen
        If SelSr Then
            ' Screw start is the HT screw's intersection with the top face when there is no
            ' vertical edge distance, otherwise with the side face, moved back along vSchr2 by
            ' LSchrD; X is negated because the view extends leftward from PtA.
            If MyFastenerParameter.mMassHtV = 0 Then
                PtLp.X = Pts(0).X + DeltaY * -1 * (MyFastenerParameter.FastenerHTNT_HT.IntersectionPnt_Top(1) + M06.vSchr2(1) * LSchrD)
                PtLp.Y = Pts(0).Y + DeltaX * M06.vSchr2(2) * LSchrD
            Else
                PtLp.X = Pts(0).X + DeltaY * (-1 * MyFastenerParameter.FastenerHTNT_HT.IntersectionPnt_Side(1) - 1 * M06.vSchr2(1) * LSchrD)
                PtLp.Y = Pts(0).Y + DeltaX * (MyFastenerParameter.FastenerHTNT_HT.IntersectionPnt_Side(2) + 1 * M06.vSchr2(2) * LSchrD)
            End If
            ' Recomputed from vSchr2 here in every SelSr case, so the 45 degree preview value is
            ' not used for real screws.
            Beta_Rad = Math.Abs(Math.Atan(M06.vSchr2(2) / M06.vSchr2(1)))
            ' Drawn length is the in-plane part of vSchr2 times sKrit at drawing scale; for a
            ' direction lying fully in this plane it is just sKrit scaled.
            LvSR = Math.Sqrt(M06.vSchr2(2) ^ 2 + M06.vSchr2(1) ^ 2) * sKrit * DeltaY
            Schraube.draw_SchraubenAnsicht(PtLp, 180 - (Beta_Rad * 180 / Math.PI), LvSR, dSchaft * DeltaY, 1, DeltaY)
            ' The second screw of a pair comes from the NT side, starts at its top intersection
            ' moved forward by LnSchrV along vSchr1, and is drawn mirrored at +beta instead of 180
            ' - beta.
            If M06.SrPaare Then
                PtLp.X = Pts(0).X + DeltaY * (-1 * MyFastenerParameter.FastenerNTHT_NT.IntersectionPnt_Top(1) + 1 * M06.vSchr1(1) * LnSchrV)
                PtLp.Y = Pts(0).Y + DeltaX * (MyFastenerParameter.FastenerNTHT_NT.IntersectionPnt_Top(2) - 1 * M06.vSchr1(2) * LnSchrV)
                Beta_Rad = Math.Abs(Math.Atan(M06.vSchr1(2) / M06.vSchr1(1)))
                LvSR = Math.Sqrt(M06.vSchr1(2) ^ 2 + M06.vSchr1(1) ^ 2) * sKrit * DeltaY
                Schraube.draw_SchraubenAnsicht(PtLp, Beta_Rad * 180 / Math.PI, LvSR, dSchaft * DeltaY, 1, DeltaY)
            End If
        Else
            ' Generic screws sit symmetric about the joint corner at plus or minus sKrit / 2
            ' cos(beta), lowered by tan of the vertical angle so they follow the sloping edge.
            PtLp.X = Pts(0).X + DeltaY * sKrit / 2 * Math.Cos(Beta_Rad)
            PtLp.Y = Pts(0).Y + DeltaX * sKrit / 2 * Math.Cos(Beta_Rad) * Math.Tan(ALFA_Vertical_RAD)
            Schraube.draw_SchraubenAnsicht(PtLp, 180 - (Beta_Rad * 180 / Math.PI), sKrit * DeltaY, dSchaft * DeltaY, 1, DeltaY)
            If M06.SrPaare Then
                PtLp.X = Pts(0).X - DeltaY * sKrit / 2 * Math.Cos(Beta_Rad)
                PtLp.Y = Pts(0).Y + DeltaX * sKrit / 2 * Math.Cos(Beta_Rad) * Math.Tan(ALFA_Vertical_RAD)
                Schraube.draw_SchraubenAnsicht(PtLp, Beta_Rad * 180 / Math.PI, sKrit * DeltaY, dSchaft * DeltaY, 1, DeltaY)
            End If
        End If
        ' ab hier 1.Winkel bemaßung
        If ALFA_Vertical_RAD > 0 Or NameOfCurTBox = "txt_AlfaV" Then
            GrafikGrundelementeBauteileTeil3.WinkelBemassung(Display, PtA, 180, BETA_Vertical_RAD / Math.PI * 180, DeltaY * 1.5 * hNT, (ALFA_Vertical_RAD / Math.PI * 180).ToString("0.0") & "°", IIf(NameOfCurTBox = "txt_AlfaV", ColorEinstellungen.MyColorHighlight, ColorEinstellungen.MyColorBlack))
        End If

        If SelSr Then
            ' Without a vertical edge distance, LpShtV equals LpSr, so slot 4 is a horizontal
            ' dimension of that length (projected by sin of the horizontal angle when SrVar is 1);
            ' otherwise slot 4 is a vertical dimension of mMassHtV on the main member's right
            ' edge.
            If MyFastenerParameter.mMassHtV = 0 Then
                ' ab hier Bemaßung Schraubenabstand (Sekundärträger-Bleibe
                i = 4
                BemKetten(i).NameOfTextBox = ""
                BemKetten(i).BasePnt1 = PtA
                BemKetten(i).BasePnt2.X = PtA.X + DeltaY * LpShtV * IIf(M06.SrVar = 1, Math.Sin(ALFA_Horizontal_RAD), 1)
                BemKetten(i).BasePnt2.Y = PtA.Y
                BemKetten(i).BemText = LpSr.ToString("0.0") & AddText
                BemKetten(i).Angle = 0
                BemKetten(i).Distance = -PicScale * 24
                BemKetten(i).AltPos = "R"c
            Else
                ' ab hier Bemaßung Schraubenabstand (Sekundärträger-Bleibe
                i = 4
                BemKetten(i).NameOfTextBox = ""
                BemKetten(i).BasePnt2.X = PtA.X + DeltaY * bHT
                BemKetten(i).BasePnt2.Y = PtA.Y
                BemKetten(i).BasePnt1.X = BemKetten(i).BasePnt2.X
                BemKetten(i).BasePnt1.Y = BemKetten(i).BasePnt2.Y + DeltaX * MyFastenerParameter.mMassHtV
                BemKetten(i).BemText = MyFastenerParameter.mMassHtV.ToString("0.0") & AddText
                BemKetten(i).Angle = 90
                BemKetten(i).Distance = PicScale * 0.6 * 24
                BemKetten(i).AltPos = "L"c
            End If
            ' Slot 5 runs down the sloping secondary member from PtA; when SelSr is set, LpSchnt1V
            ' and LpSchnt2V both come from mMassNt, so length and label agree.
            If M06.SrPaare Then
                ' ab hier Bemaßung Schraubenabstand (Sekundärträger-Bleibe
                i = 5
                BemKetten(i).NameOfTextBox = ""
                BemKetten(i).BasePnt2 = PtA
                BemKetten(i).BasePnt1.X = PtA.X - DeltaY * LpSchnt1V * Math.Cos(ALFA_Vertical_RAD) * IIf(M06.SrVar = 1, Math.Sin(ALFA_Horizontal_RAD), 1)
                BemKetten(i).BasePnt1.Y = PtA.Y + DeltaX * LpSchnt1V * Math.Sin(ALFA_Vertical_RAD)
                BemKetten(i).BemText = LpSchnt2V.ToString("0.0") & AddText
                BemKetten(i).Angle = BETA_Vertical_RAD * 180 / Math.PI
                BemKetten(i).Distance = -PicScale * 24
                BemKetten(i).AltPos = "L"c
            End If
        End If
        ' ************************************************************************************************************************************
        ' *** Sekundärträger *** Sekundärträger *** Sekundärträger *** Sekundärträger *** Sekundärträger *** Sekundärträger *** Sekundärträg
        ' ************************************************************************************************************************************
        ' ************************************************************************************************************************************
        ReDim Pts(3)
        ' ab hier Startpunkt sekundärträger übergehen
        If M06.HtRiegel Then
            ' Right view: for HtRiegel the main member spans the full right-view width starting 32
            ' units after ox; otherwise it is hHT wide and centred in that width. Its drawn height
            ' is bHT.
            Pts(0).X = ox + PicScale * 32
            Pts(1).X = Pts(0).X + DeltaY * (Math.Max(0.5 * bNT, 2 * hNT * Math.Cos(ALFA_Horizontal_RAD)) + bNT / Math.Sin(ALFA_Horizontal_RAD) + 0.5 * bNT)
        Else
            Pts(0).X = ox + PicScale * 32 + 0.5 * DeltaY * (Math.Max(0.5 * bNT, 2 * hNT * Math.Cos(ALFA_Horizontal_RAD)) + bNT / Math.Sin(ALFA_Horizontal_RAD) + 0.5 * bNT) - DeltaY * 0.5 * hHT
            Pts(1).X = Pts(0).X + DeltaY * hHT
        End If
        Pts(0).Y = PicScale * 38
        Pts(1).Y = Pts(0).Y
        ' ab hier Punkt2 festlegen
        Pts(2).X = Pts(1).X
        Pts(2).Y = Pts(1).Y + DeltaX * bHT
        ' ab hier Punkt3 festlegen
        Pts(3).X = Pts(0).X
        Pts(3).Y = Pts(2).Y

        ' ab hier Hauptträger zeichnen (ganze Breite)
        If M06.HtRiegel Then
            GrafikGrundelementeBauteileTeil1.draw_Balkenabschnitt(Display, PT0, 0, Pts, "2S2S", ColorEinstellungen.MyColorTimberSH, ColorEinstellungen.MyColorBlack, False, 0)
            If Firm = "TORDETRO" Then GrafikGrundelementeBauteileTeil1.draw_FibreDirection(Display, Pts(1), 31, DeltaY * hNT / 4, 0, Color.Black)
        Else
            GrafikGrundelementeBauteileTeil1.draw_Balkenabschnitt(Display, PT0, 0, Pts, "2222", ColorEinstellungen.MyColorTimberHH, ColorEinstellungen.MyColorBlack, False, 0)
            ' ab hier Bemaßung Traghöhe
            i = 0
            ' Slot 0 for the non-HtRiegel case: here the height hHT appears as a horizontal width,
            ' so the angle is 0.
            BemKetten(i).NameOfTextBox = "txt_hHT"
            BemKetten(i).BasePnt1 = Pts(0)          ' second base point
            BemKetten(i).BasePnt2 = Pts(1)          ' first base Param1
            BemKetten(i).BemText = M06.TimberElementHT.Querschnittswerte.h.ToString("0.0")
            BemKetten(i).Angle = 0
            BemKetten(i).Distance = -PicScale * 24
            BemKetten(i).AltPos = "L"c
        End If
        ' ************************************************************************************************************************************
        ' *** 2.Verbindungsstück *** 2.Verbindungsstück *** 2.Verbindungsstück *** 2.Verbindungsstück *** 2.Verbindungsstück *** 2.Verbindung
        ' ************************************************************************************************************************************
        ' ab hier Startpunkt sekundärträger übergehen
        If M06.HtRiegel Then
            ' The secondary member starts at the main member's lower edge, either offset from its
            ' left end or centred on it; the centring reads old Pts(0).X and Pts(1).X within one
            ' statement before they are replaced.
            Pts(0).X = Pts(3).X + DeltaY * Math.Max(0.5 * bNT, 2 * hNT * Math.Cos(ALFA_Horizontal_RAD))
        Else
            Pts(0).X = 0.5 * (Pts(0).X + Pts(1).X) - DeltaY * 0.5 * bNT
        End If
        Pts(0).Y = Pts(3).Y
        ' ab hier Punkt 1 bestimmen
        Pts(1).X = Pts(0).X + DeltaY * bNT / Math.Sin(ALFA_Horizontal_RAD)
        Pts(1).Y = Pts(0).Y
        ' Punkt3
        Pts(2).X = Pts(1).X - IIf(ALFA_Horizontal_GRAD = 90, 0, DeltaY * Math.Max(1.5 * bNT * Math.Cos(ALFA_Horizontal_RAD), hNT) / Math.Tan(ALFA_Horizontal_RAD))
        Pts(2).Y = Pts(1).Y + DeltaX * Math.Max(1.5 * bNT * Math.Cos(ALFA_Horizontal_RAD), hNT)
        ' Punkt 4
        Pts(3).X = Pts(2).X - DeltaY * bNT * Math.Sin(ALFA_Horizontal_RAD)
        Pts(3).Y = Pts(2).Y - DeltaX * bNT * Math.Cos(ALFA_Horizontal_RAD)
        ' Only the upper bound of tHolz is read later, so the values written into it do not affect
        ' the dimensions.
        tHolz(0) = Pts(0).X      ' Holz-Holz
        uhh = Pts(2).Y      ' Unterkante Holz-Holz
        ' ab hier Schrägband zeichnen
        PtA = Pts(0)

        GrafikGrundelementeBauteileTeil1.draw_Balkenabschnitt(Display, PT0, 0, Pts, "22S2", ColorEinstellungen.MyColorTimberSH, ColorEinstellungen.MyColorBlack, False, 0)        ' zeichnet nur ab der Schnittkante

        If Firm = "TORDETRO" Then GrafikGrundelementeBauteileTeil1.draw_FibreDirection(Display, Pts(2), 13, DeltaY * hNT / 4, ALFA_Horizontal_GRAD, Color.Black)

        ' ab hier Bemaßung Schrägbanddicke
        i = 3
        BemKetten(i).NameOfTextBox = "txt_bNT"
        BemKetten(i).BasePnt1 = Pts(3)          ' second base point
        BemKetten(i).BasePnt2 = Pts(2)          ' first base Param1
        BemKetten(i).BemText = M06.TimberElementNT.Querschnittswerte.b.ToString("0.0")           ' "32"
        BemKetten(i).Angle = -1 * (90 - ALFA_Horizontal_GRAD)
        BemKetten(i).Distance = 2 * PicScale * 24
        BemKetten(i).AltPos = "R"c

        ' ab hier WinkelbemaßungZeichnen
        GrafikGrundelementeBauteileTeil3.WinkelBemassung(Display, PtA, 180, ALFA_Horizontal_GRAD, PicScale * 24, ALFA_Horizontal_GRAD.ToString("0.0") & "°" & AddText, IIf(NameOfCurTBox = "txt_AlfaH", ColorEinstellungen.MyColorHighlight, ColorEinstellungen.MyColorBlack))

        'ab hier Schrauben zeichnen
        If M06.SrVar = 1 Then
            ' With SrVar 1 the screws follow the secondary member's horizontal angle; otherwise
            ' they stand at 90 degrees to the main member. The start point is the secondary
            ' member's first top corner in both cases.
            BETA_Horizontal_RAD = ALFA_Horizontal_RAD
            Beta_Grad = ALFA_Horizontal_GRAD
            PtLp.X = Pts(0).X
            PtLp.Y = Pts(0).Y
        Else
            BETA_Horizontal_RAD = 0.5 * Math.PI
            Beta_Grad = 90
            PtLp.X = Pts(0).X
            PtLp.Y = Pts(0).Y
        End If


        If SelSr Then
            ' The plan view uses components 0 and 1 of vSchr2, while the side view used 1 and 2.
            LvSR = Math.Sqrt((M06.vSchr2(0)) ^ 2 + (M06.vSchr2(1)) ^ 2) * sKrit * DeltaY
        Else
            LvSR = sKrit * DeltaY * Math.Cos(Beta_Rad)
        End If
        If M06.SrPaare Then
            ' Odd i are HT-side screws drawn at 180 - beta, even i are NT-side screws drawn at
            ' -beta. For SrVar 1, a1 2, a2 3 and a3 2.5 the offsets are 2, 5, 4.5, 7.5; otherwise
            ' a1 + (i - 1) a3 gives 2, 4.5, 7, 9.5.
            For i = 1 To 2 * nGrp
                If M06.SrVar = 1 Then
                    If (-1) ^ i < 0 Then
                        PtB.X = a1 + (i - 1) / 2 * a3
                    Else
                        PtB.X = a1 + (i - 2) / 2 * a3 + a2
                    End If
                Else
                    PtB.X = a1 + (i - 1) * a3
                End If
                tHolz(i) = PtB.X      ' 1.Hirn-Holz (vom Anfahr)
                ' Dividing by sin converts the offset across the member into a distance along the
                ' cut edge.
                PtB.X = PtB.X / Math.Sin(BETA_Horizontal_RAD)

                If (-1) ^ i < 0 Then
                    ' The HT screw is moved along the member by the edge distance (LpShtV, or the
                    ' HT width b when mMassHtV is nonzero) less the run of LSchrD at the screw's
                    ' vertical angle.
                    ptInt.X = PtLp.X + DeltaY * (PtB.X + (IIf(MyFastenerParameter.mMassHtV = 0, LpShtV, M06.TimberElementHT.Querschnittswerte.b) - LSchrD * Math.Cos(CType(M06.FastenerHTNT_HT_ANGLE_RAD_Vertikal, Double))) * Math.Cos(BETA_Horizontal_RAD))
                    ptInt.Y = PtLp.Y - DeltaX * (IIf(MyFastenerParameter.mMassHtV = 0, LpShtV, M06.TimberElementHT.Querschnittswerte.b) - LSchrD * Math.Cos(CType(M06.FastenerHTNT_HT_ANGLE_RAD_Vertikal, Double))) * Math.Sin(BETA_Horizontal_RAD)
                    Schraube.draw_SchraubenAnsicht(ptInt, 180 - Beta_Grad, LvSR, dSchaft * DeltaY, 1, DeltaY)
                Else
                    ptInt.X = PtLp.X + DeltaY * (PtB.X - (LpSchnt1V * Math.Cos(M06.DELTA_ALFA_Schr) - LnSchrV * Math.Cos(CType(M06.FastenerNTHT_NT_ANGLE_RAD_Vertikal, Double))) * Math.Cos(BETA_Horizontal_RAD))
                    ptInt.Y = PtLp.Y + DeltaX * (LpSchnt1V * Math.Cos(M06.DELTA_ALFA_Schr) - LnSchrV * Math.Cos(CType(M06.FastenerNTHT_NT_ANGLE_RAD_Vertikal, Double))) * Math.Sin(BETA_Horizontal_RAD)
                    Schraube.draw_SchraubenAnsicht(ptInt, -Beta_Grad, LvSR, dSchaft * DeltaY, 1, DeltaY)
                End If
            Next i '-- Nächstes Schraubenpaar
        Else
            For i = 1 To nGrp
                If M06.SrVar = 1 Then
                    ' For SrVar 1 single screws are centred on the start point, e.g. nGrp 3 and a3
                    ' 4 give -4, 0, 4 before dividing by sin; otherwise they are counted from a1.
                    PtB.X = (-(0.5 * nGrp - 0.5) + i - 1) * a3 / Math.Sin(BETA_Horizontal_RAD)
                Else
                    PtB.X = a1 + (i - 1) * a3
                End If
                tHolz(i) = PtLp.X + DeltaY * PtB.X        ' 1. Hirn-Holz (vom Anfahr)
                ptInt.X = PtLp.X + DeltaY * (PtB.X + (LpShtV - LSchrD * Math.Cos(CType(M06.FastenerHTNT_HT_ANGLE_RAD_Vertikal, Double))) * Math.Cos(BETA_Horizontal_RAD))
                ptInt.Y = PtLp.Y - DeltaX * (LpShtV - LSchrD * Math.Cos(CType(M06.FastenerHTNT_HT_ANGLE_RAD_Vertikal, Double))) * Math.Sin(BETA_Horizontal_RAD)
                ' Single screws use sKrit / square root of 2 as drawn length, not LvSR.
                Schraube.draw_SchraubenAnsicht(ptInt, 180 - Beta_Grad, sKrit / Math.Sqrt(2) * DeltaY, dSchaft * DeltaY, 1, DeltaY)
            Next i        ' Nächste Schraube
        End If

        ' 1.Bemaßung vertikale Schraubenabstände (nur Schnittpunkt)
        If SelSr Then
            ' 1.Bemaßung (Abstand des 1.Abstand der Schraubenachse zum Sekundärträgeranfang (30,20 oder0,5* MinAbstand)
            i = 6
            ' Slot 6 is the first distance from the member edge to the first screw. With SrVar 1
            ' it starts at slot 3's corner and runs along the cut edge.
            BemKetten(i).NameOfTextBox = ""
            ' ab hier allgemeine Berechnung
            If M06.SrVar = 1 Then
                ' die einzelnen Punkte eintragen
                BemKetten(i).BasePnt1 = BemKetten(3).BasePnt1
                ' Der Endpunkt wird berechnet
                BemKetten(i).BasePnt2.X = BemKetten(i).BasePnt1.X + a1 * Math.Sin(BETA_Horizontal_RAD) * DeltaY
                BemKetten(i).BasePnt2.Y = BemKetten(i).BasePnt1.Y + a1 * Math.Cos(BETA_Horizontal_RAD) * DeltaX
                If M06.SrPaare Then
                    ' For one Firm value the label is a1; otherwise it is the remaining edge
                    ' distance, e.g. bNT 12, 90 degrees, nGrp 2, a3 2.5 gives (12 - 7.5) / 2 =
                    ' 2.25.
                    If Firm = "SOLLAVO" Then
                        BemKetten(i).BemText = a1.ToString("0.0")
                    Else

                        BemKetten(i).BemText = ((bNT / Math.Sin(ALFA_Horizontal_RAD) - (2 * nGrp - 1) * a3) / 2).ToString("0.0")
                    End If
                Else
                    ' Unpaired screws split the leftover width equally, e.g. bNT 12, nGrp 3, a3 4
                    ' gives (12 - 8) / 2 = 2.0.
                    BemKetten(i).BemText = ((bNT / Math.Sin(ALFA_Horizontal_RAD) - (nGrp - 1) * a3) / 2).ToString("0.0")
                End If
                BemKetten(i).Angle = (-1 * (90 - ALFA_Horizontal_GRAD))
            Else
                BemKetten(i).BasePnt1.X = Pts(0).X
                BemKetten(i).BasePnt1.Y = Pts(2).Y
                BemKetten(i).BasePnt2.X = BemKetten(i).BasePnt1.X + a1 * Math.Sin(BETA_Horizontal_RAD) * DeltaY
                BemKetten(i).BasePnt2.Y = BemKetten(i).BasePnt1.Y + a1 * Math.Cos(BETA_Horizontal_RAD) * DeltaX
                BemKetten(i).BemText = a1.ToString("0.0")
                BemKetten(i).Angle = 0
            End If
            BemKetten(i).Distance = 1 * PicScale * 24
            BemKetten(i).AltPos = "L"c

            ' 2.Schraube
            For unn = 2 To UBound(tHolz)
                i = 5 + unn
                BemKetten(i).NameOfTextBox = ""
                BemKetten(i).BasePnt1 = BemKetten(5 + unn - 1).BasePnt2
                If M06.SrVar = 1 Then
                    If (-1) ^ unn > 0 Then
                        BemKetten(i).BasePnt2.X = BemKetten(i).BasePnt1.X + a2 * Math.Sin(BETA_Horizontal_RAD) * DeltaY
                        BemKetten(i).BasePnt2.Y = BemKetten(i).BasePnt1.Y + a2 * Math.Cos(BETA_Horizontal_RAD) * DeltaX
                        BemKetten(i).AltPos = "T"c
                        BemKetten(i).BemText = (a2.ToString("0.0"))
                    Else
                        BemKetten(i).BasePnt2.X = BemKetten(i).BasePnt1.X + (-a2 + a3) * Math.Sin(BETA_Horizontal_RAD) * DeltaY
                        BemKetten(i).BasePnt2.Y = BemKetten(i).BasePnt1.Y + (-a2 + a3) * Math.Cos(BETA_Horizontal_RAD) * DeltaX
                        BemKetten(i).AltPos = "C"c
                        BemKetten(i).BemText = ((a3 - a2).ToString("0.0"))
                    End If
                    BemKetten(i).Angle = (-1 * (90 - ALFA_Horizontal_GRAD))
                Else
                    BemKetten(i).BasePnt2.X = BemKetten(i).BasePnt1.X + a3 * DeltaY
                    BemKetten(i).BasePnt2.Y = BemKetten(i).BasePnt1.Y
                    BemKetten(i).Angle = 0
                End If
                BemKetten(i).Distance = 1 * PicScale * 24
            Next unn
        End If
        ' Bemaßung ausgeben
        GrafikGrundelementeBauteileTeil3.draw_Bemassung(Display, NameOfCurTBox)

        ' When the marker is used, the explanatory M06.AddText is written at the top-left corner
        ' of the drawing surface; Finally disposes the font, pen, brush and format even if drawing
        ' throws.
        If AddText = "*" Then
            Dim txtFont As Font = New Font("MS Sans Serif", 9)
            Dim txtPen As Pen = New Pen(System.Drawing.Color.Black)
            Dim gPathBrush As SolidBrush = New SolidBrush(System.Drawing.Color.Black)
            Dim sf As StringFormat = StringFormat.GenericTypographic
            Try
                sf.FormatFlags = StringFormatFlags.MeasureTrailingSpaces
                Display.DrawString(M06.AddText, txtFont, gPathBrush, 0, 0)
            Finally
                sf.Dispose()
                txtFont.Dispose()
                gPathBrush.Dispose()
                txtPen.Dispose()
            End Try
        End If

    End Sub

End Class
