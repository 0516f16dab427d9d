Imports StatikDIN18800

Public Class StahlTests

    <Fact>
    Public Sub DIN18800_Spannungsnachweis_FlachstahlBestehtOderNicht()
        ' Flat bar 2 x 10 cm, f_yk 24 kN/cm², GAMMA_M 1.3: A = 20 cm², W_y = 33.33 cm³
        Dim Flachstahl As New StatikElemente.SteelELement
        Flachstahl.Querschnittswerte.Set_RechteckQuerschnitt(2, 10)
        Dim Nachweis As New Statik_DIN18800_Abs7_5("DIN18800")

        ' N_x 60 kN, M_y 400 kNcm: sigma_x = 3 + 12 = 15, sigma_y = 3, sigma_v = sqrt(15² + 3² - 15·3) = 13.75
        Nachweis.Loads.N_x = 60
        Nachweis.Loads.M_y = 400
        Nachweis.StressAnalysis(Flachstahl)
        Assert.Equal(13.748, Nachweis.SIGMA_V, 3)
        Assert.Equal(13.748 / (24 / 1.3), Nachweis.ETA_SigmaV, 3)
        Assert.True(Nachweis.ETA_SigmaV <= 1)

        ' M_y 800 kNcm: sigma_x = 27, sigma_v = sqrt(27² + 3² - 27·3) = 25.63 > 24 / 1.3
        Nachweis.Loads.M_y = 800
        Nachweis.StressAnalysis(Flachstahl)
        Assert.Equal(25.632, Nachweis.SIGMA_V, 3)
        Assert.True(Nachweis.ETA_SigmaV > 1)

        ' V_z -50 kN: tau = -1.5 · 50/20 = -3.75 kN/cm², eta = 3.75 / (24 / (√3 · 1.3)) = 0.352
        Nachweis.Loads.V_z = -50
        Nachweis.StressAnalysis(Flachstahl)
        Assert.Equal(-3.75, Nachweis.TAU_Vz, 3)
        Assert.Equal(0.352, Nachweis.ETA_Vz, 3)
    End Sub

End Class
