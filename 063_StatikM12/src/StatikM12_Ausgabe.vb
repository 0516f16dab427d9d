Imports Ausgabe.AusgabeKonstruktor
Imports NormEinstellungen.NormEinstellungenClass
Imports VMTreeVerwalten.VM_TreeVerwaltenClass

''' <summary>
''' Fills OutputVariables with the report values of the bearing reinforcement for the screw
''' SrListe(SchraubenIndex), with the keys of StatikM12_AusgabeIso.
''' </summary>
Public Class StatikM12_Ausgabe
    Private _StatikM_Berechnung_Obj As StatikM12_Berechnung
    Private _AusgabeFormelObj As Ausgabe.AusgabeFormel
    Private _FIRM As String
    Private _CurSachbearbeiter As StructurenDefinieren.SructurenDefInterface.PrivatePropertiesSachbearbeiter

    Public Property StatikM_Berechnung_Obj As StatikM12_Berechnung
        Get
            Return _StatikM_Berechnung_Obj
        End Get
        Set(value As StatikM12_Berechnung)
            _StatikM_Berechnung_Obj = value
            ' FIRM follows the calculation object only at the moment it is assigned.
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
    ''' Reruns the check of the chosen screw first, so CurVar.Calcul holds its layout.
    ''' </summary>
    Public Sub set_OutputVariablesM12(ByRef CurVar As StatikM12_Berechnung.Statik_M12, ByVal SchraubenIndex As Integer)
        ' The screw is taken from SrListe by index; an index outside the list throws before
        ' anything is written.
        Dim CurSr As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateVM_Parameter = SrListe(SchraubenIndex)
        Dim Formula As String

        ' This call must stay before the With block, because every Calcul value below (count,
        ' spacings, R values, l_ef) comes from this run for CurSr. CurVar is ByRef, so the caller
        ' sees the rerun values too.
        StatikM_Berechnung_Obj.Nachweis_M12_SelectedScrew(CurSr, CurVar)

        OutputVariables.Clear()

        With OutputVariables
            'Holz:
            .Add("b_T", CurVar.Input.bT.ToString("0.0"))
            .Add("h_T", CurVar.Input.hT.ToString("0.0"))
            ' A negative L1 prints as 0.0. Einzellast is TRUE for any nonzero L1, so L1 = -5 gives
            ' "0.0" and "TRUE".
            .Add("L_1", Math.Max(0.0F, CurVar.Input.L1).ToString("0.0"))
            .Add("Einzellast", IIf(CurVar.Input.L1 = 0.0F, "FALSE", "TRUE"))
            .Add("MAT", CurVar.Input.MatName)
            .Add("FKL", CurVar.Input.MatFKL)
            .Add("ROH", CurVar.Calcul.charWerte.ROH.ToString("0"))

            'Lager:
            .Add("b_L", CurVar.Input.bLager.ToString("0.0"))
            .Add("L_L", CurVar.Input.lLager.ToString("0.0"))
            .Add("L_Typ", CurVar.Input.LagerText)
            .Add("dL_L", CurVar.Input.dl_Lager.ToString("0.0"))
            ' LagerTyp 1 marks the end bearing; the same test chooses the Formel_lef2 and
            ' Formel_lef1 texts below.
            .Add("Endlager", IIf(CurVar.Input.LagerTyp = 1, "TRUE", "FALSE"))

            .Add("V_d", CurVar.Input.V_d.ToString("0.00"))
            .Add("NKL", CurVar.Input.NKL_Text)
            .Add("LED", CurVar.Input.LED_Text)
            ' k_mod and g_M are printed with one decimal in this report.
            .Add("k_mod", CurVar.Calcul.k_mod.ToString("0.0"))
            .Add("g_M", CurVar.Calcul.g_M.ToString("0.0"))

            ' The count from Calcul.n is joined to the type without spaces, e.g. "4xTyp …". The
            ' listed firm codes print "gem. ZulNr"; others print "(ZulNr / Art.-Nr. …)".
            Select Case FIRM
                Case "MELLENIA", "VELRETIX"
                    .Add("Schraube", CurVar.Calcul.n.ToString("0") & "x" & CurSr.VM_Typ & " " & CurSr.Kopfform & " " &
                         (CurSr.d_1 * 10.0F).ToString("0.0") & "x" & (CurSr.l_s * 10.0F).ToString("0") & " gem. " &
                         CurSr.ZulNr & " (Art.-Nr. " & CurSr.ArtNr & ")")
                Case Else
                    .Add("Schraube", CurVar.Calcul.n.ToString("0") & "x" & CurSr.VM_Typ & " " & CurSr.Kopfform & " " &
                         (CurSr.d_1 * 10.0F).ToString("0.0") & "x" & (CurSr.l_s * 10.0F).ToString("0") & " (" &
                         CurSr.ZulNr & " / Art.-Nr. " & CurSr.ArtNr & ")")
            End Select

            'Abstände der gefundenen Anordnung:
            .Add("a_1", CurVar.Calcul.aSr.a1.ToString("0.0"))
            .Add("a_2", CurVar.Calcul.aSr.a2.ToString("0.0"))
            .Add("a_1c", CurVar.Calcul.aSr.a1c.ToString("0.0"))
            .Add("a_2c", CurVar.Calcul.aSr.a2c.ToString("0.0"))

            'R-Werte:
            .Add("R_90d", CurVar.Calcul.R_90d.ToString("0.00"))
            .Add("R_190d", CurVar.Calcul.R_190d.ToString("0.00"))
            .Add("R_290d", CurVar.Calcul.R_290d.ToString("0.00"))
            .Add("k_c90", CurVar.Calcul.k_c90.ToString("0.00"))

            'l_ef-Elemente:
            .Add("l_ef", (10.0F * CurVar.Calcul.l_ef).ToString("0"))
            .Add("l_ef1", (10.0F * CurVar.Calcul.l_ef1).ToString("0"))
            .Add("l_ef2", (10.0F * CurVar.Calcul.l_ef2).ToString("0"))

            .Add("n_Sr", CurVar.Calcul.n.ToString("0"))
            .Add("n_0", CurVar.Calcul.n0.ToString("0"))
            .Add("n_90", CurVar.Calcul.n90.ToString("0"))
            .Add("n_ef", CurVar.Calcul.n_ef.ToString("0.00"))

            ' f_c90d is scaled by 10 before printing.
            .Add("f_c90d", (10.0F * CurVar.Calcul.f_c90d).ToString("0.00"))

            'Einzelwerte
            .Add("R_axd", CurVar.Calcul.R_axd.ToString("0.00"))
            .Add("R_kid", CurVar.Calcul.R_kid.ToString("0.00"))
            ' Each screw counts in R_190d with the lower of its axial and buckling resistance.
            .Add("R_Srd", Math.Min(CurVar.Calcul.R_axd, CurVar.Calcul.R_kid).ToString("0.00"))

            ' Prints the coefficient f_axk / ρ_ref² with six decimals, followed by the markup for
            ' ρ_k². For example, 1.2 / 350² gives "0.000010".
            .Add("Formel_f1k", (CurSr.f_axk / (CurSr.ref_ROH_ax ^ 2)).ToString("0.000000") & " · [SYM]r[/SYM][TIEF]k[/TIEF][HOCH]2[/HOCH]")
            .Add("f_1k", (10.0F * CurVar.Calcul.f_1Alfak).ToString("0.00"))
            .Add("f_axk", (10.0F * CurSr.f_axk).ToString("0.00"))
            .Add("ref_ROH_ax", CurSr.ref_ROH_ax.ToString("0"))
            .Add("d_Sr", (CurSr.d_1 * 10.0F).ToString("0.0"))

            ' For the end bearing, the last term is Min(l_ef ; a_1,c) under DIN1052:2008-12 and
            ' Min(l_ef ; a_1,CG) otherwise. Every other bearing type uses 2 · l_ef + (n_0 - 1) ·
            ' a_1.
            If CurVar.Input.LagerTyp = 1 Then
                If CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                    Formula = "l[TIEF]ef[/TIEF] + (n[TIEF]0[/TIEF] - 1) · a[TIEF]1[/TIEF] + Min(l[TIEF]ef[/TIEF] ; a[TIEF]1,c[/TIEF])"
                Else
                    Formula = "l[TIEF]ef[/TIEF] + (n[TIEF]0[/TIEF] - 1) · a[TIEF]1[/TIEF] + Min(l[TIEF]ef[/TIEF] ; a[TIEF]1,CG[/TIEF])"
                End If
            Else
                Formula = "2 · l[TIEF]ef[/TIEF] + (n[TIEF]0[/TIEF] - 1) · a[TIEF]1[/TIEF]"
            End If
            .Add("Formel_lef2", Formula)

            ' The end bearing adds min(30mm ; dl_A) only when dl_Lager is positive; every other
            ' bearing type always adds a second 30mm.
            Formula = "30mm + l[TIEF]A[/TIEF]"
            If CurVar.Input.LagerTyp = 1 Then
                If CurVar.Input.dl_Lager > 0.0F Then Formula = Formula & " + min(30mm ; dl[TIEF]A[/TIEF])"
            Else
                Formula = Formula & " + 30mm"
            End If
            .Add("Formel_lef1", Formula)

            ' CurSachbearbeiter has to be assigned before this method runs.
            .Add("NameSB", CurSachbearbeiter.Name)
            .Add("TelSB", IIf(CurSachbearbeiter.Tel = "", "", ", Tel " & CurSachbearbeiter.Tel))
            .Add("FaxSB", IIf(CurSachbearbeiter.Fax = "", "", ", Fax " & CurSachbearbeiter.Fax))
            .Add("Datum", Today.ToString("dd.MM.yyyy"))
            .Add("CodeTimber", CurrentNorm.NormKennung_TIMBER)
            .Add("CodeLoads", CurrentNorm.NormKennung_LOADS)
        End With
    End Sub
End Class
