Imports Ausgabe.AusgabeKonstruktor
Imports NormEinstellungen.NormEinstellungenClass
Imports VMTreeVerwalten.VM_TreeVerwaltenClass

''' <summary>
''' Fills OutputVariables with the report values of the hole reinforcement (Modul 09) for the
''' screw at SchraubenIndex in SrListe; the keys are those of StatikM09_AusgabeIso.
''' </summary>
Public Class StatikM09_Ausgabe
    Public Property StatikM_Berechnung_Obj As StatikM09_Berechnung
    Public Property AusgabeFormelObj As Ausgabe.AusgabeFormel
    Public Property CurSachbearbeiter As StructurenDefinieren.SructurenDefInterface.PrivatePropertiesSachbearbeiter

    ''' <summary>
    ''' Recomputes the check for the screw at SchraubenIndex in SrListe, then reads CurVar.
    ''' SchraubenIndex must be a valid index of SrListe. CurVar is ByRef, so whatever the
    ''' recomputation stores in it stays in the caller's structure after the report is filled.
    ''' </summary>
    Public Sub set_OutputVariablesM09(ByRef CurVar As StatikM09_Berechnung.Statik_M09, ByVal SchraubenIndex As Integer)
        'Nachweis für die gewählte Schraube neu rechnen, danach erst ausgeben
        StatikM_Berechnung_Obj.Nachweis_M09_SelectedScrew(CurVar, SrListe(SchraubenIndex))

        ' The list is emptied first so it holds only this screw's values, and each key below is
        ' added once per call.
        OutputVariables.Clear()
        With OutputVariables
            ' Lengths get one decimal and forces and stresses get two, using the current culture's
            ' decimal separator; for example 12.34 prints as "12.3".
            .Add("b", CurVar.Eingabe.b.ToString("0.0"))
            .Add("h", CurVar.Eingabe.h.ToString("0.0"))
            .Add("h_ro", CurVar.Eingabe.h_ro.ToString("0.0"))
            .Add("h_ru", CurVar.Eingabe.h_ru.ToString("0.0"))
            .Add("h_d", CurVar.Eingabe.h_d.ToString("0.0"))
            .Add("a", CurVar.Eingabe.a.ToString("0.0"))
            .Add("L_V", CurVar.Eingabe.L_V.ToString("0.0"))
            .Add("L_A", CurVar.Eingabe.L_A.ToString("0.0"))
            ' Geo is "0" for a rectangular hole and "1" otherwise. IIf evaluates both branches,
            ' which is harmless here because both are constants.
            .Add("Geo", IIf(CurVar.Eingabe.RechteckForm, "0", "1"))
            .Add("Mat", CurVar.Eingabe.MatName)
            .Add("FKL", CurVar.Eingabe.MatFKL)
            ' Only the last character of the service-class text is kept; for example "NKL 2"
            ' becomes "2". A class text ending in anything other than its single-digit number
            ' would print that character instead.
            .Add("NKL", Right(CurVar.Eingabe.NKL_Text, 1))
            .Add("LED", CurVar.Eingabe.LED_Text)
            ' The report text is chosen by ID and wrapped in [TXTID] tags: M09-P-0012 for a
            ' rectangular hole, M09-P-0013 otherwise.
            .Add("RechteckForm", "[TXTID]" & IIf(CurVar.Eingabe.RechteckForm, "M09-P-0012", "M09-P-0013") & "[/TXTID]")
            ' Adds the extra term "+ 0,15 · h_d" to the printed h_r formula only for
            ' non-rectangular holes; a rectangular hole gets an empty string.
            .Add("FORMEL_hr_ZUSATZ", IIf(CurVar.Eingabe.RechteckForm, "", "+ 0,15 · h[TIEF]d[/TIEF]"))
            ' Written as the literal text "True" or "False" rather than Boolean.ToString.
            .Add("Rechteck", IIf(CurVar.Eingabe.RechteckForm, "True", "False"))
            .Add("V_d", CurVar.Eingabe.V_d.ToString("0.00"))
            .Add("M_d", CurVar.Eingabe.M_d.ToString("0.00"))

            .Add("k_cr", CurVar.Einwirkung.k_cr.ToString("0.00"))
            .Add("b_ef", CurVar.Einwirkung.b_ef.ToString("0.0"))
            .Add("k_Mod", CurVar.Einwirkung.k_Mod.ToString("0.00"))
            .Add("g_M", CurVar.Einwirkung.g_M.ToString("0.00"))
            .Add("f_vk", CurVar.Einwirkung.charWerte.f_vk.ToString("0.00"))
            .Add("f_mk", CurVar.Einwirkung.charWerte.f_mk.ToString("0.00"))
            ' Density and, further down, the moments M_od and M_ud are rounded to whole numbers.
            .Add("roh", CurVar.Einwirkung.charWerte.ROH.ToString("0"))
            .Add("f_vd", CurVar.Einwirkung.f_vd.ToString("0.00"))
            .Add("f_md", CurVar.Einwirkung.f_md.ToString("0.00"))
            .Add("h_r", CurVar.Einwirkung.h_r.ToString("0.0"))
            .Add("F_t90d", CurVar.Einwirkung.F_t90d.ToString("0.00"))
            .Add("F_tVd", CurVar.Einwirkung.F_tVd.ToString("0.00"))
            .Add("F_tMd", CurVar.Einwirkung.F_tMd.ToString("0.00"))
            .Add("KAPPA", CurVar.Einwirkung.kappa.ToString("0.00"))
            .Add("Tau", CurVar.Einwirkung.Tau.ToString("0.00"))
            .Add("TauZUfd", CurVar.Einwirkung.TauZUfd.ToString("0.00"))
            .Add("A_u", CurVar.Einwirkung.A_u.ToString("0.0"))
            .Add("A_o", CurVar.Einwirkung.A_o.ToString("0.0"))
            .Add("W_u", CurVar.Einwirkung.W_u.ToString("0.0"))
            .Add("W_o", CurVar.Einwirkung.W_o.ToString("0.0"))
            .Add("W_n", CurVar.Einwirkung.W_n.ToString("0.0"))
            .Add("M_od", CurVar.Einwirkung.M_od.ToString("0"))
            .Add("M_ud", CurVar.Einwirkung.M_ud.ToString("0"))
            .Add("SIGMA_ud", CurVar.Einwirkung.SIGMA_ud.ToString("0.00"))
            .Add("SIGMA_od", CurVar.Einwirkung.SIGMA_od.ToString("0.00"))
            ' Prints the larger of the two edge stresses; for example SIGMA_ud 1.20 and SIGMA_od
            ' 0.85 give "1.20".
            .Add("Max_SIGMA_d", Math.Max(CurVar.Einwirkung.SIGMA_ud, CurVar.Einwirkung.SIGMA_od).ToString("0.00"))
            .Add("SigmaZUfmd", CurVar.Einwirkung.SigmaZUfmd.ToString("0.00"))

            .Add("max_l_ad", CurVar.SchraubenVerstaerkung.max_l_ad.ToString("0.0"))
            .Add("min_l_ad", CurVar.SchraubenVerstaerkung.min_l_ad.ToString("0.0"))
            .Add("a_1c", CurVar.SchraubenVerstaerkung.a_1c.ToString("0.0"))
            .Add("a_2", CurVar.SchraubenVerstaerkung.a_2.ToString("0.0"))
            .Add("a_2c", CurVar.SchraubenVerstaerkung.a_2c.ToString("0.0"))
            ' l_ef, f_1k and R_axk come straight from the screw entry in SrListe, not from CurVar.
            .Add("l_ef", SrListe(SchraubenIndex).l_ef.ToString("0.0"))
            .Add("f_1k", SrListe(SchraubenIndex).f_1k.ToString("0.00"))
            .Add("R_axk", SrListe(SchraubenIndex).R_axk.ToString("0.00"))
            .Add("n_ef", CurVar.SchraubenVerstaerkung.n_ef.ToString("0.00"))
            ' Multiplies the screw's single design value by n_ef; for example n_ef 1.80 and R_axd
            ' 5.00 give "9.00".
            .Add("R_axd", (CurVar.SchraubenVerstaerkung.n_ef * SrListe(SchraubenIndex).R_axd).ToString("0.00"))
            ' d_1 and l_s are scaled by 10 before printing. For example Anzahl 2, d_1 0.8 and l_s
            ' 30 give "2x<VM_Typ> 8.0x300 (<ZulNr>)".
            .Add("Schraube", SrListe(SchraubenIndex).Anzahl.ToString("0") & "x" & SrListe(SchraubenIndex).VM_Typ & " " & (SrListe(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" & (SrListe(SchraubenIndex).l_s * 10).ToString("0") & " (" & SrListe(SchraubenIndex).ZulNr & ")")

            'Seitenzuweisung Links/Rechts
            If CurVar.Eingabe.h_ru > CurVar.Eingabe.h_ro Then
                ' sVMmax goes to the left when h_ru is greater than h_ro. Equal heights fall to
                ' the Else branch, which puts sVMmin on the left; for example h_ru 10 and h_ro 8
                ' give left = max.
                .Add("sVM_L", CurVar.SchraubenVerstaerkung.sVMmax.ToString("0.0"))
                .Add("sVM_R", CurVar.SchraubenVerstaerkung.sVMmin.ToString("0.0"))
            Else
                .Add("sVM_L", CurVar.SchraubenVerstaerkung.sVMmin.ToString("0.0"))
                .Add("sVM_R", CurVar.SchraubenVerstaerkung.sVMmax.ToString("0.0"))
            End If

            .Add("NameSB", CurSachbearbeiter.Name)
            ' Tel and Fax are appended with their label only when not empty. In VB a Nothing
            ' string compares equal to "", so Nothing also yields "".
            .Add("TelSB", IIf(CurSachbearbeiter.Tel = "", "", ", Tel " & CurSachbearbeiter.Tel))
            .Add("FaxSB", IIf(CurSachbearbeiter.Fax = "", "", ", Fax " & CurSachbearbeiter.Fax))
            ' In a custom format "." is a literal, so the date always uses dots whatever the
            ' culture.
            .Add("Datum", Today.ToString("dd.MM.yyyy"))
            .Add("CodeTimber", CurrentNorm.NormKennung_TIMBER)
            .Add("CodeLoads", CurrentNorm.NormKennung_LOADS)
        End With
    End Sub
End Class
