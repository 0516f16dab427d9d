' Draws a scaled side view of a shear connection with one fastener onto a Graphics surface, then
' the force arrows, angle arcs and thickness dimensions for it. Member thicknesses come from the
' connection type code ("HH", "HHH", "SH", "SHS" or "HSH"), either as input values or as fixed
' schematic sizes. One scale factor is chosen so that the whole picture fits the page area. The
' inclined member, the side pieces and the optional layers are then drawn as four-corner polygons
' through draw_Balkenabschnitt, reusing the same Punkte buffer. Each drawing step also fills a
' slot of BemKetten, which must be resized before any slot is written; draw_Bemassung is called
' last, after all slots are filled.
Imports AllgemeineRoutinen.AllgemeineRoutinenClass
Imports Ausgabe.AusgabeTabulator
Imports GrafikGrundeinstellungen
Imports GrafikGrundeinstellungen.GrafikGrundeinstellungenClass
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil1
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil2
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil3
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil4
Imports MyColorEinstellungen
Imports StatikVerbindungsmittelAllgemein

''' <summary>
''' Its only state is the firm key, so one instance can serve repeated repaints; each
''' PaintGraphikM03 call recomputes the whole layout from its arguments.
''' </summary>
Public Class StatikM03_GrafikIso
    ''' <summary>
    ''' Compared against fixed keys to pick the label factors, whether fibre-direction marks are
    ''' drawn, and the firm-specific spacing rules for a selected connector.
    ''' </summary>
    Dim Firm As String

    Public Sub New(ByVal CurFirm As String)

        Firm = CurFirm


    End Sub

    ''' <summary>
    ''' Display is the target surface. NameOfCurTBox names the focused input box, whose force or
    ''' angle is drawn even at zero and highlighted. With SelSr the connector at SrIndex drives the
    ''' sizes; otherwise a placeholder fastener is used. GeoFromInput chooses real thicknesses over
    ''' the fixed schematic ones (8, 12 and 1).
    ''' </summary>
    Public Sub PaintGraphikM03(ByRef Display As Graphics, ByVal M03 As StatikM03.StatikM03_BerechnungIso, ByVal NameOfCurTBox As String, ByVal SelSr As Boolean, ByVal PrintSrBem As Boolean, ByVal SrIndex As Integer, ByVal GeoFromInput As Boolean)


        Dim VM_Alfa, VM_XY, Blech_tdz As Single

        Dim GapLength As Single


        ' R_Faktor and Blech_cos first hold the width and height fit ratios, then both hold the
        ' common scale. Blech_sin holds the x position where the side pieces begin, not a sine.
        Dim Alfa_tan, Alfa_cos, R_Faktor, Blech_sin, Blech_cos As Single

        Dim ShearPlane As Integer

        Dim BemLoops As Integer

        Dim X_H_Gesamt, X_SW_Gesamt As Single
        Dim AusBem1, AusBem2, AusBem3 As Single

        Dim PosOben As System.Drawing.PointF
        Dim A_K_m_Versatz As Single
        Dim RefID As Integer
        Dim KraftAnfangOben As System.Drawing.PointF
        Dim KraftStartVerstärkung As Single


        Dim VerbinderStartOben As Single

        Dim SH As TypeConnector

        Dim BemPen As Pen

        Dim Graphik_d1 As Single

        Dim ItsInterlayer1Ind, ItsInterlayer2Ind As Boolean

        Dim FAK As GrafikFastenersIso


        ' ElementA_K_Gesamt is the drawn length of the inclined member along its axis.
        ' ElementA_Z_Gesamt is the drawn length of the horizontal member, split into
        ' ElementA_ges_Z and ElementA_ges_K on either side of the anchor point PosOben.
        Dim ElementA_Z_Gesamt, ElementA_K_Gesamt, ElementA_ges_Z, ElementA_ges_K, Factor_sin_alfa As Single
        Dim XA_Ges, XM_Ges, YM_Ges, YA_Ges As Single
        Dim TextHAB, TextHE, TextZ As String
        Dim OutTextIndex1, OutTextIndex2 As String
        Dim ze As Integer
        Dim TextLp As String
        Dim Ld As Single
        Dim TextVed As String
        Dim DirectionIndex As Integer

        Dim NORM_INPUT_HandheldGap, GapThickness, Zwischen_tdz, Stahl_tdz, Bauteil2_tdz As Single
        Dim InterlayerMultiplicator As Integer
        ' HA_Verstärkung is the start of the first fastener line, and later the start of the N_Ed
        ' arrow. FastenerPosOben is the start of the mirrored second fastener in double shear.
        Dim HA_Grenze, HA_Verstärkung, FastenerPosOben As System.Drawing.PointF
        Dim Punkte() As System.Drawing.PointF
        Dim SechsKantKontur() As System.Drawing.PointF
        Dim N1 As Integer
        Dim VerstDim As Integer
        Dim TopY, YOffset As Single

        ' Set only for "SH" and "SHS". It suppresses the reinforcement blocks beside the first and
        ' second outer pieces and keeps InterlayerMultiplicator at 1.
        Dim ShowWeakened As Boolean = False

        ' Set only for "HSH". It keeps InterlayerMultiplicator at 1 and suppresses the
        ' reinforcement blocks beside the middle steel member.
        Dim i_i As Boolean = False


        ' Used for the fastener head outlines and disposed at the end of the method.
        BemPen = New Pen(Color.Black)
        ' True draws a part in a timber colour, false in steel. Flag 1 covers the horizontal
        ' member and the middle piece; flag 2 covers the inclined member and the outer pieces.
        ItsInterlayer1Ind = True
        ItsInterlayer2Ind = True
        ' Length labels are multiplied by ze, so a thickness of 2.4 shows as "24.0" for UNIFIX and
        ' PRIROTO. Ld scales force labels, so PRIROTO shows V_Ed 1.25 as "1250".
        ze = 1  ' Faktor mm/cm
        TextLp = "0.0"
        Ld = 1.0
        TextVed = "0.00"
        DirectionIndex = -1
        If Firm = "TORDETRO" Or Firm = "ALDENIA" _
        Or Firm = "SOLLAVO" Then
            DirectionIndex = SrIndex

        End If

        ' A new helper is built for each paint, bound to this Display. Its Fastener is assigned
        ' only when a connector is selected.
        FAK = New GrafikFastenersIso(Display, Firm)

        ' Firms not listed here, such as ALDENIA, keep the defaults set above, which match the
        ' TORDETRO case.
        Select Case Firm
            Case "TORDETRO", "MELLENIA", "BERNER", "SOLLAVO"
                ze = 1
                TextLp = "0.0"
                Ld = 1.0
                TextVed = "0.00"
            Case "UNIFIX"
                ze = 10
                TextLp = "0.0"
                Ld = 1.0
                TextVed = "0.00"
            Case "PRIROTO"
                ze = 10
                TextLp = "0.0"
                Ld = 1000.0
                TextVed = "0"
        End Select
        ' The usable drawing width and height are the page's gross size minus fixed margins. The
        ' fit ratios below divide these two values.
        XM_Ges = PageProperties.BruttoWidth - 131.6
        YM_Ges = PageProperties.BruttoHeight - 86.0

        ' SH is assigned only under SelSr. Its later reads sit inside the SelSr branch, so they
        ' never see an unassigned value.
        If SelSr Then
            SH = M03.MyConnectorList.ConnectorList(SrIndex)
        End If


        ' Blech_tdz is the drawn thickness of the outer piece and Bauteil2_tdz that of the middle
        ' piece. The label texts always show the input values times ze, even when schematic sizes
        ' are drawn. For example, "HH" with GeoFromInput False draws 8 and 12 but labels the real
        ' widths.
        Select Case M03.ShearConnection.ConnectionTyp
            Case "HH"
                If GeoFromInput Then
                    Blech_tdz = M03.TimberElement1.Querschnittswerte.b
                Else
                    Blech_tdz = 8.0
                End If
                TextHAB = (ze * M03.TimberElement1.Querschnittswerte.b).ToString(TextLp)
                OutTextIndex1 = "txt_t1"
                If GeoFromInput Then
                    Bauteil2_tdz = M03.TimberElement2.Querschnittswerte.b
                Else
                    Bauteil2_tdz = 12.0
                End If
                TextHE = (ze * M03.TimberElement2.Querschnittswerte.b).ToString(TextLp)
                OutTextIndex2 = "txt_t2"
            ' Same thicknesses as "HH", but the text box names are swapped, so the outer pieces
            ' report to txt_t2 and the middle piece to txt_t1.
            Case "HHH"
                If GeoFromInput Then
                    Blech_tdz = M03.TimberElement1.Querschnittswerte.b
                Else
                    Blech_tdz = 8.0
                End If
                TextHAB = (ze * M03.TimberElement1.Querschnittswerte.b).ToString(TextLp)
                OutTextIndex1 = "txt_t2"
                If GeoFromInput Then
                    Bauteil2_tdz = M03.TimberElement2.Querschnittswerte.b
                Else
                    Bauteil2_tdz = 12.0
                End If
                TextHE = (ze * M03.TimberElement2.Querschnittswerte.b).ToString(TextLp)
                OutTextIndex2 = "txt_t1"
            ' The outer piece is the steel plate, so the inclined member and the outer pieces are
            ' drawn in steel colour.
            Case "SH", "SHS"

                If GeoFromInput Then
                    Blech_tdz = M03.SteelPlate.Querschnittswerte.b
                Else
                    Blech_tdz = 1.0
                End If
                TextHAB = (ze * M03.SteelPlate.Querschnittswerte.b).ToString(TextLp)
                OutTextIndex1 = "txt_tSt"
                ItsInterlayer2Ind = False

                If GeoFromInput Then
                    Bauteil2_tdz = M03.TimberElement1.Querschnittswerte.b
                Else
                    Bauteil2_tdz = 12.0
                End If
                TextHE = (ze * M03.TimberElement1.Querschnittswerte.b).ToString(TextLp)
                OutTextIndex2 = "txt_t2"
                ShowWeakened = True

            ' The middle piece is the steel plate, so the horizontal member and the middle piece
            ' are drawn in steel colour.
            Case "HSH"

                If GeoFromInput Then
                    Blech_tdz = M03.TimberElement1.Querschnittswerte.b
                Else
                    Blech_tdz = 8.0
                End If
                TextHAB = (ze * M03.TimberElement1.Querschnittswerte.b).ToString(TextLp)
                OutTextIndex1 = "txt_t2"
                ItsInterlayer1Ind = False

                If GeoFromInput Then
                    Bauteil2_tdz = M03.SteelPlate.Querschnittswerte.b
                Else
                    Bauteil2_tdz = 1.0
                End If
                TextHE = (ze * M03.SteelPlate.Querschnittswerte.b).ToString(TextLp)
                OutTextIndex2 = "txt_tSt"
                i_i = True
        End Select


        ' In schematic mode the setting depth is drawn as 20 % of the outer thickness, so 8 gives
        ' 1.6. A zero depth stays zero, so a flush fastener still shows as flush.
        If GeoFromInput Then
            NORM_INPUT_HandheldGap = M03.ShearConnection.Setztiefe
        Else
            If M03.ShearConnection.Setztiefe = 0.0 Then
                NORM_INPUT_HandheldGap = 0.0
            Else
                NORM_INPUT_HandheldGap = 0.2 * Blech_tdz
            End If
        End If

        VM_Alfa = M03.ALFA_Elements_RAD
        VM_XY = M03.ALFA_Force_RAD
        ' In schematic mode a layer that exists but has no positive width is drawn 1.0 thick. When
        ' no layer exists its thickness is 0, so it adds nothing to GapLength.
        If GeoFromInput Then
            Zwischen_tdz = M03.InterlayerElement.Querschnittswerte.b
            Stahl_tdz = M03.SteelPlate.Querschnittswerte.b
            TextZ = (ze * Zwischen_tdz).ToString(TextLp)
        Else
            Stahl_tdz = 1.0
            If M03.InterlayerElement.Querschnittswerte.b > 0.0 Then
                TextZ = (ze * M03.InterlayerElement.Querschnittswerte.b).ToString(TextLp)
            Else
                TextZ = TextLp
            End If
            If M03.ShearConnection.ZwischenSchichtVorh Or M03.ShearConnection.VerstaerkungVorh Then
                If M03.InterlayerElement.Querschnittswerte.b > 0.0 Then
                    Zwischen_tdz = M03.InterlayerElement.Querschnittswerte.b
                Else
                    Zwischen_tdz = 1.0
                End If
            Else
                Zwischen_tdz = 0.0
            End If
        End If
        ' Counts how many layer thicknesses each half of GapLength holds. An interlayer counts 1.
        ' A reinforcement counts 2, or 1 for the steel-plate types. No layer counts 0.
        If M03.ShearConnection.ZwischenSchichtVorh Then
            InterlayerMultiplicator = 1
        Else
            If M03.ShearConnection.VerstaerkungVorh Then
                If ShowWeakened Or i_i Then
                    InterlayerMultiplicator = 1
                Else
                    InterlayerMultiplicator = 2
                End If


            Else
                InterlayerMultiplicator = 0
            End If
        End If

        ' Clamp geometry: at alpha 0 both angles are 30 degrees. Below 60 degrees Alfa_tan is 150
        ' degrees and Alfa_cos is 150 degrees minus alpha, so 45 degrees gives 105. From 60
        ' degrees up both are alpha / 2. Alfa_tan rotates the drawn clamp; Alfa_cos only feeds the
        ' PRIROTO spacing.
        If M03.ShearConnection.Klammer30 Then
            If VM_Alfa = 0.0 Then
                Alfa_tan = Math.PI / 6.0
                Alfa_cos = Alfa_tan
            Else
                If VM_Alfa < Math.PI / 3.0 Then
                    Alfa_tan = 5.0 * Math.PI / 6.0
                    Alfa_cos = Alfa_tan - VM_Alfa
                Else
                    Alfa_tan = VM_Alfa / 2.0
                    Alfa_cos = Alfa_tan
                End If
            End If
        Else
            Alfa_tan = 0.0
            Alfa_cos = VM_Alfa
        End If

        ' GapLength is the total drawn width along the fastener. For schematic "HH" single shear
        ' without layers it is 8 + 12 + 0 = 20. In double shear the middle piece is halved and the
        ' sum doubled: 2 * (8 + 6 + 0) = 28. The three-member types always use the double form.
        Select Case M03.ShearConnection.ConnectionTyp
            Case "HH", "SH"
                If M03.ShearConnection.ShearPlaneMultiplicator = 1 Then
                    GapLength = Blech_tdz + Bauteil2_tdz + InterlayerMultiplicator * Zwischen_tdz
                    ShearPlane = 1
                Else
                    GapLength = 2 * (Blech_tdz + Bauteil2_tdz / 2.0 + InterlayerMultiplicator * Zwischen_tdz)
                    ShearPlane = 2
                End If
            Case "HHH", "HSH", "SHS"
                GapLength = 2 * (Blech_tdz + Bauteil2_tdz / 2.0 + InterlayerMultiplicator * Zwischen_tdz)
                ShearPlane = 2
        End Select

        With M03
            ' The selected connector's d_1 sets the drawn fastener thickness, and its l_s sets the
            ' drawn fastener length before scaling.
            If SelSr Then
                Graphik_d1 = .MyConnectorList.ConnectorList(SrIndex).d_1
                GapThickness = .MyConnectorList.ConnectorList(SrIndex).l_s


                'Bemassung über Durchmesserfachfaktoren
                If Firm = "PRIROTO" Then
                    ' This branch leaves two closing slots in BemKetten free for the member height
                    ' dimensions; the other branch reserves three.
                    BemLoops = 2

                    ' The inclined member's height is the sum of two head-side spacings. The
                    ' second term is a_2c when the force angle is zero and a_2t otherwise. The
                    ' horizontal member uses the point-side spacings and switches to a_2t when the
                    ' summed angles are positive.
                    X_SW_Gesamt = SH.HeadElementSpacing.a_2c + IIf(VM_XY = 0.0, SH.HeadElementSpacing.a_2c, SH.HeadElementSpacing.a_2t)
                    X_H_Gesamt = SH.PointElementSpacing.a_2c + IIf((VM_Alfa + VM_XY) > 0.0, SH.PointElementSpacing.a_2t, SH.PointElementSpacing.a_2c)
                    ' AusBem3 is the height of the layer blocks. It stays 0 when there is neither
                    ' an interlayer nor a reinforcement.
                    If SH.ShearConnection.ZwischenSchichtVorh Then
                        AusBem3 = SH.PointElementSpacing.a_2c + IIf((VM_Alfa + VM_XY) > 0.0, SH.InterLayerElementSpacing.a_2t, SH.InterLayerElementSpacing.a_2c)
                    Else
                        If SH.ShearConnection.VerstaerkungVorh Then
                            If (VM_Alfa + VM_XY) > 0.0 Or VM_XY = 0.0 Then
                                AusBem3 = SH.PointElementSpacing.a_2c + SH.PointElementSpacing.a_2t
                            Else
                                AusBem3 = SH.PointElementSpacing.a_2c + SH.PointElementSpacing.a_2c
                            End If
                        Else
                            AusBem3 = 0.0
                        End If

                    End If
                    ' For group 6, d_k times the sine of a clamp angle widens the members. When
                    ' d_k exceeds ten times d_1, both members are widened. Otherwise only a member
                    ' whose material index is in the listed set is widened.
                    If .MyConnectorList.ConnectorList(SrIndex).VM_Grp = 6 Then
                        If .MyConnectorList.ConnectorList(SrIndex).d_k > 10 * .MyConnectorList.ConnectorList(SrIndex).d_1 Then
                            X_SW_Gesamt = X_SW_Gesamt + .MyConnectorList.ConnectorList(SrIndex).d_k * Math.Sin(Alfa_cos)
                            X_H_Gesamt = X_H_Gesamt + .MyConnectorList.ConnectorList(SrIndex).d_k * Math.Sin(Alfa_tan)
                        Else
                            Select Case M03.TimberElement1.MaterialProperties.MaterialIndex
                                Case 5, 7, 9, 11, 14, 20, 21, 22
                                    X_SW_Gesamt = X_SW_Gesamt + .MyConnectorList.ConnectorList(SrIndex).d_k * Math.Sin(Alfa_cos)
                            End Select
                            Select Case M03.TimberElement2.MaterialProperties.MaterialIndex
                                Case 5, 7, 9, 11, 14, 20, 21, 22
                                    X_H_Gesamt = X_H_Gesamt + .MyConnectorList.ConnectorList(SrIndex).d_k * Math.Sin(Alfa_tan)
                            End Select
                        End If


                    End If
                    ' Rounds up to one decimal so the height labels stay whole after the times-10
                    ' format. For example, 12.34 becomes 12.4.
                    X_SW_Gesamt = Math.Ceiling(10 * X_SW_Gesamt) / 10.0
                    X_H_Gesamt = Math.Ceiling(10 * X_H_Gesamt) / 10.0
                Else
                    BemLoops = 3

                    ' Both member heights are the Max of ten times d_1 and the two drawn
                    ' thicknesses. When any layer is present the layer blocks get the same height.
                    X_SW_Gesamt = Max(10 * Graphik_d1, Blech_tdz, Bauteil2_tdz)
                    X_H_Gesamt = X_SW_Gesamt
                    If (M03.ShearConnection.ZwischenSchichtVorh Or M03.ShearConnection.VerstaerkungVorh) Then
                        AusBem3 = X_SW_Gesamt
                    Else
                        AusBem3 = 0.0
                    End If
                End If
                FAK.Fastener = M03.MyConnectorList.ConnectorList(SrIndex)
            Else
                ' Without a selection a placeholder diameter of 0.6 is drawn. The fastener length
                ' is one shear section minus the setting depth; for schematic "HH" single shear
                ' that is 20 / 1 - 1.6 = 18.4.
                Graphik_d1 = 0.6
                DirectionIndex = -1
                GapThickness = GapLength / .ShearConnection.ShearPlaneMultiplicator - NORM_INPUT_HandheldGap
                X_SW_Gesamt = Max(10 * Graphik_d1, Blech_tdz, Bauteil2_tdz)
                X_H_Gesamt = X_SW_Gesamt
                If (M03.ShearConnection.ZwischenSchichtVorh Or M03.ShearConnection.VerstaerkungVorh) Then
                    AusBem3 = X_SW_Gesamt
                Else
                    AusBem3 = 0.0
                End If
            End If

            ' The horizontal member extends from the anchor by enough to hold the inclined
            ' member's half-width, plus 15 fastener diameters of the axis offset, plus its own
            ' height.
            ElementA_ges_Z = X_H_Gesamt + 15 * Graphik_d1 * Math.Cos(VM_Alfa) + X_SW_Gesamt / 2 * Math.Sin(VM_Alfa)
            ElementA_ges_K = X_SW_Gesamt / 2 * Math.Sin(VM_Alfa) + X_H_Gesamt

            ' The inclined member's axis length depends on the angle. At exactly 0 it is three
            ' times the height. At exactly 90 degrees it is 1.5 times the height. Otherwise the
            ' code takes the smaller of two fits; for 45 degrees and height 12 that is min(36,
            ' 16.97 + 8.49) = 25.46.
            Select Case VM_Alfa
                Case 0.0
                    ElementA_K_Gesamt = 3 * X_H_Gesamt
                    ElementA_ges_K = ElementA_K_Gesamt
                Case CSng(Math.PI / 2.0)
                    ElementA_K_Gesamt = 1.5 * X_H_Gesamt
                    ElementA_ges_K = ElementA_ges_Z
                Case Else
                    ElementA_K_Gesamt = Math.Min(3 * X_H_Gesamt, X_H_Gesamt / Math.Sin(VM_Alfa) + Min(X_H_Gesamt / (2 * Math.Cos(VM_Alfa)), X_H_Gesamt / Math.Sin(VM_Alfa)))
                    ElementA_ges_K = Math.Min(ElementA_ges_K + X_H_Gesamt / Math.Tan(VM_Alfa), ElementA_K_Gesamt)
            End Select
            ' The total length of the horizontal member is the sum of its two parts on either side
            ' of PosOben.
            ElementA_Z_Gesamt = ElementA_ges_Z + ElementA_ges_K

            ' Measures how far the tilted member reaches below the horizontal member's lower half.
            ' The value is clamped at 0 so that a member lying fully within the height does not
            ' shift the layout.
            Factor_sin_alfa = X_SW_Gesamt / 2 * Math.Cos(VM_Alfa) + 15 * Graphik_d1 * Math.Sin(VM_Alfa) - X_H_Gesamt / 2
            If Factor_sin_alfa < 0 Then
                Factor_sin_alfa = 0.0
            End If
            ' The total height is the rise of the inclined member, plus its projected width, plus
            ' the largest of the overhang, 15 fastener diameters and half the horizontal height.
            YA_Ges = ElementA_K_Gesamt * Math.Sin(VM_Alfa) + X_SW_Gesamt * Math.Cos(VM_Alfa) + Math.Max(Math.Max(Factor_sin_alfa, 15 * Graphik_d1), X_H_Gesamt / 2)
            ' The width and height fits are computed separately and the smaller one is used for
            ' both axes, which keeps the drawing undistorted. For example, 500 / 100 = 5 and 300 /
            ' 75 = 4 give a scale of 4.
            R_Faktor = XM_Ges / (GapLength + ElementA_Z_Gesamt)
            Blech_cos = YM_Ges / YA_Ges
            XA_Ges = Min(R_Faktor, Blech_cos)
            R_Faktor = XA_Ges
            Blech_cos = XA_Ges

            ' Slot layout: 0 and 2 hold the outer member thicknesses, 1 the middle one, and
            ' ShearPlane + 1 onward the reinforcement layers. The setting depth sits at UBound -
            ' BemLoops, and for PRIROTO the two member heights use the last two slots. For HH
            ' single shear without layers, 3 + 1 + 0 + 1 gives ReDim(5).
            ReDim BemKetten(BemLoops + ShearPlane + .ShearConnection.ShearPlaneMultiplicator * InterlayerMultiplicator * (Len(M03.ShearConnection.ConnectionTyp) - 1) + 1)

            ' A zero origin is passed with angle 0.0 to every draw_Balkenabschnitt call. The
            ' corner points are therefore given directly in page units.
            HA_Grenze.X = 0.0
            HA_Grenze.Y = 0.0
            ' Places the side pieces at a fixed left margin plus the horizontal member's share of
            ' the usable width. For example, lengths 80 and 20 with width 500 give 61.6 + 400 =
            ' 461.6.
            Blech_sin = 61.6 + ElementA_Z_Gesamt / (ElementA_Z_Gesamt + GapLength) * XM_Ges
            ' PosOben sits at mid-height of the horizontal member, ElementA_ges_K scaled back from
            ' its right end, which lies 16 units before Blech_sin. The inclined member, the V_Ed
            ' arrow and the angle arcs all start from this point.
            PosOben.X = Blech_sin - 16 - ElementA_ges_K * R_Faktor
            PosOben.Y = PageProperties.BruttoHeight - 48.0 - (Factor_sin_alfa + X_H_Gesamt / 2.0) * Blech_cos

            'Eintrag der Mittellinie
            HA_Verstärkung.X = Blech_sin + 32.0 + NORM_INPUT_HandheldGap * R_Faktor
            HA_Verstärkung.Y = PosOben.Y

            ' This four-point buffer is overwritten for each polygon, so each step must set all
            ' four corners, or reuse ones still valid from the previous step, before drawing.
            ReDim Punkte(3)

            ' With y growing downwards, the corners run bottom-right, bottom-left, top-left,
            ' top-right. The bottom edge lies Factor_sin_alfa above a fixed baseline, which leaves
            ' room for the inclined member.
            Punkte(0).X = PosOben.X + ElementA_ges_K * R_Faktor
            Punkte(0).Y = PageProperties.BruttoHeight - 48.0 - Factor_sin_alfa * Blech_cos
            Punkte(1).X = Punkte(0).X - ElementA_Z_Gesamt * R_Faktor
            Punkte(1).Y = Punkte(0).Y
            Punkte(2).X = Punkte(1).X
            Punkte(2).Y = Punkte(1).Y - X_H_Gesamt * Blech_cos
            Punkte(3).X = Punkte(0).X
            Punkte(3).Y = Punkte(2).Y

            YOffset = Punkte(3).Y + X_H_Gesamt * Blech_cos / 2.0
            ' TopY tracks the lowest drawn edge, the largest y value. The thickness dimensions of
            ' the side pieces all hang from this edge.
            TopY = Punkte(0).Y

            ' PRIROTO labels heights times 10 with no decimals, so 3.2 shows as "32".
            If SelSr And Firm = "PRIROTO" Then
                ' The second-to-last slot gets the vertical height dimension of the horizontal
                ' member, taken along its left edge.
                N1 = UBound(BemKetten, 1) - 1
                BemKetten(N1).NameOfTextBox = ""
                BemKetten(N1).BasePnt1 = Punkte(1)
                BemKetten(N1).BasePnt2 = Punkte(2)
                BemKetten(N1).BemText = (10 * X_H_Gesamt).ToString("0")
                BemKetten(N1).Angle = 90.0
                BemKetten(N1).Distance = -24.0
                BemKetten(N1).AltPos = "C"
            End If

            If ItsInterlayer1Ind Then
                'Zeichnung der Heilzheikontur
                draw_Balkenabschnitt(Display, HA_Grenze, 0.0, _
                Punkte, _
                "2S2S", _
                ColorEinstellungen.MyColorTimberSH, ColorEinstellungen.MyColorBlack, False)
                ' Fibre-direction marks are drawn only for two firm keys, at 0 degrees on the
                ' horizontal member.
                If Firm = "TORDETRO" Or Firm = "UNIFIX" Then
                    draw_FibreDirection(Display, Punkte(1), 13, R_Faktor * X_H_Gesamt / 2, 0.0, Color.Black)
                End If
            Else
                draw_Balkenabschnitt(Display, HA_Grenze, 0.0, _
                Punkte, _
                "2S2S", _
                ColorEinstellungen.MyColorSteel, ColorEinstellungen.MyColorBlack, False)
            End If

            'Bohrung grafisch darstellen
            'Mittelpunkt der Bohrung
            Punkte(0).X = PosOben.X + (X_SW_Gesamt / 2 * Math.Sin(VM_Alfa) + ElementA_K_Gesamt * Math.Cos(VM_Alfa)) * R_Faktor
            Punkte(0).Y = PosOben.Y + (X_SW_Gesamt / 2 * Math.Cos(VM_Alfa) - ElementA_K_Gesamt * Math.Sin(VM_Alfa)) * Blech_cos
            'Länge der BohrungsTitellinie
            Punkte(1).X = Punkte(0).X - (ElementA_K_Gesamt + 15 * Graphik_d1) * Math.Cos(VM_Alfa) * R_Faktor
            Punkte(1).Y = Punkte(0).Y + (ElementA_K_Gesamt + 15 * Graphik_d1) * Math.Sin(VM_Alfa) * Blech_cos

            ' The y values of points 1 and 3 become the vertical span of every side piece, so the
            ' side pieces match the inclined member's extent.
            VerbinderStartOben = Punkte(1).Y
            'Bohrlochkontur
            Punkte(2).X = Punkte(1).X - X_SW_Gesamt * Math.Sin(VM_Alfa) * R_Faktor
            Punkte(2).Y = Punkte(1).Y - X_SW_Gesamt * Math.Cos(VM_Alfa) * Blech_cos
            Punkte(3).X = Punkte(0).X - X_SW_Gesamt * Math.Sin(VM_Alfa) * R_Faktor
            Punkte(3).Y = Punkte(0).Y - X_SW_Gesamt * Math.Cos(VM_Alfa) * Blech_cos
            KraftStartVerstärkung = Punkte(3).Y
            TopY = Math.Max(TopY, Punkte(1).Y)

            ' The arrow length limits keep the arrows inside the page. AusBem1 is the smaller of
            ' 70 % of the room below the axis and the room above it minus 38 * PicScale. AusBem2
            ' is also capped by the room to the left.
            AusBem1 = Math.Min(0.7 * (PageProperties.BruttoHeight - HA_Verstärkung.Y), HA_Verstärkung.Y - PicScale * 38)
            A_K_m_Versatz = 0.9 * (HA_Verstärkung.X + R_Faktor * Blech_tdz / 2 - (Blech_sin - 16))
            AusBem2 = Math.Min(AusBem1, HA_Verstärkung.X - PicScale * 38)
            ' Makes the arrow lengths proportional to the forces while keeping both within their
            ' limits. With 100 for N, N_Ed 10 and V_Ed 5, V may be at most 50. A cap of 80 is
            ' lowered to 50, while a cap of 40 shortens N to 80.
            If AusBem2 > A_K_m_Versatz / M03.N_Ed * M03.V_Ed Then
                If A_K_m_Versatz <> 0.0 Then
                    AusBem2 = A_K_m_Versatz / M03.N_Ed * M03.V_Ed
                End If
            Else
                If AusBem2 <> 0.0 Then
                    A_K_m_Versatz = AusBem2 / M03.V_Ed * M03.N_Ed
                End If
            End If
            ' The last slot dimensions the inclined member's height across its axis, at an angle
            ' of alpha minus 90 degrees. At alpha 0 the dimension uses the right edge with the
            ' offset flipped; otherwise it uses the left edge.
            If SelSr And Firm = "PRIROTO" Then
                N1 = UBound(BemKetten, 1)
                BemKetten(N1).NameOfTextBox = ""
                If VM_Alfa = 0.0 Then
                    BemKetten(N1).BasePnt1 = Punkte(3)
                    BemKetten(N1).BasePnt2 = Punkte(0)
                    BemKetten(N1).Distance = -24.0
                Else
                    BemKetten(N1).BasePnt1 = Punkte(2)
                    BemKetten(N1).BasePnt2 = Punkte(1)
                    BemKetten(N1).Distance = 24.0
                End If
                BemKetten(N1).BemText = (10 * X_SW_Gesamt).ToString("0")
                BemKetten(N1).Angle = VM_Alfa / Math.PI * 180.0 - 90.0
                BemKetten(N1).AltPos = "C"
            End If
            If ItsInterlayer2Ind Then
                draw_Balkenabschnitt(Display, HA_Grenze, 0.0, _
                Punkte, _
                "222S", _
                ColorEinstellungen.MyColorTimberSH, ColorEinstellungen.MyColorBlack, False)
                If Firm = "TORDETRO" Or Firm = "UNIFIX" Then
                    ' The fibre mark on the inclined member follows its angle in degrees.
                    draw_FibreDirection(Display, Punkte(3), 31, R_Faktor * X_H_Gesamt / 2, VM_Alfa / Math.PI * 180.0, Color.Black)
                End If
            Else
                draw_Balkenabschnitt(Display, HA_Grenze, 0.0, _
                Punkte, _
                "222S", _
                ColorEinstellungen.MyColorSteel, ColorEinstellungen.MyColorBlack, False)
            End If

            'Zeichnung des Passbolzens
            If (SrIndex <> -1) Then
                If (.MyConnectorList.ConnectorList(SrIndex).VM_Grp = 6) Then 'Stiftverbinder
                    ' The clamp is drawn in a frame moved to PosOben and rotated by -Alfa_tan. The
                    ' saved transform is restored afterwards so that all later drawing stays in
                    ' page coordinates.
                    Dim OldTransform As Drawing2D.Matrix = Display.Transform
                    Display.ResetTransform()
                    Display.TranslateTransform(PosOben.X, PosOben.Y)
                    Display.RotateTransform(-Alfa_tan * 180 / Math.PI)
                    ' Two circles of diameter d_1 centred at ±d_k / 2, joined by two parallel
                    ' lines, outline the clamp's back in plan.
                    Display.DrawEllipse(BemPen, (-.MyConnectorList.ConnectorList(SrIndex).d_k / 2) * XA_Ges, (-Graphik_d1 / 2) * XA_Ges, Graphik_d1 * XA_Ges, Graphik_d1 * XA_Ges)
                    Display.DrawEllipse(BemPen, ((.MyConnectorList.ConnectorList(SrIndex).d_k / 2) - Graphik_d1) * XA_Ges, (-Graphik_d1 / 2) * XA_Ges, Graphik_d1 * XA_Ges, Graphik_d1 * XA_Ges)
                    Display.DrawLine(BemPen, (-.MyConnectorList.ConnectorList(SrIndex).d_k / 2 + Graphik_d1 / 2) * XA_Ges, (-Graphik_d1 / 2) * XA_Ges, (.MyConnectorList.ConnectorList(SrIndex).d_k / 2 - Graphik_d1 / 2) * XA_Ges, (-Graphik_d1 / 2) * XA_Ges)
                    Display.DrawLine(BemPen, (-.MyConnectorList.ConnectorList(SrIndex).d_k / 2 + Graphik_d1 / 2) * XA_Ges, (Graphik_d1 / 2) * XA_Ges, (.MyConnectorList.ConnectorList(SrIndex).d_k / 2 - Graphik_d1 / 2) * XA_Ges, (Graphik_d1 / 2) * XA_Ges)
                    Display.Transform = OldTransform
                Else
                    If .MyConnectorList.ConnectorList(SrIndex).Kopfform = "Sechskantkopf" Then
                        ReDim SechsKantKontur(5)
                        KraftAnfangOben.X = PosOben.X
                        KraftAnfangOben.Y = PosOben.Y
                        ' The hexagon size is twice d_1, scaled by XA_Ges, and centred on PosOben.
                        Call get_PointsSechskant(KraftAnfangOben, 2 * .MyConnectorList.ConnectorList(SrIndex).d_1, XA_Ges, SechsKantKontur)
                        Display.DrawPolygon(BemPen, SechsKantKontur)
                    Else
                        Dim AnfangsPos As PointF
                        AnfangsPos.X = PosOben.X - Graphik_d1 * R_Faktor
                        AnfangsPos.Y = PosOben.Y - Graphik_d1 * Blech_cos
                        ' Any other head shape is drawn as a circle of radius d_1 around PosOben,
                        ' using separate x and y scales.
                        Display.DrawEllipse(BemPen, AnfangsPos.X, AnfangsPos.Y, 2 * Graphik_d1 * R_Faktor, 2 * Graphik_d1 * Blech_cos)
                    End If
                End If
            Else
                Dim KopfPos As PointF
                KopfPos.X = PosOben.X - Graphik_d1 * R_Faktor
                KopfPos.Y = PosOben.Y - Graphik_d1 * Blech_cos
                Display.DrawEllipse(BemPen, KopfPos.X, KopfPos.Y, 2 * Graphik_d1 * R_Faktor, 2 * Graphik_d1 * Blech_cos)
            End If

            ' The first outer piece begins at the fastener start line, has width Blech_tdz, and
            ' spans the inclined member's vertical extent. Its edge style changes when alpha is
            ' not zero.
            Punkte(0).X = Blech_sin + 32.0
            Punkte(0).Y = VerbinderStartOben
            Punkte(1).X = Punkte(0).X
            Punkte(1).Y = KraftStartVerstärkung
            Punkte(2).X = Punkte(1).X + Blech_tdz * R_Faktor
            Punkte(2).Y = Punkte(1).Y
            Punkte(3).X = Punkte(2).X
            Punkte(3).Y = Punkte(0).Y
            If VM_Alfa = 0 Then
                If ItsInterlayer2Ind Then
                    draw_Balkenabschnitt(Display, HA_Grenze, 0.0, _
                    Punkte, _
                    "2222", _
                    ColorEinstellungen.MyColorTimberHH, ColorEinstellungen.MyColorBlack, False)
                Else
                    draw_Balkenabschnitt(Display, HA_Grenze, 0.0, _
                    Punkte, _
                    "2222", _
                    ColorEinstellungen.MyColorSteel, ColorEinstellungen.MyColorBlack, False)
                End If


            Else
                If ItsInterlayer2Ind Then
                    draw_Balkenabschnitt(Display, HA_Grenze, 0.0, _
                    Punkte, _
                    "2S22", _
                    ColorEinstellungen.MyColorTimberSH, ColorEinstellungen.MyColorBlack, False)
                Else
                    draw_Balkenabschnitt(Display, HA_Grenze, 0.0, _
                    Punkte, _
                    "2S22", _
                    ColorEinstellungen.MyColorSteel, ColorEinstellungen.MyColorBlack, False)
                End If
            End If

            'Einheitsbemaßung
            RefID = 0
            ' Slot 0 is the width dimension of the first outer piece, set along the lowest edge
            ' and linked to OutTextIndex1.
            BemKetten(RefID).NameOfTextBox = OutTextIndex1
            BemKetten(RefID).BasePnt1.X = Punkte(0).X
            BemKetten(RefID).BasePnt1.Y = TopY
            BemKetten(RefID).BasePnt2.X = Punkte(3).X
            BemKetten(RefID).BasePnt2.Y = TopY
            BemKetten(RefID).BemText = TextHAB
            BemKetten(RefID).Angle = 0.0
            BemKetten(RefID).Distance = 24.0
            BemKetten(RefID).AltPos = "L"

            'Setztiefenbemaßung
            RefID = UBound(BemKetten, 1) - BemLoops
            BemKetten(RefID).NameOfTextBox = "txt_sVM"
            BemKetten(RefID).BasePnt1 = Punkte(1)
            ' While txt_sVM is being edited with a depth of zero, the dimension spans half the
            ' outer thickness so that it stays visible and clickable.
            If NameOfCurTBox = "txt_sVM" And NORM_INPUT_HandheldGap = 0.0 Then
                BemKetten(RefID).BasePnt2.X = Punkte(1).X + R_Faktor * Blech_tdz / 2
            Else
                BemKetten(RefID).BasePnt2.X = Punkte(1).X + R_Faktor * NORM_INPUT_HandheldGap
            End If

            BemKetten(RefID).BasePnt2.Y = Punkte(1).Y
            ' The label shows the input depth, not the schematic 20 % value used for drawing.
            BemKetten(RefID).BemText = (ze * .ShearConnection.Setztiefe).ToString(TextLp)
            BemKetten(RefID).Angle = 0.0
            BemKetten(RefID).Distance = -18.0
            BemKetten(RefID).AltPos = "L"

            'verstärkung
            If (M03.ShearConnection.VerstaerkungVorh And Not ShowWeakened) Then


                Punkte(0).X = Punkte(2).X
                Punkte(0).Y = (Punkte(0).Y + Punkte(1).Y) / 2.0 - ((AusBem3 / 2.0) * Blech_cos)
                Punkte(1).X = Punkte(0).X
                Punkte(1).Y = Punkte(0).Y + AusBem3 * Blech_cos
                Punkte(2).X = Punkte(0).X + Zwischen_tdz * R_Faktor
                Punkte(2).Y = Punkte(1).Y
                Punkte(3).X = Punkte(2).X
                Punkte(3).Y = Punkte(0).Y

                If VM_Alfa = 0 Then
                    draw_Balkenabschnitt(Display, HA_Grenze, 0.0, _
                    Punkte, _
                    "2222", _
                    ColorEinstellungen.MyColorTimberVHH, ColorEinstellungen.MyColorBlack, False)
                Else
                    draw_Balkenabschnitt(Display, HA_Grenze, 0.0, _
                    Punkte, _
                    "2S22", _
                    ColorEinstellungen.MyColorTimberVSH, ColorEinstellungen.MyColorBlack, False)
                End If


                ' Layer dimensions start right after the thickness slots. VerstDim advances the
                ' slot so that later layers do not overwrite this one.
                RefID = ShearPlane + 1
                BemKetten(RefID).NameOfTextBox = "txt_t3"
                BemKetten(RefID).BasePnt1.X = Punkte(0).X
                BemKetten(RefID).BasePnt1.Y = TopY
                BemKetten(RefID).BasePnt2.X = Punkte(3).X
                BemKetten(RefID).BasePnt2.Y = TopY
                BemKetten(RefID).BemText = TextZ
                BemKetten(RefID).Angle = 0.0
                BemKetten(RefID).Distance = 24.0
                BemKetten(RefID).AltPos = "C"
                VerstDim = VerstDim + 1
            End If

            ' The second outer piece mirrors the first, placed after the middle piece and a layer
            ' on each side of it.
            If M03.ShearConnection.ConnectionTyp = "HHH" Or M03.ShearConnection.ConnectionTyp = "HSH" _
            Or M03.ShearConnection.ConnectionTyp = "SHS" Or M03.ShearConnection.ShearPlaneMultiplicator = 2 Then
                Punkte(0).X = Blech_sin + 32.0 + (Blech_tdz + Bauteil2_tdz + 2 * InterlayerMultiplicator * Zwischen_tdz) * R_Faktor
                Punkte(0).Y = VerbinderStartOben
                Punkte(1).X = Punkte(0).X
                Punkte(1).Y = KraftStartVerstärkung
                Punkte(2).X = Punkte(1).X + Blech_tdz * R_Faktor
                Punkte(2).Y = Punkte(1).Y
                Punkte(3).X = Punkte(2).X
                Punkte(3).Y = Punkte(0).Y

                ' The second fastener starts at this piece's outer edge minus the setting depth,
                ' and is later drawn turned by 180 degrees.
                FastenerPosOben.X = Punkte(2).X - NORM_INPUT_HandheldGap * R_Faktor
                FastenerPosOben.Y = HA_Verstärkung.Y

                If VM_Alfa = 0 Then
                    If ItsInterlayer2Ind Then
                        draw_Balkenabschnitt(Display, HA_Grenze, 0.0, _
                          Punkte, _
                          "2222", _
                          ColorEinstellungen.MyColorTimberHH, ColorEinstellungen.MyColorBlack, False)
                    Else
                        draw_Balkenabschnitt(Display, HA_Grenze, 0.0, _
                          Punkte, _
                          "2222", _
                          ColorEinstellungen.MyColorSteel, ColorEinstellungen.MyColorBlack, False)
                    End If


                Else
                    If ItsInterlayer2Ind Then
                        draw_Balkenabschnitt(Display, HA_Grenze, 0.0, _
                          Punkte, _
                          "2S22", _
                          ColorEinstellungen.MyColorTimberSH, ColorEinstellungen.MyColorBlack, False)
                    Else
                        draw_Balkenabschnitt(Display, HA_Grenze, 0.0, _
                           Punkte, _
                           "2S22", _
                           ColorEinstellungen.MyColorSteel, ColorEinstellungen.MyColorBlack, False)
                    End If
                End If


                'Eintrag der oberen Bemaßung
                RefID = 2

                BemKetten(RefID).NameOfTextBox = OutTextIndex1
                BemKetten(RefID).BasePnt1.X = Punkte(0).X
                BemKetten(RefID).BasePnt1.Y = TopY
                BemKetten(RefID).BasePnt2.X = Punkte(3).X
                BemKetten(RefID).BasePnt2.Y = TopY
                BemKetten(RefID).BemText = TextHAB
                BemKetten(RefID).Angle = 0.0
                BemKetten(RefID).Distance = 24.0
                BemKetten(RefID).AltPos = "R"

                ' The mirrored reinforcement lies to the left of the second outer piece, between
                ' it and the middle piece.
                If M03.ShearConnection.VerstaerkungVorh And Not ShowWeakened Then
                    Punkte(0).Y = (Punkte(0).Y + Punkte(1).Y) / 2.0 - ((AusBem3 / 2.0) * Blech_cos)
                    Punkte(1).X = Punkte(0).X
                    Punkte(1).Y = Punkte(0).Y + AusBem3 * Blech_cos
                    Punkte(2).X = Punkte(0).X - Zwischen_tdz * R_Faktor
                    Punkte(2).Y = Punkte(1).Y
                    Punkte(3).X = Punkte(2).X
                    Punkte(3).Y = Punkte(0).Y
                    If VM_Alfa = 0 Then
                        draw_Balkenabschnitt(Display, HA_Grenze, 0.0, _
                        Punkte, _
                        "2222", _
                        ColorEinstellungen.MyColorTimberVHH, ColorEinstellungen.MyColorBlack, False)
                    Else
                        draw_Balkenabschnitt(Display, HA_Grenze, 0.0, _
                        Punkte, _
                        "2S22", _
                        ColorEinstellungen.MyColorTimberVSH, ColorEinstellungen.MyColorBlack, False)

                    End If

                    RefID = ShearPlane + 1 + VerstDim
                    BemKetten(RefID).NameOfTextBox = "txt_t3"
                    BemKetten(RefID).BasePnt1.X = Punkte(3).X
                    BemKetten(RefID).BasePnt1.Y = TopY
                    BemKetten(RefID).BasePnt2.X = Punkte(0).X
                    BemKetten(RefID).BasePnt2.Y = TopY
                    BemKetten(RefID).BemText = TextZ
                    BemKetten(RefID).Angle = 0.0
                    BemKetten(RefID).Distance = 24.0
                    BemKetten(RefID).AltPos = "C"
                    VerstDim = VerstDim + 1
                End If
            End If


            ' The middle piece follows the first outer piece and one layer. It takes the
            ' horizontal member's height and baseline rather than the inclined member's span.
            Punkte(0).X = Blech_sin + 32.0 + (Blech_tdz + InterlayerMultiplicator * Zwischen_tdz) * R_Faktor
            Punkte(0).Y = PageProperties.BruttoHeight - 48.0 - Factor_sin_alfa * Blech_cos
            Punkte(1).X = Punkte(0).X
            Punkte(1).Y = Punkte(0).Y - X_H_Gesamt * Blech_cos
            Punkte(2).X = Punkte(1).X + Bauteil2_tdz * R_Faktor
            Punkte(2).Y = Punkte(1).Y

            Punkte(3).X = Punkte(2).X
            Punkte(3).Y = Punkte(0).Y


            If ItsInterlayer1Ind Then
                draw_Balkenabschnitt(Display, HA_Grenze, 0.0, _
                 Punkte, _
                 "2222", _
                 ColorEinstellungen.MyColorTimberHH, ColorEinstellungen.MyColorBlack, False)
            Else
                draw_Balkenabschnitt(Display, HA_Grenze, 0.0, _
                  Punkte, _
                  "2222", _
                 ColorEinstellungen.MyColorSteel, ColorEinstellungen.MyColorBlack, False)
            End If

            ' Slot 1 is the middle piece's width dimension, placed on the same y as slot 0 so that
            ' both labels line up.
            RefID = 1
            BemKetten(RefID).NameOfTextBox = OutTextIndex2
            BemKetten(RefID).BasePnt1.X = Punkte(0).X
            BemKetten(RefID).BasePnt1.Y = BemKetten(0).BasePnt1.Y
            BemKetten(RefID).BasePnt2.X = Punkte(3).X
            BemKetten(RefID).BasePnt2.Y = BemKetten(RefID).BasePnt1.Y
            BemKetten(RefID).BemText = TextHE
            BemKetten(RefID).Angle = 0.0
            BemKetten(RefID).Distance = 24.0
            BemKetten(RefID).AltPos = "C"


            ' The layer left of the middle piece is drawn for an interlayer, or for a
            ' reinforcement except in "HSH", where the middle piece is steel.
            If (M03.ShearConnection.VerstaerkungVorh And Not i_i) Or M03.ShearConnection.ZwischenSchichtVorh Then
                Punkte(0).Y = (Punkte(0).Y + Punkte(1).Y) / 2.0 - ((AusBem3 / 2.0) * Blech_cos)
                Punkte(1).X = Punkte(0).X
                Punkte(1).Y = Punkte(0).Y + AusBem3 * Blech_cos
                Punkte(2).X = Punkte(0).X - Zwischen_tdz * R_Faktor
                Punkte(2).Y = Punkte(1).Y
                Punkte(3).X = Punkte(2).X
                Punkte(3).Y = Punkte(0).Y
                draw_Balkenabschnitt(Display, HA_Grenze, 0.0, _
                Punkte, _
                "2222", _
                ColorEinstellungen.MyColorTimberVHH, ColorEinstellungen.MyColorBlack, False)

                RefID = ShearPlane + 1 + VerstDim
                BemKetten(RefID).NameOfTextBox = "txt_t3"
                BemKetten(RefID).BasePnt1.X = Punkte(3).X
                BemKetten(RefID).BasePnt1.Y = TopY
                BemKetten(RefID).BasePnt2.X = Punkte(0).X
                BemKetten(RefID).BasePnt2.Y = TopY
                BemKetten(RefID).BemText = TextZ
                BemKetten(RefID).Angle = 0.0
                BemKetten(RefID).Distance = 24.0
                BemKetten(RefID).AltPos = "C"
                VerstDim = VerstDim + 1
            End If


            ' In three-member or double shear a matching layer also lies right of the middle
            ' piece. The three x edges are shifted by the middle thickness, keeping its y span.
            If (Len(M03.ShearConnection.ConnectionTyp) = 3 Or M03.ShearConnection.ShearPlaneMultiplicator = 2) _
            And ((M03.ShearConnection.VerstaerkungVorh And Not i_i) Or M03.ShearConnection.ZwischenSchichtVorh) Then
                Punkte(0).X = Punkte(0).X + Bauteil2_tdz * R_Faktor
                Punkte(1).X = Punkte(0).X
                Punkte(2).X = Punkte(0).X + Zwischen_tdz * R_Faktor
                Punkte(3).X = Punkte(2).X

                draw_Balkenabschnitt(Display, HA_Grenze, 0.0, _
                    Punkte, _
                    "2222", _
                    ColorEinstellungen.MyColorTimberVHH, ColorEinstellungen.MyColorBlack, False)

                RefID = ShearPlane + 1 + VerstDim
                BemKetten(RefID).NameOfTextBox = "txt_t3"
                BemKetten(RefID).BasePnt1.X = Punkte(0).X
                BemKetten(RefID).BasePnt1.Y = TopY
                BemKetten(RefID).BasePnt2.X = Punkte(3).X
                BemKetten(RefID).BasePnt2.Y = TopY
                BemKetten(RefID).BemText = TextZ
                BemKetten(RefID).Angle = 0.0
                BemKetten(RefID).Distance = 24.0
                BemKetten(RefID).AltPos = "C"
            End If

            ' The side view of the fastener runs from the start line over GapThickness scaled.
            If (SrIndex <> -1) Then
                If (.MyConnectorList.ConnectorList(SrIndex).VM_Grp = 6) Then 'Stiftverbinder
                    Dim KPos1, KPos2 As PointF
                    KPos1 = HA_Verstärkung
                    KPos2 = HA_Verstärkung
                    ' For a clamp, its two legs sit at ±d_k / 2 times the sine of the clamp angle,
                    ' which is the projected leg spacing of the rotated clamp.
                    KPos1.Y = HA_Verstärkung.Y - (.MyConnectorList.ConnectorList(SrIndex).d_k / 2) * Math.Sin(Alfa_tan) * Blech_cos
                    KPos2.Y = HA_Verstärkung.Y + (.MyConnectorList.ConnectorList(SrIndex).d_k / 2) * Math.Sin(Alfa_tan) * Blech_cos
                    draw_KlammerAnsicht(Display, KPos1, KPos2, 0.0, GapThickness * R_Faktor, Graphik_d1 * Blech_cos, Firm, 1.0)
                    ' In double shear a second fastener is drawn turned by 180 degrees, starting
                    ' from the mirrored outer piece.
                    If M03.ShearConnection.ShearPlaneMultiplicator = 2 Then
                        KPos1 = FastenerPosOben
                        KPos2 = FastenerPosOben
                        KPos1.Y = FastenerPosOben.Y - (.MyConnectorList.ConnectorList(SrIndex).d_k / 2) * Math.Sin(Alfa_tan) * Blech_cos
                        KPos2.Y = FastenerPosOben.Y + (.MyConnectorList.ConnectorList(SrIndex).d_k / 2) * Math.Sin(Alfa_tan) * Blech_cos
                        draw_KlammerAnsicht(Display, KPos1, KPos2, 180.0, GapThickness * R_Faktor, Graphik_d1 * Blech_cos, Firm, 1.0)
                    End If
                Else
                    FAK.draw_SchraubenAnsicht(HA_Verstärkung, 0, GapThickness * R_Faktor, Graphik_d1 * Blech_cos, 1.0, XA_Ges)
                    If M03.ShearConnection.ShearPlaneMultiplicator = 2 Then
                        FAK.draw_SchraubenAnsicht(FastenerPosOben, 180, GapThickness * R_Faktor, Graphik_d1 * Blech_cos, 1.0, XA_Ges)
                    End If
                End If
            Else

                FAK.draw_SchraubenAnsicht(HA_Verstärkung, 0, GapThickness * R_Faktor, Graphik_d1 * Blech_cos, 1.0, XA_Ges)
                If M03.ShearConnection.ShearPlaneMultiplicator = 2 Then
                    FAK.draw_SchraubenAnsicht(FastenerPosOben, 180, GapThickness * R_Faktor, Graphik_d1 * Blech_cos, 1.0, XA_Ges)
                End If
            End If

            '---------------------------------
            'Darstellung der Kräfte im Bild
            '---------------------------------
            HA_Verstärkung.X = HA_Verstärkung.X + R_Faktor * Blech_tdz / 2

            ' The V_Ed arrow points along alpha plus the force angle and has the proportional
            ' length found earlier. Its label is the force times Ld.
            If M03.V_Ed <> 0.0 Or NameOfCurTBox = "txt_V_d" Then
                draw_SingleForce(Display, PosOben, AusBem2, (VM_Alfa + VM_XY) * 180 / Math.PI, _
                                 IIf(NameOfCurTBox = "txt_V_d", ColorEinstellungen.MyColorHighlight, ColorEinstellungen.MyColorBlack), (Ld * M03.V_Ed).ToString(TextVed))

            End If

            ' The N_Ed arrow points horizontally at 180 degrees, with the length paired to the
            ' V_Ed arrow.
            If M03.N_Ed <> 0.0 Or NameOfCurTBox = "txt_N_d" Then
                draw_SingleForce(Display, HA_Verstärkung, A_K_m_Versatz, 180.0, _
                                 IIf(NameOfCurTBox = "txt_N_d", ColorEinstellungen.MyColorHighlight, ColorEinstellungen.MyColorBlack), (Ld * M03.N_Ed).ToString(TextVed))
            End If

            '---------------------------------
            'Darstellung der Winkel im Bild
            '---------------------------------
            If VM_Alfa <> 0.0 Or NameOfCurTBox = "txt_ALFA1" Then

                ' The arc radius is 5 % more than the shorter of the two inclined member lengths,
                ' so the arc stays close to the member.
                WinkelBemassung(Display, PosOben, 0.0, VM_Alfa / Math.PI * 180.0, 1.05 * Math.Min(ElementA_ges_K, ElementA_K_Gesamt) * XA_Ges, (VM_Alfa / Math.PI * 180.0).ToString(0), _
                                 IIf(NameOfCurTBox = "txt_ALFA1", ColorEinstellungen.MyColorHighlight, ColorEinstellungen.MyColorBlack))
            End If

            If VM_XY <> 0.0 Or NameOfCurTBox = "txt_ALFA_XY" Then
                ' The force angle is measured from the member direction. It uses the V_Ed arrow
                ' length as radius and shows the magnitude without sign.
                WinkelBemassung(Display, PosOben, VM_Alfa / Math.PI * 180.0, VM_XY / Math.PI * 180.0, 1.0 * AusBem2, Math.Abs(VM_XY / Math.PI * 180.0).ToString(0), _
                                 IIf(NameOfCurTBox = "txt_ALFA_XY", ColorEinstellungen.MyColorHighlight, ColorEinstellungen.MyColorBlack))
            End If

            ' Runs last, after the drawing steps above have filled their BemKetten slots.
            draw_Bemassung(Display, NameOfCurTBox)
        End With
        BemPen.Dispose()


    End Sub

End Class
