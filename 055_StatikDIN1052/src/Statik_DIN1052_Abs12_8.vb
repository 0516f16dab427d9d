' Computes the axial load-bearing resistance of screws, nails and staples for a connection made of
' a tip member, a head member and, for some types, a shaft member between them, and writes the
' results back into the ByRef parameter structures. The fastener type ID selects the branch.
' Density coefficients xf1k and xf2k are scaled by the member density squared to give f1k and f2k.
' These become characteristic values R_axk, either f·d_1·L_ef or f2k·d_k². They become design
' values R_axd through k_mod/γ_M. Member results are combined by Min or Max and, for some screws,
' limited by a steel-tension cap per diameter. Several types are delegated to helper routines, and
' four lookup functions supply the coefficient tables by type index.
#Region "Statik"

''' <summary>
''' Holds only Shared members and no fields, so nothing carries over between calls; every input and
''' result travels through the ByRef structures and the arguments.
''' </summary>
Public Class Statik_DIN1052_Abs12_8

    ''' <summary>
    ''' Works on one PrivateVM_Parameter set with the tip and head densities and k_mod values passed
    ''' in separately. Each branch fills f_1k and f_2k, then takes R_axk and R_axd from a helper or
    ''' computes them inline. Where tip and head are evaluated separately, the weaker result is left
    ''' in CurSr. VM_IDs not listed leave CurSr unchanged.
    ''' </summary>
    Public Shared Sub get_R_ax(ByRef CurSr As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateVM_Parameter, ByRef CurConVM As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterVerbindungsmittelDimensionierung, ByVal ROH_Spitze As Single, ByVal kmod_Spitze As Single, ByVal ROH_Kopf As Single, ByVal kmod_Kopf As Single)
        ' Second parameter set used for the head-side evaluation. It is filled from CurSr after
        ' the shared fields are prepared, and it replaces CurSr only when its design value is
        ' lower.
        Dim SrGefunden As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateVM_Parameter
        Select Case CurSr.VM_ID
            Case 514 'Schraube Sonderschraube
                ' Density scaling of the coefficient, for example xf1k 0.000008 with ROH_Spitze
                ' 350 gives 0.000008·122500 = 0.98.
                CurSr.f_1k = CurSr.xf1k * (ROH_Spitze ^ 2)
                CurSr.f_2k = CurSr.xf2k * (ROH_Kopf ^ 2)
                ' For this type a single helper call covers both ends, receiving both k_mod values
                ' and reading f_1k and f_2k from CurSr.
                StatikSchrauben.Statik_SchraubenTordetro.get_R_ax_TORDETRO(CurSr, CurConVM.VMSpitze.L_ef, CurConVM.ALFA_VM_GRAD, kmod_Spitze, kmod_Kopf, 1.3, 1.3)
            Case 614 'Presserschraube

                ' f_2k is cleared before the head copy is taken, so neither the tip nor the head
                ' evaluation includes a head pull-through term.
                CurSr.f_2k = 0

                SrGefunden = CurSr

                CurSr.f_1k = CurSr.xf1k * (ROH_Spitze ^ 2)
                ' The tip is evaluated with the tip k_mod and 1 in the head k_mod position. The
                ' head call below mirrors this with the head length and head k_mod.
                StatikSchrauben.Statik_SchraubenTordetro.get_R_ax_TORDETRO(CurSr, CurConVM.VMSpitze.L_ef, CurConVM.ALFA_VM_GRAD, kmod_Spitze, 1, 1.3, 1.3)

                ' A head density of 0 skips the head check, so the tip result alone stands.
                If ROH_Kopf <> 0 Then
                    SrGefunden.f_1k = SrGefunden.xf1k * (ROH_Kopf ^ 2)
                    StatikSchrauben.Statik_SchraubenTordetro.get_R_ax_TORDETRO(SrGefunden, CurConVM.VMKopf.L_ef, CurConVM.ALFA_VM_GRAD, kmod_Kopf, 1, 1.3, 1.3)

                    ' Keeps whichever end gives the smaller design resistance. Equal values leave
                    ' the tip result in place.
                    If SrGefunden.R_axd < CurSr.R_axd Then CurSr = SrGefunden
                End If
            Case 681, 695 'Schraube MELLENIA Taprox NBS, Piccolo
                ' Back-computes the coefficient from a reference strength and density, e.g. f_axk
                ' 12 at ref_ROH_ax 350 gives 12/122500 ≈ 0.000098. A tip density of 420 then
                ' yields f_1k ≈ 12·(420/350)² = 17.28.
                CurSr.xf1k = CurSr.f_axk / (CurSr.ref_ROH_ax ^ 2)
                CurSr.xf2k = CurSr.f_headk / (CurSr.ref_ROH_head ^ 2)

                CurSr.f_2k = 0

                SrGefunden = CurSr

                CurSr.f_1k = CurSr.xf1k * (ROH_Spitze ^ 2)
                ' Same tip-then-head pattern as the branch above, but with the other helper
                ' routine.
                StatikSchrauben.Statik_VM_MELLENIA.get_R_ax_MELLENIA(CurSr, CurConVM.VMSpitze.L_ef, CurConVM.ALFA_VM_GRAD, kmod_Spitze, 1, 1.3, 1.3)

                If ROH_Kopf <> 0 Then
                    SrGefunden.f_1k = SrGefunden.xf1k * (ROH_Kopf ^ 2)
                    StatikSchrauben.Statik_VM_MELLENIA.get_R_ax_MELLENIA(SrGefunden, CurConVM.VMKopf.L_ef, CurConVM.ALFA_VM_GRAD, kmod_Kopf, 1, 1.3, 1.3)

                    If SrGefunden.R_axd < CurSr.R_axd Then CurSr = SrGefunden
                End If

            Case 472 'Schraubtacker

                CurSr.f_2k = 0

                SrGefunden = CurSr

                ' The strength parameter comes from a helper fed with the tip density and xf1k,
                ' not from the inline density-squared product used by the other types.
                CurSr.f_1k = StatikSchrauben.Statik_SchraubenSOLLAVO.get_SOLLAVO_WT_f1k(ROH_Spitze, CurSr.xf1k)
                CurConVM.VMSchaft.ParaWT.ALFA_Grad = CurConVM.VMSchaft.ParaWT.ALFA_Grad
                ' The angle goes into ParaWT before ParaWT is handed to get_SOLLAVO_WT_kaxSH. kaxSH is
                ' read from ParaWT only after that call.
                CurConVM.VMSchaft.ParaWT.BETA_Grad = CurConVM.ALFA_VM_GRAD
                StatikSchrauben.Statik_SchraubenSOLLAVO.get_SOLLAVO_WT_kaxSH(CurConVM.VMSchaft.ParaWT)
                ' Characteristic value as kaxSH·f_1k·d_1·L_ef. For example, kaxSH 0.8, f_1k 2, d_1
                ' 0.6 and L_ef 5 give 4.8.
                CurSr.R_axk = CurConVM.VMSchaft.ParaWT.kaxSH * CurSr.f_1k * CurSr.d_1 * CurConVM.VMSpitze.L_ef
                ' Design value as k_mod·R_axk/g_M, e.g. 0.8·4.8/1.3 ≈ 2.95.
                CurSr.R_axd = kmod_Spitze * CurSr.R_axk / CurSr.g_M

                ' The head side repeats the same steps on VMKopf.ParaWT with the head length and
                ' head k_mod, and the smaller design value wins.
                If ROH_Kopf <> 0 Then


                    SrGefunden.f_1k = StatikSchrauben.Statik_SchraubenSOLLAVO.get_SOLLAVO_WT_f1k(ROH_Kopf, SrGefunden.xf1k)
                    CurConVM.VMKopf.ParaWT.ALFA_Grad = CurConVM.VMKopf.ParaWT.ALFA_Grad
                    CurConVM.VMKopf.ParaWT.BETA_Grad = CurConVM.ALFA_VM_GRAD
                    StatikSchrauben.Statik_SchraubenSOLLAVO.get_SOLLAVO_WT_kaxSH(CurConVM.VMKopf.ParaWT)
                    SrGefunden.R_axk = CurConVM.VMKopf.ParaWT.kaxSH * SrGefunden.f_1k * SrGefunden.d_1 * CurConVM.VMKopf.L_ef
                    ' The partial factor is taken from CurSr, so both sides use the same g_M.
                    SrGefunden.R_axd = kmod_Kopf * SrGefunden.R_axk / CurSr.g_M

                    If SrGefunden.R_axd < CurSr.R_axd Then CurSr = SrGefunden
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Works on a whole connection record with MainParas plus the VMKopf, VMSchaft and VMSpitze
    ''' members, whose density, L_ef, angle, k_mod, γ and compression flag are read. Per-member f1k,
    ''' f2k, R_td, R_cd, R_axk and R_axd are written for each member. The combined result goes to
    ''' MainParas.R_axk and R_axd. The local R_axd2 carries the combined design value into the steel
    ''' caps.
    ''' </summary>
    Public Shared Sub get_R_ax_Schraube(ByRef CurSr As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterVerbindungsmittelDimensionierung)
        Dim R_axd2 As Single
        Dim SrGefunden As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateVM_Parameter
        Dim d_k As Single
        Dim ROH_Kopf As Single
        Dim f1k_Kopf As Single
        Dim f2k_Kopf As Single
        Dim ROH_Ersatz As Single
        Dim SrDruck As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateVM_Parameter

        ' Unlisted VM_IDs fall through and leave the record unchanged.
        Select Case CurSr.MainParas.VM_ID
            Case 600, 620, 670 'Rädlenägel, Holzschrauben, Nägel ind Konstruktionshölzer
                ' The coefficients are derived as the reference strength divided by the reference
                ' density squared. Multiplying back by a member density squared below rescales the
                ' strength to that member.
                CurSr.MainParas.xf1k = CurSr.MainParas.f_axk / (CurSr.MainParas.ref_ROH_ax ^ 2)
                CurSr.MainParas.xf2k = CurSr.MainParas.f_headk / (CurSr.MainParas.ref_ROH_head ^ 2)

                ' The angle term sin²β + 4/3·cos²β is 1 at β 90°, 4/3 at 0° (f_1k reduced to 75 %)
                ' and about 1.167 at 45° (about 86 %).
                CurSr.MainParas.f_1k = CurSr.MainParas.xf1k * (CurSr.VMSpitze.ROH_Mat ^ 2) / (Math.Sin(CurSr.VMSpitze.ParaWT.BETA_Grad * Math.PI / 180) ^ 2 + 4 / 3 * Math.Cos(CurSr.VMSpitze.ParaWT.BETA_Grad * Math.PI / 180) ^ 2)
                f1k_Kopf = CurSr.MainParas.xf1k * (CurSr.VMKopf.ROH_Mat ^ 2) / (Math.Sin(CurSr.VMKopf.ParaWT.BETA_Grad * Math.PI / 180) ^ 2 + 4 / 3 * Math.Cos(CurSr.VMKopf.ParaWT.BETA_Grad * Math.PI / 180) ^ 2)
                ' The head pull-through strength scales with the head density squared but gets no
                ' angle term.
                f2k_Kopf = CurSr.MainParas.xf2k * (CurSr.VMKopf.ROH_Mat ^ 2)
                CurSr.VMKopf.f1k = f1k_Kopf
                CurSr.VMKopf.f2k = f2k_Kopf
                CurSr.VMSpitze.f1k = CurSr.MainParas.f_1k

                d_k = CurSr.MainParas.d_k

                If CurSr.VMKopf.MatGrpID = 5 Or CurSr.VMKopf.MatGrpID = 21 Or CurSr.VMKopf.MatGrpID = 7 Or CurSr.VMKopf.MatGrpID = 8 Or CurSr.VMKopf.MatGrpID = 11 Or CurSr.VMKopf.MatGrpID = 20 Or CurSr.VMKopf.MatGrpID = 9 Or CurSr.VMKopf.MatGrpID = 10 Then
                    ROH_Kopf = Math.Min(380, CurSr.VMKopf.ROH_Mat)
                Else
                    ROH_Kopf = CurSr.VMKopf.ROH_Mat
                End If

                ' Group 1000 makes the head mirror the tip. MainParas.R_axk is taken before the
                ' head is overwritten, so it reads the head value the record held on entry.
                If CurSr.VMKopf.MatGrpID = 1000 Then
                    CurSr.VMSpitze.R_axk = CurSr.MainParas.f_1k * CurSr.MainParas.d_1 * CurSr.VMSpitze.L_ef
                    CurSr.VMSpitze.R_axd = CurSr.MainParas.f_1k * CurSr.MainParas.d_1 * CurSr.VMSpitze.L_ef * CurSr.VMSpitze.k_mod / CurSr.VMSpitze.GAMMA_M_Mat
                    CurSr.MainParas.R_axk = Math.Min(CurSr.VMKopf.R_axk, CurSr.VMSpitze.R_axk)
                    R_axd2 = CurSr.VMSpitze.R_axd
                    CurSr.VMKopf.R_axk = CurSr.VMSpitze.R_axk
                    CurSr.VMKopf.R_axd = CurSr.VMSpitze.R_axd
                Else
                    ' Thin head members (bBauteil below 2) are handled only for the listed groups.
                    ' For any other group no branch runs, R_axd2 keeps its initial 0, and a listed
                    ' diameter below then yields R_axd 0.
                    If CurSr.VMKopf.bBauteil < 2 Then
                        Select Case CurSr.VMKopf.MatGrpID
                            Case 5, 7, 8, 9, 10, 11, 20, 21
                                If CurSr.VMKopf.bBauteil < 1.2 Then ' < 24mm
                                    CurSr.VMKopf.f1k = 0
                                    CurSr.VMKopf.f2k = 0
                                    ' Below the threshold the head resistance is the fixed value
                                    ' 0.4, independent of d_k. The combined result is then the
                                    ' lesser of 0.4 and the tip withdrawal.
                                    CurSr.VMKopf.R_axk = 0.4
                                    CurSr.VMSpitze.R_axk = CurSr.MainParas.f_1k * CurSr.MainParas.d_1 * CurSr.VMSpitze.L_ef
                                    CurSr.MainParas.R_axk = Math.Min(CurSr.VMKopf.R_axk, CurSr.VMSpitze.R_axk)
                                    CurSr.VMKopf.R_axd = 0.4 * CurSr.VMKopf.k_mod / CurSr.VMKopf.GAMMA_M_Mat
                                    CurSr.VMSpitze.R_axd = CurSr.MainParas.f_1k * CurSr.MainParas.d_1 * CurSr.VMSpitze.L_ef * CurSr.VMSpitze.k_mod / CurSr.VMSpitze.GAMMA_M_Mat
                                    R_axd2 = Math.Min(CurSr.VMKopf.R_axd, CurSr.VMSpitze.R_axd)
                                Else ' >= 24mm
                                    CurSr.VMKopf.f1k = 0
                                    CurSr.VMKopf.f2k = 0.8
                                    ' Above the threshold the head resistance is 0.8·d_k², e.g.
                                    ' d_k 1.4 gives 0.8·1.96 = 1.568.
                                    CurSr.VMKopf.R_axk = 0.8 * CurSr.MainParas.d_k ^ 2
                                    CurSr.VMSpitze.R_axk = CurSr.MainParas.f_1k * CurSr.MainParas.d_1 * CurSr.VMSpitze.L_ef
                                    CurSr.MainParas.R_axk = Math.Min(CurSr.VMKopf.R_axk, CurSr.VMSpitze.R_axk)
                                    CurSr.VMKopf.R_axd = 0.8 * CurSr.MainParas.d_k ^ 2 * CurSr.VMKopf.k_mod / CurSr.VMKopf.GAMMA_M_Mat
                                    CurSr.VMSpitze.R_axd = CurSr.MainParas.f_1k * CurSr.MainParas.d_1 * CurSr.VMSpitze.L_ef * CurSr.VMSpitze.k_mod / CurSr.VMSpitze.GAMMA_M_Mat
                                    R_axd2 = Math.Min(CurSr.VMKopf.R_axd, CurSr.VMSpitze.R_axd)
                                End If
                        End Select

                    Else

                        ' f_2k is set only for these IDs. ID 670 with a head form other than the
                        ' two listed keeps whatever f_2k the record already held.
                        If (CurSr.MainParas.VM_ID = 600 Or CurSr.MainParas.VM_ID = 620) Then
                            If CurSr.MainParas.d_1 = 1.2F And CurSr.MainParas.Kopfform = "Senkkopf" Then
                                CurSr.MainParas.f_2k = 0
                            Else
                                CurSr.MainParas.f_2k = CurSr.MainParas.xf2k * (Math.Min(380, CurSr.VMKopf.ROH_Mat) ^ 2)
                            End If
                        ElseIf CurSr.MainParas.VM_ID = 670 Then
                            ' The coefficient steps down with diameter. At a head density of 350
                            ' (below the 380 cap) d_1 0.5 gives 0.00001·122500 = 1.225 and d_1 0.8
                            ' gives 0.98.
                            If (CurSr.MainParas.Kopfform = "Senkkopf" Or CurSr.MainParas.Kopfform = "Halbrundkopf") Then
                                If CurSr.MainParas.d_1 <= 0.5 Then
                                    CurSr.MainParas.f_2k = 0.00001 * (Math.Min(380, CurSr.VMKopf.ROH_Mat) ^ 2)
                                ElseIf CurSr.MainParas.d_1 <= 1 Then
                                    CurSr.MainParas.f_2k = 0.000008 * (Math.Min(380, CurSr.VMKopf.ROH_Mat) ^ 2)
                                Else
                                    CurSr.MainParas.f_2k = 0.000006 * (Math.Min(380, CurSr.VMKopf.ROH_Mat) ^ 2)
                                End If
                            End If
                        End If

                        ' The head takes the larger of pull-through f_2k·d_k² and withdrawal in
                        ' the head member. For example, f_2k 1.2 and d_k 1.5 give 2.7, while
                        ' f1k_Kopf 2.5, d_1 0.6 and L_ef 4 give 6, so 6 governs. The connection
                        ' takes the smaller of head and tip.
                        CurSr.VMKopf.R_axk = Math.Max(CurSr.MainParas.f_2k * (CurSr.MainParas.d_k ^ 2), f1k_Kopf * CurSr.MainParas.d_1 * CurSr.VMKopf.L_ef)
                        CurSr.VMSpitze.R_axk = CurSr.MainParas.f_1k * CurSr.MainParas.d_1 * CurSr.VMSpitze.L_ef
                        CurSr.MainParas.R_axk = Math.Min(CurSr.VMKopf.R_axk, CurSr.VMSpitze.R_axk)

                        ' The design values follow the same Max/Min pattern, each term scaled by
                        ' its own member's k_mod/γ.
                        CurSr.VMKopf.R_axd = Math.Max(CurSr.MainParas.f_2k * (CurSr.MainParas.d_k ^ 2) * CurSr.VMKopf.k_mod / CurSr.VMKopf.GAMMA_M_Mat, f1k_Kopf * CurSr.MainParas.d_1 * CurSr.VMKopf.L_ef * CurSr.VMKopf.k_mod / CurSr.VMKopf.GAMMA_M_Mat)
                        CurSr.VMSpitze.R_axd = CurSr.MainParas.f_1k * CurSr.MainParas.d_1 * CurSr.VMSpitze.L_ef * CurSr.VMSpitze.k_mod / CurSr.VMSpitze.GAMMA_M_Mat


                        R_axd2 = Math.Min(CurSr.VMKopf.R_axd, CurSr.VMSpitze.R_axd)
                    End If
                End If
                ' Runs after every sub-branch, so the reported head f2k always equals
                ' MainParas.f_2k, including after the thin-member branches set it.
                CurSr.VMKopf.f2k = CurSr.MainParas.f_2k
                ' Steel-tension caps by nominal diameter. The characteristic value is capped at
                ' the raw figure and the design value at the figure divided by GAMMA_SteelTension.
                ' For example, R_axk 6.2 at d_1 0.4 becomes 5.0. Diameters not listed leave R_axk
                ' and R_axd as they stand.
                If CurSr.MainParas.VM_ID = 670 Then
                    Select Case CurSr.MainParas.d_1
                        Case 0.4
                            CurSr.MainParas.R_axk = Math.Min(CurSr.MainParas.R_axk, 5.0)
                            CurSr.MainParas.R_axd = Math.Min(R_axd2, 5.0 / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelTension)
                        Case 0.45
                            CurSr.MainParas.R_axk = Math.Min(CurSr.MainParas.R_axk, 6.4)
                            CurSr.MainParas.R_axd = Math.Min(R_axd2, 6.4 / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelTension)
                        Case 0.5
                            CurSr.MainParas.R_axk = Math.Min(CurSr.MainParas.R_axk, 7.9)
                            CurSr.MainParas.R_axd = Math.Min(R_axd2, 7.9 / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelTension)
                        Case 0.6
                            CurSr.MainParas.R_axk = Math.Min(CurSr.MainParas.R_axk, 11.3)
                            CurSr.MainParas.R_axd = Math.Min(R_axd2, 11.3 / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelTension)
                    End Select
                Else
                    ' Second cap table, used for IDs 600 and 620. Its figures differ from the ID
                    ' 670 table at the diameters both share.
                    Select Case CurSr.MainParas.d_1
                        Case 0.3
                            CurSr.MainParas.R_axk = Math.Min(CurSr.MainParas.R_axk, 2.6)
                            CurSr.MainParas.R_axd = Math.Min(R_axd2, 2.6 / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelTension)
                        Case 0.35
                            CurSr.MainParas.R_axk = Math.Min(CurSr.MainParas.R_axk, 3.6)
                            CurSr.MainParas.R_axd = Math.Min(R_axd2, 3.6 / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelTension)
                        Case 0.4
                            CurSr.MainParas.R_axk = Math.Min(CurSr.MainParas.R_axk, 4.7)
                            CurSr.MainParas.R_axd = Math.Min(R_axd2, 4.7 / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelTension)
                        Case 0.45
                            CurSr.MainParas.R_axk = Math.Min(CurSr.MainParas.R_axk, 6.6)
                            CurSr.MainParas.R_axd = Math.Min(R_axd2, 6.6 / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelTension)
                        Case 0.5
                            CurSr.MainParas.R_axk = Math.Min(CurSr.MainParas.R_axk, 9)
                            CurSr.MainParas.R_axd = Math.Min(R_axd2, 9 / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelTension)
                        Case 0.6
                            CurSr.MainParas.R_axk = Math.Min(CurSr.MainParas.R_axk, 11)
                            CurSr.MainParas.R_axd = Math.Min(R_axd2, 11 / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelTension)
                        Case 0.8
                            CurSr.MainParas.R_axk = Math.Min(CurSr.MainParas.R_axk, 19.5)
                            CurSr.MainParas.R_axd = Math.Min(R_axd2, 19.5 / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelTension)
                        Case 1
                            CurSr.MainParas.R_axk = Math.Min(CurSr.MainParas.R_axk, 23)
                            CurSr.MainParas.R_axd = Math.Min(R_axd2, 23 / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelTension)
                        Case 1.2
                            CurSr.MainParas.R_axk = Math.Min(CurSr.MainParas.R_axk, 29)
                            CurSr.MainParas.R_axd = Math.Min(R_axd2, 29 / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelTension)
                    End Select
                End If

            Case 514 'Schraube Sonderschraube

                ' With f_1k fixed at 1, the tip withdrawal reduces to d_1·L_ef, e.g. d_1 0.8 and
                ' L_ef 6 give 4.8.
                CurSr.MainParas.f_1k = 1
                ' Material IDs 2001 and 2002 zero only the per-member reported factors. The
                ' resistance formulas below still use MainParas.f_1k and f_2k.
                If CurSr.VMSpitze.MatID = 2001 Or CurSr.VMSpitze.MatID = 2002 Then
                    CurSr.VMSpitze.f1k = 0
                Else
                    CurSr.VMSpitze.f1k = CurSr.MainParas.f_1k
                End If
                CurSr.MainParas.f_2k = 1
                If CurSr.VMSpitze.MatID = 2001 Or CurSr.VMSpitze.MatID = 2002 Then
                    CurSr.VMKopf.f1k = 0
                    CurSr.VMKopf.f2k = 0
                Else
                    CurSr.VMKopf.f1k = CurSr.MainParas.f_1k
                    CurSr.VMKopf.f2k = CurSr.MainParas.f_2k
                End If

                ' For d_1 1.2 in the listed head groups, the head diameter used in 0.8·d_k² is
                ' forced to 3.5, giving 0.8·12.25 = 9.8.
                If CurSr.MainParas.d_1 = 1.2F And (CurSr.VMKopf.MatGrpID = 5 Or CurSr.VMKopf.MatGrpID = 21 Or CurSr.VMKopf.MatGrpID = 7 Or CurSr.VMKopf.MatGrpID = 8 Or CurSr.VMKopf.MatGrpID = 11 Or CurSr.VMKopf.MatGrpID = 20 Or CurSr.VMKopf.MatGrpID = 9 Or CurSr.VMKopf.MatGrpID = 10) Then
                    CurSr.MainParas.d_k = 3.5
                End If

                ' The angle is compared in radians against π/3, so any β below 60° zeroes both
                ' results. For example, β 45° gives 0.785 < 1.047. The caps below then keep 0 as
                ' the result.
                If CurSr.VMSpitze.ParaWT.BETA_Grad * Math.PI / 180 < (Math.PI / 3) Then
                    CurSr.MainParas.R_axk = 0
                    CurSr.MainParas.R_axd = 0
                ElseIf CurSr.MainParas.f_2k = 0 Then
                    CurSr.VMKopf.R_axk = 0
                    CurSr.VMSpitze.R_axk = 1 * CurSr.MainParas.d_1 * CurSr.VMSpitze.L_ef
                    CurSr.MainParas.R_axk = (CurSr.VMSpitze.R_axk)
                    CurSr.VMKopf.R_axd = 0
                    CurSr.VMSpitze.R_axd = CurSr.MainParas.R_axk * CurSr.VMSpitze.k_mod / CurSr.VMSpitze.GAMMA_M_Mat
                    R_axd2 = CurSr.VMSpitze.R_axd
                ElseIf (CurSr.VMKopf.bBauteil < 1.2 And (CurSr.VMKopf.MatGrpID = 5 Or CurSr.VMKopf.MatGrpID = 21 Or CurSr.VMKopf.MatGrpID = 7 Or CurSr.VMKopf.MatGrpID = 8 Or CurSr.VMKopf.MatGrpID = 11 Or CurSr.VMKopf.MatGrpID = 20 Or CurSr.VMKopf.MatGrpID = 9 Or CurSr.VMKopf.MatGrpID = 10)) Then ' < 24mm
                    CurSr.VMKopf.f1k = 0
                    CurSr.VMKopf.f2k = 0
                    CurSr.VMKopf.R_axk = 0.4
                    CurSr.VMSpitze.R_axk = CurSr.MainParas.f_1k * CurSr.MainParas.d_1 * CurSr.VMSpitze.L_ef
                    CurSr.MainParas.R_axk = Math.Min(CurSr.VMKopf.R_axk, CurSr.VMSpitze.R_axk)
                    CurSr.VMKopf.R_axd = 0.4 * CurSr.VMKopf.k_mod / CurSr.VMKopf.GAMMA_M_Mat
                    CurSr.VMSpitze.R_axd = CurSr.MainParas.f_1k * CurSr.MainParas.d_1 * CurSr.VMSpitze.L_ef * CurSr.VMSpitze.k_mod / CurSr.VMSpitze.GAMMA_M_Mat
                    R_axd2 = Math.Min(CurSr.VMKopf.R_axd, CurSr.VMSpitze.R_axd)
                ElseIf (CurSr.VMKopf.bBauteil <= 2 And (CurSr.VMKopf.MatGrpID = 5 Or CurSr.VMKopf.MatGrpID = 21 Or CurSr.VMKopf.MatGrpID = 7 Or CurSr.VMKopf.MatGrpID = 8 Or CurSr.VMKopf.MatGrpID = 11 Or CurSr.VMKopf.MatGrpID = 20 Or CurSr.VMKopf.MatGrpID = 9 Or CurSr.VMKopf.MatGrpID = 10)) Then ' >= 24mm
                    CurSr.VMKopf.f1k = 0
                    CurSr.VMKopf.f2k = 0.8
                    CurSr.VMKopf.R_axk = 0.8 * CurSr.MainParas.d_k ^ 2
                    CurSr.VMSpitze.R_axk = CurSr.MainParas.f_1k * CurSr.MainParas.d_1 * CurSr.VMSpitze.L_ef
                    CurSr.MainParas.R_axk = Math.Min(CurSr.VMKopf.R_axk, CurSr.VMSpitze.R_axk)
                    CurSr.VMKopf.R_axd = 0.8 * CurSr.MainParas.d_k ^ 2 * CurSr.VMKopf.k_mod / CurSr.VMKopf.GAMMA_M_Mat
                    CurSr.VMSpitze.R_axd = CurSr.MainParas.f_1k * CurSr.MainParas.d_1 * CurSr.VMSpitze.L_ef * CurSr.VMSpitze.k_mod / CurSr.VMSpitze.GAMMA_M_Mat
                    R_axd2 = Math.Min(CurSr.VMKopf.R_axd, CurSr.VMSpitze.R_axd)
                ElseIf CurSr.VMKopf.MatGrpID = 1000 Then
                    CurSr.VMSpitze.R_axk = CurSr.MainParas.f_1k * CurSr.MainParas.d_1 * CurSr.VMSpitze.L_ef
                    CurSr.VMSpitze.R_axd = CurSr.MainParas.f_1k * CurSr.MainParas.d_1 * CurSr.VMSpitze.L_ef * CurSr.VMSpitze.k_mod / CurSr.VMSpitze.GAMMA_M_Mat
                    CurSr.MainParas.R_axk = CurSr.VMSpitze.R_axk
                    R_axd2 = CurSr.VMSpitze.R_axd
                    CurSr.VMKopf.R_axk = CurSr.VMSpitze.R_axk
                    CurSr.VMKopf.R_axd = CurSr.VMSpitze.R_axd
                Else
                    ' General case: the head is the larger of pull-through and withdrawal in the
                    ' head member, and the connection is the smaller of head and tip, as in the
                    ' branch above.
                    CurSr.VMKopf.R_axk = Math.Max(CurSr.MainParas.f_2k * CurSr.MainParas.d_k ^ 2, CurSr.MainParas.f_1k * CurSr.MainParas.d_1 * CurSr.VMKopf.L_ef)
                    CurSr.VMSpitze.R_axk = CurSr.MainParas.f_1k * CurSr.MainParas.d_1 * CurSr.VMSpitze.L_ef
                    CurSr.MainParas.R_axk = Math.Min(CurSr.VMKopf.R_axk, CurSr.VMSpitze.R_axk)
                    CurSr.VMKopf.R_axd = Math.Max(CurSr.MainParas.f_2k * CurSr.MainParas.d_k ^ 2 * CurSr.VMKopf.k_mod / CurSr.VMKopf.GAMMA_M_Mat, CurSr.MainParas.f_1k * CurSr.MainParas.d_1 * CurSr.VMKopf.L_ef * CurSr.VMKopf.k_mod / CurSr.VMKopf.GAMMA_M_Mat)
                    CurSr.VMSpitze.R_axd = CurSr.MainParas.f_1k * CurSr.MainParas.d_1 * CurSr.VMSpitze.L_ef * CurSr.VMSpitze.k_mod / CurSr.VMSpitze.GAMMA_M_Mat
                    R_axd2 = Math.Min(CurSr.VMKopf.R_axd, CurSr.VMSpitze.R_axd)
                End If

                ' Caps for this type. Diameters not listed leave R_axk as computed and leave R_axd
                ' unchanged.
                Select Case CurSr.MainParas.d_1
                    Case 0.5
                        CurSr.MainParas.R_axk = Math.Min(CurSr.MainParas.R_axk, 7)
                        CurSr.MainParas.R_axd = Math.Min(R_axd2, 7 / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelTension)
                    Case 0.6
                        CurSr.MainParas.R_axk = Math.Min(CurSr.MainParas.R_axk, 10)
                        CurSr.MainParas.R_axd = Math.Min(R_axd2, 10 / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelTension)
                    Case 0.7
                        CurSr.MainParas.R_axk = Math.Min(CurSr.MainParas.R_axk, 12)
                        CurSr.MainParas.R_axd = Math.Min(R_axd2, 12 / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelTension)
                    Case 0.8
                        CurSr.MainParas.R_axk = Math.Min(CurSr.MainParas.R_axk, 15)
                        CurSr.MainParas.R_axd = Math.Min(R_axd2, 15 / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelTension)
                    Case 1
                        CurSr.MainParas.R_axk = Math.Min(CurSr.MainParas.R_axk, 24)
                        CurSr.MainParas.R_axd = Math.Min(R_axd2, 24 / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelTension)
                    Case 1.2
                        CurSr.MainParas.R_axk = Math.Min(CurSr.MainParas.R_axk, 34)
                        CurSr.MainParas.R_axd = Math.Min(R_axd2, 34 / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelTension)
                End Select

            ' The tip is evaluated first, then the head and, when there is a shaft length, the
            ' shaft. Each member keeps its tension value in R_td and its compression value in R_cd
            ' before they are combined.
            Case 614 'Presserschraube

                ROH_Ersatz = CurSr.MainParas.xf1k

                CurSr.MainParas.f_2k = 0

                SrGefunden = CurSr.MainParas

                ' For material IDs 2001 and 2002, xf1k is replaced by a fixed value per diameter.
                ' d_1 1.2 gets 0, which makes f_1k and the withdrawal from that member 0. Other
                ' diameters keep the stored coefficient.
                If CurSr.VMSpitze.MatID = 2001 Or CurSr.VMSpitze.MatID = 2002 Then
                    Select Case CurSr.MainParas.d_1
                        Case 0.6
                            CurSr.MainParas.xf1k = 0.000008
                        Case 0.8
                            CurSr.MainParas.xf1k = 0.000007
                        Case 1
                            CurSr.MainParas.xf1k = 0.000006
                        Case 1.2
                            CurSr.MainParas.xf1k = 0
                    End Select
                End If

                CurSr.MainParas.f_1k = CurSr.MainParas.xf1k * (CurSr.VMSpitze.ROH_Mat ^ 2)
                CurSr.VMSpitze.f1k = CurSr.MainParas.f_1k

                ' The helper receives the tip length, angle and k_mod, with 1 in the head k_mod
                ' position. Its R_axk and R_axd, read back from MainParas, become the tip values.
                StatikSchrauben.Statik_SchraubenTordetro.get_R_ax_TORDETRO(CurSr.MainParas, CurSr.VMSpitze.L_ef, CurSr.VMSpitze.ParaWT.BETA_Grad, CurSr.VMSpitze.k_mod, 1, 1.3, 1.3)

                CurSr.VMSpitze.R_axk = CurSr.MainParas.R_axk
                CurSr.VMSpitze.R_td = CurSr.MainParas.R_axd

                ' In compression R_cd = 0.8·get_TORDETRO_VG_Rkid, and the part takes the smaller of
                ' tension and compression. R_td keeps the tension value for output.
                If CurSr.VMSpitze.Druck Then
                    CurSr.VMSpitze.R_cd = 0.8 * StatikSchrauben.Statik_SchraubenTordetro.get_TORDETRO_VG_Rkid(CurSr.VMSpitze.ROH_Mat, CurSr.MainParas.d_1)
                    CurSr.VMSpitze.R_axd = Math.Min(CurSr.VMSpitze.R_td, CurSr.VMSpitze.R_cd)
                Else
                    CurSr.VMSpitze.R_cd = 0
                    CurSr.VMSpitze.R_axd = CurSr.VMSpitze.R_td
                End If

                ' The head gets the same material override as the tip, applied to the head copy
                ' and decided by the head material ID.
                If CurSr.VMKopf.MatID = 2001 Or CurSr.VMKopf.MatID = 2002 Then
                    Select Case CurSr.MainParas.d_1
                        Case 0.6
                            SrGefunden.xf1k = 0.000008
                        Case 0.8
                            SrGefunden.xf1k = 0.000007
                        Case 1
                            SrGefunden.xf1k = 0.000006
                        Case 1.2
                            SrGefunden.xf1k = 0
                    End Select
                End If

                ' A head density of 0 means no head member. The Else part below then handles the
                ' connection from the tip alone.
                If CurSr.VMKopf.ROH_Mat <> 0 Then

                    SrGefunden.f_1k = SrGefunden.xf1k * (CurSr.VMKopf.ROH_Mat ^ 2)
                    CurSr.VMKopf.f1k = SrGefunden.f_1k
                    StatikSchrauben.Statik_SchraubenTordetro.get_R_ax_TORDETRO(SrGefunden, CurSr.VMKopf.L_ef, CurSr.VMKopf.ParaWT.BETA_Grad, CurSr.VMKopf.k_mod, 1, 1.3, 1.3)

                    CurSr.VMKopf.R_axk = SrGefunden.R_axk
                    CurSr.VMKopf.R_td = SrGefunden.R_axd
                    If CurSr.VMKopf.Druck Then
                        CurSr.VMKopf.R_cd = 0.8 * StatikSchrauben.Statik_SchraubenTordetro.get_TORDETRO_VG_Rkid(CurSr.VMKopf.ROH_Mat, CurSr.MainParas.d_1)
                        ' In compression the head tension value is reduced by the share (L_ef −
                        ' k)/L_ef before comparing with R_cd. For example, L_ef 60 and k 6 give
                        ' 0.9, so an R_td of 5 becomes 4.5.
                        CurSr.VMKopf.R_axd = Math.Min((CurSr.VMKopf.L_ef - CurSr.MainParas.k) / CurSr.VMKopf.L_ef * CurSr.VMKopf.R_td, CurSr.VMKopf.R_cd)
                    Else
                        CurSr.VMKopf.R_cd = 0
                        CurSr.VMKopf.R_axd = CurSr.VMKopf.R_td
                    End If


                    ' A positive shaft length adds a third check. The final result becomes the
                    ' lesser of head plus tip and the shaft's own resistance.
                    If CurSr.VMSchaft.L_ef > 0 Then
                        CurSr.MainParas.R_axd = 2 * Math.Min(CurSr.VMKopf.R_axd, CurSr.VMSpitze.R_axd)

                        SrGefunden.f_1k = SrGefunden.xf1k * (CurSr.VMSchaft.ROH_Mat ^ 2)
                        CurSr.VMSchaft.f1k = SrGefunden.f_1k
                        ' When head and tip act in the same direction, the whole shaft length acts
                        ' as one part. Otherwise the shaft is split between the two directions
                        ' below.
                        If CurSr.VMKopf.Druck = CurSr.VMSpitze.Druck Then
                            StatikSchrauben.Statik_SchraubenTordetro.get_R_ax_TORDETRO(SrGefunden, CurSr.VMSchaft.L_ef, CurSr.VMSchaft.ParaWT.BETA_Grad, CurSr.VMSchaft.k_mod, 1, 1.3, 1.3)
                            If CurSr.VMSchaft.Druck Then
                                ' Shaft compression is limited by both the helper's design value
                                ' and 0.8·Rkid for the shaft density.
                                CurSr.VMSchaft.R_cd = Math.Min(SrGefunden.R_axd, 0.8 * StatikSchrauben.Statik_SchraubenTordetro.get_TORDETRO_VG_Rkid(CurSr.VMSchaft.ROH_Mat, CurSr.MainParas.d_1))
                                CurSr.VMSchaft.R_td = 0
                                ' R_axk is cleared when the compression limit, not the withdrawal,
                                ' governs, so the characteristic value reported matches the
                                ' governing mode.
                                If SrGefunden.R_axd > CurSr.VMSchaft.R_cd Then
                                    CurSr.VMSchaft.R_axk = 0
                                Else
                                    CurSr.VMSchaft.R_axk = SrGefunden.R_axk
                                End If
                                CurSr.VMSchaft.R_axd = CurSr.VMSchaft.R_cd
                            Else
                                CurSr.VMSchaft.R_cd = 0
                                CurSr.VMSchaft.R_td = SrGefunden.R_axd
                                CurSr.VMSchaft.R_axk = SrGefunden.R_axk
                                CurSr.VMSchaft.R_axd = CurSr.VMSchaft.R_td
                            End If
                        Else
                            ' The shaft share on the head side is proportional to the head's L_ef.
                            ' With head 40, tip 60 and shaft 50, this part uses 40/100·50 = 20 and
                            ' the tip-side call below uses 30.
                            StatikSchrauben.Statik_SchraubenTordetro.get_R_ax_TORDETRO(SrGefunden, CurSr.VMKopf.L_ef / (CurSr.VMSpitze.L_ef + CurSr.VMKopf.L_ef) * CurSr.VMSchaft.L_ef, CurSr.VMSchaft.ParaWT.BETA_Grad, CurSr.VMSchaft.k_mod, 1, 1.3, 1.3)
                            ' Shaft
                            If CurSr.VMKopf.Druck Then
                                CurSr.VMSchaft.R_td = 0
                                CurSr.VMSchaft.R_cd = Math.Min(SrGefunden.R_axd, 0.8 * StatikSchrauben.Statik_SchraubenTordetro.get_TORDETRO_VG_Rkid(CurSr.VMSchaft.ROH_Mat, CurSr.MainParas.d_1))
                            Else
                                CurSr.VMSchaft.R_td = SrGefunden.R_axd
                                CurSr.VMSchaft.R_cd = 0
                            End If

                            ' The tip-side share is evaluated on the same SrGefunden, replacing
                            ' the head-side result that has already been stored.
                            StatikSchrauben.Statik_SchraubenTordetro.get_R_ax_TORDETRO(SrGefunden, CurSr.VMSpitze.L_ef / (CurSr.VMSpitze.L_ef + CurSr.VMKopf.L_ef) * CurSr.VMSchaft.L_ef, CurSr.VMSchaft.ParaWT.BETA_Grad, CurSr.VMSchaft.k_mod, 1, 1.3, 1.3)
                            If CurSr.VMSpitze.Druck Then
                                If Not CurSr.VMKopf.Druck Then CurSr.VMSchaft.R_cd = Math.Min(SrGefunden.R_axd, 0.8 * StatikSchrauben.Statik_SchraubenTordetro.get_TORDETRO_VG_Rkid(CurSr.VMSchaft.ROH_Mat, CurSr.MainParas.d_1))
                            Else
                                CurSr.VMSchaft.R_td += SrGefunden.R_axd
                            End If
                            ' Because head and tip act in opposite directions here, one share
                            ' lands in R_cd and the other in R_td, and the shaft resistance is
                            ' their sum.
                            CurSr.VMSchaft.R_axd = CurSr.VMSchaft.R_cd + CurSr.VMSchaft.R_td

                        End If

                        CurSr.MainParas.R_axk = 0
                        ' For example, head 3, tip 4 and shaft 6 give min(7, 6) = 6. The
                        ' characteristic combined value is set to 0 on this path.
                        CurSr.MainParas.R_axd = Math.Min(CurSr.VMKopf.R_axd + CurSr.VMSpitze.R_axd, CurSr.VMSchaft.R_axd)
                    Else
                        ' Without a shaft, the connection is the weaker of head and tip for both
                        ' characteristic and design values.
                        CurSr.MainParas.R_axk = Math.Min(CurSr.VMKopf.R_axk, CurSr.VMSpitze.R_axk)
                        CurSr.MainParas.R_axd = Math.Min(CurSr.VMKopf.R_axd, CurSr.VMSpitze.R_axd)
                    End If
                Else
                    ' Without a head density, a head in compression gives no resistance at all.
                    If CurSr.VMKopf.Druck Then
                        CurSr.MainParas.R_axd = 0
                    Else
                        SrGefunden.f_1k = SrGefunden.xf1k * (CurSr.VMSpitze.ROH_Mat ^ 2)
                        ' With no head density, the head value is computed with a fixed length of
                        ' 100 and an angle of 90 using both k_mod values. The connection result is
                        ' still the tip result.
                        StatikSchrauben.Statik_SchraubenTordetro.get_R_ax_TORDETRO(SrGefunden, 100, 90, CurSr.VMSpitze.k_mod, CurSr.VMKopf.k_mod, 1.3, 1.3)
                        CurSr.VMKopf.R_axd = SrGefunden.R_axd
                        CurSr.MainParas.R_axk = CurSr.VMSpitze.R_axk
                        CurSr.MainParas.R_axd = CurSr.VMSpitze.R_axd
                    End If
                End If

            Case 472 'Schraubtacker

                CurSr.MainParas.f_2k = 0

                SrGefunden = CurSr.MainParas

                ' The coefficient is set by diameter. Diameters not listed keep the stored xf1k.
                Select Case CurSr.MainParas.d_1
                    Case 0.65, 0.82, 0.9
                        CurSr.MainParas.xf1k = 0.000009
                    Case 1.3
                        CurSr.MainParas.xf1k = 0.000008
                End Select

                CurSr.MainParas.f_1k = CurSr.MainParas.xf1k * (CurSr.VMSpitze.ROH_Mat ^ 2)
                CurSr.VMSpitze.f1k = CurSr.MainParas.f_1k
                CurSr.VMSpitze.ParaWT.kaxSH = CurSr.VMSpitze.ParaWT.BETA_Grad
                ' Angle factor: 1 above 45°, else 0.3 + 0.7·β/45. β 30 gives 0.767, and β 0 gives
                ' 0.3. ParaWT then goes to get_SOLLAVO_WT_kaxSH, and R_axk reads kaxSH only after that
                ' call.
                If CurSr.VMSpitze.ParaWT.BETA_Grad > 45 Then
                    CurSr.VMSpitze.ParaWT.kaxSH = 1
                Else
                    CurSr.VMSpitze.ParaWT.kaxSH = 0.3 + 0.7 * CurSr.VMSpitze.ParaWT.BETA_Grad / 45
                End If
                ' The helper reads and updates the ParaWT record, including kaxSH, which the next
                ' line then uses.
                StatikSchrauben.Statik_SchraubenSOLLAVO.get_SOLLAVO_WT_kaxSH(CurSr.VMSpitze.ParaWT)
                CurSr.MainParas.R_axk = CurSr.VMSpitze.ParaWT.kaxSH * CurSr.MainParas.f_1k * CurSr.MainParas.d_1 * CurSr.VMSpitze.L_ef
                CurSr.VMSpitze.R_axd = CurSr.VMSpitze.k_mod * CurSr.MainParas.R_axk / CurSr.MainParas.g_M

                ' The combined design value is set only when a head density exists. Otherwise
                ' MainParas.R_axd is not assigned in this branch.
                If CurSr.VMKopf.ROH_Mat <> 0 Then
                    SrGefunden.f_1k = StatikSchrauben.Statik_SchraubenSOLLAVO.get_SOLLAVO_WT_f1k(CurSr.VMKopf.ROH_Mat, SrGefunden.xf1k)
                    CurSr.VMKopf.f1k = SrGefunden.f_1k
                    ' The head's ParaWT goes to the helper without the angle preset used for the
                    ' tip, so it works on the angles already stored there.
                    StatikSchrauben.Statik_SchraubenSOLLAVO.get_SOLLAVO_WT_kaxSH(CurSr.VMKopf.ParaWT)
                    SrGefunden.R_axk = CurSr.VMKopf.ParaWT.kaxSH * SrGefunden.f_1k * SrGefunden.d_1 * CurSr.VMKopf.L_ef
                    CurSr.VMKopf.R_axd = CurSr.VMKopf.k_mod * SrGefunden.R_axk / CurSr.MainParas.g_M

                    CurSr.MainParas.R_axd = Math.Min(CurSr.VMSpitze.R_axd, CurSr.VMKopf.R_axd)
                End If

            Case 681, 695 'Schraube MELLENIA Taprox NBS, Piccolo
                ' The coefficient keeps the head and shaft scaling on xf1k·ρ². The tip uses the
                ' equivalent ratio form on the next lines, e.g. 12·(420/350)² = 17.28.
                CurSr.MainParas.xf1k = CurSr.MainParas.f_axk / (CurSr.MainParas.ref_ROH_ax ^ 2)

                CurSr.MainParas.f_2k = 0

                SrGefunden = CurSr.MainParas

                CurSr.MainParas.f_1k = CurSr.MainParas.f_axk * (CurSr.VMSpitze.ROH_Mat / CurSr.MainParas.ref_ROH_ax) ^ 2
                CurSr.VMSpitze.f1k = CurSr.MainParas.f_1k

                ' The first call gives the tip tension value. MainParas is then reused for the
                ' compression call, so its R_axk and R_axd are overwritten and set again later in
                ' the branch.
                StatikSchrauben.Statik_VM_MELLENIA.get_R_ax_MELLENIA(CurSr.MainParas, CurSr.VMSpitze.L_ef, CurSr.VMSpitze.ParaWT.BETA_Grad, CurSr.VMSpitze.k_mod, 1, 1.3, 1.3)
                CurSr.VMSpitze.R_axk = CurSr.MainParas.R_axk


                CurSr.VMSpitze.R_td = CurSr.MainParas.R_axd
                If CurSr.VMSpitze.Druck Then
                    ' In compression the effective length is capped at 1150·(10·d_1/ρ)^1.1. For
                    ' example, d_1 0.8 and ρ 400 give 1150·0.02^1.1 ≈ 15.6, so a tip L_ef of 10
                    ' still governs.
                    StatikSchrauben.Statik_VM_MELLENIA.get_R_ax_MELLENIA(CurSr.MainParas, Math.Min(CurSr.VMSpitze.L_ef, Math.Min(CurSr.VMSpitze.L_ef, 1150 * ((10 * CurSr.MainParas.d_1 / CurSr.VMSpitze.ROH_Mat) ^ 1.1))), CurSr.VMSpitze.ParaWT.BETA_Grad, CurSr.VMSpitze.k_mod, 1, 1.3, 1.3)
                    CurSr.VMSpitze.R_cd = CurSr.MainParas.R_axd
                    CurSr.VMSpitze.R_axd = Math.Min(CurSr.VMSpitze.R_td, CurSr.VMSpitze.R_cd)
                Else
                    CurSr.VMSpitze.R_cd = 0
                    CurSr.VMSpitze.R_axd = CurSr.VMSpitze.R_td

                End If

                ' The structure of the head, shaft and no-head paths matches the type above, with
                ' this type's helper and the length cap applied in compression.
                If CurSr.VMKopf.ROH_Mat <> 0 Then
                    SrGefunden.f_1k = SrGefunden.xf1k * (CurSr.VMKopf.ROH_Mat ^ 2)
                    CurSr.VMKopf.f1k = SrGefunden.f_1k
                    StatikSchrauben.Statik_VM_MELLENIA.get_R_ax_MELLENIA(SrGefunden, CurSr.VMKopf.L_ef, CurSr.VMKopf.ParaWT.BETA_Grad, CurSr.VMKopf.k_mod, 1, 1.3, 1.3)
                    CurSr.VMKopf.R_axk = SrGefunden.R_axk
                    CurSr.VMKopf.R_td = SrGefunden.R_axd
                    If CurSr.VMKopf.Druck Then
                        SrDruck = CurSr.MainParas
                        ' A separate parameter set is filled from MainParas so the compression
                        ' check does not disturb SrGefunden. Its length is the head L_ef less k,
                        ' further limited by the cap.
                        StatikSchrauben.Statik_VM_MELLENIA.get_R_ax_MELLENIA(SrDruck, Math.Min(CurSr.VMKopf.L_ef - SrDruck.k, 1150 * ((10 * SrDruck.d_1 / CurSr.VMKopf.ROH_Mat) ^ 1.1)), CurSr.VMKopf.ParaWT.BETA_Grad, CurSr.VMKopf.k_mod, 1, 1.3, 1.3)
                        CurSr.VMSchaft.R_cd = Math.Min(SrGefunden.R_axd, SrDruck.R_axd)
                        ' The head compression value is computed on MainParas itself.
                        ' MainParas.R_axd is reassigned from the member results at the end of the
                        ' branch.
                        StatikSchrauben.Statik_VM_MELLENIA.get_R_ax_MELLENIA(CurSr.MainParas, Math.Min(CurSr.VMKopf.L_ef, Math.Min(CurSr.VMKopf.L_ef - CurSr.MainParas.k, 1150 * ((10 * CurSr.MainParas.d_1 / CurSr.VMKopf.ROH_Mat) ^ 1.1))), CurSr.VMKopf.ParaWT.BETA_Grad, CurSr.VMKopf.k_mod, 1, 1.3, 1.3)
                        CurSr.VMKopf.R_cd = CurSr.MainParas.R_axd
                        CurSr.VMKopf.R_axd = Math.Min(CurSr.VMKopf.R_td, CurSr.VMKopf.R_cd)
                    Else
                        CurSr.VMKopf.R_cd = 0
                        CurSr.VMKopf.R_axd = CurSr.VMKopf.R_td
                    End If

                    ' As in the type above, the shaft path replaces the combined value with the
                    ' lesser of head plus tip and the shaft resistance.
                    If CurSr.VMSchaft.L_ef > 0 Then
                        CurSr.MainParas.R_axd = 2 * Math.Min(CurSr.VMKopf.R_axd, CurSr.VMSpitze.R_axd)

                        SrGefunden.f_1k = SrGefunden.xf1k * (CurSr.VMSchaft.ROH_Mat ^ 2)
                        CurSr.VMSchaft.f1k = SrGefunden.f_1k
                        ' Same direction at both ends uses the whole shaft. Opposite directions
                        ' split the shaft by the head and tip L_ef shares, as in the type above.
                        If CurSr.VMKopf.Druck = CurSr.VMSpitze.Druck Then
                            StatikSchrauben.Statik_VM_MELLENIA.get_R_ax_MELLENIA(SrGefunden, CurSr.VMSchaft.L_ef, CurSr.VMSchaft.ParaWT.BETA_Grad, CurSr.VMSchaft.k_mod, 1, 1.3, 1.3)
                            If CurSr.VMSchaft.Druck Then
                                SrDruck = CurSr.MainParas
                                ' The shaft compression limit here is computed with the head
                                ' length, density, angle and k_mod.
                                StatikSchrauben.Statik_VM_MELLENIA.get_R_ax_MELLENIA(SrDruck, Math.Min(CurSr.VMKopf.L_ef - SrDruck.k, 1150 * ((10 * SrDruck.d_1 / CurSr.VMKopf.ROH_Mat) ^ 1.1)), CurSr.VMKopf.ParaWT.BETA_Grad, CurSr.VMKopf.k_mod, 1, 1.3, 1.3)
                                CurSr.VMSchaft.R_cd = Math.Min(SrGefunden.R_axd, SrDruck.R_axd)
                                CurSr.VMSchaft.R_td = 0
                                If SrGefunden.R_axd > CurSr.VMSchaft.R_cd Then
                                    CurSr.VMSchaft.R_axk = 0
                                Else
                                    CurSr.VMSchaft.R_axk = SrGefunden.R_axk
                                End If
                                CurSr.VMSchaft.R_axd = CurSr.VMSchaft.R_cd
                            Else
                                CurSr.VMSchaft.R_cd = 0
                                CurSr.VMSchaft.R_td = SrGefunden.R_axd
                                CurSr.VMSchaft.R_axk = SrGefunden.R_axk
                                CurSr.VMSchaft.R_axd = CurSr.VMSchaft.R_td

                            End If
                        Else
                            StatikSchrauben.Statik_VM_MELLENIA.get_R_ax_MELLENIA(SrGefunden, CurSr.VMKopf.L_ef / (CurSr.VMSpitze.L_ef + CurSr.VMKopf.L_ef) * CurSr.VMSchaft.L_ef, CurSr.VMSchaft.ParaWT.BETA_Grad, CurSr.VMSchaft.k_mod, 1, 1.3, 1.3)
                            ' Shaft
                            If CurSr.VMKopf.Druck Then
                                CurSr.VMSchaft.R_td = 0
                                SrDruck = CurSr.MainParas
                                ' When the shaft is split, the compression limit uses the shaft
                                ' density and is also bounded by the head L_ef and the shaft L_ef.
                                StatikSchrauben.Statik_VM_MELLENIA.get_R_ax_MELLENIA(SrDruck, Math.Min(CurSr.VMKopf.L_ef, Math.Min(CurSr.VMSchaft.L_ef, 1150 * ((10 * SrDruck.d_1 / CurSr.VMSchaft.ROH_Mat) ^ 1.1))), CurSr.VMSchaft.ParaWT.BETA_Grad, CurSr.VMSchaft.k_mod, 1, 1.3, 1.3)
                                CurSr.VMSchaft.R_cd = Math.Min(SrGefunden.R_axd, SrDruck.R_axd)
                            Else
                                CurSr.VMSchaft.R_td = SrGefunden.R_axd
                                CurSr.VMSchaft.R_cd = 0
                            End If

                            StatikSchrauben.Statik_VM_MELLENIA.get_R_ax_MELLENIA(SrGefunden, CurSr.VMSpitze.L_ef / (CurSr.VMSpitze.L_ef + CurSr.VMKopf.L_ef) * CurSr.VMSchaft.L_ef, CurSr.VMSchaft.ParaWT.BETA_Grad, CurSr.VMSchaft.k_mod, 1, 1.3, 1.3)
                            If CurSr.VMSpitze.Druck Then
                                If Not CurSr.VMKopf.Druck Then
                                    SrDruck = CurSr.MainParas
                                    StatikSchrauben.Statik_VM_MELLENIA.get_R_ax_MELLENIA(SrDruck, Math.Min(CurSr.VMKopf.L_ef, Math.Min(CurSr.VMSchaft.L_ef, 1150 * ((10 * SrDruck.d_1 / CurSr.VMSchaft.ROH_Mat) ^ 1.1))), CurSr.VMSchaft.ParaWT.BETA_Grad, CurSr.VMSchaft.k_mod, 1, 1.3, 1.3)
                                    CurSr.VMSchaft.R_cd = Math.Min(SrGefunden.R_axd, SrDruck.R_axd)
                                End If
                            Else
                                CurSr.VMSchaft.R_td += SrGefunden.R_axd
                            End If
                            CurSr.VMSchaft.R_axd = CurSr.VMSchaft.R_cd + CurSr.VMSchaft.R_td
                        End If
                        CurSr.MainParas.R_axk = 0
                        ' The combined characteristic value is set to 0 whenever the shaft path is
                        ' taken.
                        CurSr.MainParas.R_axd = Math.Min(CurSr.VMKopf.R_axd + CurSr.VMSpitze.R_axd, CurSr.VMSchaft.R_axd)
                    Else
                        CurSr.MainParas.R_axk = Math.Min(CurSr.VMKopf.R_axk, CurSr.VMSpitze.R_axk)
                        CurSr.MainParas.R_axd = Math.Min(CurSr.VMKopf.R_axd, CurSr.VMSpitze.R_axd)
                    End If
                Else
                    ' Without a head density, a head in compression gives 0. Otherwise only the
                    ' head design value is filled in, and the tip design value is used for the
                    ' connection.
                    If CurSr.VMKopf.Druck Then
                        CurSr.MainParas.R_axd = 0
                    Else
                        SrGefunden.f_1k = SrGefunden.xf1k * (CurSr.VMSpitze.ROH_Mat ^ 2)
                        StatikSchrauben.Statik_VM_MELLENIA.get_R_ax_MELLENIA(SrGefunden, 100, 90, CurSr.VMSpitze.k_mod, CurSr.VMKopf.k_mod, 1.3, 1.3)
                        CurSr.VMKopf.R_axd = SrGefunden.R_axd

                        CurSr.MainParas.R_axd = CurSr.VMSpitze.R_axd
                    End If
                End If
            ' Follows the same tip, head and shaft scheme, but the helper also receives the member
            ' density and a Boolean flag, and only a γ of 1.3 is passed.
            Case 632 ' ALDENIA ULTRA

                SrGefunden = CurSr.MainParas

                CurSr.MainParas.f_1k = CurSr.MainParas.xf1k * (CurSr.VMSpitze.ROH_Mat ^ 2)
                CurSr.VMSpitze.f1k = CurSr.MainParas.f_1k

                ' The tip tension call passes False for the flag. The head tension call below
                ' passes True, and every compression and shaft call passes False.
                StatikSchrauben.Statik_VM_Aldenia.get_R_ax_ALDENIA(CurSr.MainParas, CurSr.VMSpitze.L_ef, CurSr.VMSpitze.ParaWT.BETA_Grad, CurSr.VMSpitze.ROH_Mat, False, CurSr.VMSpitze.k_mod, 1.3)

                CurSr.VMSpitze.R_axk = CurSr.MainParas.R_axk


                CurSr.VMSpitze.R_td = CurSr.MainParas.R_axd
                If CurSr.VMSpitze.Druck Then
                    StatikSchrauben.Statik_VM_Aldenia.get_R_ax_ALDENIA(CurSr.MainParas, Math.Min(CurSr.VMSpitze.L_ef, Math.Min(CurSr.VMSpitze.L_ef, 1150 * ((10 * CurSr.MainParas.d_1 / CurSr.VMSpitze.ROH_Mat) ^ 1.1))), CurSr.VMSpitze.ParaWT.BETA_Grad, CurSr.VMSpitze.ROH_Mat, False, CurSr.VMSpitze.k_mod, 1.3)
                    CurSr.VMSpitze.R_cd = CurSr.MainParas.R_axd
                    CurSr.VMSpitze.R_axd = Math.Min(CurSr.VMSpitze.R_td, CurSr.VMSpitze.R_cd)
                Else
                    CurSr.VMSpitze.R_cd = 0
                    CurSr.VMSpitze.R_axd = CurSr.VMSpitze.R_td

                End If

                If CurSr.VMKopf.ROH_Mat <> 0 Then
                    SrGefunden.f_1k = SrGefunden.xf1k * (CurSr.VMKopf.ROH_Mat ^ 2)
                    CurSr.VMKopf.f1k = SrGefunden.f_1k
                    ' The head check always sits inside the nonzero-head-density branch, so the
                    ' density passed is never 0 here.
                    StatikSchrauben.Statik_VM_Aldenia.get_R_ax_ALDENIA(SrGefunden, CurSr.VMKopf.L_ef, CurSr.VMKopf.ParaWT.BETA_Grad, CurSr.VMKopf.ROH_Mat, True, CurSr.VMKopf.k_mod, 1.3)
                    CurSr.VMKopf.R_axk = SrGefunden.R_axk
                    CurSr.VMKopf.R_td = SrGefunden.R_axd
                    If CurSr.VMKopf.Druck Then
                        SrDruck = CurSr.MainParas
                        StatikSchrauben.Statik_VM_Aldenia.get_R_ax_ALDENIA(SrDruck, Math.Min(CurSr.VMKopf.L_ef - SrDruck.k, 1150 * ((10 * SrDruck.d_1 / CurSr.VMKopf.ROH_Mat) ^ 1.1)), CurSr.VMKopf.ParaWT.BETA_Grad, CurSr.VMKopf.ROH_Mat, False, CurSr.VMKopf.k_mod, 1.3)
                        CurSr.VMSchaft.R_cd = Math.Min(SrGefunden.R_axd, SrDruck.R_axd)
                        StatikSchrauben.Statik_VM_Aldenia.get_R_ax_ALDENIA(CurSr.MainParas, Math.Min(CurSr.VMKopf.L_ef, Math.Min(CurSr.VMKopf.L_ef - CurSr.MainParas.k, 1150 * ((10 * CurSr.MainParas.d_1 / CurSr.VMKopf.ROH_Mat) ^ 1.1))), CurSr.VMKopf.ParaWT.BETA_Grad, CurSr.VMKopf.ROH_Mat, False, CurSr.VMKopf.k_mod, 1.3)
                        CurSr.VMKopf.R_cd = CurSr.MainParas.R_axd
                        CurSr.VMKopf.R_axd = Math.Min(CurSr.VMKopf.R_td, CurSr.VMKopf.R_cd)
                    Else
                        CurSr.VMKopf.R_cd = 0
                        CurSr.VMKopf.R_axd = CurSr.VMKopf.R_td
                    End If

                    ' The shaft logic matches the types above. On the way to the shaft result,
                    ' MainParas serves as a scratch target for the compression calls.
                    If CurSr.VMSchaft.L_ef > 0 Then
                        CurSr.MainParas.R_axd = 2 * Math.Min(CurSr.VMKopf.R_axd, CurSr.VMSpitze.R_axd)

                        SrGefunden.f_1k = SrGefunden.xf1k * (CurSr.VMSchaft.ROH_Mat ^ 2)
                        CurSr.VMSchaft.f1k = SrGefunden.f_1k
                        If CurSr.VMKopf.Druck = CurSr.VMSpitze.Druck Then
                            StatikSchrauben.Statik_VM_Aldenia.get_R_ax_ALDENIA(SrGefunden, CurSr.VMSchaft.L_ef, CurSr.VMSchaft.ParaWT.BETA_Grad, CurSr.VMSchaft.ROH_Mat, False, CurSr.VMSchaft.k_mod, 1.3)
                            If CurSr.VMSchaft.Druck Then
                                SrDruck = CurSr.MainParas
                                StatikSchrauben.Statik_VM_Aldenia.get_R_ax_ALDENIA(SrDruck, Math.Min(CurSr.VMKopf.L_ef - SrDruck.k, 1150 * ((10 * SrDruck.d_1 / CurSr.VMKopf.ROH_Mat) ^ 1.1)), CurSr.VMKopf.ParaWT.BETA_Grad, CurSr.VMKopf.ROH_Mat, False, CurSr.VMKopf.k_mod, 1.3)
                                CurSr.VMSchaft.R_cd = Math.Min(SrGefunden.R_axd, SrDruck.R_axd)
                                CurSr.VMSchaft.R_td = 0
                                If SrGefunden.R_axd > CurSr.VMSchaft.R_cd Then
                                    CurSr.VMSchaft.R_axk = 0
                                Else
                                    CurSr.VMSchaft.R_axk = SrGefunden.R_axk
                                End If
                                CurSr.VMSchaft.R_axd = CurSr.VMSchaft.R_cd
                            Else
                                CurSr.VMSchaft.R_cd = 0
                                CurSr.VMSchaft.R_td = SrGefunden.R_axd
                                CurSr.VMSchaft.R_axk = SrGefunden.R_axk
                                CurSr.VMSchaft.R_axd = CurSr.VMSchaft.R_td

                            End If
                        Else
                            StatikSchrauben.Statik_VM_Aldenia.get_R_ax_ALDENIA(SrGefunden, CurSr.VMKopf.L_ef / (CurSr.VMSpitze.L_ef + CurSr.VMKopf.L_ef) * CurSr.VMSchaft.L_ef, CurSr.VMSchaft.ParaWT.BETA_Grad, CurSr.VMSchaft.ROH_Mat, False, CurSr.VMSchaft.k_mod, 1.3)
                            ' Shaft
                            If CurSr.VMKopf.Druck Then
                                CurSr.VMSchaft.R_td = 0
                                SrDruck = CurSr.MainParas
                                StatikSchrauben.Statik_VM_Aldenia.get_R_ax_ALDENIA(SrDruck, Math.Min(CurSr.VMKopf.L_ef, Math.Min(CurSr.VMSchaft.L_ef, 1150 * ((10 * SrDruck.d_1 / CurSr.VMSchaft.ROH_Mat) ^ 1.1))), CurSr.VMSchaft.ParaWT.BETA_Grad, CurSr.VMSchaft.ROH_Mat, False, CurSr.VMSchaft.k_mod, 1.3)
                                CurSr.VMSchaft.R_cd = Math.Min(SrGefunden.R_axd, SrDruck.R_axd)
                            Else
                                CurSr.VMSchaft.R_td = SrGefunden.R_axd
                                CurSr.VMSchaft.R_cd = 0
                            End If

                            StatikSchrauben.Statik_VM_Aldenia.get_R_ax_ALDENIA(SrGefunden, CurSr.VMSpitze.L_ef / (CurSr.VMSpitze.L_ef + CurSr.VMKopf.L_ef) * CurSr.VMSchaft.L_ef, CurSr.VMSchaft.ParaWT.BETA_Grad, CurSr.VMSchaft.ROH_Mat, False, CurSr.VMSchaft.k_mod, 1.3)
                            If CurSr.VMSpitze.Druck Then
                                If Not CurSr.VMKopf.Druck Then
                                    SrDruck = CurSr.MainParas
                                    StatikSchrauben.Statik_VM_Aldenia.get_R_ax_ALDENIA(SrDruck, Math.Min(CurSr.VMKopf.L_ef, Math.Min(CurSr.VMSchaft.L_ef, 1150 * ((10 * SrDruck.d_1 / CurSr.VMSchaft.ROH_Mat) ^ 1.1))), CurSr.VMSchaft.ParaWT.BETA_Grad, CurSr.VMSchaft.ROH_Mat, False, CurSr.VMSchaft.k_mod, 1.3)
                                    CurSr.VMSchaft.R_cd = Math.Min(SrGefunden.R_axd, SrDruck.R_axd)
                                End If
                            Else
                                CurSr.VMSchaft.R_td += SrGefunden.R_axd
                            End If
                            CurSr.VMSchaft.R_axd = CurSr.VMSchaft.R_cd + CurSr.VMSchaft.R_td
                        End If
                        CurSr.MainParas.R_axk = 0
                        ' The combined result is the lesser of head plus tip and the shaft.
                        ' Without a shaft, only the design value is recombined and R_axk keeps its
                        ' last helper result.
                        CurSr.MainParas.R_axd = Math.Min(CurSr.VMKopf.R_axd + CurSr.VMSpitze.R_axd, CurSr.VMSchaft.R_axd)
                    Else
                        CurSr.MainParas.R_axd = Math.Min(CurSr.VMKopf.R_axd, CurSr.VMSpitze.R_axd)
                    End If
                Else
                    ' Without a head density, a head in compression gives 0. Otherwise the fixed
                    ' 100/90 head value is filled in and the tip decides the connection.
                    If CurSr.VMKopf.Druck Then
                        CurSr.MainParas.R_axd = 0
                    Else
                        SrGefunden.f_1k = SrGefunden.xf1k * (CurSr.VMSpitze.ROH_Mat ^ 2)

                        StatikSchrauben.Statik_VM_Aldenia.get_R_ax_ALDENIA(SrGefunden, 100, 90, CurSr.VMSpitze.ROH_Mat, CurSr.VMKopf.ROH_Mat <> 0, CurSr.VMSpitze.k_mod, 1.3)

                        CurSr.VMKopf.R_axd = SrGefunden.R_axd

                        CurSr.MainParas.R_axd = CurSr.VMSpitze.R_axd
                    End If
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Computes nail withdrawal for the head, shaft and tip members and head pull-through for the
    ''' head, then combines them into MainParas.R_axd. Only VM_ID 1052 is handled. The L_ef fields
    ''' of all three members are capped in place, so the caller sees the shortened lengths.
    ''' </summary>
    Public Shared Sub get_R_ax_Nagel(ByRef CurNagel As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterVerbindungsmittelDimensionierung)
        Dim Nageltreiber As Single
        Dim lef_min As Single

        Select Case CurNagel.MainParas.VM_ID
            Case 1052 'Nägel
                ' The withdrawal factor is 1 when not pre-drilled. When pre-drilled it is 0.7, or
                ' 0 when TFKSchaft is "0", which removes withdrawal completely.
                If CurNagel.Vorgebohrt Then
                    If CurNagel.MainParas.TFKSchaft = "0" Then 'Mantellinie nicht rauh
                        Nageltreiber = 0
                    Else
                        Nageltreiber = 0.7
                    End If
                Else
                    Nageltreiber = 1
                End If

                ' The density is capped at 500 before squaring. For example, xf1k 0.000003 with ρ
                ' 600 gives 0.000003·250000 = 0.75, and the factor 0.7 gives 0.525.
                CurNagel.VMKopf.f1k = Nageltreiber * CurNagel.MainParas.xf1k * (Math.Min(CurNagel.VMKopf.ROH_Mat, 500) ^ 2)
                CurNagel.VMSchaft.f1k = Nageltreiber * CurNagel.MainParas.xf1k * (Math.Min(CurNagel.VMSchaft.ROH_Mat, 500) ^ 2)
                CurNagel.VMSpitze.f1k = Nageltreiber * CurNagel.MainParas.xf1k * (Math.Min(CurNagel.VMSpitze.ROH_Mat, 500) ^ 2)

                ' Val turns the TFKSchaft text into a number. "0", "1" or text that does not start
                ' with a number (Val gives 0) require 12·d. Higher classes need 8·d.
                If Val(CurNagel.MainParas.TFKSchaft) <= 1 Then
                    lef_min = 12
                Else
                    lef_min = 8
                End If

                ' Lengths beyond 20·d_1 do not count. With d_1 0.4 the cap is 8 and the minimum
                ' for class ≤ 1 is 4.8, so a member with L_ef 3 gets no withdrawal.
                CurNagel.VMKopf.L_ef = Math.Min(20 * CurNagel.MainParas.d_1, CurNagel.VMKopf.L_ef)
                CurNagel.VMSchaft.L_ef = Math.Min(20 * CurNagel.MainParas.d_1, CurNagel.VMSchaft.L_ef)
                CurNagel.VMSpitze.L_ef = Math.Min(20 * CurNagel.MainParas.d_1, CurNagel.VMSpitze.L_ef)

                ' The head withdrawal goes to R_td. The shaft and tip go straight to R_axd,
                ' because only the head is later combined with a pull-through value.
                If CurNagel.VMKopf.L_ef < lef_min * CurNagel.MainParas.d_1 Then
                    CurNagel.VMKopf.R_td = 0
                Else
                    CurNagel.VMKopf.R_td = CurNagel.VMKopf.k_mod * CurNagel.VMKopf.f1k * CurNagel.MainParas.d_1 * CurNagel.VMKopf.L_ef / CurNagel.VMKopf.GAMMA_M_Mat
                End If

                If CurNagel.VMSchaft.L_ef < lef_min * CurNagel.MainParas.d_1 Then
                    CurNagel.VMSchaft.R_axd = 0
                Else
                    CurNagel.VMSchaft.R_axd = CurNagel.VMSchaft.k_mod * CurNagel.VMSchaft.f1k * CurNagel.MainParas.d_1 * CurNagel.VMSchaft.L_ef / CurNagel.VMSchaft.GAMMA_M_Mat
                End If

                If CurNagel.VMSpitze.L_ef < lef_min * CurNagel.MainParas.d_1 Then
                    CurNagel.VMSpitze.R_axd = 0
                Else
                    CurNagel.VMSpitze.R_axd = CurNagel.VMSpitze.k_mod * CurNagel.VMSpitze.f1k * CurNagel.MainParas.d_1 * CurNagel.VMSpitze.L_ef / CurNagel.VMSpitze.GAMMA_M_Mat
                End If

                ' For the listed head groups, pull-through depends on the member thickness
                ' bBauteil. Other groups use the density-based f2k in the Else part.
                If CurNagel.VMKopf.MatGrpID = 5 Or CurNagel.VMKopf.MatGrpID = 21 Or CurNagel.VMKopf.MatGrpID = 7 Or CurNagel.VMKopf.MatGrpID = 8 Or CurNagel.VMKopf.MatGrpID = 11 Or CurNagel.VMKopf.MatGrpID = 20 Or CurNagel.VMKopf.MatGrpID = 15 Then
                    Select Case CurNagel.VMKopf.bBauteil
                        ' Below 1.2 the head value is the fixed 0.4·k_mod/γ, and f2k is reported
                        ' as 0.
                        Case Is < 1.2
                            CurNagel.VMKopf.f2k = 0
                            CurNagel.VMKopf.R_cd = CurNagel.VMKopf.k_mod * 0.4 / CurNagel.VMKopf.GAMMA_M_Mat
                        Case Is < 2
                            CurNagel.VMKopf.f2k = 0.8
                            ' With k of 0 the head area is d_k², otherwise d_k·k. For example, d_k
                            ' 1.5 gives 2.25, while k 0.5 gives 0.75.
                            If CurNagel.MainParas.k = 0 Then
                                CurNagel.VMKopf.R_cd = CurNagel.VMKopf.k_mod * CurNagel.VMKopf.f2k * (CurNagel.MainParas.d_k ^ 2) / CurNagel.VMKopf.GAMMA_M_Mat
                            Else
                                CurNagel.VMKopf.R_cd = CurNagel.VMKopf.k_mod * CurNagel.VMKopf.f2k * CurNagel.MainParas.d_k * CurNagel.MainParas.k / CurNagel.VMKopf.GAMMA_M_Mat
                            End If
                        Case Else
                            ' Thick members use a density fixed at 380, e.g. xf2k 0.00001 gives
                            ' 0.00001·144400 = 1.444.
                            CurNagel.VMKopf.f2k = CurNagel.MainParas.xf2k * (380 ^ 2)
                            If CurNagel.MainParas.k = 0 Then
                                CurNagel.VMKopf.R_cd = CurNagel.VMKopf.k_mod * CurNagel.VMKopf.f2k * (CurNagel.MainParas.d_k ^ 2) / CurNagel.VMKopf.GAMMA_M_Mat
                            Else
                                CurNagel.VMKopf.R_cd = CurNagel.VMKopf.k_mod * CurNagel.VMKopf.f2k * CurNagel.MainParas.d_k * CurNagel.MainParas.k / CurNagel.VMKopf.GAMMA_M_Mat
                            End If
                    End Select
                Else
                    CurNagel.VMKopf.f2k = CurNagel.MainParas.xf2k * (Math.Min(CurNagel.VMKopf.ROH_Mat, 500) ^ 2)
                    If CurNagel.MainParas.k = 0 Then
                        CurNagel.VMKopf.R_cd = CurNagel.VMKopf.k_mod * CurNagel.VMKopf.f2k * (CurNagel.MainParas.d_k ^ 2) / CurNagel.VMKopf.GAMMA_M_Mat
                    Else
                        CurNagel.VMKopf.R_cd = CurNagel.VMKopf.k_mod * CurNagel.VMKopf.f2k * CurNagel.MainParas.d_k * CurNagel.MainParas.k / CurNagel.VMKopf.GAMMA_M_Mat
                    End If

                End If

                ' Groups 14 and 22 zero both head values, so with f2kRechnen the head contributes
                ' 0 and the connection result becomes 0.
                If CurNagel.VMKopf.MatGrpID = 14 Or CurNagel.VMKopf.MatGrpID = 22 Then
                    CurNagel.VMKopf.R_cd = 0
                    CurNagel.VMKopf.R_td = 0
                End If
                ' With f2kRechnen the head takes the better of withdrawal and pull-through, and
                ' the connection is the weaker of head and tip. Without it, only the tip counts.
                If CurNagel.f2kRechnen Then
                    CurNagel.VMKopf.R_axd = Math.Max(CurNagel.VMKopf.R_td, CurNagel.VMKopf.R_cd)
                    CurNagel.MainParas.R_axd = Math.Min(CurNagel.VMKopf.R_axd, CurNagel.VMSpitze.R_axd)
                Else
                    CurNagel.VMKopf.R_axd = CurNagel.VMKopf.R_td
                    CurNagel.MainParas.R_axd = CurNagel.VMSpitze.R_axd
                End If

        End Select

    End Sub



    ''' <summary>
    ''' Computes staple withdrawal per member like the nail routine and scales the tip value by a
    ''' placement factor and a thickness factor kc to get MainParas.R_axd. Only VM_ID 1052 is
    ''' handled, and L_ef is capped in place at 20·d_1.
    ''' </summary>
    Public Shared Sub get_R_ax_Klammer(ByRef CurKlammer As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterVerbindungsmittelDimensionierung)
        Dim LageBeiwert As Integer
        Dim Nageltreiber As Single
        Dim Vorbohrbeiwert As Single
        Dim kc As Single
        Dim lef_min As Single = 12

        ' For shaft class "X", the Klammer30Gedreht flag picks the coefficient set. When set, the
        ' coefficient is 0.000004 and the factor 1. When not set, the coefficient is 0.0000018 and
        ' the factor 0.7, and LageBeiwert 0 also makes a pre-drilled staple get no withdrawal.
        If CurKlammer.MainParas.TFKSchaft = "X" Then
            If CurKlammer.Klammer30Gedreht Then
                LageBeiwert = 2
                Nageltreiber = 1
                CurKlammer.MainParas.xf1k = 0.000004
            Else
                LageBeiwert = 0
                Nageltreiber = 0.7
                CurKlammer.MainParas.xf1k = 0.0000018
            End If
        End If



        Select Case CurKlammer.MainParas.VM_ID
            Case 1052 'Nägel
                ' The pre-drilling factor depends on LageBeiwert rather than on TFKSchaft
                ' directly. Not pre-drilled gives 1.
                If CurKlammer.Vorgebohrt Then
                    If LageBeiwert = 0 Then 'Mantellinie nicht rauh
                        Vorbohrbeiwert = 0
                    Else
                        Vorbohrbeiwert = 0.7
                    End If
                Else
                    Vorbohrbeiwert = 1
                End If

                CurKlammer.VMKopf.f1k = Vorbohrbeiwert * CurKlammer.MainParas.xf1k * (Math.Min(CurKlammer.VMKopf.ROH_Mat, 500) ^ 2)
                CurKlammer.VMSchaft.f1k = Vorbohrbeiwert * CurKlammer.MainParas.xf1k * (Math.Min(CurKlammer.VMSchaft.ROH_Mat, 500) ^ 2)
                CurKlammer.VMSpitze.f1k = Vorbohrbeiwert * CurKlammer.MainParas.xf1k * (Math.Min(CurKlammer.VMSpitze.ROH_Mat, 500) ^ 2)

                ' lef_min is fixed at 12, so with d_1 0.5 the capped length 10 must be at least 6
                ' for a member to carry withdrawal.
                CurKlammer.VMKopf.L_ef = Math.Min(20 * CurKlammer.MainParas.d_1, CurKlammer.VMKopf.L_ef)
                CurKlammer.VMSchaft.L_ef = Math.Min(20 * CurKlammer.MainParas.d_1, CurKlammer.VMSchaft.L_ef)
                CurKlammer.VMSpitze.L_ef = Math.Min(20 * CurKlammer.MainParas.d_1, CurKlammer.VMSpitze.L_ef)

                If CurKlammer.VMKopf.L_ef < lef_min * CurKlammer.MainParas.d_1 Then
                    CurKlammer.VMKopf.R_td = 0
                Else
                    CurKlammer.VMKopf.R_td = CurKlammer.VMKopf.k_mod * CurKlammer.VMKopf.f1k * CurKlammer.MainParas.d_1 * CurKlammer.VMKopf.L_ef / CurKlammer.VMKopf.GAMMA_M_Mat
                End If

                If CurKlammer.VMSchaft.L_ef < lef_min * CurKlammer.MainParas.d_1 Then
                    CurKlammer.VMSchaft.R_td = 0
                Else
                    CurKlammer.VMSchaft.R_td = CurKlammer.VMSchaft.k_mod * CurKlammer.VMSchaft.f1k * CurKlammer.MainParas.d_1 * CurKlammer.VMSchaft.L_ef / CurKlammer.VMSchaft.GAMMA_M_Mat
                End If

                If CurKlammer.VMSpitze.L_ef < lef_min * CurKlammer.MainParas.d_1 Then
                    CurKlammer.VMSpitze.R_td = 0
                Else
                    CurKlammer.VMSpitze.R_td = CurKlammer.VMSpitze.k_mod * CurKlammer.VMSpitze.f1k * CurKlammer.MainParas.d_1 * CurKlammer.VMSpitze.L_ef / CurKlammer.VMSpitze.GAMMA_M_Mat
                End If

                ' kc is 0 for thin members of the listed groups (below 0.6 or 0.8) and always 0
                ' for groups 14 and 22. Any other group gets 1.
                Select Case CurKlammer.VMKopf.MatGrpID
                    Case 5, 9, 10, 15, 21
                        If CurKlammer.VMKopf.bBauteil < 0.6 Then
                            kc = 0
                        Else
                            kc = 1
                        End If
                    Case 7, 11, 20
                        If CurKlammer.VMKopf.bBauteil < 0.8 Then
                            kc = 0
                        Else
                            kc = 1
                        End If
                    Case 14, 22
                        kc = 0
                    Case Else
                        kc = 1
                End Select

                ' Only the tip tension value enters the result. For example, factor 0.7, kc 1 and
                ' tip R_td 2.0 give 1.4, while kc 0 gives 0. The head and shaft R_td are left for
                ' the caller.
                CurKlammer.MainParas.R_axd = Nageltreiber * kc * CurKlammer.VMSpitze.R_td

        End Select

    End Sub

    ''' <summary>
    ''' Withdrawal coefficient lookup for nails by type index 0 to 3. Any other index returns the
    ''' Single default 0.
    ''' </summary>
    Public Shared Function get_xf1kNagel(ByVal VM_Typ As Integer) As Single
        Select Case VM_Typ
            Case 0
                get_xf1kNagel = 0.0000018
            Case 1
                get_xf1kNagel = 0.000003
            Case 2
                get_xf1kNagel = 0.000004
            Case 3
                get_xf1kNagel = 0.000005
        End Select
    End Function

    ''' <summary>
    ''' Pull-through coefficient lookup for nails. Indices 0 and 1 share a value, and any other
    ''' index returns 0.
    ''' </summary>
    Public Shared Function get_xf2kNagel(ByVal VM_Typ As Integer) As Single
        Select Case VM_Typ
            Case 0
                get_xf2kNagel = 0.000006
            Case 1
                get_xf2kNagel = 0.000006
            Case 2
                get_xf2kNagel = 0.000008
            Case 3
                get_xf2kNagel = 0.00001
        End Select
    End Function

    ''' <summary>
    ''' Withdrawal coefficient lookup for screws by size class 1 to 3. Index 0 or any other value
    ''' returns 0.
    ''' </summary>
    Public Shared Function get_xf1kSchraube(ByVal VM_Typ As Integer) As Single
        Select Case VM_Typ
            Case 1 'Schraubengroesse <= 6
                get_xf1kSchraube = 0.00006
            Case 2 'Schraubengroesse > 6
                get_xf1kSchraube = 0.00007
            Case 3 'Schraubengroesse > 10
                get_xf1kSchraube = 0.00008
        End Select
    End Function

    ''' <summary>
    ''' Pull-through coefficient lookup for screws by the same size classes. Unlisted indices return
    ''' 0.
    ''' </summary>
    Public Shared Function get_xf2kSchraube(ByVal VM_Typ As Integer) As Single
        Select Case VM_Typ
            Case 1 'Schraubengroesse <= 6
                get_xf2kSchraube = 0.00006
            Case 2 'Schraubengroesse > 6
                get_xf2kSchraube = 0.00008
            Case 3 'Schraubengroesse > 10
                get_xf2kSchraube = 0.0001
        End Select
    End Function

End Class

#End Region
