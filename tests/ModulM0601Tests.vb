' Module 0601, timber-concrete composite beam: StatikM0601_Berechnung as frm_Modul0601
' fills and starts it. Nothing calls a set_OutputVariables for 0601, so there is no report to test.
Imports NormEinstellungen

Public Class ModulM0601Tests

    ''' <summary>
    ''' As frm_Modul0601.get_EingabeParameter fills it: single span 5 m on 10 cm supports (record
    ''' "A##0.0##0.0##A##A"), C24 12/24 cm at e = 62.5 cm, 2.5 cm boarding, 10 cm concrete, screws
    ''' at 45° (opt22B); dead load g and imposed load q in kN/m².
    ''' </summary>
    Private Function Berechnung(ByVal g As String, ByVal q As String) As StatikM0601.StatikM0601_Berechnung
        Initialisieren("")
        Dim N = NormEinstellungenClass.CurrentNorm
        Dim Ber As New StatikM0601.StatikM0601_Berechnung("MELLENIA", "D", "D", "D", N.NormKennung_TIMBER, N.KennungNAD_EC5, N.NormKennung_LOADS, N.KennungNAD_EC1)
        With Ber
            .LBeam(1) = 500 : .LSup(0) = 10 : .LSup(1) = 10
            .SupDirekt(0) = True : .dX_Con_le(0) = .dxWall : .dX_Con_le(1) = .dxWall
            .TimberElement.Querschnittswerte.b = 12 : .TimberElement.Querschnittswerte.h = 24
            .TimberElement.Querschnittswerte.b_Fastener = 12 : .TimberElement.Querschnittswerte.t_Fastener = 24
            .MatKeyBeam = "0" : .FKLKeyBeam = "1" : .MatKeyBoarding = "0" : .FKLKeyBoarding = "1"
            .e_Beam = 62.5
            .ConcreteElement.Querschnittswerte.h = 10 : .ConcreteElement.E_cm = 2880
            .InterlayerElement.Querschnittswerte.Set_RechteckQuerschnitt(.e_Beam, 2.5)
            .TextLastTyp11 = "1##0##201##0##0##Eigengewicht##0##" & g & "##0##0##0##0##1§§1##0##301##1##0##Nutzlast##0##" & q & "##0##0##0##0##1"
            .VerbundVar = 1
        End With
        Ber.StartCalculation()
        Return Ber
    End Function

    <Fact>
    Public Sub M0601_Verbundbalken_Handwert()
        Dim Ber = Berechnung("1", "0.5")
        ' The fifth connector of Modul0601_FT, ASSY VG 10x240: R_l_0 = (cos 45° + π/4 · sin 45°) ·
        ' 0.8/1.3 · k_ax 0.857 · 1.05 · 18 cm of thread in the beam = 12.59 kN, one screw per side.
        ' Its first row lies at LSup/2 + dxWall + l_s · cos 45° = 5 + 30 + 16.97 cm.
        Assert.Equal(1, Ber.nSchrauben)
        Assert.Equal(51.97, Ber.iSchraubenListe(0)(0), 2)
        Assert.Equal({1.0F, 45.0F}, Ber.iSchraubenListe(0).Skip(1))
        ' Both checks pass, so the vibration data is filled: concrete flange 12 + 2 · min(0.2 · 25.25
        ' + 50, 100, 25.25) = 62.5 cm wide, EA = 2880 · 62.5 · 10.
        Assert.Equal(1800000.0F, Ber.SchwingungsNachweis.EA_1)
    End Sub

    <Fact>
    Public Sub M0601_SchraubeUeberlastet_KeinSchwingungsnachweis()
        ' g = 3, q = 2 kN/m²: three screws are needed, but a row holds at most 1 + floor((12 - 2 · 2.5)
        ' / 2.5) - 1 = 2, and its 15.9 kN exceed R_ax,d = 9.97 kN: the check fails and ends the run.
        Dim Ber = Berechnung("3", "2")
        Assert.Equal(3, Ber.nSchrauben)
        Assert.Equal(0.0F, Ber.SchwingungsNachweis.EA_1)
    End Sub

End Class
