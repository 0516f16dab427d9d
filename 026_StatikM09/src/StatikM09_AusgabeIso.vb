' Collects the inputs, material values and results of a finished M09 calculation, plus the data of
' one chosen connector, into a string dictionary of formatted values for a report. The constructor
' stores the database manager, which later supplies the firm identifier, the steel tension safety
' factor and the timber code. OutputVariablesM09 only reads from the calculation object. It also
' clears the shared Ausgabe.AusgabeKonstruktor.OutputVariables collection, so that collection
' should be filled only after this call. Numbers are turned into text with fixed patterns under
' the current culture, and some entries carry inline tags such as [TIEF] or [TXTID] for the
' report.
Option Explicit On

Imports Statik_Einstellungen
Public Class StatikM09_AusgabeIso
    ''' <summary>
    ''' Set once in the constructor and read on every call, so it must not be Nothing when
    ''' OutputVariablesM09 runs.
    ''' </summary>
    Dim MyDBControl As MyDBCom.DBManagement
    Sub New(ByVal CurDBControl As MyDBCom.DBManagement)

        MyDBControl = CurDBControl

    End Sub

    ''' <summary>
    ''' The calculation must already have run, and SchraubenIndex must be a valid index into
    ''' ConnectorList. StringDictionary keys are case-insensitive and Add throws on a duplicate key,
    ''' so every new key must differ from the existing ones regardless of case.
    ''' </summary>
    Public Function OutputVariablesM09(ByVal CurVar As StatikM09_BerechnungIso, ByVal SchraubenIndex As Integer) As Collections.Specialized.StringDictionary
        Dim KennungFirma As String  'Welche Firma?
        Dim OVAusgabe As New Collections.Specialized.StringDictionary
        KennungFirma = MyDBControl.KennungFirma

        Dim kmod_g_M As Single
        ' The k_mod table column is NKL_ID - 1, so the service class ID is treated as one-based.
        ' Example: k_mod 0.8 and GAMMA_M 1.3 give 0.615, and with f_vk 3.5 the f_vd entry below
        ' becomes 2.15.
        kmod_g_M = CurVar.TimberElement.MaterialProperties.k_mod(CurVar.KLED_ID, CurVar.NKL_ID - 1) / CurVar.TimberElement.MaterialProperties.GAMMA_M
        ' This is a side effect on shared output state, separate from the dictionary that is
        ' returned.
        Ausgabe.AusgabeKonstruktor.OutputVariables.Clear()

        Dim sAbstandL, sAbstandR As Single 'Schraubenabstand

        With OVAusgabe

            'Aktuelle Variablen aufrufen
            .Add("b", CurVar.TimberElement.Querschnittswerte.b.ToString("0.0"))
            .Add("h", CurVar.TimberElement.Querschnittswerte.h.ToString("0.0"))
            .Add("h_ro", CurVar.h_ro.ToString("0.0"))
            .Add("h_ru", CurVar.h_ru.ToString("0.0"))
            .Add("h_d", CurVar.h_d.ToString("0.0"))
            .Add("a", CurVar.a.ToString("0.0"))
            .Add("L_V", CurVar.L_V.ToString("0.0"))
            .Add("L_A", CurVar.L_A.ToString("0.0"))

            ' A rectangular shape gives "0" and any other shape "1". The extra h_d term in
            ' FORMEL_hr_ZUSATZ is likewise added only for the non-rectangular case.
            .Add("Geo", IIf(CurVar.RechteckForm, "0", "1")) 'Rechteck => Stabwerksquerschnitt

            .Add("Mat", CurVar.TimberElement.MaterialProperties.MaterialName)
            .Add("FKL", CurVar.TimberElement.MaterialProperties.FKLName)
            ' Only the last character of the service class text is kept.
            .Add("NKL", Right(CurVar.NKL_Text, 1))
            .Add("LED", CurVar.LED_Text)
            .Add("RechteckForm", "[TXTID]" & IIf(CurVar.RechteckForm, "M09-P-0012", "M09-P-0013") & "[/TXTID]")
            .Add("FORMEL_hr_ZUSATZ", IIf(CurVar.RechteckForm, "", "+ 0,15 · h[TIEF]d[/TIEF]"))
            .Add("Rechteck", IIf(CurVar.RechteckForm, "True", "False"))

            .Add("V_d", CurVar.V_d.ToString("0.00"))
            .Add("M_d", CurVar.M_d.ToString("0.00"))

            .Add("k_cr", CurVar.TimberElement.MaterialProperties.k_cr.ToString("0.00"))
            .Add("b_ef", CurVar.TimberElement.Querschnittswerte.b_TAU.ToString("0.0"))

            .Add("k_Mod", CurVar.TimberElement.MaterialProperties.k_mod(CurVar.KLED_ID, CurVar.NKL_ID - 1).ToString("0.00"))
            .Add("g_M", CurVar.TimberElement.MaterialProperties.GAMMA_M.ToString("0.00"))
            .Add("f_vk", CurVar.TimberElement.MaterialProperties.f_vk.ToString("0.00"))
            .Add("f_mk", CurVar.TimberElement.MaterialProperties.f_mk.ToString("0.00"))
            .Add("roh", CurVar.TimberElement.MaterialProperties.ROH.ToString("0"))
            .Add("f_vd", (kmod_g_M * CurVar.TimberElement.MaterialProperties.f_vk).ToString("0.00"))
            .Add("f_md", (kmod_g_M * CurVar.TimberElement.MaterialProperties.f_mk).ToString("0.00"))

            .Add("h_r", CurVar.h_r.ToString("0.0"))
            .Add("F_t90d", CurVar.F_t90d.ToString("0.00"))
            .Add("F_tVd", CurVar.F_tVd.ToString("0.00"))
            .Add("F_tMd", CurVar.F_tMd.ToString("0.00"))

            .Add("KAPPA", CurVar.kappa.ToString("0.00"))

            .Add("Tau", CurVar.Tau.ToString("0.00"))
            .Add("TauZUfd", CurVar.TauZUfd.ToString("0.00"))

            .Add("A_u", CurVar.A_u.ToString("0.0"))
            .Add("A_o", CurVar.A_o.ToString("0.0"))
            .Add("W_u", CurVar.W_u.ToString("0.0"))
            .Add("W_o", CurVar.W_o.ToString("0.0"))
            .Add("W_n", CurVar.W_n.ToString("0.0"))

            .Add("M_od", CurVar.M_od.ToString("0"))
            .Add("M_ud", CurVar.M_ud.ToString("0"))


            .Add("SIGMA_ud", CurVar.SIGMA_ud.ToString("0.00"))
            .Add("SIGMA_od", CurVar.SIGMA_od.ToString("0.00"))
            ' Reports the larger of the lower and upper edge stresses, whichever side governs.
            .Add("Max_SIGMA_d", Math.Max(CurVar.SIGMA_ud, CurVar.SIGMA_od).ToString("0.00"))
            .Add("SigmaZUfmd", CurVar.SigmaZUfmd.ToString("0.00"))


            .Add("max_l_ad", CurVar.max_l_ad.ToString("0.0"))
            .Add("min_l_ad", CurVar.min_l_ad.ToString("0.0"))

            .Add("a_1c", CurVar.MyConnectorList.ConnectorList(SchraubenIndex).HeadElementSpacing.a_1cG.ToString("0.0"))
            .Add("a_2", CurVar.MyConnectorList.ConnectorList(SchraubenIndex).HeadElementSpacing.a_2G_Min.ToString("0.0"))
            .Add("a_2c", CurVar.MyConnectorList.ConnectorList(SchraubenIndex).HeadElementSpacing.a_2cG.ToString("0.0"))
            ' Uses the shorter of the head-side and point-side effective lengths.
            .Add("l_ef", Math.Min(CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacityHead.l_ef_Fastener, CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacityPoint.l_ef_Fastener).ToString("0.0"))

            .Add("f_1k", CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacityHead.f_axk_ROH.ToString("0.00"))
            .Add("R_axk", CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacity.R_ax_tk.ToString("0.00"))
            .Add("g_M_VM", MyDBControl.GAMMA_STEEL_TENSION.ToString("0.00"))
            .Add("n_ef", CurVar.n_ef.ToString("0.00"))
            ' The design axial resistance of one connector is scaled by n_ef. Example: R_ax_td 5.0
            ' and n_ef 3.6 give "18.00".
            .Add("R_axd", (CurVar.n_ef * CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacity.R_ax_td).ToString("0.00"))

            ' Prints f_axk / ref_ROH_ax² with six decimals, followed by the density-squared
            ' symbol, so f_1k appears as a density-dependent formula. Example: f_axk 12 and
            ' ref_ROH_ax 350 give "0.000098".
            .Add("Formel_f1k", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).f_axk / CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ref_ROH_ax ^ 2).ToString("0.000000") & " · [SYM]r[/SYM][TIEF]k[/TIEF][HOCH]2[/HOCH]")

            ' Only the SOLLAVO text shows the head form and uses l_s as the length. Other variants use
            ' b. Example: d_1 = 0.8 prints "8.0".
            If KennungFirma = "SOLLAVO" Then
                .Add("Schraube", CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ShearConnection.n90.ToString("0") & "x" & CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Typ & " " & CurVar.MyConnectorList.ConnectorList(SchraubenIndex).Kopfform & " " & (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" & (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).l_s * 10).ToString("0") & " (" & CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ZulNr & ")")

            Else
                .Add("Schraube", CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ShearConnection.n90.ToString("0") & "x" & CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Typ & " " & (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" & (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).b * 10).ToString("0") & " (" & CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ZulNr & ")")
            End If

            ' If the required length exceeds half the screw length, the spacing falls back to
            ' 0.3·h. Otherwise it is max_l_ad - l_s/2, clamped at zero. Example: max_l_ad 20 and
            ' l_s 30 give 5.0, and max_l_ad 12 gives 0.
            If CurVar.erf_lo_max > CurVar.MyConnectorList.ConnectorList(SchraubenIndex).l_s / 2 Then
                sAbstandL = 0.3 * CurVar.TimberElement.Querschnittswerte.h
            Else
                sAbstandL = Math.Max(0, CurVar.max_l_ad - CurVar.MyConnectorList.ConnectorList(SchraubenIndex).l_s / 2)
            End If

            ' Same rule for the other side, using erf_lo_min and min_l_ad.
            If CurVar.erf_lo_min > CurVar.MyConnectorList.ConnectorList(SchraubenIndex).l_s / 2 Then
                sAbstandR = 0.3 * CurVar.TimberElement.Querschnittswerte.h
            Else
                sAbstandR = Math.Max(0, CurVar.min_l_ad - CurVar.MyConnectorList.ConnectorList(SchraubenIndex).l_s / 2)
            End If

            'Seitenzuweisung Links/Rechts
            If CurVar.h_ru > CurVar.h_ro Then
                .Add("sVM_L", sAbstandL.ToString("0.0"))
                .Add("sVM_R", sAbstandR.ToString("0.0"))
            Else
                .Add("sVM_L", sAbstandR.ToString("0.0"))
                .Add("sVM_R", sAbstandL.ToString("0.0"))
            End If
            ' Added as stored in the database manager, with no formatting.
            .Add("CodeTimber", MyDBControl.TimberCode)

        End With

        Return OVAusgabe

    End Function

End Class
