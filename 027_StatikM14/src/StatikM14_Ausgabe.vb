Imports Ausgabe.AusgabeKonstruktor
Imports NormEinstellungen.NormEinstellungenClass
Imports VMTreeVerwalten.VM_TreeVerwaltenClass

''' <summary>
''' Fills OutputVariables with the report values of the beam reinforcement (load sharing,
''' cross-section checks, deflections and the screw layout) for the screw chosen in the tree.
''' </summary>
Public Class StatikM14_Ausgabe
    Private _StatikM_Berechnung_Obj As StatikM14_Berechnung
    Private _AusgabeFormelObj As Ausgabe.AusgabeFormel
    ''' <summary>
    ''' A copy of the calculation object's FIRM, taken when StatikM_Berechnung_Obj is assigned. It
    ''' does not follow later changes to that object.
    ''' </summary>
    Private _FIRM As String
    Private _CurSachbearbeiter As StructurenDefinieren.SructurenDefInterface.PrivatePropertiesSachbearbeiter

    Public Property StatikM_Berechnung_Obj As StatikM14_Berechnung
        Get
            Return _StatikM_Berechnung_Obj
        End Get
        Set(value As StatikM14_Berechnung)
            _StatikM_Berechnung_Obj = value
            ' Reads FIRM from the assigned value, so the setter needs a non-Nothing calculation
            ' object.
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
    ''' <summary>
    ''' Read-only; it changes only through the StatikM_Berechnung_Obj setter.
    ''' </summary>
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
    ''' Reruns the check for the screw at SchraubenIndex on the copy CurVar first, so every value
    ''' belongs to that screw and not to the last one of Nachweis_M14_ForAllScrews.
    ''' </summary>
    Public Sub set_OutputVariablesM14(CurVar As StatikM14_Berechnung.StatikM14, SchraubenIndex As Integer)
        ' The screw entry is read once and used both for the recomputation and for the "Schraube"
        ' text. In that text d_1 and l_s are scaled by 10; for example d_1 0.8 and l_s 30 print as
        ' "8.0x300".
        Dim Sr As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateVM_Parameter = SrListe(SchraubenIndex)
        ' The screw comes first and the structure second, the reverse of the M09 call.
        StatikM_Berechnung_Obj.Nachweis_M14_SelectedScrew(Sr, CurVar)

        ' Emptied so the list holds only this screw's keys, each added once.
        OutputVariables.Clear()

        With OutputVariables
            'System und Lasten
            .Add("LSys", CurVar.Eingabe.LSys.ToString("0.0"))
            ' The loads in kN/cm as the form stores them, printed in kN/m as entered.
            .Add("g", (CurVar.Eingabe.g * 100).ToString("0.00"))
            .Add("q1", (CurVar.Eingabe.q1 * 100).ToString("0.00"))
            .Add("q2", (CurVar.Eingabe.q2 * 100).ToString("0.00"))
            .Add("NKL", CurVar.Eingabe.Nutzung.NKL_Text)
            .Add("LED", CurVar.Eingabe.Nutzung.LED_Text)
            .Add("nBauteile", CurVar.Eingabe.nBauteile.ToString("0"))
            ' The inverse of VerstaerkungHolz, as upper-case text: timber reinforcement prints
            ' "FALSE".
            .Add("IsStahl", IIf(CurVar.Eingabe.VerstaerkungHolz, "FALSE", "TRUE"))
            .Add("ALFA_Sr", CurVar.Eingabe.ALFA_Sr_GRAD.ToString("0.0"))

            'Bauteil 1 (Verstärkung) und Bauteil 2 (Bestand)
            If CurVar.Eingabe.VerstaerkungHolz Then
                ' With timber reinforcement, part 1 comes from Holz1. Otherwise it comes from
                ' Stahl, where Mat1 holds the profile name and FKL1 holds f_yk as a number instead
                ' of a grade name.
                .Add("b1", CurVar.Para.Holz1.t.ToString("0.0"))
                .Add("h1", CurVar.Para.Holz1.h.ToString("0.0"))
                .Add("Mat1", CurVar.Para.Holz1.MatProp.Material.Name)
                .Add("FKL1", CurVar.Para.Holz1.MatProp.FKL.Name)
            Else
                .Add("b1", CurVar.Para.Stahl.t.ToString("0.0"))
                .Add("h1", CurVar.Para.Stahl.h.ToString("0.0"))
                .Add("Mat1", CurVar.Para.Stahl.ProfilName)
                .Add("FKL1", CurVar.Para.Stahl.f_yk.ToString("0.0"))
            End If
            ' Part 2 is always read from Holz2, whatever the reinforcement type.
            .Add("b2", CurVar.Para.Holz2.t.ToString("0.0"))
            .Add("h2", CurVar.Para.Holz2.h.ToString("0.0"))
            .Add("Mat2", CurVar.Para.Holz2.MatProp.Material.Name)
            .Add("FKL2", CurVar.Para.Holz2.MatProp.FKL.Name)

            'Lastenabtrag
            .Add("EI_1", CurVar.Ergebnisse.EI_1.ToString("0"))
            ' Bending stiffnesses are rounded to whole numbers.
            .Add("EI_2", CurVar.Ergebnisse.EI_2.ToString("0"))
            ' The keys f_q1 and f_q2 carry Ergebnisse.f_1 and f_2; the key names differ from the
            ' field names.
            .Add("f_q1", CurVar.Ergebnisse.f_1.ToString("0.00"))
            .Add("f_q2", CurVar.Ergebnisse.f_2.ToString("0.00"))
            .Add("q_d", CurVar.Ergebnisse.q_d_Beam.ToString("0.00"))
            .Add("q_d_VM", CurVar.Ergebnisse.q_d_VM.ToString("0.00"))
            ' The k_mod values printed are the _q variants for each part.
            .Add("k_mod1", CurVar.Ergebnisse.k_mod1_q.ToString("0.00"))
            .Add("k_mod2", CurVar.Ergebnisse.k_mod2_q.ToString("0.00"))

            'Querschnittsnachweise
            .Add("M_d1", CurVar.Ergebnisse.SG_1.My.ToString("0"))
            ' Moments are rounded to whole numbers; shear forces get two decimals.
            .Add("V_d1", CurVar.Ergebnisse.SG_1.Qz.ToString("0.00"))
            .Add("M_d2", CurVar.Ergebnisse.SG_2.My.ToString("0"))
            .Add("V_d2", CurVar.Ergebnisse.SG_2.Qz.ToString("0.00"))
            ' The Eta keys carry the utilisations nueMy and nueVz of each part's cross-section
            ' check.
            .Add("Eta_M1", CurVar.Ergebnisse.NachweisQuerschnitt1.nueMy.ToString("0.00"))
            .Add("Eta_V1", CurVar.Ergebnisse.NachweisQuerschnitt1.nueVz.ToString("0.00"))
            .Add("Eta_M2", CurVar.Ergebnisse.NachweisQuerschnitt2.nueMy.ToString("0.00"))
            .Add("Eta_V2", CurVar.Ergebnisse.NachweisQuerschnitt2.nueVz.ToString("0.00"))

            'Verformungen
            .Add("w_inst", CurVar.Ergebnisse.Verformungen.w_charakt_1.ToString("0.00"))
            ' w_fin is filled from w_charakt_2 and, above, w_inst from w_charakt_1.
            .Add("w_fin", CurVar.Ergebnisse.Verformungen.w_charakt_2.ToString("0.00"))
            .Add("w_qs", CurVar.Ergebnisse.Verformungen.w_quasi_staendig.ToString("0.00"))

            'Verbindungsmittel
            .Add("Schraube", Sr.VM_Typ & " " & Sr.Kopfform & " " & (Sr.d_1 * 10).ToString("0.0") & "x" & (Sr.l_s * 10).ToString("0") & " gem. " & Sr.ZulNr & " (Art.-Nr. " & Sr.ArtNr & ")")
            .Add("R_90d", CurVar.Ergebnisse.R_90d.ToString("0.00"))
            .Add("F_90d", CurVar.Ergebnisse.F_90d.ToString("0.00"))
            .Add("eVM", CurVar.Ergebnisse.eVM.ToString("0.0"))
            ' Screw counts are printed with format "0", so any fractional value is rounded.
            .Add("nVM_vertikal", CurVar.Ergebnisse.nVM_vertikal.ToString("0"))
            .Add("nVM_horizontal", CurVar.Ergebnisse.nVM_horizontal.ToString("0"))
            .Add("nVM_je_Grp", CurVar.Ergebnisse.nVM_je_Grp.ToString("0"))

            'Sachbearbeiter, Datum, Norm
            .Add("NameSB", CurSachbearbeiter.Name)
            ' Tel and Fax get their label only when not empty; a Nothing string compares equal to
            ' "" in VB.
            .Add("TelSB", IIf(CurSachbearbeiter.Tel = "", "", ", Tel " & CurSachbearbeiter.Tel))
            .Add("FaxSB", IIf(CurSachbearbeiter.Fax = "", "", ", Fax " & CurSachbearbeiter.Fax))
            ' The dots are literals, so the date format does not depend on the culture.
            .Add("Datum", Today.ToString("dd.MM.yyyy"))
            ' The norm codes come from the shared CurrentNorm settings, not from CurVar.
            .Add("CodeTimber", CurrentNorm.NormKennung_TIMBER)
            .Add("CodeLoads", CurrentNorm.NormKennung_LOADS)
        End With
    End Sub
End Class

''' <summary>
''' Imported by frm_Modul14_SOLLAVO; the form uses none of its members.
''' </summary>
Public Class StatikM14_Konst
End Class
