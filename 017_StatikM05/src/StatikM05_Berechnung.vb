' Checks whether a screw type can join the members Sp and Kb, which meet at the angle DN_GRAD
' under the axial load N_d and the shear load V_d, and for "SOLLAVO" works out how many screws are
' needed. Both entry points first fill k_mod and the characteristic values into the input through
' Statik_DIN_AnhangF_Obj, then run check_VM. check_VM writes every spacing, length limit, force
' and count into the caller's Statik_M05, which is passed ByRef. It derives spacings and length
' limits from FIRM and rejects a screw whose l_s falls outside them. For "SOLLAVO" it then sizes
' thread lengths, counts, row layout and the needed width, while the all-screws entry point marks
' each SrList entry as passing or failing.
Imports System.Math
Imports Statik_DIN
Imports StatikStrukturenDefinieren.StatikStructurenDefInterface
Imports StatikSchrauben
Imports VMTreeVerwalten.VM_TreeVerwaltenClass


Public Class StatikM05_Berechnung

    ''' <summary>
    ''' Input of the check: DN_GRAD is in degrees, and the k_mod and charWerte fields of Mat_Sp and
    ''' Mat_Kb are overwritten by get_MaterialparameterM05 before each check.
    ''' </summary>
    Public Structure Statik_M05_Eingabe
        Dim DN_GRAD As Single
        Dim V_d As Single
        Dim N_d As Single
        Dim Kombinieren As Boolean

        Dim b_Sp As Single
        Dim h_Sp As Single
        Dim b_Kb As Single
        Dim h_Kb As Single

        Dim Mat_Sp As PrivateMaterialeigenschaftenBauteil
        Dim Mat_Kb As PrivateMaterialeigenschaftenBauteil
        Dim Nutzung As PrivateParameterNutzungsEinstufung

    End Structure

    ''' <summary>
    ''' Results of check_VM, overwritten in place on each call; after an early False return, the
    ''' fields later in the sequence still hold values from the previous call.
    ''' </summary>
    Public Structure Statik_M05_Berechnungen
        Dim DN_Rad As Single

        Dim Min_b As Single


        Dim Max_L_VM As Single


        Dim L_Frei As Single


        Dim ALFA_k As Single
        Dim Min_a2 As Single
        Dim a2 As Single
        Dim a2c_Sp_hor As Single
        Dim a2c_Sp_ver As Single
        Dim a2c_Kb_ver As Single
        Dim a2c_Kb_hor As Single
        Dim a1c_N_Sp As Single
        Dim a1c_N_Kb As Single
        Dim a1_N As Single

        Dim a1c_V_Sp As Single
        Dim a1c_V_Kb As Single
        Dim a1_V As Single


        ''' <summary>
        ''' SrN holds the sizing for the axial load N_d and SrV the sizing for the shear load V_d.
        ''' </summary>
        Dim SrN As Statik_M05_Schraube
        Dim SrV As Statik_M05_Schraube
        Dim max_n0_N As Integer
        Dim max_n0_V As Integer
        Dim max_n90 As Integer
        Dim erf_n_N As Integer
        Dim erf_n_V As Integer
        Dim n_0_N As Integer
        Dim n_90_N As Integer
        Dim n_0_V As Integer
        Dim n_90_V As Integer

        Dim erf_b As Single
        Dim erf_l_ef_Sp As Single
        Dim erf_l_ef_Kb As Single
        Dim a_xu As Single
        Dim a_xo As Single
        Dim a_0 As Single
        Dim a_x As Single

    End Structure

    ''' <summary>
    ''' Per-load-direction screw data: length limit, applied forces and the effective thread length
    ''' required in Sp and in Kb.
    ''' </summary>
    Public Structure Statik_M05_Schraube

        Dim GeWiSp As StatikParameterVM_Dimensionierung
        Dim GeWiKb As StatikParameterVM_Dimensionierung

        Dim Min_l As Single


        Dim erf_l_ef_Sp As Single
        Dim erf_l_ef_Kb As Single


        Dim F_ax As Single
        Dim F_res As Single


    End Structure

    Public Structure Statik_M05
        Dim Eingabe As Statik_M05_Eingabe
        Dim Berechnungen As Statik_M05_Berechnungen

    End Structure

    ''' <summary>
    ''' Only "SOLLAVO" and "TORDETRO" are matched; withdrawal and screw counts are computed only for
    ''' "SOLLAVO".
    ''' </summary>
    Public Property FIRM As String
    ''' <summary>
    ''' Must be assigned before either Nachweis method runs, because get_MaterialparameterM05 calls
    ''' through it.
    ''' </summary>
    Public Property Statik_DIN_AnhangF_Obj As Statik_DIN_AnhangF


    ''' <summary>
    ''' The Boolean from check_VM is discarded here, so the caller learns only the values written
    ''' into M05.Berechnungen, not whether the screw passed.
    ''' </summary>
    Sub Nachweis_M05_SelectedScrew(ByVal CurVM As PrivateVM_Parameter, ByRef M05 As Statik_M05)

        get_MaterialparameterM05(M05)

        check_VM(CurVM, M05)
    End Sub
    ''' <summary>
    ''' One M05 is reused for all entries, so after the loop its Berechnungen hold the results of
    ''' the last screw in SrList.
    ''' </summary>
    Sub Nachweis_M05_ForAllScrews(ByRef M05 As Statik_M05)
        Dim i As Integer
        ' One flag per SrList entry, kept so that the second loop can set node images without
        ' checking again.
        Dim VM_OK(UBound(SrListe, 1)) As Boolean
        get_MaterialparameterM05(M05)

        For i = 0 To UBound(SrListe, 1)
            VM_OK(i) = check_VM(SrListe(i), M05)
            If VM_OK(i) = True Then
                With SrListe(i)
                    ' Shows N count, V count, type, d_1 times 10 and l_s times 10; for example,
                    ' counts 2 and 3 with d_1 = 0.8 and l_s = 30 read "2 + 3 x <type> 8.0x300".
                    .ToolTipText = M05.Berechnungen.erf_n_N & " + " & M05.Berechnungen.erf_n_V & " x " & SrListe(i).VM_Typ & " " & (SrListe(i).d_1 * 10).ToString("0.0") & "x" & (SrListe(i).l_s * 10).ToString("0")
                End With
            Else
                SrListe(i).ToolTipText = ""
            End If
        Next
        ' Image index 0 marks a passing screw and 1 a failing one, for both the normal and the
        ' selected state of the tree node.
        For i = 0 To UBound(SrListe, 1)
            If VM_OK(i) = True Then
                SrListe(i).VM_Node.ImageIndex = 0
                SrListe(i).VM_Node.SelectedImageIndex = 0
            Else
                SrListe(i).VM_Node.ImageIndex = 1
                SrListe(i).VM_Node.SelectedImageIndex = 1
            End If
        Next

    End Sub
    ''' <summary>
    ''' Must run before check_VM, which reads k_mod and charWerte.ROH of both materials.
    ''' </summary>
    Private Sub get_MaterialparameterM05(ByRef M05 As Statik_M05)

        'M00: kmod
        M05.Eingabe.Mat_Sp.k_mod = Statik_DIN_AnhangF_Obj.get_kMod(M05.Eingabe.Mat_Sp.Material.Index, M05.Eingabe.Nutzung.NKL, M05.Eingabe.Nutzung.LED)
        M05.Eingabe.Mat_Kb.k_mod = Statik_DIN_AnhangF_Obj.get_kMod(M05.Eingabe.Mat_Kb.Material.Index, M05.Eingabe.Nutzung.NKL, M05.Eingabe.Nutzung.LED)

        'M00: charakteristische Materialwerte
        M05.Eingabe.Mat_Sp.charWerte = Statik_DIN_AnhangF_Obj.get_charFestigkeiten(M05.Eingabe.Mat_Sp.FKL.Index, M05.Eingabe.h_Sp)
        ' The member height is passed along, so the characteristic values for Kb are looked up
        ' with h_Kb and those for Sp with h_Sp.
        M05.Eingabe.Mat_Kb.charWerte = Statik_DIN_AnhangF_Obj.get_charFestigkeiten(M05.Eingabe.Mat_Kb.FKL.Index, M05.Eingabe.h_Kb)

    End Sub
    ''' <summary>
    ''' Returns False as soon as a length, thread or width check fails; True means every check for
    ''' the current FIRM passed.
    ''' </summary>
    Private Function check_VM(ByVal CurVM As PrivateVM_Parameter, ByRef M05 As Statik_M05) As Boolean
        Dim n As Integer


        ' DN_GRAD should lie strictly between 0 and 90: Sin and Tan of DN_Rad are divisors below,
        ' and with "SOLLAVO" the square roots of (90 - DN_GRAD) / 90 turn NaN above 90.
        M05.Berechnungen.DN_Rad = M05.Eingabe.DN_GRAD / 180 * PI
        M05.Berechnungen.ALFA_k = M05.Eingabe.DN_GRAD

        M05.Berechnungen.Min_b = Min(M05.Eingabe.b_Sp, M05.Eingabe.b_Kb)

        ' For a FIRM value other than the two cases, the spacing and length fields keep whatever
        ' M05 already held.
        Select Case FIRM
            Case "SOLLAVO"
                '******************************************************************************************************
                '******************************************************************************************************
                'A1* :Abstand untereinander
                'A2* :Abstand nebeneinander

                'in y-Richtung, d.h. Abstand nebeneinander parallel zur Faser
                M05.Berechnungen.Min_a2 = 5 * CurVM.d_1 * (1 - M05.Berechnungen.ALFA_k / 180) 'DIN
                M05.Berechnungen.a2 = 5 * CurVM.d_1 'DIN
                'in x-Richtung, d.h. Abstand untereinander rechtwinklig zur Faser
                M05.Berechnungen.a1_N = 5 * CurVM.d_1 'DIN
                M05.Berechnungen.a1c_N_Sp = 5 * CurVM.d_1 'DIN
                M05.Berechnungen.a1c_N_Kb = 5 * CurVM.d_1 'DIN
                M05.Berechnungen.a1_V = 5 * CurVM.d_1 'DIN
                M05.Berechnungen.a1c_V_Sp = 5 * CurVM.d_1 'DIN
                ' With DN_GRAD = 45 the factor is Sqrt(0.5) = 0.707, so the distance is 3.54 *
                ' d_1.
                M05.Berechnungen.a1c_V_Kb = 5 * Sqrt((90 - M05.Eingabe.DN_GRAD) / 90) * CurVM.d_1 'DIN
                'in y-Richtung, d.h. Abstand nebeneinander
                M05.Berechnungen.a2c_Sp_hor = 3 * CurVM.d_1 'DIN
                ' The Max keeps this at no less than 2 * d_1; at 60 degrees 3 * Sqrt(1/3) = 1.73
                ' is raised to 2.
                M05.Berechnungen.a2c_Sp_ver = Max(2, 3 * Sqrt((90 - M05.Eingabe.DN_GRAD) / 90)) * CurVM.d_1 'DIN
                M05.Berechnungen.a2c_Kb_hor = 3 * CurVM.d_1 'DIN
                M05.Berechnungen.a2c_Kb_ver = Max(2, 3 * Sqrt(M05.Eingabe.DN_GRAD / 90)) * CurVM.d_1 'DIN

                'Verbindungsmittel: maximal mögliche Anzahl min_a1 Reihen in die Lochleibung-Stabrichtung [-]
                M05.Berechnungen.max_n0_V = Floor((Min(M05.Eingabe.h_Kb, CurVM.l_s / 2 / 0.7) - CurVM.l_s / 2) / Sin(M05.Berechnungen.DN_Rad) / (M05.Berechnungen.a1_V / Cos(M05.Berechnungen.DN_Rad))) + 1 'DIN


                'Itterations Parameter (Strukturbezogen)
                M05.Berechnungen.L_Frei = CurVM.l_s - (CurVM.b + CurVM.bKopf)
                'maximale Schraubenlänge für eine einzelne Schraube: l1* oder l2* in der Abbildung:
                M05.Berechnungen.Max_L_VM = 2 * Min(M05.Eingabe.h_Sp, M05.Eingabe.h_Kb / Cos(M05.Berechnungen.DN_Rad))

            ' Uses fixed multiples of d_1, allows one row (max_n0_V = 1), counts no free length
            ' and lets the screw span h_Sp plus the slanted depth of Kb.
            Case "TORDETRO"
                '******************************************************************************************************
                '******************************************************************************************************
                'A1* :Abstand untereinander
                'A2* :Abstand nebeneinander

                'in y-Richtung, d.h. Abstand nebeneinander parallel zur Faser
                M05.Berechnungen.Min_a2 = 3 * CurVM.d_1
                M05.Berechnungen.a2 = M05.Berechnungen.Min_a2
                'in x-Richtung, d.h. Abstand untereinander rechtwinklig zur Faser
                M05.Berechnungen.a1_N = 5 * CurVM.d_1
                M05.Berechnungen.a1c_N_Sp = 7 * CurVM.d_1
                M05.Berechnungen.a1c_N_Kb = 7 * CurVM.d_1
                M05.Berechnungen.a1_V = 5 * CurVM.d_1
                M05.Berechnungen.a1c_V_Sp = 7 * CurVM.d_1
                M05.Berechnungen.a1c_V_Kb = 7 * CurVM.d_1
                'in y-Richtung, d.h. Abstand nebeneinander
                M05.Berechnungen.a2c_Sp_ver = 3 * CurVM.d_1
                M05.Berechnungen.a2c_Sp_hor = 3 * CurVM.d_1
                M05.Berechnungen.a2c_Kb_ver = 3 * CurVM.d_1
                M05.Berechnungen.a2c_Kb_hor = 3 * CurVM.d_1

                'Verbindungsmittel: maximal mögliche Anzahl min_a1 Reihen in die Lochleibung-Stabrichtung [-]
                M05.Berechnungen.max_n0_V = 1

                'Itterations Parameter (Strukturbezogen)
                M05.Berechnungen.L_Frei = 0
                'maximale Schraubenlänge für eine einzelne Schraube: l1* oder l2* in der Abbildung:
                M05.Berechnungen.Max_L_VM = M05.Eingabe.h_Sp + M05.Eingabe.h_Kb / Cos(M05.Berechnungen.DN_Rad)


        End Select


        'minimal benötigte VM-Schraubenlänge für Zug- bzw. Abscherbeanspruchung [mm]
        M05.Berechnungen.SrV.Min_l = 2 * (2 * Max(Max(M05.Berechnungen.a1c_V_Kb * Tan(M05.Berechnungen.DN_Rad) - M05.Berechnungen.L_Frei / 2, M05.Berechnungen.a2c_Kb_hor), M05.Berechnungen.a2c_Sp_ver / Cos(M05.Berechnungen.DN_Rad) - M05.Berechnungen.L_Frei / 2) + M05.Berechnungen.L_Frei / 2)
        ' The two Min_l values are the shortest l_s that keeps the end and edge distances on both
        ' members, with L_Frei (the part of l_s outside b and bKopf) subtracted. With "TORDETRO",
        ' d_1 = 0.8 and 45 degrees: Max(7.92, 3.39, 2.4) = 7.92, so SrN.Min_l = 2 * 2 * 7.92 =
        ' 31.7.
        M05.Berechnungen.SrN.Min_l = 2 * (2 * Max(Max((M05.Berechnungen.a1c_N_Kb / Sin(M05.Berechnungen.DN_Rad) - M05.Berechnungen.L_Frei / 2), M05.Berechnungen.a2c_Kb_ver / Cos(M05.Berechnungen.DN_Rad)), (M05.Berechnungen.a2c_Sp_hor - M05.Berechnungen.L_Frei / 2)) + M05.Berechnungen.L_Frei / 2)

        'weitere itterations Parameter (Strukturbezogen)
        M05.Berechnungen.a_0 = (CurVM.bKopf + M05.Berechnungen.L_Frei) / (2 * Tan(M05.Berechnungen.DN_Rad))
        ' a_0 is the offset of the screw head thread plus the free length along Kb; a_xu is the
        ' lowest usable start position, at least the thread length b.
        M05.Berechnungen.a_xu = Max(2 * Max((M05.Berechnungen.a2c_Kb_ver / Cos(M05.Berechnungen.DN_Rad)), (M05.Berechnungen.a1c_N_Kb * Sin(M05.Berechnungen.DN_Rad) - M05.Berechnungen.L_Frei / 2)), CurVM.b) + M05.Berechnungen.L_Frei / 2
        ' Half the slanted depth of Kb minus a_0 gives the upper limit a_xo.
        M05.Berechnungen.a_xo = 0.5 * M05.Eingabe.h_Kb / Sin(M05.Berechnungen.DN_Rad) - M05.Berechnungen.a_0
        M05.Berechnungen.a_x = 0.5 * M05.Eingabe.h_Kb / Sin(M05.Berechnungen.DN_Rad) - M05.Berechnungen.a_xu + M05.Berechnungen.a_0

        ' The number of N rows along the member is the smaller usable distance divided by a1_N and
        ' rounded down; a_x = 10 and a_xo = 13 with a1_N = 4 give 2.
        M05.Berechnungen.max_n0_N = Floor(Min(M05.Berechnungen.a_x, M05.Berechnungen.a_xo) / M05.Berechnungen.a1_N)


        'Verbindungsmittel sind für die Struktur geeignet oder nicht
        If CurVM.l_s > M05.Berechnungen.Max_L_VM Or CurVM.l_s < M05.Berechnungen.SrV.Min_l Or CurVM.l_s < M05.Berechnungen.SrN.Min_l Then
            ' l_s must lie between the larger Min_l and Max_L_VM; Or evaluates all three
            ' comparisons before the branch.
            check_VM = False
            Exit Function
        End If


        'weitere itterations Parameter (Strukturbezogen)

        'Verbindungsmittel: maximal mögliche Anzahl Reihen rechtwinklig zur Stabrichtung??
        M05.Berechnungen.max_n90 = Floor(Min(M05.Eingabe.b_Sp - 2 * M05.Berechnungen.a2c_Sp_hor, M05.Eingabe.b_Kb - 2 * M05.Berechnungen.a2c_Kb_hor) / M05.Berechnungen.a2) + 1

        'grösste zu übertragende Einwirkung [kN]
        M05.Berechnungen.SrN.F_ax = M05.Eingabe.N_d / Sin(M05.Berechnungen.DN_Rad)
        ' N_d is split into the axial force along the screw (N_d / Sin) and the remaining force
        ' N_d / Tan, which is added to the shear side below.
        M05.Berechnungen.SrN.F_res = M05.Eingabe.N_d / Tan(M05.Berechnungen.DN_Rad)
        ' The shear screws take the largest of V_d, V_d minus that force, and the force itself;
        ' N_d = 10, 45 degrees and V_d = 4 give Max(4, 6, 10) = 10.
        M05.Berechnungen.SrV.F_ax = Max(Abs(M05.Eingabe.V_d), Max(Abs(M05.Eingabe.V_d - M05.Berechnungen.SrN.F_res), Abs(M05.Berechnungen.SrN.F_res)))
        ' The shear screws are treated as axially loaded only, so no resultant is kept for them.
        M05.Berechnungen.SrV.F_res = 0


        Select Case FIRM
            Case "SOLLAVO"
                'Schraubenauszugwert in der Holzfaserrichtung: fIs,0,k [N/mm²]

                'Sparren
                M05.Berechnungen.SrV.GeWiSp.ParaWT.ALFA_Grad = 0
                M05.Berechnungen.SrV.GeWiSp.ParaWT.BETA_Grad = 90 - M05.Eingabe.DN_GRAD
                ' The kaxSH lookup fills ParaWT from ALFA_Grad and BETA_Grad; EpsFaktor is
                ' assigned after it, so the value used below is the one set here.
                Statik_SchraubenSOLLAVO.get_SOLLAVO_WT_kaxSH(M05.Berechnungen.SrV.GeWiSp.ParaWT)
                M05.Berechnungen.SrV.GeWiSp.ParaWT.EpsFaktor = 1
                ' Density is floored at 380 before squaring, so lighter material is treated as
                ' 380.
                M05.Berechnungen.SrV.GeWiSp.f1k = CurVM.xf1k * Pow(Max(380, M05.Eingabe.Mat_Sp.charWerte.ROH), 2)
                ' The required effective thread length in Sp is the force divided by the
                ' withdrawal capacity per unit length (k_mod / 1.3 * f1k * kaxSH * d_1).
                M05.Berechnungen.SrV.erf_l_ef_Sp = M05.Berechnungen.SrV.F_ax / (M05.Eingabe.Mat_Sp.k_mod / 1.3 * M05.Berechnungen.SrV.GeWiSp.f1k * M05.Berechnungen.SrV.GeWiSp.ParaWT.kaxSH * CurVM.d_1)
                ' Fails when even the largest grid, max_n0_V rows times max_n90 columns each
                ' carrying b of thread, is too short.
                If M05.Berechnungen.SrV.erf_l_ef_Sp > M05.Berechnungen.max_n0_V * M05.Berechnungen.max_n90 * CurVM.b Then
                    Return False
                Else
                    M05.Berechnungen.SrV.GeWiSp.L_ef = CurVM.b
                End If

                'Kopfplatte
                M05.Berechnungen.SrV.GeWiKb.ParaWT.ALFA_Grad = 0
                M05.Berechnungen.SrV.GeWiKb.ParaWT.BETA_Grad = 90
                Statik_SchraubenSOLLAVO.get_SOLLAVO_WT_kaxSH(M05.Berechnungen.SrV.GeWiKb.ParaWT)
                M05.Berechnungen.SrV.GeWiKb.ParaWT.Eps = 90 - M05.Eingabe.DN_GRAD
                ' The Kb side is reduced by the angle; at 45 degrees Eps = 45 and EpsFaktor = 1 -
                ' 45/270 = 0.833.
                M05.Berechnungen.SrV.GeWiKb.ParaWT.EpsFaktor = 1 - M05.Berechnungen.SrV.GeWiKb.ParaWT.Eps / 270
                M05.Berechnungen.SrV.GeWiKb.f1k = CurVM.xf1k * Pow(Max(380, M05.Eingabe.Mat_Kb.charWerte.ROH), 2)
                M05.Berechnungen.SrV.erf_l_ef_Kb = M05.Berechnungen.SrV.F_ax / (M05.Eingabe.Mat_Kb.k_mod / 1.3 * M05.Berechnungen.SrV.GeWiKb.f1k * M05.Berechnungen.SrV.GeWiKb.ParaWT.EpsFaktor * M05.Berechnungen.SrV.GeWiKb.ParaWT.kaxSH * CurVM.d_1)
                ' In Kb each shear screw anchors with its head thread, so the available length per
                ' screw is bKopf.
                If M05.Berechnungen.SrV.erf_l_ef_Kb > M05.Berechnungen.max_n0_V * M05.Berechnungen.max_n90 * CurVM.bKopf Then
                    Return False
                Else
                    M05.Berechnungen.SrV.GeWiKb.L_ef = CurVM.bKopf
                End If

                ' The count must satisfy both members; 25 needed over b = 8 gives 4 and 10 needed
                ' over bKopf = 6 gives 2, so 4 screws.
                M05.Berechnungen.erf_n_V = Max(Ceiling(M05.Berechnungen.SrV.erf_l_ef_Sp / CurVM.b), Ceiling(M05.Berechnungen.SrV.erf_l_ef_Kb / CurVM.bKopf))

                'Schraubenauszugwert in der Holzfaserrichtung: fIs,90,k [N/mm²]


                'HauptSparren
                M05.Berechnungen.SrN.GeWiSp.ParaWT.ALFA_Grad = 0
                M05.Berechnungen.SrN.GeWiSp.ParaWT.BETA_Grad = 90
                Statik_SchraubenSOLLAVO.get_SOLLAVO_WT_kaxSH(M05.Berechnungen.SrN.GeWiSp.ParaWT)
                M05.Berechnungen.SrN.GeWiSp.ParaWT.EpsFaktor = 1
                M05.Berechnungen.SrN.GeWiSp.f1k = CurVM.xf1k * Pow(Max(380, M05.Eingabe.Mat_Sp.charWerte.ROH), 2)
                M05.Berechnungen.SrN.erf_l_ef_Sp = M05.Berechnungen.SrN.F_ax / (M05.Eingabe.Mat_Sp.k_mod / 1.3 * M05.Berechnungen.SrN.GeWiSp.f1k * M05.Berechnungen.SrN.GeWiSp.ParaWT.kaxSH * CurVM.d_1)
                ' For the N screws the lengths are swapped: Sp is checked against bKopf per screw
                ' and Kb against b.
                If M05.Berechnungen.SrN.erf_l_ef_Sp > M05.Berechnungen.max_n0_N * M05.Berechnungen.max_n90 * CurVM.bKopf Then
                    Return False
                Else
                    M05.Berechnungen.SrN.GeWiSp.L_ef = CurVM.bKopf
                End If


                'Kopfplatte
                M05.Berechnungen.SrN.GeWiKb.ParaWT.ALFA_Grad = 0
                M05.Berechnungen.SrN.GeWiKb.ParaWT.BETA_Grad = M05.Eingabe.DN_GRAD
                ' The Kb side of the N screws uses kaxHH instead of kaxSH, with BETA_Grad equal to
                ' DN_GRAD.
                Statik_SchraubenSOLLAVO.get_SOLLAVO_WT_kaxHH(M05.Berechnungen.SrN.GeWiKb.ParaWT)
                M05.Berechnungen.SrN.GeWiKb.ParaWT.Eps = 90 - M05.Eingabe.DN_GRAD
                M05.Berechnungen.SrN.GeWiKb.ParaWT.EpsFaktor = 1 - M05.Berechnungen.SrN.GeWiKb.ParaWT.Eps / 270
                M05.Berechnungen.SrN.GeWiKb.f1k = CurVM.xf1k * Pow(Max(380, M05.Eingabe.Mat_Kb.charWerte.ROH), 2)
                M05.Berechnungen.SrN.erf_l_ef_Kb = M05.Berechnungen.SrN.F_ax / (M05.Eingabe.Mat_Kb.k_mod / 1.3 * M05.Berechnungen.SrN.GeWiKb.ParaWT.EpsFaktor * M05.Berechnungen.SrN.GeWiKb.f1k * M05.Berechnungen.SrN.GeWiKb.ParaWT.kaxHH * CurVM.d_1)
                ' The same grid test as for the shear screws, but with max_n0_N rows.
                If M05.Berechnungen.SrN.erf_l_ef_Kb > M05.Berechnungen.max_n0_N * M05.Berechnungen.max_n90 * CurVM.b Then
                    Return False
                Else
                    M05.Berechnungen.SrN.GeWiKb.L_ef = CurVM.b
                End If

                ' As for the shear screws, the larger per-member count wins, dividing by bKopf in
                ' Sp and by b in Kb.
                M05.Berechnungen.erf_n_N = Max(Ceiling(M05.Berechnungen.SrN.erf_l_ef_Sp / CurVM.bKopf), Ceiling(M05.Berechnungen.SrN.erf_l_ef_Kb / CurVM.b))

                'n0 sollte gleich gewählt werden, wie n90
                M05.Berechnungen.n_90_V = Ceiling(M05.Berechnungen.erf_n_V / M05.Berechnungen.max_n0_V)
                ' The counts are spread over n_90 columns of n_0 rows; erf_n_V = 5 with max_n0_V =
                ' 2 gives 3 columns of 2 rows.
                M05.Berechnungen.n_0_V = Ceiling(M05.Berechnungen.erf_n_V / M05.Berechnungen.n_90_V)

                'n0 sollte gleich gewählt werden, wie n90
                If M05.Berechnungen.erf_n_N > 0 Then
                    ' The guard keeps the divisions out of the case with no required N screws,
                    ' which then get no columns.
                    M05.Berechnungen.n_90_N = Ceiling(M05.Berechnungen.erf_n_N / M05.Berechnungen.max_n0_N)
                    M05.Berechnungen.n_0_N = Ceiling(M05.Berechnungen.erf_n_N / M05.Berechnungen.n_90_N)
                Else
                    M05.Berechnungen.n_90_N = 0
                    M05.Berechnungen.n_0_N = 0
                End If

                ' With equal column counts the N and V columns alternate at Min_a2. Otherwise the
                ' surplus columns use a2; with 3 V columns, 1 N column, a2c_Sp_hor = 2.4, Min_a2 =
                ' 3 and a2 = 4 the width is 4.8 + 6 + 4 = 14.8.
                If (M05.Berechnungen.n_90_V = M05.Berechnungen.n_90_N) Then
                    'Abmessung der Fügefläche der Verbindung: min_b
                    M05.Berechnungen.erf_b = 2 * M05.Berechnungen.a2c_Sp_hor + (M05.Berechnungen.n_90_V + M05.Berechnungen.n_90_N - 1) * M05.Berechnungen.Min_a2
                Else
                    'Abmessung der Fügefläche der Verbindung: min_b
                    M05.Berechnungen.erf_b = 2 * M05.Berechnungen.a2c_Sp_hor + 2 * Min(M05.Berechnungen.n_90_V, M05.Berechnungen.n_90_N) * M05.Berechnungen.Min_a2 + (M05.Berechnungen.n_90_V + M05.Berechnungen.n_90_N - 1 - 2 * Min(M05.Berechnungen.n_90_V, M05.Berechnungen.n_90_N)) * M05.Berechnungen.a2
                End If

                ' The needed width has to fit in both b_Sp and b_Kb.
                If M05.Berechnungen.erf_b > M05.Eingabe.b_Sp Or M05.Berechnungen.erf_b > M05.Eingabe.b_Kb Then
                    Return False
                Else
                    'DOT Absicherung der ganzen Zugkraft und ganzen Scherkraft
                    M05.Berechnungen.erf_n_V = M05.Berechnungen.n_90_V * M05.Berechnungen.n_0_V
                    ' The stored counts are raised to the full grid, so 5 required screws in 3 by
                    ' 2 become 6.
                    M05.Berechnungen.erf_n_N = M05.Berechnungen.n_90_N * M05.Berechnungen.n_0_N
                End If

        End Select

        ' For "TORDETRO" the code reaches this point right after the length check, so no
        ' withdrawal or count values are computed for it.
        Return True

    End Function
End Class
