' Checks a timber beam with an opening for shear, bending and the tension force across the grain,
' then finds how many reinforcing screws of each candidate type carry that force. Both
' Nachweis_M09_* entry points fill the shared Statik_M09 structure in a fixed order. First
' get_Statik_M09_Einwirkung derives design strengths, stress ratios and F_t90d. Then
' get_Statik_M09_SchraubenVerstaerkung sets length limits and spacing factors. Finally
' check_Statik_M09SchraubenVerstaerkung reads both results for one screw, writes its count and
' capacities into the screw record and sets its tree icon. The screw list in VMTreeVerwalten must
' hold at least one entry, because element 0 is read unconditionally.
Imports MyDBCom
Imports NormEinstellungen

Public Class StatikM09_Berechnung

    'Eingangswerte von VB6
    Public Property DBCom() As DBCommands
    Public Property Sprache() As Spracheinstellungen
    ''' <summary>
    ''' Compared against "SOLLAVO" and "TORDETRO" in the screw check to choose the placement offset
    ''' and the capacity formula.
    ''' </summary>
    Public Property FIRM() As String
    ''' <summary>
    ''' Must be assigned before any calculation, since it supplies the characteristic values, k_mod
    ''' and k_cr.
    ''' </summary>
    Public Property Statik_DIN_AnhangF_Obj() As Statik_DIN.Statik_DIN_AnhangF


