' Holds the axial and compression resistance rules for several screw types.
' get_AxialSchraubenBemessungsWerteMELLENIA_Zul611 fills the ByRef result record SrBem according
' to the type name, and it uses the private interpolation table for compression resistance.
' get_R_ax_MELLENIA writes R_axk and R_axd back into CurSr according to the numeric VM_ID and caps
' them with steel limits for each diameter. The remaining functions return edge distances and a
' density-stepped resistance on their own, and no state is kept between calls.
Imports System.Math
Imports StatikStrukturenDefinieren
Public Class Statik_VM_MELLENIA
    Public Shared Sub get_AxialSchraubenBemessungsWerteMELLENIA_Zul611(ByVal CurSr As StatikStructurenDefInterface.PrivateVM_Parameter, ByRef SrBem As StatikStructurenDefInterface.StatikSchraubenParameterBerechnung, Optional ByVal DaeDruckFest As Boolean = True, Optional ByVal MatGLisNH As Boolean = True, Optional ByVal d_Dae As Single = 0, Optional ByVal Sigma10 As Single = 0, Optional ByVal k1 As Single = 1, Optional ByVal k2 As Single = 1)

        ' Values of k1 and k2 passed in by the caller are always overwritten here. With d_Dae left
        ' at 0, 22/0 is positive infinity as a Single, so k1 becomes 1. k2 rises linearly with
        ' Sigma10 up to 1 at 0.012 and is 0 with the default Sigma10.
        If DaeDruckFest Then
            k1 = Math.Min(1.0F, 22 / d_Dae)
            k2 = CType(Math.Min(1.0, Sigma10 / 0.012), Single)
        Else
            k1 = 1
            k2 = 1
        End If

        ' Only the two listed type groups set values, so any other VM_Typ leaves SrBem as the
        ' caller passed it. SrFaserWinkel goes straight into Sin and Cos, so it is taken in
        ' radians.
        Select Case CurSr.VM_Typ
            Case "DoTec/MZS", "EASYfast Ø 8-10 mm"
                ' 10*d_1 is rounded to an integer, so d_1 of 0.8 picks 0.98 and other diameters
                ' pick 0.735.
                If CType((10 * CurSr.d_1), Integer) = 8 Then
                    SrBem.f_1kGL = 0.98
                Else
                    SrBem.f_1kGL = 0.735
                End If
                SrBem.R_axkGL_Zug = SrBem.f_1kGL * CurSr.d_k ^ 2
                SrBem.f_1kSp = 0.98 / ((Math.Sin(SrBem.SrFaserWinkel) ^ 2 + 4 / 3 * Math.Cos(SrBem.SrFaserWinkel) ^ 2))
                ' Tip withdrawal counts at most 8 of the effective length, so an l_efSp of 10 is
                ' treated as 8.
                SrBem.R_axkSp_Zug = k1 * k2 * SrBem.f_1kSp * CurSr.d_1 * Math.Min(SrBem.l_efSp, 8.0F)
                SrBem.R_axk_Zug = Math.Min(SrBem.R_axkGL_Zug, SrBem.R_axkSp_Zug)
                ' This group carries no compression resistance.
                SrBem.R_axkGL_Druck = 0.0F
                SrBem.R_axkSp_Druck = 0.0F
                SrBem.R_kid = 0.0F

            Case "DoTec MZS Duo"
                SrBem.f_1kGL = 1.225 / (Math.Sin(SrBem.SrFaserWinkel) ^ 2 + 4 / 3 * Math.Cos(SrBem.SrFaserWinkel) ^ 2)
                ' A fixed factor of 8 takes the place of d_1, and the product is divided by 10.
                ' With SrFaserWinkel = π/2, f_1kGL = 1.225 and l_efGL = 10 give 9.8.
                SrBem.R_axkGL_Zug = SrBem.f_1kGL * 8 * SrBem.l_efGL / 10
                SrBem.f_1kSp = 0.98 / (Math.Sin(SrBem.SrFaserWinkel) ^ 2 + 4 / 3 * Math.Cos(SrBem.SrFaserWinkel) ^ 2)
                SrBem.R_axkSp_Zug = SrBem.f_1kSp * 8 * SrBem.l_efSp * k1 * k2 / 10
                SrBem.R_axk_Zug = Math.Min(SrBem.R_axkGL_Zug, SrBem.R_axkSp_Zug)
                ' Compression on the head side uses l_efGL reduced by CurSr.k. The tip side reuses
                ' the tension value, including k1 and k2.
                SrBem.R_axkGL_Druck = SrBem.f_1kGL * 8 * (SrBem.l_efGL - CurSr.k) / 10
                SrBem.R_axkSp_Druck = SrBem.R_axkSp_Zug
                SrBem.R_kid = get_RdDruck_MELLENIA_DoTecMZS_Duo(SrBem.freeL)


        End Select

    End Sub

    ''' <summary>
    ''' Interpolates linearly in a table with 2-unit steps that starts at freeL = 12. Example with
    ''' freeL = 15: IntRow = Floor(1.5) = 1, and the result is 3.25 − (3.25 − 2.65)/2·(15 − 12 − 2)
    ''' = 2.95.
    ''' </summary>
    Private Shared Function get_RdDruck_MELLENIA_DoTecMZS_Duo(ByVal freeL As Single) As Single
        Dim IntRow As Integer
        Dim dummyRD_kid() As Single
        ReDim dummyRD_kid(12)
        dummyRD_kid(0) = 4.15
        dummyRD_kid(1) = 3.25
        dummyRD_kid(2) = 2.65
        dummyRD_kid(3) = 2.2
        dummyRD_kid(4) = 1.8
        dummyRD_kid(5) = 1.55
        dummyRD_kid(6) = 1.35
        dummyRD_kid(7) = 1.15
        dummyRD_kid(8) = 1.0
        dummyRD_kid(9) = 0.9
        dummyRD_kid(10) = 0.8
        dummyRD_kid(11) = 0.7
        dummyRD_kid(12) = 0

        IntRow = CType(Math.Floor((freeL - 12) / 2), Integer)
        ' A freeL below 12 gives a negative row and returns the first entry. Row 11 (freeL from 34
        ' up to 36) returns a flat 0.7, and any larger freeL returns 0.
        If IntRow < 0 Then Return dummyRD_kid(0)
        If IntRow = 11 Then
            Return dummyRD_kid(11)
        ElseIf IntRow > 11 Then
            Return 0.0F
        Else
            ' Within a row the offset freeL − 12 − 2·IntRow runs from 0 up to below 2, so the
            ' value moves from entry IntRow toward entry IntRow+1.
            Return dummyRD_kid(IntRow) - (dummyRD_kid(IntRow) - dummyRD_kid(IntRow + 1)) / 2 * (freeL - 12 - IntRow * 2)
        End If

    End Function

    ''' <summary>
    ''' All three distances are fixed multiples of dSr. For example, a dSr of 0.8 gives an a2c of
    ''' 2.4, an a2 of 2.0 and an a1c of 4.0.
    ''' </summary>
    Public Shared Function get_MELLENIA_VG_Randabstaende(ByVal dSr As Single, Optional ByVal AlfaK_GRAD As Single = 0, Optional ByVal Eindrehwinkel_GRAD As Single = 90) As StatikStructurenDefInterface.PrivateVM_Abstaende
        Dim dummy As StatikStructurenDefInterface.PrivateVM_Abstaende
        dummy.a2c = 3 * dSr
        dummy.a2 = 2.5 * dSr
        dummy.a1c = 5 * dSr
        Return dummy
    End Function

    Public Shared Sub get_R_ax_MELLENIA(ByRef CurSr As StatikStructurenDefInterface.PrivateVM_Parameter, ByVal l_ef As Single, ByVal ALFA_GRAD As Single, Optional ByVal k_mod_Spitze As Single = 1, Optional ByVal k_mod_Kopf As Single = 1, Optional ByVal GAMMA_M_Spitze As Single = 1.3, Optional ByVal GAMMA_M_Kopf As Single = 1.3)
        Dim alfa As Single

        alfa = (ALFA_GRAD / 180) * Math.PI

        ' Any VM_ID outside the listed cases leaves R_axk and R_axd as they were on entry.
        Select Case CurSr.VM_ID
            Case 600, 620, 670
                If alfa < (PI / 4) Then
                    CurSr.R_axk = 0
                    CurSr.R_axd = 0
                ElseIf CurSr.f_2k = 0 Then
                    CurSr.R_axk = CurSr.f_1k * CurSr.d_1 * l_ef
                    CurSr.R_axd = (k_mod_Spitze / GAMMA_M_Spitze) * CurSr.f_1k * CurSr.d_1 * l_ef
                Else
                    CurSr.R_axk = Math.Min(CurSr.f_1k * CurSr.d_1 * l_ef / (Sin(alfa) ^ 2 + (4 / 3) * Cos(alfa) ^ 2), CurSr.f_2k * (CurSr.d_k) ^ 2)
                    CurSr.R_axd = Math.Min((k_mod_Spitze / GAMMA_M_Spitze) * CurSr.f_1k * CurSr.d_1 * l_ef / (Sin(alfa) ^ 2 + (4 / 3) * Cos(alfa) ^ 2), (k_mod_Kopf / GAMMA_M_Kopf) * CurSr.f_2k * (CurSr.d_k) ^ 2)
                End If
                ' Select Case compares d_1 exactly against Single literals, so a diameter not in
                ' the list keeps the uncapped value. Example: for VM_ID 600 with d_1 of 0.4, a
                ' computed R_axk of 6.0 is capped to 4.7, and R_axd is capped to
                ' 4.7/GAMMA_SteelTension.
                If CurSr.VM_ID = 600 Or CurSr.VM_ID = 620 Then
                    '*** Bemessung auf 0.7 * fu,tens,k
                    Select Case CurSr.d_1

                        Case 0.3F
                            CurSr.R_axk = Math.Min(CurSr.R_axk, 2.6)
                            CurSr.R_axd = Math.Min(CurSr.R_axd, 2.6 / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelTension)
                        Case 0.35F
                            CurSr.R_axk = Math.Min(CurSr.R_axk, 3.6)
                            CurSr.R_axd = Math.Min(CurSr.R_axd, 3.6 / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelTension)
                        Case 0.4F
                            CurSr.R_axk = Math.Min(CurSr.R_axk, 4.7)
                            CurSr.R_axd = Math.Min(CurSr.R_axd, 4.7 / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelTension)
                        Case 0.45F
                            CurSr.R_axk = Math.Min(CurSr.R_axk, 6.6)
                            CurSr.R_axd = Math.Min(CurSr.R_axd, 6.6 / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelTension)
                        Case 0.5
                            CurSr.R_axk = Math.Min(CurSr.R_axk, 9)
                            CurSr.R_axd = Math.Min(CurSr.R_axd, 9 / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelTension)
                        Case 0.6F
                            CurSr.R_axk = Math.Min(CurSr.R_axk, 11)
                            CurSr.R_axd = Math.Min(CurSr.R_axd, 11 / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelTension)
                        Case 0.8F
                            CurSr.R_axk = Math.Min(CurSr.R_axk, 19.5)
                            CurSr.R_axd = Math.Min(CurSr.R_axd, 19.5 / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelTension)
                        Case 1
                            CurSr.R_axk = Math.Min(CurSr.R_axk, 23)
                            CurSr.R_axd = Math.Min(CurSr.R_axd, 23 / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelTension)
                        Case 1.2F
                            CurSr.R_axk = Math.Min(CurSr.R_axk, 29)
                            CurSr.R_axd = Math.Min(CurSr.R_axd, 29 / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelTension)

                    End Select
                Else
                    'Bemessung auf 600A bei BK
                    Select Case CurSr.d_1
                        ' VM_ID 670 uses its own cap values and covers only these four diameters.
                        Case 0.4F
                            CurSr.R_axk = Math.Min(CurSr.R_axk, 5.0)
                            CurSr.R_axd = Math.Min(CurSr.R_axd, 5.0 / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelTension)
                        Case 0.45F
                            CurSr.R_axk = Math.Min(CurSr.R_axk, 6.4)
                            CurSr.R_axd = Math.Min(CurSr.R_axd, 6.4 / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelTension)
                        Case 0.5
                            CurSr.R_axk = Math.Min(CurSr.R_axk, 7.9)
                            CurSr.R_axd = Math.Min(CurSr.R_axd, 7.9 / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelTension)
                        Case 0.6F
                            CurSr.R_axk = Math.Min(CurSr.R_axk, 11.3)
                            CurSr.R_axd = Math.Min(CurSr.R_axd, 11.3 / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelTension)
                    End Select
                End If
            Case 681, 695
                If alfa < (PI / 4) Then
                    CurSr.R_axk = 0
                    CurSr.R_axd = 0
                Else
                    ' Only d_1 values of 0.8 and 1.0 are handled. For other diameters at 45° or
                    ' more, R_axk and R_axd keep their entry values. No head term applies in this
                    ' branch.
                    Select Case CurSr.d_1
                        Case 0.8F
                            CurSr.R_axk = Math.Min(23.0, CurSr.f_1k * CurSr.d_1 * l_ef / (Sin(alfa) ^ 2 + (4 / 3) * Cos(alfa) ^ 2))
                            CurSr.R_axd = Math.Min(23 / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelTension, (k_mod_Spitze / GAMMA_M_Spitze) * CurSr.f_1k * CurSr.d_1 * l_ef / (Sin(alfa) ^ 2 + (4 / 3) * Cos(alfa) ^ 2))
                        Case 1.0
                            CurSr.R_axk = Math.Min(25.0, CurSr.f_1k * CurSr.d_1 * l_ef / (Sin(alfa) ^ 2 + (4 / 3) * Cos(alfa) ^ 2))
                            CurSr.R_axd = Math.Min(25 / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelTension, (k_mod_Spitze / GAMMA_M_Spitze) * CurSr.f_1k * CurSr.d_1 * l_ef / (Sin(alfa) ^ 2 + (4 / 3) * Cos(alfa) ^ 2))
                    End Select
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Returns a step value by density, testing the thresholds from the highest down, so an ROH of
    ''' 400 with a d1 of 0.8 gives 11.5. An ROH below 310, or any other d1, gives 0.
    ''' </summary>
    Public Shared Function get_MELLENIA_VG_Rkid(ByVal ROH As Single, ByVal d1 As Single) As Single

        Select Case d1
            Case 0.8F
                Select Case ROH
                    Case Is >= 450
                        Return 12.0
                    Case Is >= 410
                        Return 11.7
                    Case Is >= 380
                        Return 11.5
                    Case Is >= 350
                        Return 11.2
                    Case Is >= 310
                        Return 10.9
                    Case Else
                        Return 0.0
                End Select
            Case 1
                Select Case ROH
                    Case Is >= 450
                        Return 15.8
                    Case Is >= 410
                        Return 15.6
                    Case Is >= 380
                        Return 15.3
                    Case Is >= 350
                        Return 15.0
                    Case Is >= 310
                        Return 14.7
                    Case Else
                        Return 0.0
                End Select
            Case Else
                Return 0

        End Select
    End Function


End Class
