Imports Ausgabe.AusgabeKonstruktor
Imports NormEinstellungen.NormEinstellungenClass
Imports VMTreeVerwalten.VM_TreeVerwaltenClass

''' <summary>
''' Fills OutputVariables with the report values of the overlapped rafter joint (Modul 14a) for
''' the screw at SchraubenIndex in SrListe. Values of the load combinations carry the suffix
''' 1, 2, ... (combination index + 1).
''' </summary>
Public Class StatikM14a_Ausgabe
    ''' <summary>
    ''' Must be set before set_OutputVariablesM14a, which reruns the check through it.
    ''' </summary>
    Public Property StatikM_Berechnung_Obj As StatikM14a_Berechnung
    Public Property AusgabeFormelObj As Ausgabe.AusgabeFormel
    Public Property CurSachbearbeiter As StructurenDefinieren.SructurenDefInterface.PrivatePropertiesSachbearbeiter

    ''' <summary>
    ''' The recomputation for the chosen screw fills CurVar, and all values below are read from it
    ''' afterwards. SchraubenIndex picks the screw in SrListe for both the check and the Schraube
    ''' text.
    ''' </summary>
    Public Sub set_OutputVariablesM14a(ByRef CurVar As StatikM14a_Berechnung.StatikM14a, ByVal SchraubenIndex As Integer)
        'Nachweis für die gewählte Schraube neu rechnen, danach erst ausgeben
        StatikM_Berechnung_Obj.Nachweis_M14a_SelectedScrew(SrListe(SchraubenIndex), CurVar)

        ' StringDictionary.Add throws on an existing key, so clearing first lets repeated calls
        ' succeed and drops the values of an earlier call.
        OutputVariables.Clear()
        With OutputVariables
            ' The format strings use the current culture, so the decimal separator follows the
            ' system settings.
            .Add("LSys", CurVar.Eingabe.LSys.ToString("0.00"))
            .Add("dL", CurVar.Eingabe.dL.ToString("0.00"))
            .Add("L_Kopplung", CurVar.Eingabe.L_Kopplung.ToString("0.0"))
            .Add("L_Lager", CurVar.Eingabe.L_Lager.ToString("0.0"))
            .Add("dy_UK", CurVar.Eingabe.dy_UK.ToString("0.0"))
            .Add("ALFA_SR", CurVar.Eingabe.ALFA_Sr_GRAD.ToString("0"))
            .Add("VerstaerkungHolz", IIf(CurVar.Eingabe.VerstaerkungHolz, "True", "False"))
            .Add("gLast", CurVar.Eingabe.g.ToString("0.00"))
            .Add("qLast", CurVar.Eingabe.q1.ToString("0.00"))
            .Add("NKL", CurVar.Eingabe.Nutzung.NKL_Text)
            .Add("LED", CurVar.Eingabe.Nutzung.LED_Text)

            .Add("t1", CurVar.Para.Holz1.t.ToString("0.0"))
            .Add("h1", CurVar.Para.Holz1.h.ToString("0.0"))
            .Add("t2", CurVar.Para.Holz2.t.ToString("0.0"))
            .Add("h2", CurVar.Para.Holz2.h.ToString("0.0"))
            .Add("Mat2", CurVar.Para.Holz2.MatProp.Material.Name)
            .Add("FKL2", CurVar.Para.Holz2.MatProp.FKL.Name)
            .Add("ROH2", CurVar.Para.Holz2.MatProp.charWerte.ROH.ToString("0"))
            ' f_c90k comes from Holz1, while material name, class and density come from Holz2.
            .Add("f_c90k", CurVar.Para.Holz1.MatProp.charWerte.f_c90k.ToString("0.00"))

            ' a1 and a2 report the larger value of the two groups; for example, a1 of 8.4 and 10.5
            ' gives "10.5". a1c and the a2t values stay per group.
            .Add("a1", Math.Max(CurVar.Ergebnisse.aVM_1.a1, CurVar.Ergebnisse.aVM_2.a1).ToString("0.0"))
            .Add("a1c_1", CurVar.Ergebnisse.aVM_1.a1c.ToString("0.0"))
            .Add("a1c_2", CurVar.Ergebnisse.aVM_2.a1c.ToString("0.0"))
            .Add("a2", Math.Max(CurVar.Ergebnisse.aVM_1.a2, CurVar.Ergebnisse.aVM_2.a2).ToString("0.0"))
            .Add("a2t_unten_1", CurVar.Ergebnisse.a2t_unten_1.ToString("0.0"))
            .Add("a2t_oben_1", CurVar.Ergebnisse.a2t_oben_1.ToString("0.0"))
            .Add("a2t_unten_2", CurVar.Ergebnisse.a2t_unten_2.ToString("0.0"))
            .Add("a2t_oben_2", CurVar.Ergebnisse.a2t_oben_2.ToString("0.0"))
            .Add("dX_Schwerpunkt", CurVar.Ergebnisse.dX_Schwerpunkt.ToString("0.00"))
            .Add("x_eff", CurVar.Ergebnisse.x_eff.ToString("0.0"))
            .Add("nVM_vertikal", CurVar.Ergebnisse.nVM_vertikal.ToString("0"))
            .Add("nVM_horizontal", CurVar.Ergebnisse.nVM_horizontal.ToString("0"))
            .Add("nVM_je_Grp", CurVar.Ergebnisse.nVM_je_Grp.ToString("0"))
            .Add("Ip", CurVar.Ergebnisse.VM.Ip.ToString("0.0"))

            ' Keys carry the combination index + 1, so combination 0 yields q_d1, k_mod1 and so
            ' on.
            For i As Integer = 0 To UBound(CurVar.Ergebnisse.EinwirkungenM14)
                With CurVar.Ergebnisse.EinwirkungenM14(i)
                    OutputVariables.Add("q_d" & i + 1, .q_d.ToString("0.00"))
                    ' Only k_mod_1 is reported, under the key k_mod.
                    OutputVariables.Add("k_mod" & i + 1, .k_mod_1.ToString("0.00"))
                    OutputVariables.Add("M_d" & i + 1, .M_d_Anschluss.ToString("0.00"))
                    OutputVariables.Add("V_d" & i + 1, .V_d_Anschluss.ToString("0.00"))
                    OutputVariables.Add("V_d_Laschen" & i + 1, .V_d_Laschen.ToString("0.00"))
                    OutputVariables.Add("R_90d" & i + 1, .R_90d.ToString("0.00"))
                    OutputVariables.Add("mue_M" & i + 1, .NachweisQuerschnitt.nueMy.ToString("0.00"))
                    OutputVariables.Add("mue_V" & i + 1, .NachweisQuerschnitt.nueVz.ToString("0.00"))
                    OutputVariables.Add("SIGMA_c90" & i + 1, .SIGMA_c90.ToString("0.00"))
                    OutputVariables.Add("mue_c90" & i + 1, .MUE_f_c90.ToString("0.00"))
                End With
                ' Lasten is indexed with the same i, so it needs an entry for every combination in
                ' EinwirkungenM14.
                If CurVar.Ergebnisse.VM.Lasten IsNot Nothing Then OutputVariables.Add("F_VM" & i + 1, CurVar.Ergebnisse.VM.Lasten(i).F_VM_MaxLateral.ToString("0.00"))
            Next

            ' d_1 and l_s are multiplied by 10. For example, 3 × 2 screws with d_1 0.8 and l_s 24
            ' give "4 x (3x2) VM_Typ 8.0x240 (ZulNr)".
            .Add("Schraube", "4 x (" & CurVar.Ergebnisse.nVM_vertikal.ToString("0") & "x" & CurVar.Ergebnisse.nVM_horizontal.ToString("0") & ") " & SrListe(SchraubenIndex).VM_Typ & " " & (SrListe(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" & (SrListe(SchraubenIndex).l_s * 10).ToString("0") & " (" & SrListe(SchraubenIndex).ZulNr & ")")

            .Add("NameSB", CurSachbearbeiter.Name)
            ' An empty number leaves the value empty; otherwise it reads ", Tel " plus the number,
            ' so the template can place it right after the name. FaxSB works the same way.
            .Add("TelSB", IIf(CurSachbearbeiter.Tel = "", "", ", Tel " & CurSachbearbeiter.Tel))
            .Add("FaxSB", IIf(CurSachbearbeiter.Fax = "", "", ", Fax " & CurSachbearbeiter.Fax))
            .Add("Datum", Today.ToString("dd.MM.yyyy"))
            .Add("CodeTimber", CurrentNorm.NormKennung_TIMBER)
            .Add("CodeLoads", CurrentNorm.NormKennung_LOADS)
        End With
    End Sub
End Class
