''' <summary>
''' Computes a shear resistance: the characteristic value is t × dVM × ALFA_L × f_yk, with ALFA_L
''' set to 2.47 on Stahl first, and the design value is that divided by 1.1.
''' </summary>
Public Class Statik_DIN18800_T1_Abs8

    ''' <summary>
    ''' Ermittlung der Schubtragfähigkeit
    ''' </summary>
    Public Shared Function get_V_lR_18800(ByVal Stahl As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterStahl,
                                           ByVal dVM As Double) As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikErgebnisTragfaehigkeit

        Stahl.ALFA_L = 2.47
        get_V_lR_18800.R_k = Stahl.t * dVM * Stahl.ALFA_L * Stahl.f_yk
        get_V_lR_18800.gamma_M = 1.1
        get_V_lR_18800.R_d = get_V_lR_18800.R_k / 1.1

    End Function

End Class
