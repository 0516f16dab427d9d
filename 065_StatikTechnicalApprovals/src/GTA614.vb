' Computes axial resistances of a fastener modelled as three parts, VMSpitze, VMKopf and VMSchaft,
' and writes every result into the ByRef structure passed to GTA614_get_Rax. That routine fills
' VMSpitze first, then VMKopf if its density is nonzero, then VMSchaft if its effective length is
' positive, and finally combines them into MainParas.R_axk and R_axd. Characteristic and design
' values both come from one angle-dependent formula capped by steel tension. Compression caps use
' 0.8 times a tabulated value from GTA614_get_Rkid. The shared functions keep no state of their
' own.
Imports StatikStrukturenDefinieren.StatikStructurenDefInterface
Imports NormEinstellungen.NormEinstellungenClass

Public Class GTA614
#Region "GTA614 Ters Sistemler"

#Region "MainDesign GTA614 Choice"
    ''' <summary>
    ''' VMSpitze must be computed first, because the VMKopf, VMSchaft and combination steps all read
    ''' its R_axk and R_axd.
    ''' </summary>
    Public Shared Sub GTA614_get_Rax(ByRef CurSr As StatikParameterVerbindungsmittelDimensionierung)
        With CurSr
            .MainParas.f_2k = 0
            ' Scales f_axk by the squared density ratio; for example, ROH_Mat 420 with ref_ROH_ax
            ' 350 gives 1.2 squared, so f_1k = 1.44 × f_axk.
            .MainParas.f_1k = .MainParas.f_axk * (.VMSpitze.ROH_Mat / .MainParas.ref_ROH_ax) ^ 2
            .VMSpitze.f1k = .MainParas.f_1k
            .VMSpitze.R_axk = GTA614_get_Raxk(.MainParas, .VMSpitze.L_ef, .VMSpitze.ParaWT.BETA_Grad, .VMSpitze.ROH_Mat)
            .VMSpitze.R_td = GTA614_get_Raxd(.MainParas, .VMSpitze.k_mod, .VMSpitze.L_ef, .VMSpitze.ParaWT.BETA_Grad, .VMSpitze.ROH_Mat, .VMSpitze.GAMMA_M_Mat)
            If .VMSpitze.Druck = True Then
                ' If d_1 or the density falls outside the GTA614_get_Rkid table, the lookup gives
                ' 0, so R_cd and the Min below both become 0.
                .VMSpitze.R_cd = 0.8 * GTA614_get_Rkid(.VMSpitze.ROH_Mat, .MainParas.d_1)
                .VMSpitze.R_axd = Math.Min(.VMSpitze.R_td, .VMSpitze.R_cd)
            Else
                .VMSpitze.R_cd = 0
                .VMSpitze.R_axd = .VMSpitze.R_td
            End If
            ' A zero VMKopf density is treated as having no head part; the Else branch then
            ' handles a one-sided result.
            If .VMKopf.ROH_Mat <> 0 Then
                .VMKopf.R_axk = GTA614_get_Raxk(.MainParas, .VMKopf.L_ef, .VMKopf.ParaWT.BETA_Grad, .VMKopf.ROH_Mat)
                .VMKopf.R_td = GTA614_get_Raxd(.MainParas, .VMKopf.k_mod, .VMKopf.L_ef, .VMKopf.ParaWT.BETA_Grad, .VMKopf.ROH_Mat, .VMKopf.GAMMA_M_Mat)
                If .VMKopf.Druck = True Then
                    .VMKopf.R_cd = 0.8 * GTA614_get_Rkid(.VMKopf.ROH_Mat, .MainParas.d_1)
                    ' Only the VMKopf tension value is reduced by (L_ef − k)/L_ef before taking
                    ' the minimum; for example, L_ef 100 and k 20 keep 80 % of R_td.
                    .VMKopf.R_axd = Math.Min((.VMKopf.L_ef - .MainParas.k) / .VMKopf.L_ef * .VMKopf.R_td, .VMKopf.R_cd)
                Else
                    .VMKopf.R_cd = 0
                    .VMKopf.R_axd = .VMKopf.R_td
                End If
                'Schaftteil:
                If .VMSchaft.L_ef > 0 Then
                    .MainParas.R_axd = 2 * Math.Min(.VMKopf.R_axd, .VMSpitze.R_axd) 'kopf ve sivri degerlerini kiyasla..
                    ' With both ends in compression, the whole VMSchaft length acts one way, so
                    ' VMSchaft gets a single tension or compression value.
                    If (.VMKopf.Druck = True) And (.VMSpitze.Druck = True) Then
                        .VMSchaft.R_axk = GTA614_get_Raxk(.MainParas, .VMSchaft.L_ef, .VMSchaft.ParaWT.BETA_Grad, .VMSchaft.ROH_Mat)
                        If .VMSchaft.Druck = True Then
                            .VMSchaft.R_axd = Math.Min(GTA614_get_Raxd(.MainParas, .VMSchaft.k_mod, .VMSchaft.L_ef, .VMSchaft.ParaWT.BETA_Grad, .VMSchaft.ROH_Mat, .VMSchaft.GAMMA_M_Mat), 0.8 * GTA614_get_Rkid(.VMSchaft.ROH_Mat, .MainParas.d_1))
                            .VMSchaft.R_cd = .VMSchaft.R_axd
                            .VMSchaft.R_td = 0
                        Else
                            .VMSchaft.R_axd = GTA614_get_Raxd(.MainParas, .VMSchaft.k_mod, .VMSchaft.L_ef, .VMSchaft.ParaWT.BETA_Grad, .VMSchaft.ROH_Mat, .VMSchaft.GAMMA_M_Mat)
                            .VMSchaft.R_cd = 0
                            .VMSchaft.R_td = .VMSchaft.R_axd
                        End If
                    Else
                        .VMSchaft.R_axk = GTA614_get_Raxk(.MainParas, .VMSchaft.L_ef, .VMSchaft.ParaWT.BETA_Grad, .VMSchaft.ROH_Mat)
                        If .VMKopf.Druck = True Then '(Then kopf basinca..) Kapasite kopf tarafindan kontrol ediliyor...
                            ' Splits the VMSchaft length in the ratio of the two end lengths; for
                            ' example, VMSpitze 60, VMKopf 40 and VMSchaft 100 give 60 on the
                            ' tension side and 40 on the compression side. This assumes the two
                            ' end lengths do not sum to zero.
                            .VMSchaft.R_td = GTA614_get_Raxd(.MainParas, .VMSchaft.k_mod, .VMSpitze.L_ef / (.VMSpitze.L_ef + .VMKopf.L_ef) * .VMSchaft.L_ef, .VMSchaft.ParaWT.BETA_Grad, .VMSchaft.ROH_Mat, .VMSchaft.GAMMA_M_Mat)
                            .VMSchaft.R_cd = Math.Min(GTA614_get_Raxd(.MainParas, .VMSchaft.k_mod, .VMKopf.L_ef / (.VMSpitze.L_ef + .VMKopf.L_ef) * .VMSchaft.L_ef, .VMSchaft.ParaWT.BETA_Grad, .VMSchaft.ROH_Mat, .VMSchaft.GAMMA_M_Mat), 0.8 * GTA614_get_Rkid(.VMSchaft.ROH_Mat, .MainParas.d_1))
                        Else
                            .VMSchaft.R_td = GTA614_get_Raxd(.MainParas, .VMSchaft.k_mod, .VMKopf.L_ef / (.VMSpitze.L_ef + .VMKopf.L_ef) * .VMSchaft.L_ef, .VMSchaft.ParaWT.BETA_Grad, .VMSchaft.ROH_Mat, .VMSchaft.GAMMA_M_Mat)
                            .VMSchaft.R_cd = Math.Min(GTA614_get_Raxd(.MainParas, .VMSchaft.k_mod, .VMSpitze.L_ef / (.VMSpitze.L_ef + .VMKopf.L_ef) * .VMSchaft.L_ef, .VMSchaft.ParaWT.BETA_Grad, .VMSchaft.ROH_Mat, .VMSchaft.GAMMA_M_Mat), 0.8 * GTA614_get_Rkid(.VMSchaft.ROH_Mat, .MainParas.d_1))
                        End If
                        ' In the mixed case, the tension and compression portions of VMSchaft add
                        ' up to its total design value.
                        .VMSchaft.R_axd = .VMSchaft.R_cd + .VMSchaft.R_td
                    End If
                    ' The joint is limited either by both ends together or by the VMSchaft,
                    ' whichever is smaller.
                    .MainParas.R_axk = Math.Min(.VMKopf.R_axk + .VMSpitze.R_axk, .VMSchaft.R_axk)
                    .MainParas.R_axd = Math.Min(.VMKopf.R_axd + .VMSpitze.R_axd, .VMSchaft.R_axd)
                Else
                    .MainParas.R_axk = Math.Min(.VMKopf.R_axk, .VMSpitze.R_axk)
                    .MainParas.R_axd = Math.Min(.VMKopf.R_axd, .VMSpitze.R_axd)
                End If
            Else
                ' Without a head part, VMKopf in compression yields zero capacity; otherwise the
                ' VMSpitze results are copied to VMKopf and to the overall values.
                If .VMKopf.Druck = True Then
                    .MainParas.R_axk = 0
                    .MainParas.R_axd = 0
                Else
                    .VMKopf.R_axk = .VMSpitze.R_axk
                    .VMKopf.R_axd = .VMSpitze.R_axd
                    .MainParas.R_axk = .VMSpitze.R_axk
                    .MainParas.R_axd = .VMSpitze.R_axd
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Returns Min(f_tensk, f_axk·(ρ/ref_ROH_ax)²·d_1·l_ef/(sin²α + 4/3·cos²α)). The denominator is
    ''' 1 at 90° and 1.25 at 30°. Below 30° the result is 0.
    ''' </summary>
    Public Shared Function GTA614_get_Raxk(ByVal CurSr As PrivateVM_Parameter, ByVal l_ef As Single, ByVal ALFA_GRAD As Single, ByVal CurROH As Single) As Single
        Dim ALFA_RAD As Single = ALFA_GRAD / 180 * Math.PI
        If ALFA_RAD < Math.PI / 6 Then Return 0
        Return Math.Min(CurSr.f_tensk, CurSr.f_axk * (CurROH / CurSr.ref_ROH_ax) ^ 2 * CurSr.d_1 * l_ef / (Math.Sin(ALFA_RAD) ^ 2 + 4 / 3 * Math.Cos(ALFA_RAD) ^ 2))
    End Function

    ''' <summary>
    ''' Same formula as GTA614_get_Raxk, except that the wood term is multiplied by k_mod/GAMMA_M
    ''' and the steel term is divided by GAMMA_SteelTension.
    ''' </summary>
    Public Shared Function GTA614_get_Raxd(ByVal CurSr As PrivateVM_Parameter, ByVal k_mod As Single, ByVal l_ef As Single, ByVal ALFA_GRAD As Single, ByVal CurROH As Single, ByVal GAMMA_M As Single) As Single
        Dim ALFA_RAD As Single = ALFA_GRAD / 180 * Math.PI
        If ALFA_RAD < Math.PI / 6 Then Return 0
        Return Math.Min(CurSr.f_tensk / GAMMA_SteelTension, k_mod / GAMMA_M * CurSr.f_axk * (CurROH / CurSr.ref_ROH_ax) ^ 2 * CurSr.d_1 * l_ef / (Math.Sin(ALFA_RAD) ^ 2 + 4 / 3 * Math.Cos(ALFA_RAD) ^ 2))
    End Function

    ''' <summary>
    ''' Looks up a value by d1 and density. Only the exact Single values 0.6, 0.8 and 1 match; any
    ''' other d1 returns 0. Within each table the density thresholds are checked from highest to
    ''' lowest, and the first match wins, so d1 0.8 with ROH 400 returns 10.3. Densities below 310
    ''' return 0.
    ''' </summary>
    Public Shared Function GTA614_get_Rkid(ByVal ROH As Single, ByVal d1 As Single) As Single
        Select Case d1
            Case 0.6F
                Select Case ROH
                    Case Is >= 450
                        Return 6
                    Case Is >= 410
                        Return 5.9
                    Case Is >= 380
                        Return 5.8
                    Case Is >= 350
                        Return 5.7
                    Case Is >= 310
                        Return 5.5
                    Case Else
                        Return 0
                End Select
            Case 0.8F
                Select Case ROH
                    Case Is >= 450
                        Return 10.7
                    Case Is >= 410
                        Return 10.5
                    Case Is >= 380
                        Return 10.3
                    Case Is >= 350
                        Return 10.2
                    Case Is >= 310
                        Return 9.9
                    Case Else
                        Return 0
                End Select
            Case 1
                Select Case ROH
                    Case Is >= 450
                        Return 18.6
                    Case Is >= 410
                        Return 18.3
                    Case Is >= 380
                        Return 18
                    Case Is >= 350
                        Return 17.7
                    Case Is >= 310
                        Return 17.2
                    Case Else
                        Return 0
                End Select
            Case Else
                Return 0
        End Select
    End Function
#End Region

#End Region
End Class
