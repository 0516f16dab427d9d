Imports StatikStrukturenDefinieren.StatikStructurenDefInterface
Imports NormEinstellungen.NormEinstellungenClass

''' <summary>
''' Axial capacity of a partially threaded screw with head (approval 514): thread withdrawal at
''' the tip as GTA614, head pull-through f_headk·(ROH/ref_ROH_head)²·d_k² at the head, both
''' capped by the steel tensile value. The head carries no compression.
''' </summary>
Public Class GTA514
    Public Shared Sub GTA514_get_Rax(ByRef CurSr As StatikParameterVerbindungsmittelDimensionierung)
        With CurSr
            .MainParas.f_1k = .MainParas.f_axk * (.VMSpitze.ROH_Mat / .MainParas.ref_ROH_ax) ^ 2
            .VMSpitze.f1k = .MainParas.f_1k
            .VMSpitze.R_axk = GTA614.GTA614_get_Raxk(.MainParas, .VMSpitze.L_ef, .VMSpitze.ParaWT.BETA_Grad, .VMSpitze.ROH_Mat)
            .VMSpitze.R_td = GTA614.GTA614_get_Raxd(.MainParas, .VMSpitze.k_mod, .VMSpitze.L_ef, .VMSpitze.ParaWT.BETA_Grad, .VMSpitze.ROH_Mat, .VMSpitze.GAMMA_M_Mat)
            .VMSpitze.R_cd = 0
            .VMSpitze.R_axd = .VMSpitze.R_td
            If .VMKopf.ROH_Mat <> 0 Then
                'Kopfdurchziehen
                .MainParas.f_2k = .MainParas.f_headk * (.VMKopf.ROH_Mat / .MainParas.ref_ROH_head) ^ 2
                .VMKopf.f2k = .MainParas.f_2k
                .VMKopf.R_axk = Math.Min(.MainParas.f_tensk, .MainParas.f_2k * .MainParas.d_k ^ 2)
                .VMKopf.R_td = Math.Min(.MainParas.f_tensk / GAMMA_SteelTension, .VMKopf.k_mod / .VMKopf.GAMMA_M_Mat * .MainParas.f_2k * .MainParas.d_k ^ 2)
                .VMKopf.R_cd = 0
                .VMKopf.R_axd = .VMKopf.R_td
                .MainParas.R_axk = Math.Min(.VMKopf.R_axk, .VMSpitze.R_axk)
                .MainParas.R_axd = Math.Min(.VMKopf.R_axd, .VMSpitze.R_axd)
            Else
                .MainParas.f_2k = 0
                .VMKopf.R_axk = .VMSpitze.R_axk
                .VMKopf.R_axd = .VMSpitze.R_axd
                .MainParas.R_axk = .VMSpitze.R_axk
                .MainParas.R_axd = .VMSpitze.R_axd
            End If
        End With
    End Sub
End Class
