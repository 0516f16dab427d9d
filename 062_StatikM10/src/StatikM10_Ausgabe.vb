Imports Ausgabe.AusgabeKonstruktor
Imports NormEinstellungen.NormEinstellungenClass
Imports VMTreeVerwalten.VM_TreeVerwaltenClass

''' <summary>
''' Fills OutputVariables with the report values of the tension-perpendicular check (Querzug)
''' and of the screw reinforcement chosen in the tree.
''' </summary>
Public Class StatikM10_Ausgabe
    Private _StatikM_Berechnung_Obj As StatikM10_Berechnung
    Private _AusgabeFormelObj As Ausgabe.AusgabeFormel
    Private _FIRM As String
    Private _CurSachbearbeiter As StructurenDefinieren.SructurenDefInterface.PrivatePropertiesSachbearbeiter

    Public Property StatikM_Berechnung_Obj As StatikM10_Berechnung
        Get
            Return _StatikM_Berechnung_Obj
        End Get
        Set(value As StatikM10_Berechnung)
            _StatikM_Berechnung_Obj = value
            ' FIRM is copied once when the calculation object is assigned, so a later change to
            ' that object's FIRM is not seen here.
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
    ''' Read-only; it changes only through StatikM_Berechnung_Obj.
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
    ''' CurVar holds the Querzug values of the last Nachweis_M10_ForAllScrews run. The screw
    ''' values (l_ef, R_axk, R_axd, Anzahl) are those the check wrote into SrListe(SchraubenIndex).
    ''' </summary>
    Public Sub set_OutputVariablesM10(CurVar As StatikM10_Berechnung.Statik_M10, SchraubenIndex As Integer)
        ' Sr must be the screw the check ran for, because l_ef, R_axk and R_axd are read as that
        ' check left them.
        Dim Sr As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateVM_Parameter = SrListe(SchraubenIndex)
        Dim n_ef As Single

        ' wirksame Schraubenanzahl wie in check_Statik_M10SchraubenVerstaerkung
        If CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            n_ef = Sr.Anzahl
        Else
            ' Example: 6 screws give 6^0.9 ≈ 5.02 effective screws.
            n_ef = CSng(Sr.Anzahl ^ 0.9)
        End If

        ' Emptied so that only the Querzug keys of this report remain.
        OutputVariables.Clear()

        With OutputVariables
            'Bauteil
            .Add("b", CurVar.Eingabe.b.ToString("0.0"))
            .Add("h", CurVar.Eingabe.h.ToString("0.0"))
            .Add("Mat", CurVar.Eingabe.MatName)
            .Add("FKL", CurVar.Eingabe.MatFKL)
            .Add("NKL", CurVar.Eingabe.NKL_Text)
            .Add("LED", CurVar.Eingabe.LED_Text)
            .Add("Anschluss", CurVar.Eingabe.NameAnschlussTyp)
            .Add("F_90d", CurVar.Eingabe.F_90d.ToString("0.00"))

            'Querzugbeanspruchung
            ' As get_Statik_M10_Einwirkung works it out: the form's sketch reloads the input (and with it
            ' a_zu_h) on every paint.
            .Add("a_ZU_h", (CurVar.Eingabe.a_1 / CurVar.Eingabe.h).ToString("0.00"))
            .Add("h_1", CurVar.Eingabe.h_1.ToString("0.0"))
            ' a_0 comes from the action results, while a_1 and a_r come from the input.
            .Add("a_0", CurVar.Einwirkung.a.ToString("0.0"))
            .Add("a_1", CurVar.Eingabe.a_1.ToString("0.0"))
            .Add("a_r", CurVar.Eingabe.a_r.ToString("0.0"))
            .Add("n", CurVar.Eingabe.n.ToString("0"))
            .Add("k_mod", CurVar.Einwirkung.k_Mod.ToString("0.00"))
            .Add("GAMMA_M", CurVar.Einwirkung.g_M.ToString("0.00"))
            .Add("f__t90k", CurVar.Einwirkung.charWerte.f_t90k.ToString("0.00"))
            .Add("f__t90d", CurVar.Einwirkung.f__t90d.ToString("0.00"))
            .Add("k_s", CurVar.Einwirkung.k_s.ToString("0.00"))
            .Add("k_r", CurVar.Einwirkung.k_r.ToString("0.00"))
            .Add("k_g", CurVar.Einwirkung.k_g.ToString("0.00"))
            .Add("k_g2", CurVar.Einwirkung.k_g2.ToString("0.00"))
            .Add("t_ef", CurVar.Einwirkung.t_ef.ToString("0.00"))
            .Add("R_90d", CurVar.Einwirkung.R_90d.ToString("0.00"))
            .Add("F_t90d", CurVar.Einwirkung.F_t90d.ToString("0.00"))
            ' Utilisation is F_t90d / R_90d, e.g. 12.0 / 15.0 prints as 0.80.
            .Add("Eta_90", (CurVar.Einwirkung.F_t90d / CurVar.Einwirkung.R_90d).ToString("0.00"))

            'Schraubenverstärkung
            .Add("Schraube", Sr.VM_Typ & " " & Sr.Kopfform & " " & (Sr.d_1 * 10).ToString("0.0") & "x" & (Sr.l_s * 10).ToString("0") & " gem. " & Sr.ZulNr & " (Art.-Nr. " & Sr.ArtNr & ")")
            .Add("d_Sr", (Sr.d_1 * 10).ToString("0.0"))
            .Add("l_Sr", (Sr.l_s * 10).ToString("0"))
            .Add("l_ef", (Sr.l_ef * 10).ToString("0"))
            .Add("R_axk", Sr.R_axk.ToString("0.00"))
            .Add("R_axd", Sr.R_axd.ToString("0.00"))
            .Add("n_Sr", Sr.Anzahl.ToString("0"))
            .Add("n_ef", n_ef.ToString("0.00"))
            ' Utilisation of the reinforcement is F_t90d / (n_ef · R_axd), e.g. 12 / (5.02 · 3.0)
            ' ≈ 0.80.
            .Add("Eta_Sr", (CurVar.Einwirkung.F_t90d / (n_ef * Sr.R_axd)).ToString("0.00"))

            'Sachbearbeiter, Datum, Norm
            .Add("NameSB", CurSachbearbeiter.Name)
            .Add("TelSB", IIf(CurSachbearbeiter.Tel = "", "", ", Tel " & CurSachbearbeiter.Tel))
            .Add("FaxSB", IIf(CurSachbearbeiter.Fax = "", "", ", Fax " & CurSachbearbeiter.Fax))
            .Add("Datum", Today.ToString("dd.MM.yyyy"))
            .Add("CodeTimber", CurrentNorm.NormKennung_TIMBER)
            .Add("CodeLoads", CurrentNorm.NormKennung_LOADS)
        End With
    End Sub
End Class
