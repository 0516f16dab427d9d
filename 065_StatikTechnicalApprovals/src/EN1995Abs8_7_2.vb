Imports StatikStrukturenDefinieren.StatikStructurenDefInterface
Imports NormEinstellungen.NormEinstellungenClass

''' <summary>
''' Axial capacity after EN 1995-1-1 8.7.2 (Gl. 8.40a-c) for fastener 14592:
''' withdrawal k_d·f_axk·d_1·l_ef·(ROH/ref_ROH_ax)^0.8/(1.2·cos²α + sin²α) with k_d = min(d_1/0.8, 1),
''' head pull-through f_headk·d_k²·(ROH/ref_ROH_head)^0.8, both capped by f_tensk.
''' </summary>
Public Class EN1995Abs8_7_2
    ''' <summary>
    ''' Results go into CurSr: f_1k and f_2k in MainParas, characteristic (R_axk) and design (R_axd)
    ''' tension capacities for the tip member (VMSpitze) and the head member (VMKopf), and the
    ''' governing one in MainParas.
    ''' </summary>
    Public Shared Sub get_Rax14592(ByRef CurSr As StatikParameterVerbindungsmittelDimensionierung, ByVal FIRM As String)
        With CurSr
            ' k_d reduces thin fasteners: d_1 = 0.6 gives 0.6 / 0.8 = 0.75, and from d_1 = 0.8
            ' upward it stays 1.
            Dim k_d As Single = Math.Min(.MainParas.d_1 / 0.8F, 1.0F)
            ' BETA_Grad is in degrees, so the divisor in f_1k is 1.2 at 0° and 1 at 90°;
            ' withdrawal at 0° is therefore 1/1.2 of that at 90°.
            Dim ALFA_RAD As Double = .VMSpitze.ParaWT.BETA_Grad / 180 * Math.PI
            .MainParas.f_1k = .MainParas.f_axk * (.VMSpitze.ROH_Mat / .MainParas.ref_ROH_ax) ^ 0.8 / (1.2 * Math.Cos(ALFA_RAD) ^ 2 + Math.Sin(ALFA_RAD) ^ 2)
            .VMSpitze.f1k = .MainParas.f_1k
            .VMSpitze.R_axk = Math.Min(.MainParas.f_tensk, k_d * .MainParas.f_1k * .MainParas.d_1 * .VMSpitze.L_ef)
            ' For the design value, k_mod / GAMMA_M_Mat scales the timber term and
            ' GAMMA_SteelTension scales the steel cap, and the smaller one governs; only tension
            ' is designed, so R_cd is 0.
            .VMSpitze.R_td = Math.Min(.MainParas.f_tensk / GAMMA_SteelTension, .VMSpitze.k_mod / .VMSpitze.GAMMA_M_Mat * k_d * .MainParas.f_1k * .MainParas.d_1 * .VMSpitze.L_ef)
            .VMSpitze.R_cd = 0
            .VMSpitze.R_axd = .VMSpitze.R_td
            ' A head-member density of 0 means there is no head member, so the tip values are
            ' copied into VMKopf and MainParas.
            If .VMKopf.ROH_Mat <> 0 Then
                .MainParas.f_2k = .MainParas.f_headk * (.VMKopf.ROH_Mat / .MainParas.ref_ROH_head) ^ 0.8
                .VMKopf.f2k = .MainParas.f_2k
                .VMKopf.R_axk = Math.Min(.MainParas.f_tensk, .MainParas.f_2k * .MainParas.d_k ^ 2)
                .VMKopf.R_td = Math.Min(.MainParas.f_tensk / GAMMA_SteelTension, .VMKopf.k_mod / .VMKopf.GAMMA_M_Mat * .MainParas.f_2k * .MainParas.d_k ^ 2)
                .VMKopf.R_cd = 0
                .VMKopf.R_axd = .VMKopf.R_td
                ' The weaker member governs, e.g. head 5.0 and tip 7.2 give 5.0.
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
