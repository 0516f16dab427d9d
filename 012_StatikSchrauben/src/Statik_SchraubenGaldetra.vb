Imports System.Math
Imports StatikStrukturenDefinieren.StatikStructurenDefInterface

Public Class Statik_SchraubenGaldetra

    ''' <summary>
    ''' Fills SrBem for the GALDETRA screws of module 01 (insulation over rafters), as
    ''' get_AxialSchraubenBemessungsWerteMELLENIA_Zul611 does for MELLENIA. Withdrawal uses
    ''' f_axk·(ROH/ref_ROH_ax)² with the angle term sin² + 4/3·cos²; "Star Drive" has a head and
    ''' takes head pull-through f_headk·(ROH/ref_ROH_head)²·d_k² on the batten side and no
    ''' compression. The threaded types carry compression up to the Euler load of the free length
    ''' (core diameter d_2, E 21000 kN/cm², gamma 1.1). k1 and k2 reduce the tip side for
    ''' pressure-resistant insulation as for the other firms.
    ''' </summary>
    Public Shared Sub get_AxialSchraubenBemessungsWerteM01_GALDETRA(ByVal CurSr As PrivateVM_Parameter, ByRef SrBem As StatikSchraubenParameterBerechnung, Optional ByVal DaeDruckFest As Boolean = True, Optional ByVal MatGLisNH As Boolean = True, Optional ByVal d_Dae As Single = 0, Optional ByVal Sigma10 As Single = 0, Optional ByVal k1 As Single = 1, Optional ByVal k2 As Single = 1)
        Dim Winkel As Double = Sin(SrBem.SrFaserWinkel) ^ 2 + 4 / 3 * Cos(SrBem.SrFaserWinkel) ^ 2

        If DaeDruckFest Then
            k1 = Min(1.0F, 22 / d_Dae)
            k2 = CSng(Min(1.0, Sigma10 / 0.012))
        Else
            k1 = 1
            k2 = 1
        End If

        SrBem.f_1kGL = CurSr.f_axk * (SrBem.RohSrKopf / CurSr.ref_ROH_ax) ^ 2 / Winkel
        SrBem.f_1kSp = CurSr.f_axk * (SrBem.RohSrSpitze / CurSr.ref_ROH_ax) ^ 2 / Winkel
        SrBem.R_axkSp_Zug = k1 * k2 * SrBem.f_1kSp * CurSr.d_1 * SrBem.l_efSp

        Select Case CurSr.VM_Typ
            Case "Star Drive"
                SrBem.f_2k = CurSr.f_headk * (SrBem.RohSrKopf / CurSr.ref_ROH_head) ^ 2
                SrBem.R_axkGL_Zug = SrBem.f_2k * CurSr.d_k ^ 2
                SrBem.R_axkGL_Druck = 0
                SrBem.R_axkSp_Druck = 0
                SrBem.R_kid = 0
            Case "Star Drive Vollgewinde", "Star Drive 2 Gewinde", "Rapid Komprex"
                SrBem.R_axkGL_Zug = SrBem.f_1kGL * CurSr.d_1 * SrBem.l_efGL
                SrBem.R_axkGL_Druck = SrBem.f_1kGL * CurSr.d_1 * (SrBem.l_efGL - CurSr.k)
                SrBem.R_axkSp_Druck = SrBem.R_axkSp_Zug
                SrBem.R_kid = CSng(PI ^ 2 * 21000 * PI * CurSr.d_2 ^ 4 / 64 / SrBem.freeL ^ 2 / 1.1)
            Case Else
                Exit Sub
        End Select
        SrBem.R_axk_Zug = Min(SrBem.R_axkGL_Zug, SrBem.R_axkSp_Zug)
        If CurSr.f_tensk > 0 Then SrBem.R_axk_Zug = Min(SrBem.R_axk_Zug, CurSr.f_tensk)
    End Sub

End Class
