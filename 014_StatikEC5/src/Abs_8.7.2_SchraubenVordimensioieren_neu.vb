Public Class Statik_EC5_Abs8_7_2

    ''' <summary>
    ''' Cosinus-Funktion für den Schraubenwinkel aus (EC5-2 NA Tabelle NA 1.32)
    ''' </summary>
    ''' <param name="ALFA_Grad">Winkel in Grad zwischen Kraft und Faserrichtung</param>
    ''' <returns>Faktor der Cosinus-Funktion</returns>
    Public Shared Function get_SchraubenBeiwert_EC5(ByVal ALFA_Grad As Single) As Single
        ' The angle is given in degrees and converted here. At 0° the factor is 1/1.2 ≈ 0.833, and
        ' at 90° it is 1.
        Return 1 / (1.2 * Math.Pow(Math.Cos(ALFA_Grad / 180 * Math.PI), 2) + Math.Pow(Math.Sin(ALFA_Grad / 180 * Math.PI), 2))
    End Function




    ''' <summary>
    ''' Schraubenausziehfestigkeit (EC5-2 NA Tabelle NA 1.32)
    ''' </summary>
    ''' <param name="d_1">Außendurchmesser der Schraube</param>
    ''' <param name="l_ef">effektive Einschraublänge</param>
    ''' <param name="ROH">Rohdichte in kg/m³</param>
    ''' <returns>Ausziehfestigkeit in kN/cm²</returns>
    Public Shared Function get_faxk_EC5(ByVal d_1 As Single, ByVal l_ef As Single, ByVal ROH As Single) As Single
        ' With d_1 = 0.8, l_ef = 8 and ROH = 350, this gives about 1.29.
        Return 0.52 * (d_1 * 10) ^ -0.5 * (l_ef * 10) ^ -0.1 * ROH ^ 0.8 / 10
    End Function

End Class