#Region "M09 Holzbalkenhuhnerbalken"

    ''' <summary>
    ''' -> von M06 an M09 übergibt Structure mit eingaberwerten einwirkung und VM analysen
    ''' </summary> 
    Public Sub Nachweis_M09_SelectedScrew(ByRef M09 As Statik_M09, ByRef CurSr As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateVM_Parameter)
        'M09 Structure mit Eingabedaten aufbereiten
        get_Statik_M09_Einwirkung(M09)
        ' The order matters: the check reads TauZUfd, SigmaZUfmd, F_t90d and charWerte from the
        ' first call and the length limits and spacing from the second.
        get_Statik_M09_SchraubenVerstaerkung(M09)

        ' CurSr is passed ByRef, so the caller receives the screw count, l_ef, f_1k, R_axk and
        ' R_axd written by the check.
        check_Statik_M09SchraubenVerstaerkung(M09, CurSr)
    End Sub

    ''' <summary>
    ''' Runs the same preparation once and then checks every screw in the list against it. After the
    ''' loop, M09.SchraubenVerstaerkung holds the values of the last screw checked.
    ''' </summary>
    Public Sub Nachweis_M09_ForAllScrews(ByRef M09 As Statik_M09)
        'M09 Structure mit Eingabedaten aufbereiten
        get_Statik_M09_Einwirkung(M09)
        get_Statik_M09_SchraubenVerstaerkung(M09)

        For i As Integer = 0 To UBound(VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe)
            ' The check already sets these icon indexes itself; here they are set again from its
            ' return value, 0 for pass and 1 for fail.
            If check_Statik_M09SchraubenVerstaerkung(M09, VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(i)) Then
                VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(i).VM_Node.ImageIndex = 0
                VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(i).VM_Node.SelectedImageIndex = 0
            Else
                VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(i).VM_Node.ImageIndex = 1
                VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(i).VM_Node.SelectedImageIndex = 1
            End If
        Next i
    End Sub

    Public Sub get_Statik_M09_Einwirkung(ByRef M09 As Statik_M09)
        Dim h_0, h_u, a_1 As Single

        ' Design strengths follow f_d = f_k · k_mod / γ_M; for example f_vk 4.0, k_mod 0.8 and γ_M
        ' 1.3 give f_vd ≈ 2.46.
        M09.Einwirkung.charWerte = Statik_DIN_AnhangF_Obj.get_charFestigkeiten(M09.Eingabe.MatIndex, M09.Eingabe.b)
        M09.Einwirkung.k_Mod = Statik_DIN_AnhangF_Obj.get_kMod(M09.Eingabe.MatGrpIndex, M09.Eingabe.NKL, M09.Eingabe.LED)
        M09.Einwirkung.g_M = M09.Einwirkung.charWerte.GAMMA_M
        M09.Einwirkung.f_vd = M09.Einwirkung.charWerte.f_vk * M09.Einwirkung.k_Mod / M09.Einwirkung.charWerte.GAMMA_M
        M09.Einwirkung.f_md = M09.Einwirkung.charWerte.f_mk * M09.Einwirkung.k_Mod / M09.Einwirkung.charWerte.GAMMA_M

        ' With RechteckForm the full h_d is used as a_1. Otherwise only 70 % of h_d is used, and
        ' h_r gains 0.15·h_d above the smaller chord height.
        If M09.Eingabe.RechteckForm Then
            a_1 = M09.Eingabe.h_d
            M09.Einwirkung.h_r = AllgemeineRoutinen.AllgemeineRoutinenClass.Min(M09.Eingabe.h_ro, M09.Eingabe.h_ru)
        Else
            a_1 = 0.7 * M09.Eingabe.h_d
            M09.Einwirkung.h_r = AllgemeineRoutinen.AllgemeineRoutinenClass.Min(M09.Eingabe.h_ro, M09.Eingabe.h_ru) + 0.15 * M09.Eingabe.h_d
        End If
        ' Residual beam depth left beside the opening, used as the shear area height below.
        M09.Einwirkung.h_Rest = M09.Eingabe.h - a_1

        ' Both ratios are clamped before use. For example, a = 30 and h = 40 gives h_0 = 0.75,
        ' while h_u is limited to the range 0.1 to 0.4.
        h_0 = M09.Eingabe.a / M09.Eingabe.h
        If h_0 < 0.1 Then h_0 = 0.1
        If h_0 > 1 Then h_0 = 1

        h_u = a_1 / M09.Eingabe.h
        If h_u < 0.1 Then h_u = 0.1
        If h_u > 0.4 Then h_u = 0.4

        ' The norm check is an exact string comparison. Under DIN 1052:2008-12 no crack factor is
        ' applied, so b_ef equals b.
        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            M09.Einwirkung.k_cr = 1.0#
            M09.Einwirkung.b_ef = M09.Eingabe.b
        Else
            M09.Einwirkung.k_cr = Statik_DIN_AnhangF_Obj.get_k_cr(M09.Einwirkung.charWerte.MatGrpIndex)
            M09.Einwirkung.b_ef = M09.Einwirkung.k_cr * M09.Eingabe.b
        End If
        ' For example, h_0 = 0.75 and h_u = 0.25 give 1.84 · 1.75 · 0.758 ≈ 2.44.
        M09.Einwirkung.kappa = 1.84 * (1 + h_0) * Math.Pow(h_u, 0.2)

        M09.Einwirkung.Tau = M09.Einwirkung.kappa * 1.5 * M09.Eingabe.V_d / (M09.Einwirkung.b_ef * M09.Einwirkung.h_Rest)
        ' A ratio above 1 makes the screw check fail immediately for every screw.
        M09.Einwirkung.TauZUfd = M09.Einwirkung.Tau / M09.Einwirkung.f_vd

        ' The shear share of the tension force depends only on a_1/h. With a_1/h = 0.25 it is V_d
        ' · 0.0625 · 2.9375 ≈ 0.184·V_d.
        M09.Einwirkung.F_tVd = M09.Eingabe.V_d * a_1 / (4 * M09.Eingabe.h) * (3 - (a_1 / M09.Eingabe.h) ^ 2)
        ' The moment share uses M_d scaled by 100, the same scaling the bending stresses below
        ' use.
        M09.Einwirkung.F_tMd = 0.008 * M09.Eingabe.M_d * 100 / M09.Einwirkung.h_r

        M09.Einwirkung.F_t90d = M09.Einwirkung.F_tVd + M09.Einwirkung.F_tMd

        Dim a_o, a_u, a_ou As Single

        ' Under DIN the bending ratio is fixed at 0, so only the shear ratio can stop the screw
        ' check there.
        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            M09.Einwirkung.SigmaZUfmd = 0.0#
        Else
            ' Areas and section moduli of the upper and lower chords beside the opening.
            M09.Einwirkung.A_o = M09.Eingabe.b * M09.Eingabe.h_ro
            M09.Einwirkung.W_o = M09.Eingabe.b * M09.Eingabe.h_ro ^ 2 / 6.0#
            M09.Einwirkung.A_u = M09.Eingabe.b * M09.Eingabe.h_ru
            M09.Einwirkung.W_u = M09.Eingabe.b * M09.Eingabe.h_ru ^ 2 / 6.0#

            ' The distance from each chord's centroid to the beam's mid-height, used for the
            ' parallel-axis terms in W_n.
            a_o = M09.Eingabe.h / 2 - M09.Eingabe.h_ro / 2
            a_u = M09.Eingabe.h / 2 - M09.Eingabe.h_ru / 2

            a_ou = (a_o * M09.Eingabe.h_ro - a_u * M09.Eingabe.h_ru) / (M09.Eingabe.h_ro + M09.Eingabe.h_ru)
            ' Net section modulus is the combined moment of inertia of both chords about
            ' mid-height, divided by h/2.
            M09.Einwirkung.W_n = ((M09.Eingabe.b * M09.Eingabe.h_ro ^ 3 / 12 + M09.Einwirkung.A_o * a_o ^ 2) + _
                               (M09.Eingabe.b * M09.Eingabe.h_ru ^ 3 / 12 + M09.Einwirkung.A_u * a_u ^ 2)) / (M09.Eingabe.h / 2)


            ' The local chord moments split V_d·a/2 in proportion to each chord's area.
            M09.Einwirkung.M_od = M09.Einwirkung.A_o / (M09.Einwirkung.A_u + M09.Einwirkung.A_o) * M09.Eingabe.V_d * M09.Eingabe.a / 2
            M09.Einwirkung.M_ud = M09.Einwirkung.A_u / (M09.Einwirkung.A_u + M09.Einwirkung.A_o) * M09.Eingabe.V_d * M09.Eingabe.a / 2

            M09.Einwirkung.SIGMA_od = M09.Eingabe.M_d * 100 / M09.Einwirkung.W_n
            M09.Einwirkung.SIGMA_ud = M09.Eingabe.M_d * 100 / M09.Einwirkung.W_n

            ' Local chord bending is added only for the RechteckForm case; otherwise both stresses
            ' come from the global moment alone.
            If M09.Eingabe.RechteckForm Then
                M09.Einwirkung.SIGMA_od = M09.Einwirkung.SIGMA_od + M09.Einwirkung.M_od / M09.Einwirkung.W_o
                M09.Einwirkung.SIGMA_ud = M09.Einwirkung.SIGMA_ud + M09.Einwirkung.M_ud / M09.Einwirkung.W_u
            End If

            ' The larger of the two chord stresses governs the ratio.
            M09.Einwirkung.SigmaZUfmd = Math.Max(M09.Einwirkung.SIGMA_od, M09.Einwirkung.SIGMA_ud) / M09.Einwirkung.f_md
        End If
    End Sub

    ''' <summary>
    ''' Prepares the screw geometry limits that do not depend on the individual screw.
    ''' </summary>
    Public Sub get_Statik_M09_SchraubenVerstaerkung(ByRef M09 As Statik_M09)

        If M09.Eingabe.RechteckForm Then
            ' These chord heights bound where a screw's threaded parts can anchor. The
            ' non-rectangular case adds the same 0.15·h_d used for h_r.
            M09.SchraubenVerstaerkung.min_l_ad = AllgemeineRoutinen.AllgemeineRoutinenClass.Min(M09.Eingabe.h_ro, M09.Eingabe.h_ru)
            M09.SchraubenVerstaerkung.max_l_ad = AllgemeineRoutinen.AllgemeineRoutinenClass.Max(M09.Eingabe.h_ro, M09.Eingabe.h_ru)
        Else
            M09.SchraubenVerstaerkung.min_l_ad = AllgemeineRoutinen.AllgemeineRoutinenClass.Min(M09.Eingabe.h_ro, M09.Eingabe.h_ru) + 0.15 * M09.Eingabe.h_d
            M09.SchraubenVerstaerkung.max_l_ad = AllgemeineRoutinen.AllgemeineRoutinenClass.Max(M09.Eingabe.h_ro, M09.Eingabe.h_ru) + 0.15 * M09.Eingabe.h_d
        End If

        M09.SchraubenVerstaerkung.erf_lo_max = 0.0#
        M09.SchraubenVerstaerkung.erf_lo_min = 0.0#

        ' min_l ends up 0 and max_l equals the beam height h; screws whose length l_s falls
        ' outside this range are flagged as failing.
        M09.SchraubenVerstaerkung.min_l = M09.SchraubenVerstaerkung.erf_lo_max
        M09.SchraubenVerstaerkung.max_l = M09.Eingabe.h

        ' Only the type of the first listed screw sets the spacing factors for all screws. Other
        ' type strings leave a_1c, a_2 and a_2c unchanged.
        Select Case VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(0).VM_Typ
            Case "WT-T"
                M09.SchraubenVerstaerkung.a_1c = 5.0#
                M09.SchraubenVerstaerkung.a_2 = 2.5#
                M09.SchraubenVerstaerkung.a_2c = 3.0#

            Case "ASSY VG" '"ASSY-VG" <> "ASSY VG" componentArt Variable
                M09.SchraubenVerstaerkung.a_1c = 5.0#
                M09.SchraubenVerstaerkung.a_2 = 2.5#
                M09.SchraubenVerstaerkung.a_2c = 3.0#
        End Select
    End Sub

    ''' <summary>
    ''' Returns True when the shear and bending ratios are at most 1, the screw length fits, at
    ''' least one screw fits across b, and some count up to the loop limit carries F_t90d. The
    ''' passing count is stored in CurSr.Anzahl.
    ''' </summary>
    Private Function check_Statik_M09SchraubenVerstaerkung(ByRef M09 As Statik_M09, ByRef CurSr As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateVM_Parameter) As Boolean
        'SCHRAUBENPAARWEISE GENAU IN HOLZEBENE FÜR JEDE SCHRAUBE EIN STATUS

        Dim aufrunden As Boolean = True

        If M09.Einwirkung.TauZUfd > 1 Or M09.Einwirkung.SigmaZUfmd > 1 Then
            aufrunden = False
        Else
            'SOLLAVO, Forsterzapfen, EJOT Holzbauschrauben
            If FIRM = "SOLLAVO" Or CurSr.Kopfform = "Zylinderkopf" Then
                ' The offset is how far the chord height extends beyond half the screw length,
                ' never negative.
                M09.SchraubenVerstaerkung.sVMmax = Math.Max(0, M09.SchraubenVerstaerkung.max_l_ad - (CurSr.l_s / 2))
                M09.SchraubenVerstaerkung.sVMmin = Math.Max(0, M09.SchraubenVerstaerkung.min_l_ad - CurSr.l_s / 2)
            Else
                M09.SchraubenVerstaerkung.sVMmax = 0.0#
                M09.SchraubenVerstaerkung.sVMmin = 0.0#
            End If
            If M09.SchraubenVerstaerkung.sVMmin < 0.0# Then
                M09.SchraubenVerstaerkung.sVMmin = 0.0#
            End If


            'pts or vm parts are oriented/symmetric to the middle,
            'therefore they are also in the same board and no sVM is needed
            If FIRM <> "SOLLAVO" And CurSr.Kopfform <> "Zylinderkopf" Then
                M09.SchraubenVerstaerkung.sVMmax = 0.0#
                M09.SchraubenVerstaerkung.sVMmin = 0.0#
            End If

            ' lSr_o is the smaller offset-adjusted chord height, and lSr_u is the screw length
            ' left beyond the larger. For example, heights 12 and 10 with no offset and l_s = 30
            ' give lSr_o = 10 and lSr_u = 18.
            M09.SchraubenVerstaerkung.lSr_o = Math.Max(0.0F, Math.Min(M09.SchraubenVerstaerkung.max_l_ad - M09.SchraubenVerstaerkung.sVMmax, M09.SchraubenVerstaerkung.min_l_ad - M09.SchraubenVerstaerkung.sVMmin))
            M09.SchraubenVerstaerkung.lSr_u = Math.Max(0.0F, CurSr.l_s - _
                                                  Math.Max(M09.SchraubenVerstaerkung.max_l_ad - M09.SchraubenVerstaerkung.sVMmax, _
                                                      M09.SchraubenVerstaerkung.min_l_ad - M09.SchraubenVerstaerkung.sVMmin))

            ' Each side's effective length is further limited by the screw's thread length for
            ' that side, b at the tip and bKopf at the head.
            M09.SchraubenVerstaerkung.l_ef_u = Math.Min(M09.SchraubenVerstaerkung.lSr_u, CurSr.b)
            M09.SchraubenVerstaerkung.l_ef_o = Math.Min(M09.SchraubenVerstaerkung.lSr_o, CurSr.bKopf)

            M09.SchraubenVerstaerkung.VM.MainParas = CurSr
            ' The head-side length is zeroed when the tip-side length is below 4·d_1, and the tip
            ' side is zeroed in the same way by the head-side length.
            If M09.SchraubenVerstaerkung.l_ef_u < 4 * M09.SchraubenVerstaerkung.VM.MainParas.d_1 Then
                M09.SchraubenVerstaerkung.VM.VMKopf.L_ef = 0.0#
            Else
                M09.SchraubenVerstaerkung.VM.VMKopf.L_ef = Math.Min(M09.SchraubenVerstaerkung.lSr_o, CurSr.bKopf)
            End If

            If M09.SchraubenVerstaerkung.l_ef_o < 4 * M09.SchraubenVerstaerkung.VM.MainParas.d_1 Then
                M09.SchraubenVerstaerkung.VM.VMSpitze.L_ef = 0.0#
            Else
                M09.SchraubenVerstaerkung.VM.VMSpitze.L_ef = Math.Min(M09.SchraubenVerstaerkung.lSr_u, CurSr.b)
            End If

            M09.SchraubenVerstaerkung.VM.VMSchaft.L_ef = 0.0#

            ' Both screw parts receive the same material data from the beam, with the angle fixed
            ' at 90 degrees.
            M09.SchraubenVerstaerkung.VM.VMKopf.ROH_Mat = M09.Einwirkung.charWerte.ROH
            M09.SchraubenVerstaerkung.VM.VMSpitze.ROH_Mat = M09.Einwirkung.charWerte.ROH

            M09.SchraubenVerstaerkung.VM.VMKopf.ParaWT.BETA_Grad = 90.0#
            M09.SchraubenVerstaerkung.VM.VMSpitze.ParaWT.BETA_Grad = 90.0#

            M09.SchraubenVerstaerkung.VM.VMKopf.k_mod = M09.Einwirkung.k_Mod
            M09.SchraubenVerstaerkung.VM.VMSpitze.k_mod = M09.Einwirkung.k_Mod

            M09.SchraubenVerstaerkung.VM.VMKopf.GAMMA_M_Mat = M09.Einwirkung.charWerte.GAMMA_M
            M09.SchraubenVerstaerkung.VM.VMSpitze.GAMMA_M_Mat = M09.Einwirkung.charWerte.GAMMA_M

            M09.SchraubenVerstaerkung.VM.VMKopf.MatID = M09.Einwirkung.charWerte.MatIndex
            M09.SchraubenVerstaerkung.VM.VMSpitze.MatID = M09.Einwirkung.charWerte.MatIndex

            M09.SchraubenVerstaerkung.VM.VMKopf.MatGrpID = M09.Einwirkung.charWerte.MatGrpIndex
            M09.SchraubenVerstaerkung.VM.VMSpitze.MatGrpID = M09.Einwirkung.charWerte.MatGrpIndex

            ' The screw's overall l_ef is the shorter side, dropped to 0 below 4·d_1.
            CurSr.l_ef = AllgemeineRoutinen.AllgemeineRoutinenClass.Min(M09.SchraubenVerstaerkung.l_ef_u, M09.SchraubenVerstaerkung.l_ef_o)
            If CurSr.l_ef < 4 * CurSr.d_1 Then CurSr.l_ef = 0.0#

            ' Capacity is computed only for TORDETRO and SOLLAVO. For any other FIRM, R_axd is not
            ' recomputed.
            Select Case FIRM
                Case "TORDETRO"
                    CurSr.f_1k = StatikSchrauben.Statik_SchraubenTordetro.get_f_1k_Tordetro(CurSr.VM_Typ, M09.Einwirkung.charWerte.ROH)

                    ' This value is replaced at 241 by the result of the norm or approval routine.
                    CurSr.R_axk = CurSr.f_1k * CurSr.d_1 * CurSr.l_ef

                    If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                        StatikDIN1052.Statik_DIN1052_Abs12_8.get_R_ax_Schraube(M09.SchraubenVerstaerkung.VM)
                    Else 'Technical Approval
                        ' Only approval IDs 514 and 614 compute a capacity; for other IDs the
                        ' values already in VM are copied back.
                        Select Case CurSr.VM_ID
                            Case 514
                                StatikTechnicalApprovals.GTA514.GTA514_get_Rax(M09.SchraubenVerstaerkung.VM)

                            Case 614
                                StatikTechnicalApprovals.GTA614.GTA614_get_Rax(M09.SchraubenVerstaerkung.VM)
                        End Select
                    End If

                    CurSr.R_axd = M09.SchraubenVerstaerkung.VM.MainParas.R_axd
                    CurSr.R_axk = M09.SchraubenVerstaerkung.VM.MainParas.R_axk


                Case "SOLLAVO"
                    ' The density passed in is never below 380.
                    CurSr.f_1k = StatikSchrauben.Statik_SchraubenSOLLAVO.get_SOLLAVO_WT_f1k(Math.Max(380.0F, M09.Einwirkung.charWerte.ROH), CurSr.xf1k)
                    CurSr.R_axk = CurSr.f_1k * CurSr.d_1 * Math.Min(M09.SchraubenVerstaerkung.l_ef_u, M09.SchraubenVerstaerkung.l_ef_o)
                    ' Design value = k_mod · R_axk / g_M, using the screw's own g_M rather than
                    ' the material's.
                    CurSr.R_axd = M09.Einwirkung.k_Mod * CurSr.R_axk / CurSr.g_M

            End Select

            ' Counts how many screws fit across the width b.
            Dim m_E As Integer = 0

            ' The thin WT-T screw has a fixed edge allowance of 3.0, so b = 12 with a_2 = 2.5
            ' gives floor(9 / 1.625) + 1 = 6. Other screws subtract 2·a_2c·d_1, so d_1 = 0.8 and
            ' a_2c = 3 give floor(7.2 / 2.0) + 1 = 4.
            If CurSr.VM_Typ = "WT-T" And CurSr.d_1 = 0.65F Then
                If M09.Eingabe.b - 3.0# < 0.0# Then
                    m_E = 0
                Else
                    m_E = Math.Floor((M09.Eingabe.b - 3.0#) / (M09.SchraubenVerstaerkung.a_2 * CurSr.d_1)) + 1
                End If

            Else
                If (M09.Eingabe.b - (2 * (M09.SchraubenVerstaerkung.a_2c * CurSr.d_1))) < 0 Then
                    m_E = 0
                Else
                    m_E = Math.Floor((M09.Eingabe.b - (2 * (M09.SchraubenVerstaerkung.a_2c * CurSr.d_1))) / (M09.SchraubenVerstaerkung.a_2 * CurSr.d_1)) + 1
                End If

            End If

            'RED flags, wenn ausserhalb dieser Range
            If CurSr.l_s < M09.SchraubenVerstaerkung.min_l Or CurSr.l_s > M09.SchraubenVerstaerkung.max_l Then aufrunden = False

            ' No room for a screw fails the check; otherwise the loop limit becomes m_E + 1, for
            ' example 4 becomes 5.
            If m_E <= 0 Then
                aufrunden = False
            Else
                m_E = Fix(m_E / 1.0#) + 1
            End If

            ' The loop looks for the smallest count whose effective number times R_axd reaches
            ' F_t90d. Outside DIN the effective number is i^0.9, for example 3 gives about 2.69.
            ' If no count suffices, the result is False and Anzahl keeps its previous value.
            If aufrunden Then
                For i As Integer = 1 To m_E

                    If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                        M09.SchraubenVerstaerkung.n_ef = i
                    Else
                        M09.SchraubenVerstaerkung.n_ef = i ^ 0.9
                    End If

                    If M09.Einwirkung.F_t90d > M09.SchraubenVerstaerkung.n_ef * M09.SchraubenVerstaerkung.VM.MainParas.R_axd Then
                        aufrunden = False
                    Else
                        aufrunden = True
                        CurSr.Anzahl = i
                        Exit For
                    End If
                Next i
            End If
        End If

        ' Icon 0 marks a passing screw and icon 1 a failing one.
        If aufrunden = True Then
            CurSr.VM_Node.ImageIndex = 0
            CurSr.VM_Node.SelectedImageIndex = 0
        Else
            CurSr.VM_Node.ImageIndex = 1
            CurSr.VM_Node.SelectedImageIndex = 1
        End If

        Return aufrunden
    End Function


#Region "Structures"
    ''' <summary>
    ''' Holds the inputs, derived actions and screw results, passed ByRef through every calculation
    ''' so each step sees the previous step's values.
    ''' </summary>
    Public Structure Statik_M09
        Dim Eingabe As Statik_M09_Eingabe
        Dim Einwirkung As Statik_M09_Einwirkung
        Dim SchraubenVerstaerkung As Statik_M09_SchraubenVerstaerkung
    End Structure

    ''' <summary>
    ''' Beam width, height, chord heights above and below the opening, opening size h_d, distance a,
    ''' material and service class selections, and the design shear V_d and moment M_d.
    ''' </summary>
    Public Structure Statik_M09_Eingabe
        Dim b As Single
        Dim h As Single
        Dim h_ro As Single
        Dim h_ru As Single
        Dim h_d As Single
        Dim a As Single
        Dim L_V As Single
        Dim L_A As Single
        Dim RechteckForm As Boolean

        Dim MatIndex As Integer 'Mat ID
        Dim NKL As Integer
        Dim LED As Integer
        Dim MatName As String
        Dim MatFKL As String
        Dim NKL_Text As String
        Dim LED_Text As String
        Dim V_d As Single
        Dim M_d As Single
        Dim TabM1Grp As Integer
        Dim MatGrpIndex As Integer
    End Structure

    ''' <summary>
    ''' Filled entirely by get_Statik_M09_Einwirkung; TauZUfd, SigmaZUfmd and F_t90d decide the
    ''' screw check.
    ''' </summary>
    Public Structure Statik_M09_Einwirkung
        Dim l_t90 As Single
        Dim h_r As Single       '<=min(Ho,Hu)+0.15*d ... Fläche unter Mitte

        Dim h_Rest As Single
        Dim k_Mod As Single
        Dim g_M As Single
        'als Bemessungswerte errechnet für TimberAuflagerung()
        Dim f_vd As Single
        Dim f_md As Single

        Dim A_o As Single   ' Querschnittsfläche gedrückter Gurt
        Dim A_u As Single   ' Querschnittsfläche gezogener Gurt
        Dim W_o As Single
        Dim W_u As Single
        Dim W_n As Single
        Dim M_od As Single
        Dim M_ud As Single
        Dim SIGMA_od As Single
        Dim SIGMA_ud As Single
        Dim F_t90d As Single
        Dim F_tVd As Single
        Dim F_tMd As Single

        Dim k_cr As Single
        Dim b_ef As Single
        Dim kappa As Single
        Dim Tau As Single
        Dim TauZUfd As Single
        Dim SigmaZUfmd As Single

        Dim charWerte As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikCharakteristischeWerte
    End Structure

    ''' <summary>
    ''' The limits and spacing factors come from get_Statik_M09_SchraubenVerstaerkung. The lengths,
    ''' offsets and VM data are rewritten for each screw checked.
    ''' </summary>
    Public Structure Statik_M09_SchraubenVerstaerkung
        Dim VM As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterVerbindungsmittelDimensionierung
        Dim min_l_ad As Single
        Dim max_l_ad As Single
        Dim max_l As Single
        Dim min_l As Single
        Dim erf_lo_max As Single
        Dim erf_lo_min As Single
        ' only u because of neuer WICAR -> aufschrauben von unten nach oben
        Dim lSr_u As Double
        Dim lSr_o As Double
        Dim l_ef As Double
        Dim l_ef_u As Double
        Dim l_ef_o As Double

        Dim a_1c As Single
        Dim a_2 As Single
        Dim a_2c As Single
        Dim max_d As Single
        Dim sVMmax As Single
        Dim sVMmin As Single
        ''' <summary>
        ''' Holds the effective screw number from the last loop pass, whether or not it passed.
        ''' </summary>
        Dim n_ef As Single
    End Structure
#End Region

#End Region

End Class
