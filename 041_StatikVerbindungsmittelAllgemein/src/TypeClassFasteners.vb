''' <summary>
''' Axial values of a fastener in one element (head, body, point) or of the whole joint: lengths,
''' thread, head pull-through, tension and buckling capacities, k- and d-values.
''' </summary>
Public Class ConnectionParamtersDowelTypeFasteners
    Public R_ax_tk, R_ax_td, R_ax_ck, R_ax_cd As Single
    Public l_Fastener, l_ef_Fastener, s_Fastener As Single
    Public f_axk_ROH, f_headk_ROH, k_ax, K_ser_ax As Single
    Public R_threat_tk, R_threat_td, R_threat_ck, R_threat_cd As Single
    Public R_headk, R_headd, R_tensk, R_tensd, R_bucklingk, R_bucklingd As Single
    Public I_s, N_plk, N_kik, c_h, LAMDA_k, LAMDA_a, LAMDA_k_STRICH, k, KAPPA_c As Single
    Public LengthCheckError As String
End Class

''' <summary>
''' Lateral capacity of one failure mode (or the governing one): value, equation and supplement
''' text, partial factor, rope-effect share and slip modulus.
''' </summary>
Public Class TypeClassLoadCapicityFasteners
    Public R_l_0, R_l, R_l_ALFA, GAMMA_M, dR_EC5, dR_R, K_ser_l As Single
    Public Equation As String
    Public Supplement As String
End Class

''' <summary>
''' Design axial values kept per load-duration class in TypeConnectorCapacityList.
''' </summary>
Public Class TypeClassAxialLoadCapicityFasteners
    Public R_ax_td, R_ax_cd, R_threat_td, R_threat_cd, R_tensd, R_headd, R_bucklingd As Single
End Class

''' <summary>
''' Lateral values kept per load-duration class KLED in TypeConnectorCapacityList.
''' </summary>
Public Class TypeClassLateralLoadCapicityFasteners
    Inherits TypeClassLoadCapicityFasteners
    Public KLED As Integer
    Public Sub New(ByVal KLED As Integer)
        Me.KLED = KLED
    End Sub
End Class
