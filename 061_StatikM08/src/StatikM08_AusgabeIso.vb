Imports System.Collections.Specialized

''' <summary>
''' Report values of the notch check (Iso variant) for one connector of the list, as a new
''' key-to-text dictionary; the keys are those of StatikM08_Ausgabe.
''' </summary>
Public Class StatikM08_AusgabeIso

    ''' <summary>
    ''' Its KennungFirma picks the layout of the Schraube text.
    ''' </summary>
    Private MyDBControl As MyDBCom.DBManagement

    Public Sub New(ByVal CurDBControl As MyDBCom.DBManagement)
        MyDBControl = CurDBControl
    End Sub

    ''' <summary>
    ''' Builds a new StringDictionary on each call, so the caller owns the result and reports for
    ''' different screws share no entries. It reads only values already computed in CurVar and adds
    ''' no NameSB, TelSB or FaxSB keys.
    ''' </summary>
    Public Function OutputVariablesM08(ByVal CurVar As StatikM08_BerechnungIso, ByVal SchraubenIndex As Integer) As StringDictionary

        Dim MYOutput As New StringDictionary
        ' SchraubenIndex selects the connector from CurVar's own connector list, not from SrListe.
        Dim CurConnector As StatikVerbindungsmittelAllgemein.TypeConnector = CurVar.MyConnectorList.ConnectorList(SchraubenIndex)
        ' Empties the shared OutputVariables; the values below go only into MYOutput.
        Ausgabe.AusgabeKonstruktor.OutputVariables.Clear()

        With MYOutput
            'Träger und Ausklinkung
            .Add("b", CurVar.TimberElement.Querschnittswerte.b.ToString("0.0"))
            .Add("h", CurVar.TimberElement.Querschnittswerte.h.ToString("0.0"))
            .Add("h_e", CurVar.h_e.ToString("0.0"))
            .Add("c", CurVar.c.ToString("0.0"))
            .Add("eps", CurVar.eps.ToString("0"))
            .Add("alfa", CurVar.ALFA_Parameter.ToString("0.00"))
            .Add("MAT", CurVar.TimberElement.MaterialProperties.MaterialName)
            .Add("FKL", CurVar.TimberElement.MaterialProperties.FKLName)
            .Add("NKL", CurVar.NKL_Text)
            .Add("LED", CurVar.LED_Text)
            .Add("V_d", CurVar.V_d.ToString("0.00"))

            'Nachweis am Querschnitt
            .Add("k_n", CurVar.k_n.ToString("0.0"))
            .Add("k_90", CurVar.k_90.ToString("0.00"))
            .Add("k_eps", CurVar.k_eps.ToString("0.00"))
            .Add("k_v", CurVar.k_v.ToString("0.00"))
            .Add("k_cr", CurVar.TimberElement.MaterialProperties.k_cr.ToString("0.00"))
            .Add("b_ef", CurVar.TimberElement.Querschnittswerte.b_TAU.ToString("0.0"))
            ' NKL_ID is shifted by one for the k_mod table column, so service class 1 reads column
            ' 0.
            .Add("k_mod", CurVar.TimberElement.MaterialProperties.k_mod(CurVar.KLED_ID, CurVar.NKL_ID - 1).ToString("0.00"))
            .Add("g_M", CurVar.TimberElement.MaterialProperties.GAMMA_M.ToString("0.00"))
            .Add("f_vk", CurVar.TimberElement.MaterialProperties.f_vk.ToString("0.00"))
            ' f_vd is computed here as k_mod · f_vk / γ_M, e.g. 0.8 · 2.0 / 1.3 gives "1.23".
            .Add("f_vd", (CurVar.TimberElement.MaterialProperties.k_mod(CurVar.KLED_ID, CurVar.NKL_ID - 1) * CurVar.TimberElement.MaterialProperties.f_vk / CurVar.TimberElement.MaterialProperties.GAMMA_M).ToString("0.00"))
            .Add("R_d", CurVar.R_d.ToString("0.00"))
            .Add("max_R_d", CurVar.max_R_d.ToString("0.00"))

            'Schraubenverstärkung
            .Add("F_t90d", CurVar.F_t90d.ToString("0.00"))
            .Add("sVM", CurConnector.AxialLoadCapacityHead.s_Fastener.ToString("0.0"))
            ' Uses the shorter of the head-side and point-side effective lengths, scaled by 10,
            ' e.g. 6.0 and 4.5 print as 45.
            .Add("l_ef", (10 * Math.Min(CurConnector.AxialLoadCapacityHead.l_ef_Fastener, CurConnector.AxialLoadCapacityPoint.l_ef_Fastener)).ToString("0"))
            ' The screw count here and in the Schraube text is the connector's n90.
            .Add("n_Sr", CurConnector.ShearConnection.n90.ToString("0"))
            .Add("n_ef", CurVar.n_ef.ToString("0.00"))
            .Add("R_axk", CurConnector.AxialLoadCapacity.R_ax_tk.ToString("0.00"))
            .Add("R_axd", CurConnector.AxialLoadCapacity.R_ax_td.ToString("0.00"))

            ' The two listed firm codes print "gem. ZulNr (Art.-Nr. …)"; every other code puts
            ' both numbers in one bracket as "(ZulNr / Art.-Nr. …)".
            Select Case MyDBControl.KennungFirma
                Case "MELLENIA", "BERNER"
                    .Add("Schraube", CurConnector.ShearConnection.n90.ToString("0") & " x " & CurConnector.VM_Typ & " " & CurConnector.Kopfform & " " &
                         (CurConnector.d_1 * 10.0F).ToString("0.0") & "x" & (CurConnector.l_s * 10.0F).ToString("0") & " gem. " &
                         CurConnector.ZulNr & " (Art.-Nr. " & CurConnector.ArtNr & ")")
                Case Else
                    .Add("Schraube", CurConnector.ShearConnection.n90.ToString("0") & " x " & CurConnector.VM_Typ & " " & CurConnector.Kopfform & " " &
                         (CurConnector.d_1 * 10.0F).ToString("0.0") & "x" & (CurConnector.l_s * 10.0F).ToString("0") & " (" &
                         CurConnector.ZulNr & " / Art.-Nr. " & CurConnector.ArtNr & ")")
            End Select

            .Add("Datum", Today.ToString("dd.MM.yyyy"))
            .Add("CodeTimber", NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER)
            .Add("CodeLoads", NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_LOADS)
        End With

        ' Only the returned dictionary carries the values; OutputVariables stays empty after this
        ' call.
        Return MYOutput
    End Function

End Class
