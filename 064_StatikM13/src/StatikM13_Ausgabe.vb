Imports Ausgabe.AusgabeKonstruktor
Imports NormEinstellungen.NormEinstellungenClass
Imports VMTreeVerwalten.VM_TreeVerwaltenClass

''' <summary>
''' Fills OutputVariables with the report values of the screwed composite beam for the screw
''' SrListe(SchraubenIndex), as 046's StatikM15_Ausgabe does for the t0 state.
''' </summary>
Public Class StatikM13_Ausgabe
    Private _StatikM_Berechnung_Obj As StatikM13_Berechnung
    Private _AusgabeFormelObj As Ausgabe.AusgabeFormel
    Private _FIRM As String
    Private _CurSachbearbeiter As StructurenDefinieren.SructurenDefInterface.PrivatePropertiesSachbearbeiter

    Public Property StatikM_Berechnung_Obj As StatikM13_Berechnung
        Get
            Return _StatikM_Berechnung_Obj
        End Get
        Set(value As StatikM13_Berechnung)
            _StatikM_Berechnung_Obj = value
            ' FIRM is copied from the calculation object at assignment time.
            _FIRM = _StatikM_Berechnung_Obj.FIRM
        End Set
    End Property
    Public Property AusgabeFormelObj As Ausgabe.AusgabeFormel
        Get
            Return _AusgabeFormelObj
        End Get
        Set(value As Ausgabe.AusgabeFormel)
            _AusgabeFormelObj = value
        End Set
    End Property
    Public ReadOnly Property FIRM As String
        Get
            Return _FIRM
        End Get
    End Property
    Public Property CurSachbearbeiter As StructurenDefinieren.SructurenDefInterface.PrivatePropertiesSachbearbeiter
        Get
            Return _CurSachbearbeiter
        End Get
        Set(value As StructurenDefinieren.SructurenDefInterface.PrivatePropertiesSachbearbeiter)
            _CurSachbearbeiter = value
        End Set
    End Property
    ''' <summary>
    ''' The load cases and combinations of the calculation object.
    ''' </summary>
    Public ReadOnly Property LastfallKombinationObj As LastfallKombination.LastfallKombinationClass
        Get
            ' Delegates to the calculation object, so StatikM_Berechnung_Obj must be assigned
            ' before this property is read.
            Return StatikM_Berechnung_Obj.LastfallKombinationObj
        End Get
    End Property

    ''' <summary>
    ''' Reruns the check of the chosen screw first, so CurVar holds its cross-section values and
    ''' stresses.
    ''' </summary>
    Public Sub set_OutputVariablesM13(ByRef CurVar As StatikM13_Berechnung.StatikM13, ByVal SchraubenIndex As Integer, ByVal CurCalModul_Key As String)
        Dim CurSr As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateVM_Parameter = SrListe(SchraubenIndex)

        ' The rerun under CurCalModul_Key must come first, because every CurVar value read below
        ' (cross-sections, stresses, deflections, n90) is taken from it.
        StatikM_Berechnung_Obj.Nachweis_M13_SelectedScrew(CurSr, CurVar, CurCalModul_Key)

        ' Emptied so that only the keys of this composite-beam report remain.
        OutputVariables.Clear()

        With OutputVariables
            ' "HH" gives a single-shear joint whose resistance includes ΔR_d, and "HHH" a
            ' double-shear joint with R_min,d only. Any other type adds none of these three keys.
            Select Case CurVar.ScherVerbindung.Connection.V_Typ
                Case "HH"
                    .Add("Mat_BT2", "H")
                    .Add("Schnittigkeit", "1")
                    .Add("FormelRd", "(R[TIEF]min,d[/TIEF] + [SYM]D[/SYM]R[TIEF]d[/TIEF])")
                Case "HHH"
                    .Add("Mat_BT2", "H")
                    .Add("Schnittigkeit", "2")
                    .Add("FormelRd", "R[TIEF]min,d[/TIEF]")
            End Select

            ' Keys use i + 1, so part index 0 prints as suffix 1.
            For i As Integer = 0 To UBound(CurVar.QuerschnittsWerte_t0.TQS)
                ' One block of keys per part of TQS, from 0 to UBound inclusive, with the
                ' stiffness and TFK/GTK values tagged "_t0".
                With CurVar.QuerschnittsWerte_t0.TQS(i)
                    OutputVariables.Add("b" & i + 1, .QGeo.b.ToString("0.0"))
                    OutputVariables.Add("h" & i + 1, .QGeo.h.ToString("0.0"))
                    OutputVariables.Add("A" & i + 1, .QGeo.A.ToString("0.0"))
                    OutputVariables.Add("An" & i + 1, .A_n.ToString("0.0"))
                    OutputVariables.Add("Wy" & i + 1, .QGeo.Wy_o.ToString("0.0"))
                    OutputVariables.Add("Iy" & i + 1, .QGeo.Iy.ToString("0.0"))
                    OutputVariables.Add("Iyn" & i + 1, .I_n.ToString("0.0"))
                    OutputVariables.Add("TFK_zAi" & i + 1 & "_t0", .TFK.zAi.ToString("0.00"))
                    OutputVariables.Add("TFK_gamma" & i + 1 & "_t0", .TFK.gamma.ToString("0.00"))
                    OutputVariables.Add("GTK_zAi" & i + 1 & "_t0", .GTK.zAi.ToString("0.00"))
                    OutputVariables.Add("GTK_gamma" & i + 1 & "_t0", .GTK.gamma.ToString("0.00"))
                    OutputVariables.Add("Mat" & i + 1, .SelMat.Mat.Name)
                    OutputVariables.Add("FKL" & i + 1, .SelMat.NameFKL)
                    OutputVariables.Add("f_mk" & i + 1, .CharWerte.f_mk.ToString("0.00"))
                    OutputVariables.Add("f_ck" & i + 1, .CharWerte.f_c0k.ToString("0.00"))
                    OutputVariables.Add("f_tk" & i + 1, .CharWerte.f_t0k.ToString("0.00"))
                    OutputVariables.Add("f_vk" & i + 1, .CharWerte.f_vk.ToString("0.00"))
                    OutputVariables.Add("ROH" & i + 1, .CharWerte.ROH.ToString("0"))
                    OutputVariables.Add("Emean" & i + 1 & "_t0", .CharWerte.E_0mean.ToString("0.00"))
                    OutputVariables.Add("l_ef1_" & i + 1, .VM.VM_ParaM03.VMKopf.L_ef.ToString("0.0"))
                    OutputVariables.Add("l_ef2_" & i + 1, .VM.VM_ParaM03.VMSpitze.L_ef.ToString("0.0"))
                    OutputVariables.Add("R_hord" & i + 1 & "_t0", .VM.R_horVMd.ToString("0.00"))
                    OutputVariables.Add("K_ser" & i + 1 & "_t0", .VM.K_ser.ToString("0.00"))
                    OutputVariables.Add("K" & i + 1 & "_t0", .VM.K.ToString("0.00"))
                    ' The printed spacing is the single-row spacing times n90.
                    OutputVariables.Add("eVM" & i + 1, (CurVar.n90 * .VM.eVM).ToString("0.0"))
                End With
                ' Spannungen_t0 is indexed with the same i, so it needs at least as many entries
                ' as TQS. Stresses print as absolute values, e.g. SigmaMo -8.5 prints as "8.50".
                With CurVar.Spannungen_t0(i)
                    OutputVariables.Add("M_d" & i + 1 & "_t0", .M_id.ToString("0.00"))
                    OutputVariables.Add("Kombi_M" & i + 1 & "_t0", .LF_Kombi_M.ToString("0"))
                    OutputVariables.Add("V_d" & i + 1 & "_t0", .Vd.ToString("0.00"))
                    OutputVariables.Add("Kombi_V" & i + 1 & "_t0", .LF_Kombi_V.ToString("0"))
                    OutputVariables.Add("k_mod_M" & i + 1 & "_t0", .k_mod_M.ToString("0.00"))
                    OutputVariables.Add("Sigma_Mo" & i + 1 & "_t0", Math.Abs(.SigmaMo).ToString("0.00"))
                    OutputVariables.Add("Sigma_Mu" & i + 1 & "_t0", Math.Abs(.SigmaMu).ToString("0.00"))
                    OutputVariables.Add("mue_M" & i + 1 & "_t0", .NUE_M.ToString("0.00"))
                    OutputVariables.Add("Sigma_N" & i + 1 & "_t0", Math.Abs(.SigmaN).ToString("0.00"))
                    OutputVariables.Add("mue_N" & i + 1 & "_t0", .NUE_N.ToString("0.00"))
                    OutputVariables.Add("k_mod_V" & i + 1 & "_t0", .k_mod_V.ToString("0.00"))
                    OutputVariables.Add("Tau_z" & i + 1 & "_t0", Math.Abs(.Tau).ToString("0.00"))
                    OutputVariables.Add("mue_V" & i + 1 & "_t0", .NUE_V.ToString("0.00"))
                    OutputVariables.Add("F_VM" & i + 1 & "_t0", Math.Abs(.F_VM).ToString("0.00"))
                    OutputVariables.Add("mue_VM" & i + 1 & "_t0", .NUE_VM.ToString("0.00"))
                End With
            Next

            ' Schalung is TRUE for any nonzero boarding thickness, and h3 prints that thickness.
            .Add("Schalung", IIf(CurVar.Eingabe.t_Schalung = 0, "FALSE", "TRUE"))
            .Add("h3", CurVar.Eingabe.t_Schalung.ToString("0.0"))

            ' The effective bending stiffnesses are printed without decimals.
            .Add("EI_TFK_t0", CurVar.QuerschnittsWerte_t0.EI_ef_TFK.ToString("0"))
            .Add("EI_GTK_t0", CurVar.QuerschnittsWerte_t0.EI_ef_GTK.ToString("0"))

            ' L_Sys in cm and the loads in kN/cm as the form stores them, printed in m and kN/m.
            .Add("LSys", (CurVar.Eingabe.L_Sys / 100).ToString("0.00"))
            .Add("gLast", (CurVar.Eingabe.g * 100).ToString("0.00"))
            .Add("p1Last", (CurVar.Eingabe.q1 * 100).ToString("0.00"))
            .Add("p2Last", (CurVar.Eingabe.q2 * 100).ToString("0.00"))
            .Add("NKL", CurVar.Eingabe.NKL_Text)
            .Add("LED", CurVar.Eingabe.LED_Text)
            ' The screw angle is printed without decimals.
            .Add("ALFA_SR", CurVar.Eingabe.Var_AlfaVM.ToString("0"))
            ' The head-side and point-side effective lengths are taken from part 0 only.
            .Add("l_effKopf", CurVar.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.VMKopf.L_ef.ToString("0.0"))
            .Add("l_effSpitze", CurVar.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.VMSpitze.L_ef.ToString("0.0"))
            .Add("s_VM", CurVar.Eingabe.sVM.ToString("0.0"))

            ' A screw at 90° is rated in shear: its axial values are those of the shear calculation's
            ' fastener; at other angles the withdrawal check left them in the list entry.
            Dim SrAxial As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateVM_Parameter = CurSr
            ' The test reads part 0's angle and must equal exactly 90. M_yk, g_Max and R_axd
            ' always come from CurSr.
            If CurVar.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD = 90 Then SrAxial = CurVar.ScherVerbindung.Connection.VM.MainParas
            .Add("f_1k", SrAxial.f_1k.ToString("0.00"))
            .Add("f_2k", SrAxial.f_2k.ToString("0.00"))
            .Add("M_yk", CurSr.M_yk.ToString("0.00"))
            ' M_yd is M_yk / GAMMA_SteelBend, e.g. 10.0 / 1.1 prints as 9.09.
            .Add("M_yd", (CurSr.M_yk / GAMMA_SteelBend).ToString("0.00"))
            .Add("R_axk", SrAxial.R_axk.ToString("0.00"))
            .Add("g_M_VM", CurSr.g_Max.ToString("0.00"))
            .Add("R_axd", CurSr.R_axd.ToString("0.00"))
            .Add("vorgebohrt", IIf(CurVar.ScherVerbindung.Connection.VM.Vorgebohrt, "TRUE", "FALSE"))

            .Add("n90", CurVar.n90.ToString("0"))
            ' The text embeds .Item("eVM1"), so the loop above must already have added part 0's
            ' spacing. When n90 is greater than 1, the count and a text id are appended, e.g.
            ' "(2[TXTID]…)".
            Select Case FIRM
                Case "MELLENIA", "VELRETIX"
                    .Add("Schrauben", CurSr.VM_Typ & " " & CurSr.Kopfform & " " & (CurSr.d_1 * 10).ToString("0.0") & "x" & (CurSr.l_s * 10).ToString("0") &
                         " gem. " & CurSr.ZulNr & " (Art.-Nr. " & CurSr.ArtNr & "), e[TIEF]Sr[/TIEF] = " & .Item("eVM1") & "cm" &
                         IIf(CurVar.n90 > 1, "(" & CurVar.n90 & "[TXTID]M13-P-0037[/TXTID])", ""))
                Case Else
                    .Add("Schrauben", CurSr.VM_Typ & " " & CurSr.Kopfform & " " & (CurSr.d_1 * 10).ToString("0.0") & "x" & (CurSr.l_s * 10).ToString("0") &
                         " (" & CurSr.ZulNr & " / Art.-Nr. " & CurSr.ArtNr & "), e[TIEF]Sr[/TIEF] = " & .Item("eVM1") & "cm" &
                         IIf(CurVar.n90 > 1, "(" & CurVar.n90 & "[TXTID]M13-P-0037[/TXTID])", ""))
            End Select

            ' Each deflection is printed next to the number of the combination that governs it.
            .Add("w_Qinst_1", CurVar.Verformungen.w_charakt_1.ToString("0.00"))
            .Add("Kombi_10", CurVar.Verformungen.LF_Kombi_10.ToString("0"))
            .Add("w_Qinst_2", CurVar.Verformungen.w_charakt_2.ToString("0.00"))
            .Add("Kombi_11", CurVar.Verformungen.LF_Kombi_11.ToString("0"))
            .Add("w_quasi_staendig", CurVar.Verformungen.w_quasi_staendig.ToString("0.00"))
            .Add("Kombi_12", CurVar.Verformungen.LF_Kombi_12.ToString("0"))
            .Add("w_schwingen", CurVar.Verformungen.w_schwingen.ToString("0.00"))
            .Add("Kombi_13", CurVar.Verformungen.LF_Kombi_13.ToString("0"))
            ' The limits the check applies: span/300 and span/200.
            .Add("zul_w1", (CurVar.Eingabe.L_Sys / 300).ToString("0.00"))
            ' With L_Sys 450 this gives zul_w1 1.50 and zul_w2 2.25, in L_Sys's own unit.
            .Add("zul_w2", (CurVar.Eingabe.L_Sys / 200).ToString("0.00"))

            ' Load cases and combinations exist only when the loads were entered as g and q.
            If CurVar.Eingabe.Var_Bem = 0 Then
                ' LED_1 is the load-duration text of the single load case at index 2. Tables are
                ' built only for combinations 1, 10, 11 and 12.
                .Add("LED_1", Statik_DIN.Statik_DIN_AnhangF.ListeKLED(LastfallKombinationObj.EinzelLastfall(2).KLED))
                .Add("Tab_EZL", LastfallKombinationObj.get_PrintCodeEinzellastfaelle())
                .Add("Tab_LF_Kombi_1", LastfallKombinationObj.get_PrintCodeKombinationen(1))
                .Add("Tab_LF_Kombi_10", LastfallKombinationObj.get_PrintCodeKombinationen(10))
                .Add("Tab_LF_Kombi_11", LastfallKombinationObj.get_PrintCodeKombinationen(11))
                .Add("Tab_LF_Kombi_12", LastfallKombinationObj.get_PrintCodeKombinationen(12))
            End If

            ' CurSachbearbeiter must be assigned before this method; the date and norm codes
            ' follow.
            .Add("NameSB", CurSachbearbeiter.Name)
            .Add("TelSB", IIf(CurSachbearbeiter.Tel = "", "", ", Tel " & CurSachbearbeiter.Tel))
            .Add("FaxSB", IIf(CurSachbearbeiter.Fax = "", "", ", Fax " & CurSachbearbeiter.Fax))
            .Add("Datum", Today.ToString("dd.MM.yyyy"))
            .Add("CodeTimber", CurrentNorm.NormKennung_TIMBER)
            .Add("CodeLoads", CurrentNorm.NormKennung_LOADS)
        End With
    End Sub
End Class
