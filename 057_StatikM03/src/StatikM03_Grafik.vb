' Draws a to-scale sketch of a two- or three-member fastener connection onto a Graphics surface
' and fills the shared BemKetten array with dimension entries. The left part shows the side view:
' a lying member, an inclined member rotated by the connection angle around the fastener point,
' and the hole or head outline. The right part shows the cut through all members side by side,
' with any reinforcement or intermediate layers, plus the fastener view and the N_d and V_d force
' arrows. One scale factor, fitted to the printable page, is used for both axes. Dimension slots
' are filled in a fixed order and draw_Bemassung runs last.
Option Explicit On

Imports Ausgabe.AusgabeTabulator
Imports StatikStrukturenDefinieren
Imports StatikSchrauben
Imports NormEinstellungen
Imports GrafikGrundeinstellungen
Imports MyMsgBox.MyMsgBoxClass
Imports MyColorEinstellungen

Imports VMTreeVerwalten

''' <summary>
''' Holds a calculation object and paints the M03 connection figure from a Statik_M03 record passed
''' per call.
''' </summary>
Public Class StatikM03_Grafik

    ''' <summary>
    ''' Copy of the calculation object's FIRM, taken when the object is assigned. It selects label
    ''' scaling, fibre-direction marks and dimension layouts during painting.
    ''' </summary>
    Private _FIRM As String
    Private _StatikM_BerechnungObj As StatikM03_Berechnung
    ''' <summary>
    ''' Assigning also reads value.FIRM at once, so value must not be Nothing. A later change to the
    ''' object's FIRM is not seen until the property is assigned again.
    ''' </summary>
    Property StatikM_BerechnungObj() As StatikM03_Berechnung
        Get
            Return _StatikM_BerechnungObj
        End Get
        Set(ByVal value As StatikM03_Berechnung)
            _StatikM_BerechnungObj = value
            _FIRM = _StatikM_BerechnungObj.FIRM
        End Set
    End Property

    ReadOnly Property FIRM() As String
        Get
            Return _FIRM
        End Get
    End Property


    ''' <summary>
    ''' Display is the target surface, and its transform is changed temporarily and restored for
    ''' slotted holes. NameOfCurTBox names the input box being edited, and matching items are
    ''' highlighted or drawn even when zero. SelSr says whether SrIndex picks an entry of SrListe.
    ''' When GeoFromInput is False, member thicknesses use fixed proportions for the drawing, but
    ''' the labels still show the real input values.
    ''' </summary>
    Public Sub PaintGraphikM03(ByRef Display As Graphics, _
                               ByVal CurCon As StatikM03_Berechnung.Statik_M03, _
                               ByVal NameOfCurTBox As String, _
                               ByVal SelSr As Boolean, _
                               ByVal PrintSrBem As Boolean, _
                               ByVal SrIndex As Integer, _
                               ByVal GeoFromInput As Boolean)

        ' Drawing dimensions in input units: PThick_hMin is layer thickness, PHohe_hMin is lying
        ' member height, PHohe1_hMin is layer height, AhMin is inclined member width, and
        ' SHohe1_hMin is middle member thickness.
        Dim PThick_hMin, PHohe_hMin, PHohe1_hMin, PHohe2_hMin, AhMin, SHohe1_hMin, Alfa As Single

        Dim iStahlMitte As Boolean

        Dim Alfa_V, Alfa_Hmin, L_V_min As Single
        Dim i_hMin As Boolean
        Dim i_vMin As Boolean
        ' Set for the steel-outer types SH and SHS. It cuts reinforcement to one per joint and
        ' skips the layers drawn next to the outer members.
        Dim iClamp60 As Boolean = False

        ' Counts the layer rectangles drawn so far, so that each layer label takes the next free
        ' BemKetten slot.
        Dim i_Einschnitte As Integer

        ' Scratch value, reused for every scaled thickness before it is formatted into a label
        ' string.
        Dim d_03_P2 As Single

        ' Drawn thickness of the outer member, whose section is drawn first and, for three-member
        ' or double-shear joints, again on the right.
        Dim d_03_P3 As Single
        Dim bem_03_t2, bem_03_t3 As String
        Dim ScaleText As Integer

        Dim NumOfsr, NumOfsr_s_Ansc, NumOfSr_GesAllg As Integer

        Dim SchraubenPen As Pen

        Dim bem_03_Based As String
        ' Scale_03_l scales X and ScaleMu_03_l_ks scales Y. Both end up equal to ScaleK_03_l, the
        ' smaller of the fit-to-width and fit-to-height factors.
        Dim Scale_03_l, ScaleK_03_l, ScaleMu_03_l_ks As Single
        Dim ScaleFE As Single
        Dim ScaleF, ScaleFK As String

        Dim Tiefe_03_P00, Hohe_03_P0 As Single

        Dim l_03_hmin As Single = 0.0F
        Dim l_03_vmin As Single = 0.0F
        Dim MatrixOrg As System.Drawing.Drawing2D.Matrix

        Dim Vorh_Schnitt_Mu As Integer
        ' Column hint for draw_SchraubenAnsicht. It stays -1 unless a listed FIRM code sets it to
        ' SrIndex, and it is reset to -1 when no fastener is selected.
        Dim nColumns As Integer = -1

        Dim Setztiefe, d_03_P, APfeil, Yr1_Cur As Single
        Dim L_V, L_hmin, L_03, phoheAnsV As Single
        Dim Base_03_X, Base_02_min_T, Base_02_max_T As Single
        Dim CutTextBox_V, CutTextBox_H As Single
        Dim Origin, BasePnt1, Base_01, Base_01_4, BaseCr01 As Drawing.PointF
        ' Four-corner buffer reused for every rectangle. Several blocks below read corners left by
        ' the previous rectangle, so the drawing order matters.
        Dim a_P02() As Drawing.PointF
        Dim Sechskant1() As Drawing.PointF

        iStahlMitte = False

        SchraubenPen = New Pen(Color.Black)


        i_hMin = True
        i_vMin = True

        ScaleText = 1
        ScaleF = "0.0"
        ScaleFE = 1.0F
        ScaleFK = "0.00"


        ' SrIndex is only copied here. Without a selected fastener it is cleared again further
        ' down.
        If FIRM = "TORDETRO" Or FIRM = "MELLENIA" Or FIRM = "VELRETIX" Or FIRM = "PRIROTO" Or FIRM = "BELVARIA" Then
            nColumns = SrIndex
        End If
        ' ScaleText multiplies thickness labels, ScaleFE multiplies force labels, and
        ' ScaleF/ScaleFK are their formats. Example: for PRIROTO a thickness of 12 prints "120.0"
        ' and N_d = 0.025 prints "25". Case Else keeps the defaults set above.
        Select Case FIRM
            Case "SOLLAVO", "TORDETRO", "MELLENIA", "VELRETIX"
                ScaleText = 1 : ScaleF = "0.0" : ScaleFE = 1.0F : ScaleFK = "0.00"
            Case "BELVARIA" 'mm -> cm
                ScaleText = 10 : ScaleF = "0.0" : ScaleFE = 1.0F : ScaleFK = "0.00"
            Case "PRIROTO" 'mm -> cm für Holzlängen(ab Verst.)
                ScaleText = 10 : ScaleF = "0.0" : ScaleFE = 1000.0F : ScaleFK = "0"
            Case Else
        End Select


        Dim PrintPageHeight, PrintPageWidth As Single

        ' Printable area is the gross page size minus fixed margins. The 48 and 61.6 offsets below
        ' place the figure inside it.
        PrintPageWidth = PageProperties.BruttoWidth - 131.6
        PrintPageHeight = PageProperties.BruttoHeight - 86

        Dim BaseTbox_03_, l_03_P11 As String

        ' Each case picks which input thickness is drawn as the outer member (d_03_P3) and which
        ' as the middle one (SHohe1_hMin), and which text box each label belongs to. HHH uses the
        ' same members as HH but swaps the box names. The steel types turn off the timber
        ' colouring for the steel part.
        Select Case CurCon.Connection.V_Typ
            Case "HH"
                ' Schematic mode uses 8 for a timber outer member and 12 for the middle one, so
                ' the proportions stay readable whatever the input.
                If GeoFromInput = True Then
                    d_03_P3 = CurCon.Connection.Holz1.t
                Else
                    d_03_P3 = 8
                End If
                d_03_P2 = ScaleText * CurCon.Connection.Holz1.t

                bem_03_t2 = d_03_P2.ToString(ScaleF)
                BaseTbox_03_ = "txt_t1"

                If GeoFromInput = True Then
                    SHohe1_hMin = CurCon.Connection.Holz2.t
                Else
                    SHohe1_hMin = 12
                End If
                d_03_P2 = ScaleText * CurCon.Connection.Holz2.t


                bem_03_t3 = d_03_P2.ToString(ScaleF)
                l_03_P11 = "txt_t2"

            Case "HHH"
                If GeoFromInput = True Then
                    d_03_P3 = CurCon.Connection.Holz1.t
                Else
                    d_03_P3 = 8
                End If
                d_03_P2 = ScaleText * CurCon.Connection.Holz1.t
                bem_03_t2 = d_03_P2.ToString(ScaleF)
                BaseTbox_03_ = "txt_t2"

                If GeoFromInput = True Then
                    SHohe1_hMin = CurCon.Connection.Holz2.t
                Else
                    SHohe1_hMin = 12
                End If
                d_03_P2 = ScaleText * CurCon.Connection.Holz2.t

                bem_03_t3 = d_03_P2.ToString(ScaleF)
                l_03_P11 = "txt_t1"


            ' For SH and SHS the outer member is the steel plate, drawn 1 unit thick in schematic
            ' mode. i_vMin = False makes the inclined member and the outer cut use the steel
            ' colour.
            Case "SH", "SHS"
                If GeoFromInput = True Then
                    d_03_P3 = CurCon.Connection.Stahl.t
                Else
                    d_03_P3 = 1
                End If
                d_03_P2 = ScaleText * CurCon.Connection.Stahl.t
                bem_03_t2 = d_03_P2.ToString(ScaleF)
                BaseTbox_03_ = "txt_tSt"


                i_vMin = False


                If GeoFromInput = True Then
                    SHohe1_hMin = CurCon.Connection.Holz1.t
                Else
                    SHohe1_hMin = 12
                End If
                d_03_P2 = ScaleText * CurCon.Connection.Holz1.t

                bem_03_t3 = d_03_P2.ToString(ScaleF)
                l_03_P11 = "txt_t2"
                iClamp60 = True

            ' For HSH the middle member is steel. i_hMin = False colours the lying member and the
            ' middle cut as steel.
            Case "HSH"
                If GeoFromInput = True Then
                    d_03_P3 = CurCon.Connection.Holz1.t
                Else
                    d_03_P3 = 8
                End If
                d_03_P2 = ScaleText * CurCon.Connection.Holz1.t

                bem_03_t2 = d_03_P2.ToString(ScaleF)
                BaseTbox_03_ = "txt_t2"

                i_hMin = False
                If GeoFromInput = True Then
                    SHohe1_hMin = CurCon.Connection.Stahl.t
                Else
                    SHohe1_hMin = 1
                End If
                d_03_P2 = ScaleText * CurCon.Connection.Stahl.t

                bem_03_t3 = d_03_P2.ToString(ScaleF)
                l_03_P11 = "txt_tSt"

                ' Middle steel suppresses reinforcement on both faces of the middle section; an
                ' intermediate layer is still drawn.
                iStahlMitte = True
        End Select

        'Achswerte:
        If GeoFromInput = True Then
            ' In schematic mode a nonzero set depth is drawn as 20 % of the drawn outer thickness.
            ' Example: HH with d_03_P3 = 8 gives 1.6. Zero stays zero.
            Setztiefe = CurCon.Connection.VM.Setztiefe
        Else
            If CurCon.Connection.VM.Setztiefe = 0 Then
                Setztiefe = 0
            Else
                Setztiefe = 0.2 * d_03_P3
            End If
        End If

        'Winkel der  VM-Achse zur Senkrechten:
        Alfa = CurCon.Connection.ALFA_RAD
        ' Second angle, added to Alfa for the V_d arrow direction and drawn as its own angle
        ' dimension.
        Alfa_Hmin = CurCon.Connection.ALFA_XY_RAD

        ' With input geometry the layer thickness is taken as given, even when zero.
        If GeoFromInput = True Then
            PThick_hMin = CurCon.Connection.Verstaerkung.t
            Yr1_Cur = CurCon.Connection.Stahl.t
            d_03_P2 = ScaleText * PThick_hMin
            bem_03_Based = d_03_P2.ToString(ScaleF)
        Else
            Yr1_Cur = 1
            ' With no layer thickness, the label falls back to ScaleF itself, which here always
            ' reads "0.0".
            If CurCon.Connection.Verstaerkung.t > 0 Then
                d_03_P2 = ScaleText * CurCon.Connection.Verstaerkung.t
                bem_03_Based = d_03_P2.ToString(ScaleF)
            Else
                bem_03_Based = ScaleF
            End If


            ' Schematic mode draws an existing layer at least 1 unit thick, so it stays visible.
            ' Without any layer the thickness is zero, and all layer offsets below vanish.
            If CurCon.Connection.ZwischenSchichtVorh = True Or CurCon.Connection.VerstaerkungVorh = True Then
                If CurCon.Connection.Verstaerkung.t > 0 Then
                    PThick_hMin = CurCon.Connection.Verstaerkung.t
                Else
                    PThick_hMin = 1
                End If
            Else
                PThick_hMin = 0
            End If
        End If


        ' Number of layers per joint. An intermediate layer counts 1. Reinforcement counts 2 (one
        ' on each face), or 1 when an outer or middle member is steel. Neither present counts 0.
        ' This value multiplies layer widths in every X offset below.
        If CurCon.Connection.ZwischenSchichtVorh = True Then
            Vorh_Schnitt_Mu = 1
        ElseIf CurCon.Connection.VerstaerkungVorh = True Then
            'Annahme: z.Zt. nur Evtl. doppel. V-Lasche für diese
            'tk=ts/2 nur Annahme häufigster Fall

            If iClamp60 = True Or iStahlMitte = True Then
                Vorh_Schnitt_Mu = 1
            Else
                Vorh_Schnitt_Mu = 2
            End If
        Else
            Vorh_Schnitt_Mu = 0
        End If


        'Neigungswinkel der Klammer gegen die Waagerechte
        If CurCon.Connection.VM.Klammer30Gedreht = True Then

            ' Rotated clamps: at Alfa = 0 both angles are 30°. Below 60° the clamp lies at 150°,
            ' and Alfa_V is its angle to the inclined axis, e.g. Alfa = 45° gives 105°. From 60°
            ' on, both are Alfa/2.
            If Alfa = 0 Then
                L_V_min = Math.PI / 6
                Alfa_V = L_V_min

            ElseIf Alfa < Math.PI / 3 Then
                L_V_min = Math.PI * 5 / 6
                Alfa_V = L_V_min - Alfa
            Else
                L_V_min = Alfa / 2
                Alfa_V = L_V_min
            End If
        Else
            ' Unrotated clamps: L_V_min = 0 keeps the slot outline and clamp view unrotated, and
            ' Alfa_V follows the member angle.
            L_V_min = 0
            Alfa_V = Alfa
        End If

        'bestimme die geometrischen Werte gemäß Zugabwicklung der Anschl.:

        'Teil gemäß Vorz. geneigt
        'Werte für liegende Komponente:


        Select Case CurCon.Connection.V_Typ
            ' Width of the cut view. For single shear it is outer + middle + layers. Otherwise it
            ' is 2·(outer + middle/2 + layers), i.e. both outer members and layers once per joint.
            ' Example: schematic HH with one plane and no layers gives 8 + 12 = 20.
            Case "HH", "SH"

                If CurCon.Connection.ScherflaechenMultiplikator = 1 Then
                    l_03_hmin = d_03_P3 + SHohe1_hMin + Vorh_Schnitt_Mu * PThick_hMin
                    ' NumOfsr_s_Ansc is the number of fastener views (1 or 2). It also offsets the
                    ' layer label slots in BemKetten.
                    NumOfsr_s_Ansc = 1     'Anzahl Verb.Mittel Anschl. im Ansicht
                Else
                    l_03_hmin = 2 * (d_03_P3 + SHohe1_hMin / 2 + Vorh_Schnitt_Mu * PThick_hMin)
                    NumOfsr_s_Ansc = 2
                End If

            Case "HHH", "HSH", "SHS"
                l_03_hmin = 2 * (d_03_P3 + SHohe1_hMin / 2 + Vorh_Schnitt_Mu * PThick_hMin)
                NumOfsr_s_Ansc = 2
        End Select

        If SelSr = True Then
            ' Fastener diameter and length come from the global fastener list. SrIndex must be a
            ' valid index there whenever SelSr is True.
            d_03_P = VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SrIndex).d_1
            l_03_vmin = VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SrIndex).l_s
            If (FIRM = "PRIROTO") Then

                ' Reserves two extra dimension slots at the end of BemKetten for the member-size
                ' labels written below.
                NumOfSr_GesAllg = 2

                ' Member widths come from edge distances: the compression distance a2c plus either
                ' a2c or the tension distance a2t, chosen by the angles. Example: a2c = 4, a2t = 6
                ' gives 8 when Alfa_Hmin = 0 and 10 otherwise.
                AhMin = CurCon.aVM_H1.a2c + IIf(Alfa_Hmin = 0, CurCon.aVM_H1.a2c, CurCon.aVM_H1.a2t)
                PHohe_hMin = CurCon.aVM_H2.a2c + IIf(Alfa + Alfa_Hmin > 0, CurCon.aVM_H2.a2t, CurCon.aVM_H2.a2c)

                If CurCon.Connection.ZwischenSchichtVorh = True Then
                    PHohe1_hMin = CurCon.aVM_H2.a2c + IIf(Alfa + Alfa_Hmin > 0, CurCon.aVM_V.a2t, CurCon.aVM_V.a2c)
                Else
                    If CurCon.Connection.VerstaerkungVorh = True Then
                        If Alfa + Alfa_Hmin > 0 Or Alfa_Hmin = 0 Then


                            PHohe1_hMin = CurCon.aVM_H2.a2c + CurCon.aVM_V.a2t
                        Else
                            PHohe1_hMin = CurCon.aVM_H2.a2c + CurCon.aVM_V.a2c
                        End If
                    Else
                        PHohe1_hMin = 0
                    End If
                End If

                ' For group 6 fasteners the projected width d_k·sin is added. This applies to both
                ' members when d_k exceeds ten times d_1, and otherwise only to members whose
                ' material index is in the listed set.
                If VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SrIndex).VM_Grp = 6 Then
                    If VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SrIndex).d_k > 10 * VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SrIndex).d_1 Then
                        AhMin = AhMin + VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SrIndex).d_k * Math.Sin(Alfa_V)
                        PHohe_hMin = PHohe_hMin + VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SrIndex).d_k * Math.Sin(L_V_min)
                    Else

                        Select Case CurCon.Connection.Holz1.MatProp.Material.Index
                            Case 5, 7, 9, 11, 14, 20, 21, 22
                                AhMin = AhMin + VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SrIndex).d_k * Math.Sin(Alfa_V)
                            Case Else
                        End Select




                        Select Case CurCon.Connection.Holz2.MatProp.Material.Index
                            Case 5, 7, 9, 11, 14, 20, 21, 22
                                PHohe_hMin = PHohe_hMin + VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SrIndex).d_k * Math.Sin(L_V_min)

                        End Select
                    End If
                End If
                'Runden auf cm um "normale" Streifen zu erhalten
                AhMin = (Math.Ceiling(10 * AhMin)) / 10
                ' Rounds up to one decimal, e.g. 7.23 → Ceiling(72.3) = 73 → 7.3.
                PHohe_hMin = Math.Ceiling(10 * PHohe_hMin) / 10
            Else
                ' Other firms: the inclined member width is the Max helper over 10·d, outer
                ' thickness and middle thickness (e.g. 6, 8 and 12 for d = 0.6). The lying member
                ' and any layer get the same size.
                AhMin = AllgemeineRoutinen.AllgemeineRoutinenClass.Max(10 * d_03_P, d_03_P3, SHohe1_hMin)
                PHohe_hMin = AhMin
                If CurCon.Connection.ZwischenSchichtVorh = True Or CurCon.Connection.VerstaerkungVorh = True Then
                    PHohe1_hMin = AhMin
                Else
                    PHohe1_hMin = 0
                End If
            End If
        Else
            ' Without a selected fastener, a nominal diameter 0.6 is drawn. The length spans one
            ' shear view minus the set depth, e.g. 20 / 1 − 1.6 = 18.4.
            d_03_P = 0.6
            nColumns = -1
            l_03_vmin = l_03_hmin / CurCon.Connection.ScherflaechenMultiplikator - Setztiefe

            AhMin = AllgemeineRoutinen.AllgemeineRoutinenClass.Max(10 * d_03_P, d_03_P3, SHohe1_hMin)


            PHohe_hMin = AhMin
            If CurCon.Connection.ZwischenSchichtVorh = True Or CurCon.Connection.VerstaerkungVorh = True Then
                PHohe1_hMin = AhMin
            Else
                PHohe1_hMin = 0
            End If


        End If
        ' Side-view length of the lying member to the left of the fastener point, covering its
        ' height, 15·d along the inclined axis and half the inclined width.
        L_V = PHohe_hMin + 15 * d_03_P * Math.Cos(Alfa) + AhMin / 2 * Math.Sin(Alfa)

        PHohe2_hMin = AhMin / 2 * Math.Sin(Alfa) + PHohe_hMin

        ' L_hmin is the drawn length of the inclined member beyond the fastener point, and
        ' PHohe2_hMin is how far the lying member reaches right of it.
        If Alfa = 0 Then

            L_hmin = 3 * PHohe_hMin
            PHohe2_hMin = L_hmin
        ElseIf Alfa = CSng(Math.PI / 2) Then
            L_hmin = 3 / 2 * PHohe_hMin
            PHohe2_hMin = L_V
        Else
            ' Caps the length at 3·height. Example: at Alfa = 30° the second term is 2·PHohe plus
            ' the smaller of about 0.58·PHohe and 2·PHohe, about 2.58·PHohe, so that value is
            ' used.
            L_hmin = Math.Min((3 * PHohe_hMin), (PHohe_hMin / Math.Sin(Alfa) + AllgemeineRoutinen.AllgemeineRoutinenClass.Min(PHohe_hMin / (2 * Math.Cos(Alfa)), PHohe_hMin / Math.Sin(Alfa))))
            PHohe2_hMin = Math.Min((PHohe2_hMin + PHohe_hMin / Math.Tan(Alfa)), L_hmin)
        End If

        ' Total side-view length of the lying member, left part plus right part.
        L_03 = L_V + PHohe2_hMin

        ' Space needed below the lying member for the part of the inclined member that reaches
        ' down. It is clamped to 0 when that part stays inside the member.
        APfeil = AhMin / 2 * Math.Cos(Alfa) + 15 * d_03_P * Math.Sin(Alfa) - PHohe_hMin / 2
        If APfeil < 0 Then APfeil = 0

        'Deckelzapfen:
        phoheAnsV = (L_hmin * Math.Sin(Alfa) + AhMin * Math.Cos(Alfa) + Math.Max(Math.Max(APfeil, 15 * d_03_P), PHohe_hMin / 2))

        ' Width must fit both views side by side, and height must fit the side view. The smaller
        ' factor is used for both axes so that angles and proportions are kept. Example: 6 for
        ' width and 4 for height gives 4 everywhere.
        Scale_03_l = PrintPageWidth / (l_03_hmin + L_03)
        ScaleMu_03_l_ks = PrintPageHeight / phoheAnsV

        ScaleK_03_l = AllgemeineRoutinen.AllgemeineRoutinenClass.Min(Scale_03_l, ScaleMu_03_l_ks)
        Scale_03_l = ScaleK_03_l
        ScaleMu_03_l_ks = ScaleK_03_l

        ' Sizes the chain array as general slots (2 only for PRIROTO with a selected fastener,
        ' else 0) plus one per shear plane view plus layer slots plus one. Len(V_Typ)-1 is the
        ' joint count, e.g. 1 for "HH" and 2 for "HHH". Example: HH, one plane, no layers, not
        ' PRIROTO: 0+1+0+1 = 2, so slots 0..2. ReDim drops the chains of the previous paint.
        ReDim BemKetten(NumOfSr_GesAllg + NumOfsr_s_Ansc + CurCon.Connection.ScherflaechenMultiplikator * Vorh_Schnitt_Mu * (Len(CurCon.Connection.V_Typ) - 1) + 1)

        'Base.X=0/Base.Y=0 für alle Zeichnungsroutinen
        Origin.X = 0
        Origin.Y = 0

        '***       Bemassungssystem 03_

        Base_03_X = 61.6 + L_03 / (L_03 + l_03_hmin) * PrintPageWidth

        ' Fastener point in the side view, at mid-height of the lying member and PHohe2_hMin left
        ' of its right end.
        BasePnt1.X = Base_03_X - 16 - PHohe2_hMin * Scale_03_l
        BasePnt1.Y = (PageProperties.BruttoHeight - 48 _
                      - (APfeil + PHohe_hMin / 2) * ScaleMu_03_l_ks)
        ' Start of the fastener in the cut view, set in by the set depth from the outer member's
        ' left face, on the same Y as BasePnt1.
        Base_01.X = Base_03_X + 32 + Setztiefe * Scale_03_l
        Base_01.Y = BasePnt1.Y

        ReDim a_P02(3)

        ' Lying member corners: 0 bottom-right, 1 bottom-left, 2 top-left, 3 top-right. Screen Y
        ' grows downward, so subtracting heights moves up.
        a_P02(0).X = BasePnt1.X + PHohe2_hMin * Scale_03_l
        a_P02(0).Y = (PageProperties.BruttoHeight - 48) - APfeil * ScaleMu_03_l_ks
        a_P02(1).X = a_P02(0).X - L_03 * Scale_03_l
        a_P02(1).Y = a_P02(0).Y
        a_P02(2).X = a_P02(1).X
        a_P02(2).Y = a_P02(1).Y - PHohe_hMin * ScaleMu_03_l_ks
        a_P02(3).X = a_P02(0).X
        a_P02(3).Y = a_P02(2).Y

        Hohe_03_P0 = a_P02(3).Y + PHohe_hMin * ScaleMu_03_l_ks / 2
        ' Lowest screen Y so far. All thickness labels of the cut view share this baseline.
        Tiefe_03_P00 = a_P02(0).Y

        ' PRIROTO only: the second-to-last slot labels the lying member height as ten times its
        ' value, in whole units, matching its ScaleText of 10.
        If SelSr = True And FIRM = "PRIROTO" Then
            NumOfsr = UBound(BemKetten) - 1

            'Die allgemeinen Bemaßungen sind so enthalten, dass alle gleich orientiert werden im nachhinein
            BemKetten(NumOfsr).NameOfTextBox = ""
            BemKetten(NumOfsr).BasePnt1 = a_P02(1)
            BemKetten(NumOfsr).BasePnt2 = a_P02(2)
            BemKetten(NumOfsr).BemText = (10 * PHohe_hMin).ToString("0")
            BemKetten(NumOfsr).Angle = 90
            BemKetten(NumOfsr).Distance = -24
            BemKetten(NumOfsr).AltPos = "C"c

        End If

        If (i_hMin = True) Then
            draw_Balkenabschnitt(Display, Origin, 0, a_P02, "2S2S", ColorEinstellungen.MyColorTimberSH, ColorEinstellungen.MyColorBlack, False, 0.0F)
            If (FIRM = "TORDETRO" Or FIRM = "BELVARIA") Then
                draw_FibreDirection(Display, a_P02(1), 13, Scale_03_l * PHohe_hMin / 2, 0, Color.Black)
            End If
        Else
            draw_Balkenabschnitt(Display, Origin, 0, a_P02, "2S2S", ColorEinstellungen.MyColorSteel, ColorEinstellungen.MyColorBlack, False, 0.0F)
        End If

        ' Inclined member: a rectangle of width AhMin along the axis at angle Alfa through
        ' BasePnt1. It runs L_hmin up the axis and 15·d back past the fastener point.
        a_P02(0).X = BasePnt1.X + (AhMin / 2 * Math.Sin(Alfa) + L_hmin * Math.Cos(Alfa)) * Scale_03_l
        a_P02(0).Y = BasePnt1.Y + (AhMin / 2 * Math.Cos(Alfa) - L_hmin * Math.Sin(Alfa)) * ScaleMu_03_l_ks
        a_P02(1).X = a_P02(0).X - (L_hmin + 15 * d_03_P) * Math.Cos(Alfa) * Scale_03_l
        a_P02(1).Y = a_P02(0).Y + (L_hmin + 15 * d_03_P) * Math.Sin(Alfa) * ScaleMu_03_l_ks
        ' Y of two inclined member corners. They become the top and bottom of the outer member and
        ' layer sections in the cut view.
        Base_02_min_T = a_P02(1).Y
        a_P02(2).X = a_P02(1).X - AhMin * Math.Sin(Alfa) * Scale_03_l
        a_P02(2).Y = a_P02(1).Y - AhMin * Math.Cos(Alfa) * ScaleMu_03_l_ks
        a_P02(3).X = a_P02(0).X - AhMin * Math.Sin(Alfa) * Scale_03_l
        a_P02(3).Y = a_P02(0).Y - AhMin * Math.Cos(Alfa) * ScaleMu_03_l_ks
        Base_02_max_T = a_P02(3).Y

        Tiefe_03_P00 = Math.Max(Tiefe_03_P00, a_P02(1).Y)

        Dim ScaleK_03_l_neu1 As Single
        ' Free vertical space around Base_01, limited by 70 % of the room below and by the room
        ' above a margin of 38·PicScale.
        ScaleK_03_l_neu1 = Math.Min(0.7 * (PageProperties.BruttoHeight - Base_01.Y), (Base_01.Y - GrafikGrundeinstellungenClass.PicScale * 38))

        ' Horizontal arrow room: 90 % of the gap from the side view edge to the middle of the
        ' outer member.
        CutTextBox_H = 0.9 * (Base_01.X + Scale_03_l * d_03_P3 / 2 - (Base_03_X - 16))
        CutTextBox_V = Math.Min(ScaleK_03_l_neu1, Base_01.X - GrafikGrundeinstellungenClass.PicScale * 38)

        ' Shortens one arrow so the two lengths keep the ratio V_d : N_d. Example: H = 100, V =
        ' 80, N_d = 10, V_d = 5 gives a cap of 50, so V = 50. With N_d = 0 and V_d > 0 the cap is
        ' infinite, so the else branch sets H to 0.
        If CutTextBox_V > CutTextBox_H / CurCon.N_d * CurCon.V_d Then
            If CutTextBox_H <> 0 Then
                CutTextBox_V = CutTextBox_H / CurCon.N_d * CurCon.V_d
            End If
        ElseIf CutTextBox_V <> 0 Then
            CutTextBox_H = CutTextBox_V / CurCon.V_d * CurCon.N_d
        End If

        '#######################################################################
        '############ Bemaßung für Lochschraube hier evtl. Lochanzahl
        If (SelSr = True And FIRM = "PRIROTO") Then
            ' Last slot labels the inclined member width, across its right end when Alfa = 0 and
            ' across its lower end otherwise. The label angle follows the member axis.
            NumOfsr = UBound(BemKetten)

            BemKetten(NumOfsr).NameOfTextBox = ""

            If Alfa = 0 Then
                BemKetten(NumOfsr).BasePnt1 = a_P02(3)
                BemKetten(NumOfsr).BasePnt2 = a_P02(0)
                BemKetten(NumOfsr).Distance = -24
            Else
                BemKetten(NumOfsr).BasePnt1 = a_P02(2)
                BemKetten(NumOfsr).BasePnt2 = a_P02(1)
                BemKetten(NumOfsr).Distance = 24
            End If

            BemKetten(NumOfsr).BemText = (10 * AhMin).ToString("0")
            BemKetten(NumOfsr).Angle = (Alfa / Math.PI * 180) - 90

            BemKetten(NumOfsr).AltPos = "C"c

        End If

        '###########################################################

        If (i_vMin = True) Then
            draw_Balkenabschnitt(Display, Origin, 0, a_P02, "222S", ColorEinstellungen.MyColorTimberSH, ColorEinstellungen.MyColorBlack, False, 0.0F)
            If (FIRM = "TORDETRO" Or FIRM = "BELVARIA") Then
                draw_FibreDirection(Display, a_P02(3), 31, Scale_03_l * PHohe_hMin / 2, Alfa / Math.PI * 180, Color.Black)
            End If
        Else
            draw_Balkenabschnitt(Display, Origin, 0, a_P02, "222S", ColorEinstellungen.MyColorSteel, ColorEinstellungen.MyColorBlack, False, 0.0F)
        End If

        '##############################################################################################################
        '##############################BOHRLOECHER AM S-QUERSCHNITT ZEICHNEN###########################################
        '##############################################################################################################

        If SrIndex <> -1 Then
            ' Group 6 fasteners are drawn as a slot: two circles of diameter d at ±d_k/2, joined
            ' by two lines, rotated by the clamp angle about BasePnt1. The original transform is
            ' restored afterwards, so later drawing is not affected.
            If VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SrIndex).VM_Grp = 6 Then

                MatrixOrg = Display.Transform
                Display.ResetTransform()
                Display.TranslateTransform(BasePnt1.X, BasePnt1.Y)
                Display.RotateTransform(-L_V_min * 180 / Math.PI)

                Display.DrawEllipse(SchraubenPen, -(VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SrIndex).d_k / 2 * ScaleK_03_l), -(d_03_P / 2 * ScaleK_03_l), d_03_P * ScaleK_03_l, d_03_P * ScaleK_03_l)
                Display.DrawEllipse(SchraubenPen, ((VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SrIndex).d_k / 2) - d_03_P) * ScaleK_03_l, -(d_03_P / 2 * ScaleK_03_l), d_03_P * ScaleK_03_l, d_03_P * ScaleK_03_l)

                Display.DrawLine(SchraubenPen, (-(VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SrIndex).d_k / 2) + (d_03_P / 2)) * ScaleK_03_l, -(d_03_P / 2 * ScaleK_03_l), ((VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SrIndex).d_k / 2) - (d_03_P / 2)) * ScaleK_03_l, -(d_03_P / 2 * ScaleK_03_l))
                Display.DrawLine(SchraubenPen, (-(VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SrIndex).d_k / 2) + (d_03_P / 2)) * ScaleK_03_l, (d_03_P / 2 * ScaleK_03_l), ((VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SrIndex).d_k / 2) - (d_03_P / 2)) * ScaleK_03_l, (d_03_P / 2 * ScaleK_03_l))

                Display.Transform = MatrixOrg

            ElseIf (VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SrIndex).Kopfform = "Sechskantkopf") Then
                ' Hexagon heads use a hexagon of size 2·d_1 around the fastener point.
                ReDim Sechskant1(5)

                BaseCr01.X = BasePnt1.X
                BaseCr01.Y = BasePnt1.Y
                GrafikGrundelementeBauteileTeil2.get_PointsSechskant(BaseCr01, 2 * VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SrIndex).d_1, ScaleK_03_l, Sechskant1)

                Display.DrawPolygon(SchraubenPen, Sechskant1)
            Else
                ' Other fasteners, and the case with no fastener, get a circle of radius d centred
                ' on BasePnt1.
                BaseCr01.X = BasePnt1.X - ((d_03_P) * Scale_03_l)
                BaseCr01.Y = BasePnt1.Y - ((d_03_P) * ScaleMu_03_l_ks)
                Display.DrawEllipse(SchraubenPen, BaseCr01.X, BaseCr01.Y, (2 * (d_03_P) * Scale_03_l), (2 * (d_03_P) * ScaleMu_03_l_ks))
            End If
        Else
            BaseCr01.X = BasePnt1.X - ((d_03_P) * Scale_03_l)
            BaseCr01.Y = BasePnt1.Y - ((d_03_P) * ScaleMu_03_l_ks)
            Display.DrawEllipse(SchraubenPen, BaseCr01.X, BaseCr01.Y, (2 * (d_03_P) * Scale_03_l), (2 * (d_03_P) * ScaleMu_03_l_ks))
        End If
        '##############################################################################################################
        '########################Horizontalholz zeichnen############################################################
        '##############################################################################################################
        a_P02(0).X = Base_03_X + 32
        a_P02(0).Y = Base_02_min_T
        a_P02(1).X = a_P02(0).X
        a_P02(1).Y = Base_02_max_T
        a_P02(2).X = a_P02(1).X + d_03_P3 * Scale_03_l
        a_P02(2).Y = a_P02(1).Y
        a_P02(3).X = a_P02(2).X
        a_P02(3).Y = a_P02(0).Y
        If Alfa = 0 Then
            If i_vMin = True = True Then
                draw_Balkenabschnitt(Display, Origin, 0, a_P02, "2222", ColorEinstellungen.MyColorTimberHH, ColorEinstellungen.MyColorBlack, False, 0.0F)
            Else
                draw_Balkenabschnitt(Display, Origin, 0, a_P02, "2222", ColorEinstellungen.MyColorSteel, ColorEinstellungen.MyColorBlack, False, 0.0F)
            End If

        Else
            If i_vMin = True = True Then
                draw_Balkenabschnitt(Display, Origin, 0, a_P02, "2S22", ColorEinstellungen.MyColorTimberSH, ColorEinstellungen.MyColorBlack, False, 0.0F)
            Else
                draw_Balkenabschnitt(Display, Origin, 0, a_P02, "2S22", ColorEinstellungen.MyColorSteel, ColorEinstellungen.MyColorBlack, False, 0.0F)
            End If
        End If

        'WRITE VMTexbox Typ CUT 02 BEM

        NumOfsr = 00
        'Die allgemeinen Bemaßungen sind so enthalten, dass alle gleich orientiert werden im nachhinein
        BemKetten(NumOfsr).NameOfTextBox = BaseTbox_03_
        BemKetten(NumOfsr).BasePnt1.X = a_P02(0).X
        BemKetten(NumOfsr).BasePnt1.Y = Tiefe_03_P00
        BemKetten(NumOfsr).BasePnt2.X = a_P02(3).X
        BemKetten(NumOfsr).BasePnt2.Y = Tiefe_03_P00
        BemKetten(NumOfsr).BemText = bem_03_t2
        BemKetten(NumOfsr).Angle = 0
        BemKetten(NumOfsr).Distance = 24
        BemKetten(NumOfsr).AltPos = "L"c

        'Bemaßung für Anschlussverlauf
        NumOfsr = UBound(BemKetten) - NumOfSr_GesAllg

        BemKetten(NumOfsr).NameOfTextBox = "txt_sVM"

        BemKetten(NumOfsr).BasePnt1 = a_P02(1)

        ' While the set depth box is edited and the value is 0, the dimension spans half the outer
        ' member so it stays visible. The label still shows the input value, not the drawn
        ' schematic depth.
        If NameOfCurTBox = "txt_sVM" And Setztiefe = 0 Then
            BemKetten(NumOfsr).BasePnt2.X = a_P02(1).X + (Scale_03_l * (d_03_P3) / 2)
        Else
            BemKetten(NumOfsr).BasePnt2.X = a_P02(1).X + Scale_03_l * (Setztiefe)
        End If

        BemKetten(NumOfsr).BasePnt2.Y = a_P02(1).Y

        BemKetten(NumOfsr).BemText = (ScaleText * CurCon.Connection.VM.Setztiefe).ToString(ScaleF)
        BemKetten(NumOfsr).Angle = 0
        BemKetten(NumOfsr).Distance = -18
        BemKetten(NumOfsr).AltPos = "L"c


        ' Reinforcement on the outer member's inner face, centred on its height, PHohe1_hMin tall.
        ' It is skipped when the outer member is steel.
        If CurCon.Connection.VerstaerkungVorh = True And iClamp60 = False Then
            a_P02(0).X = a_P02(2).X
            a_P02(0).Y = (a_P02(0).Y + a_P02(1).Y) / 2 - PHohe1_hMin / 2 * ScaleMu_03_l_ks
            a_P02(1).X = a_P02(0).X
            a_P02(1).Y = a_P02(0).Y + (PHohe1_hMin * ScaleMu_03_l_ks)
            a_P02(2).X = a_P02(0).X + PThick_hMin * Scale_03_l
            a_P02(2).Y = a_P02(1).Y
            a_P02(3).X = a_P02(2).X
            a_P02(3).Y = a_P02(0).Y

            If Alfa = 0 Then
                draw_Balkenabschnitt(Display, Origin, 0, a_P02, "2222", ColorEinstellungen.MyColorTimberVHH, ColorEinstellungen.MyColorBlack, False, 0.0F)
            Else
                draw_Balkenabschnitt(Display, Origin, 0, a_P02, "2S22", ColorEinstellungen.MyColorTimberVSH, ColorEinstellungen.MyColorBlack, False, 0.0F)
            End If

            ' Layer labels start right after the outer, middle and second-outer slots. Example: HH
            ' with reinforcement gives UBound 4, so layers use slots 2 and 3 and the set depth
            ' uses slot 4.
            NumOfsr = NumOfsr_s_Ansc + 1
            BemKetten(NumOfsr).NameOfTextBox = "txt_t3"
            BemKetten(NumOfsr).BasePnt1.X = a_P02(0).X
            BemKetten(NumOfsr).BasePnt1.Y = Tiefe_03_P00
            BemKetten(NumOfsr).BasePnt2.X = a_P02(3).X
            BemKetten(NumOfsr).BasePnt2.Y = Tiefe_03_P00
            BemKetten(NumOfsr).BemText = bem_03_Based
            BemKetten(NumOfsr).Angle = 0
            BemKetten(NumOfsr).Distance = 24
            BemKetten(NumOfsr).AltPos = "C"c
            i_Einschnitte += 1

        End If


        ' Three-member and double-shear joints get a second outer member right of the middle one
        ' and its layers, with a layer width on each side.
        If CurCon.Connection.V_Typ = "HHH" Or
           CurCon.Connection.V_Typ = "HSH" Or
           CurCon.Connection.V_Typ = "SHS" Or
           CurCon.Connection.ScherflaechenMultiplikator = 2 Then

            a_P02(0).X = Base_03_X + 32 + (d_03_P3 + SHohe1_hMin + (2 * Vorh_Schnitt_Mu) * PThick_hMin) * Scale_03_l
            a_P02(0).Y = Base_02_min_T
            a_P02(1).X = a_P02(0).X
            a_P02(1).Y = Base_02_max_T
            a_P02(2).X = a_P02(1).X + d_03_P3 * Scale_03_l
            a_P02(2).Y = a_P02(1).Y
            a_P02(3).X = a_P02(2).X
            a_P02(3).Y = a_P02(0).Y

            ' Mirror of Base_01: the set depth is measured in from the second outer member's right
            ' face, for the second fastener view at 180°.
            Base_01_4.X = a_P02(2).X - (Setztiefe * Scale_03_l)
            Base_01_4.Y = Base_01.Y

            If Alfa = 0 Then
                If i_vMin = True = True Then
                    draw_Balkenabschnitt(Display, Origin, 0, a_P02, "2222", ColorEinstellungen.MyColorTimberHH, ColorEinstellungen.MyColorBlack, False, 0.0F)
                Else
                    draw_Balkenabschnitt(Display, Origin, 0, a_P02, "2222", ColorEinstellungen.MyColorSteel, ColorEinstellungen.MyColorBlack, False, 0.0F)
                End If
            Else
                If i_vMin = True = True Then
                    draw_Balkenabschnitt(Display, Origin, 0, a_P02, "2S22", ColorEinstellungen.MyColorTimberSH, ColorEinstellungen.MyColorBlack, False, 0.0F)
                Else
                    draw_Balkenabschnitt(Display, Origin, 0, a_P02, "2S22", ColorEinstellungen.MyColorSteel, ColorEinstellungen.MyColorBlack, False, 0.0F)
                End If

            End If

            'WRITE VMTexbox Typ CUT 02 BEM
            NumOfsr = 02
            BemKetten(NumOfsr).NameOfTextBox = BaseTbox_03_
            BemKetten(NumOfsr).BasePnt1.X = a_P02(0).X
            BemKetten(NumOfsr).BasePnt1.Y = Tiefe_03_P00
            BemKetten(NumOfsr).BasePnt2.X = a_P02(3).X
            BemKetten(NumOfsr).BasePnt2.Y = Tiefe_03_P00
            BemKetten(NumOfsr).BemText = bem_03_t2
            BemKetten(NumOfsr).Angle = 0
            BemKetten(NumOfsr).Distance = 24
            BemKetten(NumOfsr).AltPos = "R"c
            ' Mirrored reinforcement on the second outer member's left face. It reuses the
            ' member's left edge and vertical extent still held in a_P02.
            If (CurCon.Connection.VerstaerkungVorh = True And iClamp60 = False) = True Then
                a_P02(0).Y = (a_P02(0).Y + a_P02(1).Y) / 2 - (PHohe1_hMin / 2 * ScaleMu_03_l_ks)
                a_P02(1).X = a_P02(0).X
                a_P02(1).Y = (a_P02(0).Y + (PHohe1_hMin * ScaleMu_03_l_ks))
                a_P02(2).X = a_P02(0).X - PThick_hMin * Scale_03_l
                a_P02(2).Y = a_P02(1).Y
                a_P02(3).X = a_P02(2).X
                a_P02(3).Y = a_P02(0).Y
                If Alfa = 0 Then
                    draw_Balkenabschnitt(Display, Origin, 0, a_P02, "2222", ColorEinstellungen.MyColorTimberVHH, ColorEinstellungen.MyColorBlack, False, 0.0F)
                Else
                    draw_Balkenabschnitt(Display, Origin, 0, a_P02, "2S22", ColorEinstellungen.MyColorTimberVSH, ColorEinstellungen.MyColorBlack, False, 0.0F)
                End If

                NumOfsr = NumOfsr_s_Ansc + 1 + i_Einschnitte
                BemKetten(NumOfsr).NameOfTextBox = "txt_t3"
                BemKetten(NumOfsr).BasePnt1.X = a_P02(3).X
                BemKetten(NumOfsr).BasePnt1.Y = Tiefe_03_P00
                BemKetten(NumOfsr).BasePnt2.X = a_P02(0).X
                BemKetten(NumOfsr).BasePnt2.Y = Tiefe_03_P00
                BemKetten(NumOfsr).BemText = bem_03_Based
                BemKetten(NumOfsr).Angle = 0
                BemKetten(NumOfsr).Distance = 24
                BemKetten(NumOfsr).AltPos = "C"c
                i_Einschnitte += 1


            End If
        End If

        ' Middle member cut, placed after the outer member and one layer width. It has the same
        ' height and Y as the lying member in the side view.
        a_P02(0).X = Base_03_X + 32 + (d_03_P3 + (Vorh_Schnitt_Mu * PThick_hMin)) * Scale_03_l
        a_P02(0).Y = (PageProperties.BruttoHeight - 48) - APfeil * ScaleMu_03_l_ks
        a_P02(1).X = a_P02(0).X
        a_P02(1).Y = a_P02(0).Y - PHohe_hMin * ScaleMu_03_l_ks
        a_P02(2).X = a_P02(1).X + SHohe1_hMin * Scale_03_l
        a_P02(2).Y = a_P02(1).Y
        a_P02(3).X = a_P02(2).X
        a_P02(3).Y = a_P02(0).Y
        If i_hMin = True Then
            draw_Balkenabschnitt(Display, Origin, 0, a_P02, "2222", ColorEinstellungen.MyColorTimberHH, ColorEinstellungen.MyColorBlack, False, 0.0F)
        Else
            draw_Balkenabschnitt(Display, Origin, 0, a_P02, "2222", ColorEinstellungen.MyColorSteel, ColorEinstellungen.MyColorBlack, False, 0.0F)
        End If

        '##############################################################################################################
        '########################Vertikalholz zeichnen############################################################
        '##############################################################################################################
        'WRITE VMTexbox Typ CUT 01 BEM
        NumOfsr = 01
        BemKetten(NumOfsr).NameOfTextBox = l_03_P11
        BemKetten(NumOfsr).BasePnt1.X = a_P02(0).X
        ' Same baseline as slot 0, which was set to Tiefe_03_P00.
        BemKetten(NumOfsr).BasePnt1.Y = BemKetten(00).BasePnt1.Y
        BemKetten(NumOfsr).BasePnt2.X = a_P02(3).X
        BemKetten(NumOfsr).BasePnt2.Y = BemKetten(NumOfsr).BasePnt1.Y
        BemKetten(NumOfsr).BemText = bem_03_t3
        BemKetten(NumOfsr).Angle = 0
        BemKetten(NumOfsr).Distance = 24
        BemKetten(NumOfsr).AltPos = "C"c

        ' And binds tighter than Or, so an intermediate layer is drawn even when the middle member
        ' is steel.
        If CurCon.Connection.VerstaerkungVorh = True And iStahlMitte = False Or CurCon.Connection.ZwischenSchichtVorh = True Then
            a_P02(0).Y = (a_P02(0).Y + a_P02(1).Y) / 2 - PHohe1_hMin / 2 * ScaleMu_03_l_ks
            a_P02(1).X = a_P02(0).X
            a_P02(1).Y = a_P02(0).Y + (PHohe1_hMin * ScaleMu_03_l_ks)
            a_P02(2).X = a_P02(0).X - PThick_hMin * Scale_03_l
            a_P02(2).Y = a_P02(1).Y
            a_P02(3).X = a_P02(2).X
            a_P02(3).Y = a_P02(0).Y
            draw_Balkenabschnitt(Display, Origin, 0, a_P02, "2222", ColorEinstellungen.MyColorTimberVHH, ColorEinstellungen.MyColorBlack, False, 0.0F)

            NumOfsr = NumOfsr_s_Ansc + 1 + i_Einschnitte
            BemKetten(NumOfsr).NameOfTextBox = "txt_t3"
            BemKetten(NumOfsr).BasePnt1.X = a_P02(3).X
            BemKetten(NumOfsr).BasePnt1.Y = Tiefe_03_P00
            BemKetten(NumOfsr).BasePnt2.X = a_P02(0).X
            BemKetten(NumOfsr).BasePnt2.Y = Tiefe_03_P00
            BemKetten(NumOfsr).BemText = bem_03_Based
            BemKetten(NumOfsr).Angle = 0
            BemKetten(NumOfsr).Distance = 24
            BemKetten(NumOfsr).AltPos = "C"c
            i_Einschnitte += 1
        End If

        ' Right-face layer of the middle member: the previous layer rectangle is shifted right by
        ' the middle width, keeping its Y and height. This depends on the identical condition
        ' above having just filled a_P02.
        If Len(CurCon.Connection.V_Typ) = 3 Or CurCon.Connection.ScherflaechenMultiplikator = 2 Then
            If CurCon.Connection.VerstaerkungVorh = True And iStahlMitte = False Or CurCon.Connection.ZwischenSchichtVorh = True Then
                'Schale 3

                a_P02(0).X = a_P02(0).X + SHohe1_hMin * Scale_03_l
                a_P02(1).X = a_P02(0).X
                a_P02(2).X = a_P02(0).X + PThick_hMin * Scale_03_l
                a_P02(3).X = a_P02(2).X

                draw_Balkenabschnitt(Display, Origin, 0, a_P02, "2222", ColorEinstellungen.MyColorTimberVHH, ColorEinstellungen.MyColorBlack, False, 0.0F)

                NumOfsr = NumOfsr_s_Ansc + 1 + i_Einschnitte
                BemKetten(NumOfsr).NameOfTextBox = "txt_t3"
                BemKetten(NumOfsr).BasePnt1.X = a_P02(0).X
                BemKetten(NumOfsr).BasePnt1.Y = Tiefe_03_P00
                BemKetten(NumOfsr).BasePnt2.X = a_P02(3).X
                BemKetten(NumOfsr).BasePnt2.Y = Tiefe_03_P00
                BemKetten(NumOfsr).BemText = bem_03_Based
                BemKetten(NumOfsr).Angle = 0
                BemKetten(NumOfsr).Distance = 24
                BemKetten(NumOfsr).AltPos = "C"c

            End If
        End If

        '##############################################################################################################
        '##############################SCHRAUBENANSICHT ZEICHNEN#######################################################
        '##############################################################################################################
        Dim Base_Scr01_P1, Base_Scr01_P2 As Drawing.PointF

        ' Fastener view in the cut. Group 6 clamps are drawn between two points d_k·sin(L_V_min)
        ' apart. The other cases use draw_SchraubenAnsicht. Double shear adds a mirrored view from
        ' Base_01_4.
        If SrIndex <> -1 Then
            If VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SrIndex).VM_Grp = 6 Then
                Base_Scr01_P1 = Base_01
                Base_Scr01_P2 = Base_01
                Base_Scr01_P1.Y = Base_01.Y - ((VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SrIndex).d_k / 2) * Math.Sin(L_V_min) * ScaleMu_03_l_ks)
                Base_Scr01_P2.Y = Base_01.Y + ((VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SrIndex).d_k / 2) * Math.Sin(L_V_min) * ScaleMu_03_l_ks)
                draw_KlammerAnsicht(Display, Base_Scr01_P1, Base_Scr01_P2, 0, l_03_vmin * Scale_03_l, d_03_P * ScaleMu_03_l_ks, FIRM, 1.0F)
                If (CurCon.Connection.ScherflaechenMultiplikator = 2) Then
                    Base_Scr01_P1 = Base_01_4
                    Base_Scr01_P2 = Base_01_4
                    Base_Scr01_P1.Y = Base_01_4.Y - ((VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SrIndex).d_k / 2) * Math.Sin(L_V_min) * ScaleMu_03_l_ks)
                    Base_Scr01_P2.Y = Base_01_4.Y + ((VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SrIndex).d_k / 2) * Math.Sin(L_V_min) * ScaleMu_03_l_ks)
                    draw_KlammerAnsicht(Display, Base_Scr01_P1, Base_Scr01_P2, 180, l_03_vmin * Scale_03_l, d_03_P * ScaleMu_03_l_ks, FIRM, 1.0F)
                End If
            Else
                draw_SchraubenAnsicht(Display, Base_01, 0, l_03_vmin * Scale_03_l, d_03_P * ScaleMu_03_l_ks, FIRM, 1.0F, nColumns, ScaleK_03_l)
                If (CurCon.Connection.ScherflaechenMultiplikator = 2) Then
                    draw_SchraubenAnsicht(Display, Base_01_4, 180, l_03_vmin * Scale_03_l, d_03_P * ScaleMu_03_l_ks, FIRM, 1.0F, nColumns, ScaleK_03_l)
                End If
            End If
        Else
            draw_SchraubenAnsicht(Display, Base_01, 0, l_03_vmin * Scale_03_l, d_03_P * ScaleMu_03_l_ks, FIRM, 1.0F, nColumns, ScaleK_03_l)
            If (CurCon.Connection.ScherflaechenMultiplikator = 2) Then
                draw_SchraubenAnsicht(Display, Base_01_4, 180, l_03_vmin * Scale_03_l, d_03_P * ScaleMu_03_l_ks, FIRM, 1.0F, nColumns, ScaleK_03_l)
            End If
        End If

        ' Moves the N_d arrow anchor to the middle of the outer member.
        Base_01.X = Base_01.X + Scale_03_l * (d_03_P3) / 2


        ' Forces are drawn only when nonzero or while being edited. The label is scaled by ScaleFE
        ' and formatted with ScaleFK. V_d points along Alfa + Alfa_Hmin in degrees, and N_d points
        ' at 180°.
        If CurCon.V_d <> 0 Or NameOfCurTBox = "txt_V_d" Then
            draw_SingleForce(Display, BasePnt1, CutTextBox_V, (Alfa + Alfa_Hmin) * 180 / Math.PI, IIf((NameOfCurTBox = "txt_V_d"), ColorEinstellungen.MyColorHighlight, ColorEinstellungen.MyColorBlack), (ScaleFE * CurCon.V_d).ToString(ScaleFK))
        End If

        If CurCon.N_d <> 0 Or NameOfCurTBox = "txt_N_d" Then
            draw_SingleForce(Display, Base_01, CutTextBox_H, 180, IIf((NameOfCurTBox = "txt_N_d"), ColorEinstellungen.MyColorHighlight, ColorEinstellungen.MyColorBlack), (ScaleFE * CurCon.N_d).ToString(ScaleFK))
        End If


        ' The angle arc radius is just beyond the shorter of the two member extents. Labels show
        ' whole degrees.
        If (Alfa <> 0 Or NameOfCurTBox = "txt_ALFA1") Then
            WinkelBemassung(Display, BasePnt1, 0, Alfa / Math.PI * 180,
                            1.05 * Math.Min(PHohe2_hMin, L_hmin) * ScaleK_03_l,
                            (Alfa / Math.PI * 180).ToString(0), IIf((NameOfCurTBox = "txt_ALFA1"), ColorEinstellungen.MyColorHighlight, ColorEinstellungen.MyColorBlack))
        End If
        ' Second arc starts at Alfa and sweeps by Alfa_Hmin, on the V_d arrow radius. Its label is
        ' unsigned.
        If (Alfa_Hmin <> 0 Or NameOfCurTBox = "txt_ALFA_XY") Then

            WinkelBemassung(Display, BasePnt1, Alfa / Math.PI * 180,
                            Alfa_Hmin / Math.PI * 180,
                            (1 * CutTextBox_V),
                            Math.Abs((Alfa_Hmin / Math.PI * 180)).ToString(0), IIf((NameOfCurTBox = "txt_ALFA_XY"), ColorEinstellungen.MyColorHighlight, ColorEinstellungen.MyColorBlack))

        End If

        ' Runs after every BemKetten slot of this paint has been written.
        draw_Bemassung(Display, NameOfCurTBox)

        ' Releases the pen created at the start of the method.
        SchraubenPen.Dispose()

    End Sub


End Class
