' Computes the slip modulus K_ser of one composite-joint connector and derives K from it, writing
' both into the partial cross-section passed by reference. The connector group, then its ID, then
' its angle in degrees choose the formula. Its inputs are the diameter d_1, the densities ROH_Mat
' and effective lengths L_ef of the head and tip members, and the angle in radians. For cases no
' branch matches, K_ser keeps its previous value, and K is still set to two thirds of it.
Imports StatikStrukturenDefinieren.StatikStructurenDefInterface
Imports TextBoxen.MyPrivateTextBoxen
Imports MainMenuProjekt
Imports MainMenuProjekt.ListenFormular
Imports AllgemeineRoutinen.MyStringRoutinen
Imports System.Math
Imports StatikDIN1052.StatikSchrauben
Imports MyCheckBox.MyPrivateCheckBox
Imports StatikDIN1052.Statik_MainCalculation

''' <summary>
''' Holds only the shared method below and keeps no state of its own.
''' </summary>
Public Class Statik_DIN1052_Tab_G1

    ''' <summary>
    ''' Results go only to CurTQS.VM.K_ser and CurTQS.VM.K. t_Schalung matters only for ID 648 at
    ''' 90°, where the default 0 picks the larger value.
    ''' </summary>
    Public Shared Sub get_VerschiebungsModul(ByRef CurTQS As PrivateParameterVerbundTeilquerschnitt2, Optional ByVal t_Schalung As Single = 0)
        '
        '1. Aufruf diese Function nur für die Koppelpunkte der Fuge!!!!
        '
        Select Case CurTQS.VM.VM_ParaM03.VM_Grp
            ' Only group 5 gets a new K_ser. Every other group falls through to the final K step
            ' unchanged.
            Case 5  'Flächen-Fugenverbinder

                ' IDs are matched exactly. An ID not listed here leaves K_ser untouched.
                Select Case CurTQS.VM.VM_ParaM03.MainParas.VM_ID
                    ' At 90° the smaller of the two densities is clamped to 380..450. For example,
                    ' head 420 and tip 350 give Min 350, then Max(380, 350) = 380.
                    Case 472    'ts-Verbinder
                        ' The angle is tested for exact equality. Any angle other than 90 or 45
                        ' leaves K_ser unchanged, and the same holds for IDs 614, 681 and 695.
                        If CurTQS.VM.VM_ParaM03.ALFA_VM_GRAD = 90 Then
                            '90°
                            'Glg. (58)
                            CurTQS.VM.K_ser = 0.05 * _
                                              (CurTQS.VM.VM_ParaM03.MainParas.d_1 * 10) * _
                                              (Min(450, Max(380, Min(CurTQS.VM.VM_ParaM03.VMKopf.ROH_Mat, CurTQS.VM.VM_ParaM03.VMSpitze.ROH_Mat)))) ^ 1.5 / 100
                        ElseIf CurTQS.VM.VM_ParaM03.ALFA_VM_GRAD = 45 Then
                            '45°
                            'Glg. (60)
                            CurTQS.VM.K_ser = 7.5 * _
                                              (CurTQS.VM.VM_ParaM03.MainParas.d_1 * 10) * _
                                              10 * Min(CurTQS.VM.VM_ParaM03.VMKopf.L_ef, CurTQS.VM.VM_ParaM03.VMSpitze.L_ef) / 100
                        End If
                    ' Uses the geometric mean of the head and tip densities. With 400 and 400 and
                    ' d_1 = 0.8, this gives 400^1.5 = 8000 and 8^0.8 ≈ 5.278, so K_ser ≈
                    ' 8000·5.278/25/100 ≈ 16.89.
                    Case 514, 600, 620, 670
                        'BSB-oder BSL-Stahlblech- oder Nagelplattenverbinder
                        'Glg. (61)
                        CurTQS.VM.K_ser = (Sqrt(CurTQS.VM.VM_ParaM03.VMKopf.ROH_Mat * _
                                                CurTQS.VM.VM_ParaM03.VMSpitze.ROH_Mat)) ^ 1.5 * _
                                                (10 * CurTQS.VM.VM_ParaM03.MainParas.d_1) ^ 0.8 / 25 / 100
                    ' At 45° the base value is multiplied by 0.5·cos²(ALFA_VM_RAD). With
                    ' ALFA_VM_RAD equal to π/4, cos² is 0.5, so K_ser becomes a quarter of the
                    ' formula value.
                    Case 614 'Kerto-Q bzw. Kerto-S Verbinder
                        If CurTQS.VM.VM_ParaM03.ALFA_VM_GRAD = 90 Then
                            '90°
                            'Glg. (61)
                            CurTQS.VM.K_ser = (Sqrt(CurTQS.VM.VM_ParaM03.VMKopf.ROH_Mat * _
                                                    CurTQS.VM.VM_ParaM03.VMSpitze.ROH_Mat)) ^ 1.5 * _
                                                    (CurTQS.VM.VM_ParaM03.MainParas.d_1 * 10) ^ 0.8 / 25 / 100
                        ElseIf CurTQS.VM.VM_ParaM03.ALFA_VM_GRAD = 45 Then
                            '45°
                            'Glg. (62)
                            CurTQS.VM.K_ser = 780 * _
                                              (CurTQS.VM.VM_ParaM03.MainParas.d_1 * 10) ^ 0.2 * _
                                              (10 * Min(CurTQS.VM.VM_ParaM03.VMKopf.L_ef, CurTQS.VM.VM_ParaM03.VMSpitze.L_ef)) ^ 0.4 / 100
                            'keine Abminderung, da Lastrichtung parallel Faserrichtung Verbundmittel-Spitze
                            CurTQS.VM.K_ser = 0.5 * CurTQS.VM.K_ser * Cos(CurTQS.VM.VM_ParaM03.ALFA_VM_RAD) ^ 2
                        End If
                    ' At 90° the values are fixed. Any other angle uses only the tip's L_ef and
                    ' ignores the head member.
                    Case 648    'EJOT-Componelle
                        If CurTQS.VM.VM_ParaM03.ALFA_VM_GRAD = 90 Then
                            '90°  in KN/cm
                            If t_Schalung > 0 Then
                                ' Chosen whenever a formwork thickness above zero is passed.
                                CurTQS.VM.K_ser = 2.5 * 2
                            Else
                                CurTQS.VM.K_ser = 7.5 * 2
                            End If
                        Else
                            ' This branch covers every angle other than 90, including 45.
                            CurTQS.VM.K_ser = CurTQS.VM.VM_ParaM03.VMSpitze.L_ef * 10
                        End If
                    ' Runs the same two computations as ID 614, including the cos² reduction at
                    ' 45°.
                    Case 681, 695 'Kerto-S Verstärkungsplatte (Keilzinkung)
                        If CurTQS.VM.VM_ParaM03.ALFA_VM_GRAD = 90 Then
                            '90°
                            'Glg. (61)/2
                            CurTQS.VM.K_ser = (Sqrt(CurTQS.VM.VM_ParaM03.VMKopf.ROH_Mat * _
                                                    CurTQS.VM.VM_ParaM03.VMSpitze.ROH_Mat)) ^ 1.5 * _
                                                    (CurTQS.VM.VM_ParaM03.MainParas.d_1 * 10) ^ 0.8 / 25 / 100
                        ElseIf CurTQS.VM.VM_ParaM03.ALFA_VM_GRAD = 45 Then
                            '45°
                            'Glg. (62)/2
                            CurTQS.VM.K_ser = 780 * _
                                              (CurTQS.VM.VM_ParaM03.MainParas.d_1 * 10) ^ 0.2 * _
                                              (10 * Min(CurTQS.VM.VM_ParaM03.VMKopf.L_ef, CurTQS.VM.VM_ParaM03.VMSpitze.L_ef)) ^ 0.4 / 100
                            'keine Abminderung, da Lastrichtung parallel Faserrichtung Verbundmittel-Spitze
                            CurTQS.VM.K_ser = 0.5 * CurTQS.VM.K_ser * Cos(CurTQS.VM.VM_ParaM03.ALFA_VM_RAD) ^ 2
                        End If
                End Select
            ' K_ser keeps whatever value it held before the call.
            Case Else
                'keine Aktion
        End Select

        'Ferstlegung bleibt der jeweiligen Bemessung überlassen
        CurTQS.VM.K = 2 / 3 * CurTQS.VM.K_ser
    End Sub

End Class
