Imports Ausgabe.AusgabeKonstruktor
Imports NormEinstellungen.NormEinstellungenClass
Imports VMTreeVerwalten.VM_TreeVerwaltenClass

''' <summary>
''' Fills OutputVariables with the report values of the notch check. The beam values come from
''' the check structure, the screw values (count, l_ef, capacities) from SrListe(SchraubenIndex),
''' where the check of that screw left them.
''' </summary>
Public Class StatikM08_Ausgabe
    Private _AusgabeFormelObj As Ausgabe.AusgabeFormel
    ''' <summary>
    ''' Firm code that picks the layout of the Schraube text in set_OutputVariablesM08. Callers set
    ''' it through FIRM, whereas the M10, M12 and M13 output classes copy it from their calculation
    ''' object.
    ''' </summary>
    Private _FIRM As String
    ''' <summary>
    ''' Read at the end of set_OutputVariablesM08 for the NameSB, TelSB and FaxSB entries, so it
    ''' must be assigned before that call.
    ''' </summary>
    Private _CurSachbearbeiter As StructurenDefinieren.SructurenDefInterface.PrivatePropertiesSachbearbeiter

    Public Property AusgabeFormelObj As Ausgabe.AusgabeFormel
        Get
            Return _AusgabeFormelObj
        End Get
        Set(value As Ausgabe.AusgabeFormel)
            _AusgabeFormelObj = value
        End Set
    End Property
    Public Property FIRM As String
        Get
            Return _FIRM
        End Get
        Set(value As String)
            _FIRM = value
        End Set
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
    ''' The result lands in the shared OutputVariables rather than a return value, so each call
    ''' replaces the previous report's values. SchraubenIndex must be a valid index into SrListe.
    ''' </summary>
    Public Sub set_OutputVariablesM08(ByRef CurVar As StatikM08_Berechnung.Statik_Ausklinkung, ByVal SchraubenIndex As Integer)
        Dim CurSr As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateVM_Parameter = SrListe(SchraubenIndex)
        Dim n_ef As Double

        ' Emptied first so that only the keys of this notch report remain before the Add calls
        ' below.
        OutputVariables.Clear()

        With OutputVariables
            'Träger und Ausklinkung
            .Add("b", CurVar.Eingabe.b.ToString("0.0"))
            .Add("h", CurVar.Eingabe.h.ToString("0.0"))
            .Add("h_e", CurVar.Eingabe.h_e.ToString("0.0"))
            .Add("c", CurVar.Eingabe.c.ToString("0.0"))
            ' eps is printed without decimals, unlike the geometry values, which keep one.
            .Add("eps", CurVar.Eingabe.eps.ToString("0"))
            .Add("alfa", CurVar.NW_Querschnitt.alfa.ToString("0.00"))
            .Add("MAT", CurVar.Eingabe.MatName)
            .Add("FKL", CurVar.Eingabe.MatFKL)
            .Add("NKL", CurVar.Eingabe.NKL_Text)
            .Add("LED", CurVar.Eingabe.LED_Text)
            .Add("V_d", CurVar.Eingabe.V_d.ToString("0.00"))

            'Nachweis am Querschnitt
            .Add("k_n", CurVar.NW_Querschnitt.k_n.ToString("0.0"))
            .Add("k_90", CurVar.NW_Querschnitt.k_90.ToString("0.00"))
            .Add("k_eps", CurVar.NW_Querschnitt.k_eps.ToString("0.00"))
            .Add("k_v", CurVar.NW_Querschnitt.k_v.ToString("0.00"))
            .Add("k_cr", CurVar.NW_Querschnitt.k_cr.ToString("0.00"))
            .Add("b_ef", CurVar.NW_Querschnitt.b_ef.ToString("0.0"))
            .Add("k_mod", CurVar.NW_Querschnitt.k_Mod.ToString("0.00"))
            .Add("g_M", CurVar.NW_Querschnitt.g_M.ToString("0.00"))
            .Add("f_vk", CurVar.NW_Querschnitt.charWerte.f_vk.ToString("0.00"))
            .Add("f_vd", CurVar.NW_Querschnitt.f_vd.ToString("0.00"))
            .Add("R_d", CurVar.NW_Querschnitt.R_d.ToString("0.00"))
            .Add("max_R_d", CurVar.NW_Querschnitt.max_R_d.ToString("0.00"))

            'Schraubenverstärkung: n_ef gehört zur Anzahl der gewählten Schraube
            If CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                n_ef = CurSr.Anzahl
            Else
                n_ef = CurSr.Anzahl ^ 0.9
            End If
            .Add("F_t90d", CurVar.SchraubenVerstaerkung.F_t90d.ToString("0.00"))
            ' l_ef is scaled by 10 and rounded to a whole number, like d_1 and l_s in the Schraube
            ' text, e.g. 8.24 prints as 82.
            .Add("l_ef", (10 * CurSr.l_ef).ToString("0"))
            .Add("n_Sr", CurSr.Anzahl.ToString("0"))
            .Add("n_ef", n_ef.ToString("0.00"))
            .Add("R_axk", CurSr.R_axk.ToString("0.00"))
            .Add("R_axd", CurSr.R_axd.ToString("0.00"))

            ' The two listed firm codes add the approval number ("gem. ZulNr") before the article
            ' number; any other code prints only the article number. Example: 3 screws with d_1
            ' 0.8 and l_s 30 give "3 x Typ Kopf 8.0x300 (Art.-Nr. …)".
            Select Case FIRM
                Case "MELLENIA", "VELRETIX"
                    .Add("Schraube", CurSr.Anzahl & " x " & CurSr.VM_Typ & " " & CurSr.Kopfform & " " &
                         (CurSr.d_1 * 10).ToString("0.0") & "x" & (CurSr.l_s * 10).ToString("0") &
                         " gem. " & CurSr.ZulNr & " (Art.-Nr. " & CurSr.ArtNr & ")")
                Case Else
                    .Add("Schraube", CurSr.Anzahl & " x " & CurSr.VM_Typ & " " & CurSr.Kopfform & " " &
                         (CurSr.d_1 * 10).ToString("0.0") & "x" & (CurSr.l_s * 10).ToString("0") &
                         " (Art.-Nr. " & CurSr.ArtNr & ")")
            End Select

            .Add("NameSB", CurSachbearbeiter.Name)
            ' The ", Tel " and ", Fax " prefixes appear only when a number exists, so an empty
            ' entry leaves no stray separator in the report line.
            .Add("TelSB", IIf(CurSachbearbeiter.Tel = "", "", ", Tel " & CurSachbearbeiter.Tel))
            .Add("FaxSB", IIf(CurSachbearbeiter.Fax = "", "", ", Fax " & CurSachbearbeiter.Fax))
            ' The date is the day the report values are filled, not the day of the calculation.
            .Add("Datum", Today.ToString("dd.MM.yyyy"))
            .Add("CodeTimber", CurrentNorm.NormKennung_TIMBER)
            .Add("CodeLoads", CurrentNorm.NormKennung_LOADS)
        End With
    End Sub
End Class
