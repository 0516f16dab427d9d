Imports System.Math
Imports Ausgabe.AusgabeKonstruktor
Imports NormEinstellungen.NormEinstellungenClass
Imports VMTreeVerwalten.VM_TreeVerwaltenClass

''' <summary>
''' Fills OutputVariables with the report values of the axially loaded screw joint (Modul07) for
''' one screw of SrListe, in the way StatikM03_Ausgabe and StatikM06_Ausgabe do for theirs.
''' </summary>
Public Class StatikM07_Ausgabe

    ''' <summary>
    ''' Holds the calculation object that set_OutputVariablesM07 runs the screw check on and reads
    ''' its results from.
    ''' </summary>
    Private _StatikM_Berechnung_Obj As StatikM07_Berechnung
    Public Property StatikM_Berechnung_Obj() As StatikM07_Berechnung
        Set(ByVal value As StatikM07_Berechnung)
            ' FIRM, DBCom and Sprache come only from here, so this must be set before
            ' set_OutputVariablesM07.
            _StatikM_Berechnung_Obj = value
            ' The value must not be Nothing, because its members are read at once. FIRM, DBCom and
            ' Sprache are copied here, so they only change when this property is assigned again.
            _FIRM = _StatikM_Berechnung_Obj.FIRM
            _DBCom = _StatikM_Berechnung_Obj.DBCom
            _Sprache = _StatikM_Berechnung_Obj.Sprache
        End Set
        Get
            Return _StatikM_Berechnung_Obj
        End Get
    End Property

    ''' <summary>
    ''' CurSachbearbeiter is read only at the end of set_OutputVariablesM07, for the name, phone and
    ''' fax entries.
    ''' </summary>
    Public Property AusgabeFormelObj() As Ausgabe.AusgabeFormel
    Public Property CurSachbearbeiter() As StructurenDefinieren.SructurenDefInterface.PrivatePropertiesSachbearbeiter

    ''' <summary>
    ''' The copy of the calculation object's FIRM. It selects which screw-text format is written
    ''' under the key "Schraube".
    ''' </summary>
    Private _FIRM As String
    Public ReadOnly Property FIRM As String
        Get
            Return _FIRM
        End Get
    End Property

    Private _DBCom As MyDBCom.DBCommands
    Public ReadOnly Property DBCom As MyDBCom.DBCommands
        Get
            Return _DBCom
        End Get
    End Property

    Private _Sprache As MyDBCom.Spracheinstellungen
    Public ReadOnly Property Sprache As MyDBCom.Spracheinstellungen
        Get
            Return _Sprache
        End Get
    End Property

    ''' <summary>
    ''' Checks the screw at SchraubenIndex for CurVar (which the check fills ByRef) and writes its
    ''' report values. Lengths are printed in mm (cm · 10), forces in kN.
    ''' </summary>
    Sub set_OutputVariablesM07(ByRef CurVar As StatikM07_Berechnung.StatikM07, SchraubenIndex As Integer)
        ' Picks this screw's parameters from SrListe. They also feed the "Schraube" text and the
        ' d_Sr and l_Sr entries directly.
        Dim Sr As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateVM_Parameter = SrListe(SchraubenIndex)
        ' The number of screws is the pair factor times the shear planes, as in get_NachweisM07.
        Dim n_Sr As Integer = CurVar.nFaktor * CurVar.ScherflaechenMultiplikator

        ' The screw's parameters must be put into CurVar before the check, so that the check runs
        ' on this screw and not on one left from an earlier call.
        CurVar.Sr.MainParas = Sr
        ' The check fills CurVar ByRef. Every CurVar value written below, including
        ' Sr.MainParas.R_axk and R_axd, is therefore read after it.
        StatikM_Berechnung_Obj.Nachweis_M07_SelectedScrew(CurVar)
        ' Only this screw's values may remain, because each key below is added once per call.
        OutputVariables.Clear()

        With OutputVariables
            .Add("V_Typ", CurVar.V_Typ)
            .Add("SrParallel", IIf(CurVar.SrParallel, "True", "False"))
            .Add("Holz1_Text", CurVar.CaptionHolz1)
            .Add("Holz2_Text", CurVar.CaptionHolz2)
            .Add("Stahl_Text", CurVar.CaptionStahl)

            ' Thicknesses are held in cm and printed in whole mm, e.g. t = 2.4 gives "24".
            .Add("t_1", (10 * CurVar.Holz1.t).ToString("0"))
            .Add("Mat_1", CurVar.Holz1.MatProp.Material.Name)
            .Add("FKL_1", CurVar.Holz1.MatProp.FKL.Name)
            .Add("ROH_1", CurVar.Holz1.MatProp.charWerte.ROH.ToString("0"))
            .Add("k_mod_1", CurVar.Holz1.MatProp.k_mod.ToString("0.00"))
            .Add("GAMMA_M_1", CurVar.Holz1.MatProp.charWerte.GAMMA_M.ToString("0.00"))
            .Add("t_2", (10 * CurVar.Holz2.t).ToString("0"))
            .Add("Mat_2", CurVar.Holz2.MatProp.Material.Name)
            .Add("FKL_2", CurVar.Holz2.MatProp.FKL.Name)
            .Add("ROH_2", CurVar.Holz2.MatProp.charWerte.ROH.ToString("0"))
            .Add("k_mod_2", CurVar.Holz2.MatProp.k_mod.ToString("0.00"))
            .Add("GAMMA_M_2", CurVar.Holz2.MatProp.charWerte.GAMMA_M.ToString("0.00"))
            .Add("t_S", (10 * CurVar.Stahl.t).ToString("0"))
            .Add("Stahl", CurVar.Stahl.Bezeichnung)

            .Add("NKL", CurVar.Nutzung.NKL_Text)
            .Add("LED", CurVar.Nutzung.LED_Text)
            .Add("N_d", CurVar.N_d.ToString("0.00"))

            ' The two pairs of FIRM values differ only in how the approval number and article
            ' number are placed. Any other FIRM adds no "Schraube" entry at all.
            Select Case FIRM
                Case "SOLLAVO", "TORDETRO"
                    ' With n_Sr = 4, d_1 = 0.8 and l_s = 16, this part of the text reads "4 x …
                    ' 8.0x160", followed by the type and head form in between.
                    .Add("Schraube", n_Sr & " x " & Sr.VM_Typ & " " & Sr.Kopfform & " " & (Sr.d_1 * 10).ToString("0.0") & "x" & (Sr.l_s * 10).ToString("0") & " (" & Sr.ZulNr & " / Art.-Nr. " & Sr.ArtNr & ")")
                Case "MELLENIA", "BERNER"
                    .Add("Schraube", n_Sr & " x " & Sr.VM_Typ & " " & Sr.Kopfform & " " & (Sr.d_1 * 10).ToString("0.0") & "x" & (Sr.l_s * 10).ToString("0") & " gem. " & Sr.ZulNr & " (Art.-Nr. " & Sr.ArtNr & ")")
            End Select
            .Add("n_Sr", n_Sr.ToString("0"))
            .Add("d_Sr", (10 * Sr.d_1).ToString("0.0"))
            .Add("l_Sr", (10 * Sr.l_s).ToString("0"))
            ' The screw angle is already in degrees and is printed with one decimal.
            .Add("ALFA_Sr", CurVar.Sr.ALFA_VM_GRAD.ToString("0.0"))
            .Add("s_VM", (10 * CurVar.Sr.Setztiefe).ToString("0"))
            .Add("Min_L", (10 * CurVar.Sr.Min_L).ToString("0"))
            .Add("Max_L", (10 * CurVar.Sr.Max_L).ToString("0"))
            .Add("a1", (10 * CurVar.Sr.aVM.a1).ToString("0"))
            .Add("a1c", (10 * CurVar.Sr.aVM.a1c).ToString("0"))
            .Add("a2", (10 * CurVar.Sr.aVM.a2).ToString("0"))
            .Add("a2c", (10 * CurVar.Sr.aVM.a2c).ToString("0"))

            ' The effective lengths and angles are written for head, shank and tip separately, as
            ' the check keeps them for each of the three.
            .Add("l_efKopf", (10 * CurVar.Sr.VMKopf.L_ef).ToString("0"))
            .Add("l_efSchaft", (10 * CurVar.Sr.VMSchaft.L_ef).ToString("0"))
            .Add("l_efSpitze", (10 * CurVar.Sr.VMSpitze.L_ef).ToString("0"))
            .Add("Beta_Kopf", CurVar.Sr.VMKopf.ParaWT.BETA_Grad.ToString("0.0"))
            .Add("Beta_Schaft", CurVar.Sr.VMSchaft.ParaWT.BETA_Grad.ToString("0.0"))
            .Add("Beta_Spitze", CurVar.Sr.VMSpitze.ParaWT.BETA_Grad.ToString("0.0"))

            .Add("R_axk", CurVar.Sr.MainParas.R_axk.ToString("0.00"))
            .Add("R_axd", CurVar.Sr.MainParas.R_axd.ToString("0.00"))
            .Add("R_d", CurVar.R_d.ToString("0.00"))
            ' Utilisation N_d / R_d; a capacity of 0 prints as not verified.
            .Add("Eta", IIf(CurVar.R_d > 0, (CurVar.N_d / CurVar.R_d).ToString("0.00"), "-"))
            ' The check passes when the design capacity reaches the force, equality included. For
            ' example, N_d = 3.2 and R_d = 4.0 give Eta "0.80" and "True". With both at 0, the
            ' result is "True" while Eta prints "-".
            .Add("NachweisOK", IIf(CurVar.R_d >= CurVar.N_d, "True", "False"))

            .Add("NameSB", CurSachbearbeiter.Name)
            ' The separator and label are added only when a number exists. A Tel of Nothing
            ' compares equal to "" in Visual Basic, so it also yields an empty entry.
            .Add("TelSB", IIf(CurSachbearbeiter.Tel = "", "", ", Tel " & CurSachbearbeiter.Tel))
            .Add("FaxSB", IIf(CurSachbearbeiter.Fax = "", "", ", Fax " & CurSachbearbeiter.Fax))
            .Add("Datum", Today.ToString("dd.MM.yyyy"))
            ' The timber and load standard identifiers come from the currently selected norm, not
            ' from CurVar.
            .Add("CodeTimber", CurrentNorm.NormKennung_TIMBER)
            .Add("CodeLoads", CurrentNorm.NormKennung_LOADS)
        End With
    End Sub

End Class
