Imports StatikStrukturenDefinieren.StatikStructurenDefInterface

''' <summary>
''' Knicken nach DIN 1052 Abs. 10.3.1 (Ersatzstabverfahren).
''' </summary>
Public Class Statik_DIN1052_Abs10_3_1

    ''' <summary>
    ''' cNW.lamda must be set. Fills lamda_relc = lamda/pi·sqrt(f_c0k/E_005), BETA_c (0.1 for glued
    ''' laminated timber, groups 3, 4, 15; else 0.2), k and k_c = 1/(k + sqrt(k² - lamda_relc²)) ≤ 1.
    ''' </summary>
    Public Shared Sub get_ParaDIN1052Abs10_3_1(ByVal charWerte As StatikCharakteristischeWerte, ByRef cNW As StatikDIN1052Abs10_3_1, ByVal DBCom As MyDBCom.DBCommands)
        With cNW
            .lamda_relc = .lamda / Math.PI * Math.Sqrt(charWerte.f_c0k / charWerte.E_005)
            Select Case charWerte.MatGrpIndex
                Case 3, 4, 15
                    .BETA_c = 0.1
                Case Else
                    .BETA_c = 0.2
            End Select
            .k = 0.5 * (1 + .BETA_c * (.lamda_relc - 0.3) + .lamda_relc ^ 2)
            .k_c = Math.Min(1, 1 / (.k + Math.Sqrt(.k ^ 2 - .lamda_relc ^ 2)))
        End With
    End Sub

End Class

''' <summary>
''' Biegung mit Normalkraft und Querkraft nach DIN 1052 Abs. 10.2 und 10.3 für Rechteckquerschnitte.
''' </summary>
Public Class Statik_DIN1052_Abs10_3_3

    ''' <summary>
    ''' Stresses of nBauteile rectangular parts b × h go into SIG, the ratios into NW. Slenderness
    ''' NW.KnickParaY/Z.lamda and NW.KippPara.Lamda_relm are taken as set (0: no buckling).
    ''' Returns the largest utilisation of normal force with bending and of shear.
    ''' </summary>
    Public Shared Function StatikNachweis_DIN1052_BiegeKnicken(ByVal SG As StatikParameterSchnittgroessen, ByVal QSW As StatikParameterQuerschnitttswerte, ByVal charWerte As StatikCharakteristischeWerte, ByVal GAMMA_M As Single, ByRef SIG As StatikParameterStabSpannungen, ByRef NW As StatikDIN1052Abs10_3_3, ByVal DBCom As MyDBCom.DBCommands) As Single
        Dim n As Integer = Math.Max(1, QSW.nBauteile)
        Dim A As Single = n * QSW.b * QSW.h
        Dim f_md As Single = SG.k_mod_M * charWerte.f_mk / GAMMA_M
        Dim f_vd As Single = SG.k_mod_Q * charWerte.f_vk / GAMMA_M
        Dim nueSigma As Single

        SIG.SigBy = Math.Abs(SG.My) / (n * QSW.b * QSW.h ^ 2 / 6)
        SIG.SigBz = Math.Abs(SG.Mz) / (n * QSW.h * QSW.b ^ 2 / 6)
        SIG.TauZ = 1.5 * Math.Abs(SG.Qz) / A
        SIG.TauY = 1.5 * Math.Abs(SG.Qy) / A
        SIG.SigDp = Math.Max(0, -SG.N / A)
        SIG.SigZp = Math.Max(0, SG.N / A)

        With NW
            .h_ZU_b = QSW.h / QSW.b
            .k_red = 0.7
            Statik_DIN1052_Abs10_3_1.get_ParaDIN1052Abs10_3_1(charWerte, .KnickParaY, DBCom)
            Statik_DIN1052_Abs10_3_1.get_ParaDIN1052Abs10_3_1(charWerte, .KnickParaZ, DBCom)
            ' Kippen (10.3.2)
            If .KippPara.Lamda_relm <= 0.75 Then
                .KippPara.k_m = 1
            ElseIf .KippPara.Lamda_relm <= 1.4 Then
                .KippPara.k_m = 1.56 - 0.75 * .KippPara.Lamda_relm
            Else
                .KippPara.k_m = 1 / .KippPara.Lamda_relm ^ 2
            End If
            .nueMy = SIG.SigBy / (.KippPara.k_m * f_md)
            .nueMz = SIG.SigBz / f_md
            .nueVz = SIG.TauZ / f_vd
            .nueVy = SIG.TauY / f_vd
            .nueV = .nueVy ^ 2 + .nueVz ^ 2
            If SIG.SigDp > 0 Then
                Dim f_c0d As Single = SG.k_mod_M * charWerte.f_c0k / GAMMA_M
                nueSigma = Math.Max(SIG.SigDp / (.KnickParaY.k_c * f_c0d) + .nueMy + .k_red * .nueMz, SIG.SigDp / (.KnickParaZ.k_c * f_c0d) + .k_red * .nueMy + .nueMz)
            Else
                Dim nueN As Single = SIG.SigZp / (SG.k_mod_M * charWerte.f_t0k / GAMMA_M)
                nueSigma = nueN + Math.Max(.nueMy + .k_red * .nueMz, .k_red * .nueMy + .nueMz)
            End If
            Return Math.Max(nueSigma, .nueV)
        End With
    End Function

End Class
