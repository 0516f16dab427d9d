' Computes the characteristic (R_axk) and design (R_axd) axial resistance of a screw and writes
' both into the ByRef record CurSr. The thread term scales f_axk by (ROH/ref_ROH_ax)^2 and an
' angle divisor, can be limited by head pull-through, and is then capped by steel tension.
Imports System.Math
Imports StatikStrukturenDefinieren

Public Class Statik_VM_Aldenia
    Public Shared Sub get_R_ax_ALDENIA(ByRef CurSr As StatikStructurenDefInterface.PrivateVM_Parameter, ByVal l_ef As Single, ByVal ALFA_GRAD As Single, ByVal ROH As Single, ByVal KopfRechnen As Boolean, Optional ByVal k_mod As Single = 1, Optional ByVal GAMMA_M As Single = 1.3)
        Dim alfa As Single

        alfa = (ALFA_GRAD / 180) * Math.PI

        ' Angles below 45°, e.g. ALFA_GRAD 30, give zero resistance. The angle divisor is 1 at 90°
        ' and 0.5 + 2/3 ≈ 1.17 at 45°.
        If alfa < (PI / 4) Then
            CurSr.R_axk = 0
            CurSr.R_axd = 0
        Else
            If KopfRechnen = True Then
                CurSr.R_axk = Math.Min(CurSr.f_axk * (ROH / CurSr.ref_ROH_ax) ^ 2 * CurSr.d_1 * l_ef / (Sin(alfa) ^ 2 + (4 / 3) * Cos(alfa) ^ 2), CurSr.f_headk * (ROH / CurSr.ref_ROH_head) ^ 2 * (CurSr.d_k) ^ 2)
                CurSr.R_axd = Math.Min((k_mod / GAMMA_M) * CurSr.f_axk * (ROH / CurSr.ref_ROH_ax) ^ 2 * CurSr.d_1 * l_ef / (Sin(alfa) ^ 2 + (4 / 3) * Cos(alfa) ^ 2), (k_mod / GAMMA_M) * CurSr.f_headk * (ROH / CurSr.ref_ROH_head) ^ 2 * (CurSr.d_k) ^ 2)
            Else
                'Nur Axial
                CurSr.R_axk = CurSr.f_axk * (ROH / CurSr.ref_ROH_ax) ^ 2 * CurSr.d_1 * l_ef
                CurSr.R_axd = (k_mod / GAMMA_M) * CurSr.f_axk * (ROH / CurSr.ref_ROH_ax) ^ 2 * CurSr.d_1 * l_ef
            End If
            ' Both branches get the steel cap. The design cap divides f_tensk by the global steel
            ' factor rather than by GAMMA_M.
            CurSr.R_axk = Math.Min(CurSr.R_axk, CurSr.f_tensk)
            CurSr.R_axd = Math.Min(CurSr.R_axd, CurSr.f_tensk / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelTension)
        End If
    End Sub
End Class
