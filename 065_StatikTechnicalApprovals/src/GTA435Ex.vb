Imports StatikStrukturenDefinieren.StatikStructurenDefInterface

''' <summary>
''' Axial capacity of a fully threaded screw (approvals 435/564): thread withdrawal in the tip
''' and in the head member as GTA614, the weaker side governs; tension only.
''' </summary>
Public Class GTA435Ex
    ''' <summary>
    ''' Only tension is computed. GTA614 gives each member's characteristic and design withdrawal
    ''' from that member's L_ef, angle, density, k_mod and GAMMA_M_Mat, and f_2k is 0 because no
    ''' head pull-through is checked.
    ''' </summary>
    Public Shared Sub GTA435Ex_get_Rax(ByRef CurSr As StatikParameterVerbindungsmittelDimensionierung)
        With CurSr
            .MainParas.f_2k = 0
            ' Density enters squared here: ROH_Mat 420 with ref_ROH_ax 350 gives 1.2² = 1.44 times
            ' f_axk.
            .MainParas.f_1k = .MainParas.f_axk * (.VMSpitze.ROH_Mat / .MainParas.ref_ROH_ax) ^ 2
            .VMSpitze.f1k = .MainParas.f_1k
            .VMSpitze.R_axk = GTA614.GTA614_get_Raxk(.MainParas, .VMSpitze.L_ef, .VMSpitze.ParaWT.BETA_Grad, .VMSpitze.ROH_Mat)
            .VMSpitze.R_td = GTA614.GTA614_get_Raxd(.MainParas, .VMSpitze.k_mod, .VMSpitze.L_ef, .VMSpitze.ParaWT.BETA_Grad, .VMSpitze.ROH_Mat, .VMSpitze.GAMMA_M_Mat)
            .VMSpitze.R_cd = 0
            .VMSpitze.R_axd = .VMSpitze.R_td
            ' A density of 0 means there is no head member, and the tip values then stand for both
            ' sides.
            If .VMKopf.ROH_Mat <> 0 Then
                ' The head member's strength is stored only in VMKopf.f1k, while MainParas.f_1k
                ' keeps the tip's value.
                .VMKopf.f1k = .MainParas.f_axk * (.VMKopf.ROH_Mat / .MainParas.ref_ROH_ax) ^ 2
                .VMKopf.R_axk = GTA614.GTA614_get_Raxk(.MainParas, .VMKopf.L_ef, .VMKopf.ParaWT.BETA_Grad, .VMKopf.ROH_Mat)
                .VMKopf.R_td = GTA614.GTA614_get_Raxd(.MainParas, .VMKopf.k_mod, .VMKopf.L_ef, .VMKopf.ParaWT.BETA_Grad, .VMKopf.ROH_Mat, .VMKopf.GAMMA_M_Mat)
                .VMKopf.R_cd = 0
                .VMKopf.R_axd = .VMKopf.R_td
                .MainParas.R_axk = Math.Min(.VMKopf.R_axk, .VMSpitze.R_axk)
                .MainParas.R_axd = Math.Min(.VMKopf.R_axd, .VMSpitze.R_axd)
            Else
                .VMKopf.R_axk = .VMSpitze.R_axk
                .VMKopf.R_axd = .VMSpitze.R_axd
                .MainParas.R_axk = .VMSpitze.R_axk
                .MainParas.R_axd = .VMSpitze.R_axd
            End If
        End With
    End Sub
End Class
