' Computes the design axial load-bearing values of a nail or screw and writes every result back
' into the passed structure, which is why it is ByRef. A withdrawal strength f1k is derived from
' density for head, shank and point. Each zone then gets a withdrawal resistance that is zero
' below a minimum embedment length and ramped up below a maximum one. The head also gets a
' pull-through resistance based on f2k. The final axial value combines head and point according to
' f2kRechnen and the fastener type.
Imports StatikStrukturenDefinieren.StatikStructurenDefInterface


Public Class Statik_EC5_Abs8_3_2



    Public Shared Sub get_R_ax_Nagel_EC5(ByRef CurNagel As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterVerbindungsmittelDimensionierung, Optional ByVal CurFirm As String = "")


        Dim curGAMMA As Single          'alfa

        Dim f As Single
        Dim d As Single

        curGAMMA = 2

        d = 1

        ' Density is capped at 500 before being scaled against ref_ROH_ax and squared, e.g.
        ' ROH_Mat 600 with ref_ROH_ax 350 gives (500/350)^2 ≈ 2.04 times f_axk; d is fixed at 1
        ' and only scales the result.
        CurNagel.VMKopf.f1k = d * CurNagel.MainParas.f_axk * (Math.Min(500, CurNagel.VMKopf.ROH_Mat) / CurNagel.MainParas.ref_ROH_ax) ^ (curGAMMA)
        CurNagel.VMSchaft.f1k = d * CurNagel.MainParas.f_axk * (Math.Min(500, CurNagel.VMSchaft.ROH_Mat) / CurNagel.MainParas.ref_ROH_ax) ^ (curGAMMA)
        CurNagel.VMSpitze.f1k = d * CurNagel.MainParas.f_axk * (Math.Min(500, CurNagel.VMSpitze.ROH_Mat) / CurNagel.MainParas.ref_ROH_ax) ^ (curGAMMA)

        Dim MinEinschraublänge As Single
        Dim MaxEinschraublänge As Single
        Dim k1 As Single
        Dim k2 As Single

        'Einschraublängen laut NaBau T.4
        If CurNagel.MainParas.VM_Typ <= "1glattNagel" Then 'echter glattnagel
            MinEinschraublänge = 8
            MaxEinschraublänge = 12
            ' k1 and k2 make the factor k1·L_ef − k2 run from 0 at the minimum length to 1 at the
            ' maximum: for a nail 8/4 − 2 = 0 and 12/4 − 2 = 1, for a screw 6/2 − 3 = 0 and 8/2 −
            ' 3 = 1.
            k1 = 1 / (4 * CurNagel.MainParas.d_1)
            k2 = 2
        Else
            'Holzschraube
            MinEinschraublänge = 6
            MaxEinschraublänge = 8
            k1 = 1 / (2 * CurNagel.MainParas.d_1)
            k2 = 3
        End If

        ' Below the minimum embedment length the head withdrawal resistance R_td is zero; unlike
        ' shank and point, the head gets no ramp factor.
        If CurNagel.VMKopf.L_ef < MinEinschraublänge * CurNagel.MainParas.d_1 Then
            CurNagel.VMKopf.R_td = 0
        Else
            CurNagel.VMKopf.R_td = CurNagel.VMKopf.k_mod * CurNagel.VMKopf.f1k * CurNagel.MainParas.d_1 * CurNagel.VMKopf.L_ef / CurNagel.VMKopf.GAMMA_M_Mat
        End If

        If CurNagel.VMSchaft.L_ef < MinEinschraublänge * CurNagel.MainParas.d_1 Then
            CurNagel.VMSchaft.R_axd = 0
        Else
            CurNagel.VMSchaft.R_axd = CurNagel.VMSchaft.k_mod * CurNagel.VMSchaft.f1k * CurNagel.MainParas.d_1 * CurNagel.VMSchaft.L_ef / CurNagel.VMSchaft.GAMMA_M_Mat

            'Umsetzung Korrekturfaktoren für Holzschrauben DIN 1052 Abs 11.3.2
            If CurNagel.VMSchaft.L_ef < MaxEinschraublänge * CurNagel.MainParas.d_1 Then
                ' Between the two lengths the resistance is reduced linearly, e.g. a nail with
                ' L_ef = 10 d_1 keeps 10/4 − 2 = 0.5 of its value.
                CurNagel.VMSchaft.R_axd = ((k1 * CurNagel.VMSchaft.L_ef) - k2) * CurNagel.VMSchaft.R_axd
            End If
        End If

        If CurNagel.VMSpitze.L_ef < MinEinschraublänge * CurNagel.MainParas.d_1 Then
            CurNagel.VMSpitze.R_axd = 0
        Else
            CurNagel.VMSpitze.R_axd = CurNagel.VMSpitze.k_mod * CurNagel.VMSpitze.f1k * CurNagel.MainParas.d_1 * CurNagel.VMSpitze.L_ef / CurNagel.VMSpitze.GAMMA_M_Mat

            'Umsetzung Korrekturfaktoren für Holzschrauben DIN 1052 Abs 11.3.2
            If CurNagel.VMSpitze.L_ef < MaxEinschraublänge * CurNagel.MainParas.d_1 Then
                CurNagel.VMSpitze.R_axd = ((k1 * CurNagel.VMSpitze.L_ef) - k2) * CurNagel.VMSpitze.R_axd
            End If
        End If

        ' With k zero the head term falls back to d_k squared instead of d_k·k.
        If CurNagel.MainParas.k = 0 Then
            f = CurNagel.MainParas.d_k ^ 2                    ' wegen unendlich und so....
        Else
            f = CurNagel.MainParas.d_k * CurNagel.MainParas.k
        End If

        ' For these material groups the density used for f2k is capped at 380 instead of 500.
        If CurNagel.VMKopf.MatGrpID = 2 _
        Or CurNagel.VMKopf.MatGrpID = 5 _
        Or CurNagel.VMKopf.MatGrpID = 6 _
        Or CurNagel.VMKopf.MatGrpID = 7 _
        Or CurNagel.VMKopf.MatGrpID = 8 _
        Or CurNagel.VMKopf.MatGrpID = 9 _
        Or CurNagel.VMKopf.MatGrpID = 10 _
        Or CurNagel.VMKopf.MatGrpID = 11 _
        Or CurNagel.VMKopf.MatGrpID = 14 _
        Or CurNagel.VMKopf.MatGrpID = 20 _
        Or CurNagel.VMKopf.MatGrpID = 21 _
        Or CurNagel.VMKopf.MatGrpID = 22 Then 'Eintrittstiefen für Holzwerkstoffe
            CurNagel.VMKopf.f2k = CurNagel.MainParas.f_headk * (Math.Min(380, CurNagel.VMKopf.ROH_Mat) / CurNagel.MainParas.ref_ROH_head) ^ curGAMMA
        Else
            CurNagel.VMKopf.f2k = CurNagel.MainParas.f_headk * (Math.Min(500, CurNagel.VMKopf.ROH_Mat) / CurNagel.MainParas.ref_ROH_head) ^ curGAMMA
        End If

        ' Group 15 appears only in this list, so it takes the 500 cap above but still gets the
        ' reduction based on bBauteil.
        If CurNagel.VMKopf.MatGrpID = 5 Or CurNagel.VMKopf.MatGrpID = 21 _
        Or CurNagel.VMKopf.MatGrpID = 7 Or CurNagel.VMKopf.MatGrpID = 8 _
        Or CurNagel.VMKopf.MatGrpID = 11 Or CurNagel.VMKopf.MatGrpID = 20 Or CurNagel.VMKopf.MatGrpID = 15 Then
            'Abminderung für Fourniere ------------------------  aus din 1052 abs 12.6.3, tabelle 29 ---------------------
            Dim befestigungsmittelabstandzumrand As Single = CurNagel.VMKopf.bBauteil
            ' Below 1.2 f2k becomes zero and R_cd uses the fixed value 0.4 in place of f2k·f;
            ' below 2 f2k is fixed at 0.8; otherwise the density-based f2k stays.
            If (befestigungsmittelabstandzumrand < 1.2) Then
                CurNagel.VMKopf.f2k = 0
                CurNagel.VMKopf.R_cd = CurNagel.VMKopf.k_mod * 0.4 / CurNagel.VMKopf.GAMMA_M_Mat
            ElseIf (befestigungsmittelabstandzumrand < 2) Then
                CurNagel.VMKopf.f2k = 0.8
                CurNagel.VMKopf.R_cd = CurNagel.VMKopf.k_mod * CurNagel.VMKopf.f2k * f / CurNagel.VMKopf.GAMMA_M_Mat
            Else
                CurNagel.VMKopf.R_cd = CurNagel.VMKopf.k_mod * CurNagel.VMKopf.f2k * f / CurNagel.VMKopf.GAMMA_M_Mat
            End If
            '-----------------------------  für Fourniere------------------------------
        Else
            CurNagel.VMKopf.R_cd = CurNagel.VMKopf.k_mod * CurNagel.VMKopf.f2k * f / CurNagel.VMKopf.GAMMA_M_Mat
        End If

        ' With f2kRechnen the head value includes pull-through: exactly "1glattNagel" adds R_td
        ' and R_cd, other types take the larger of the two, and the point value limits the total.
        ' Without it the head keeps only R_td and the total is the point value alone.
        If CurNagel.f2kRechnen = True Then
            If CurNagel.MainParas.VM_Typ = "1glattNagel" Then
                CurNagel.VMKopf.R_axd = CurNagel.VMKopf.R_td + CurNagel.VMKopf.R_cd
                CurNagel.MainParas.R_axd = System.Math.Min(CurNagel.VMKopf.R_axd, CurNagel.VMSpitze.R_axd)
            Else
                CurNagel.VMKopf.R_axd = System.Math.Max(CurNagel.VMKopf.R_td, CurNagel.VMKopf.R_cd)
                CurNagel.MainParas.R_axd = System.Math.Min(CurNagel.VMKopf.R_axd, CurNagel.VMSpitze.R_axd)
            End If
        Else
            CurNagel.VMKopf.R_axd = CurNagel.VMKopf.R_td
            CurNagel.MainParas.R_axd = CurNagel.VMSpitze.R_axd
        End If

    End Sub
End Class
