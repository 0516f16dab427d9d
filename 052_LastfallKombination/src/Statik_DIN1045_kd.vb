Imports StatikStrukturenDefinieren.StatikStructurenDefInterface

''' <summary>
''' Biegebemessung von Stahlbetonquerschnitten nach DIN 1045-1 mit dem k_d-Verfahren
''' (Parabel-Rechteck-Diagramm, B500, gamma_c = 1,5, gamma_s = 1,15, alpha = 0,85). Einheiten kN, cm.
''' </summary>
Namespace Global.StatikDIN1045

    Public Module Statik_DIN1045_kd
        ''' <summary>
        ''' M_Eds = M_Ed - N_Ed*z_s1; k_d = d / Wurzel(M_Eds[kNm] / b[m]); k_s = 1 / (f_yd*zeta) aus
        ''' mue_Eds = 0,8095*xi*(1 - 0,416*xi); A_s1 = k_s*M_Eds[kNm]/d + N_Ed/f_yd in cm².
        ''' Die Betonfestigkeit f_ck wird aus FKL ("C20/25") gelesen.
        ''' </summary>
        Public Sub DIN1045_kd_Biegebemessung(ByRef Plate As StatikParameter1045_kd)
            With Plate
                Dim f_ck As Double = CDbl(.FKL.Substring(1, .FKL.IndexOf("/") - 1))
                Dim f_cd As Double = 0.85 * f_ck / 1.5 / 10            'kN/cm²
                Dim f_yd As Double = 500 / 1.15 / 10                   'kN/cm²
                .M_Eds = .M_Ed - .N_Ed * .z_s1
                .k_d = CSng(.d / Math.Sqrt(Math.Abs(.M_Eds) / .b))
                Dim mue As Double = Math.Abs(.M_Eds) / (.b * .d ^ 2 * f_cd)
                Dim xi As Double = (0.8095 - Math.Sqrt(0.8095 ^ 2 - 4 * 0.8095 * 0.416 * mue)) / (2 * 0.8095 * 0.416)
                Dim zeta As Double = 1 - 0.416 * xi
                .k_s = CSng(100 / (f_yd * zeta))
                .A_s1 = CSng(.k_s * Math.Abs(.M_Eds) / 100 / .d + .N_Ed / f_yd)
            End With
        End Sub
    End Module

End Namespace
