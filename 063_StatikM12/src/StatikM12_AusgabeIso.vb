' Builds a flat dictionary of formatted strings describing one timber-bearing check with screws,
' for a report output step. The constructor stores the database connection, whose firm code later
' picks the wording of the screw description. OutputVariablesM12 reads an already computed
' StatikM12_BerechnungIso and the connector at SchraubenIndex, and turns section, material,
' bearing, resistance and spacing values into text keyed by placeholder names. It also builds
' formula strings whose wording depends on the bearing type and the current timber norm.
Option Explicit On
Option Strict On
Imports System.Collections.Specialized

Public Class StatikM12_AusgabeIso

    ''' <summary>
    ''' Only KennungFirma is read from it, to choose the screw text format.
    ''' </summary>
    Private MyDBControl As MyDBCom.DBManagement

    Public Sub New(ByVal CurDBControl As MyDBCom.DBManagement)
        MyDBControl = CurDBControl

    End Sub


    ''' <summary>
    ''' All values must already be computed on CurVar, and SchraubenIndex must be a valid index into
    ''' ConnectorList. StringDictionary keys are case-insensitive and Add throws on a duplicate, so
    ''' every key below must be unique ignoring case.
    ''' </summary>
    Public Function OutputVariablesM12(ByVal CurVar As StatikM12_BerechnungIso, ByVal SchraubenIndex As Integer) As StringDictionary

        Dim MYOutput As New Specialized.StringDictionary
        Dim Formula As String
        ' Empties the shared output collection, while the values themselves go into the returned
        ' local dictionary.
        Ausgabe.AusgabeKonstruktor.OutputVariables.Clear()

        'Variablen:

        With MYOutput

            'Holz:
            .Add("b_T", CurVar.TimberElement.Querschnittswerte.b.ToString("0.0"))
            .Add("h_T", CurVar.TimberElement.Querschnittswerte.h.ToString("0.0"))
            ' Einzellast below tests the unclamped L1, so only exactly 0 yields FALSE; a negative
            ' L1 prints "0.0" here but reports TRUE.
            .Add("L_1", Math.Max(0.0F, CurVar.L1).ToString("0.0")) 'bei INPUT-Überprüfung ist l_1 < 0 möglich

            'Falls Einzellast:
            .Add("Einzellast", CStr(IIf(CurVar.L1 = 0.0F, "FALSE", "TRUE")))

            .Add("MAT", CurVar.TimberElement.MaterialProperties.MaterialName)
            .Add("FKL", CurVar.TimberElement.MaterialProperties.FKLName)
            .Add("ROH", CurVar.TimberElement.MaterialProperties.ROH.ToString("0"))

            'Lager:
            .Add("b_L", CurVar.bLager.ToString("0.0"))
            .Add("L_L", CurVar.lLager.ToString("0.0"))
            .Add("L_Typ", CurVar.LagerText)
            .Add("dL_L", CurVar.dl_Lager.ToString("0.0"))

            'Fall kein oder ein Endlager (Fall Zugkraft und/oder Momente vorhaden
            .Add("Endlager", CStr(IIf(CurVar.LagerTyp = 1, "TRUE", "FALSE")))

            'Bemessungsgrößen
            .Add("V_d", CurVar.V_d.ToString("0.00"))

            'Faktoren
            .Add("NKL", CurVar.NKL_Text)
            .Add("LED", CurVar.LED_Text)
            ' NKL_ID is shifted by one for the second index, so it must be at least 1.
            .Add("k_mod", CurVar.TimberElement.MaterialProperties.k_mod(CurVar.KLED_ID, CurVar.NKL_ID - 1).ToString("0.0"))
            .Add("g_M", CurVar.TimberElement.MaterialProperties.GAMMA_M.ToString("0.0"))

            'Textverbinder:
            'Je nach Firma unterschiedlich
            Select Case MyDBControl.KennungFirma

                ' If the firm code matches neither case, no "Schraube" key is written.
                Case "SOLLAVO", "TORDETRO", "ALDENIA"

                    ' Count is n0·n90 and sizes are scaled by 10, e.g. n0=2, n90=3, d_1=0.8,
                    ' l_s=16 gives "6x… 8.0x160 (…/ Art.-Nr. …)".
                    .Add("Schraube", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ShearConnection.n0 * CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ShearConnection.n90).ToString("0") & "x" &
                                        CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Typ & " " &
                                        CurVar.MyConnectorList.ConnectorList(SchraubenIndex).Kopfform & " " &
                                        (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).d_1 * 10.0F).ToString("0.0") & "x" &
                                        (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).l_s * 10.0F).ToString("0") & " " &
                                        "(" & CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ZulNr & " / Art.-Nr. " &
                                        CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ArtNr & ")")

                'MELLENIA, BERNER:
                Case "MELLENIA", "BERNER"

                    ' Same content as the first case; only the approval number follows "gem." and
                    ' the article number sits alone in brackets.
                    .Add("Schraube", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ShearConnection.n0 * CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ShearConnection.n90).ToString("0") & "x" &
                                        CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Typ & " " &
                                        CurVar.MyConnectorList.ConnectorList(SchraubenIndex).Kopfform & " " &
                                        (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).d_1 * 10.0F).ToString("0.0") & "x" &
                                        (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).l_s * 10.0F).ToString("0") & " gem. " &
                                        CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ZulNr & " (Art.-Nr. " &
                                        CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ArtNr & ")")

            End Select


            'Sonstige
            'Anschlüsse:
            .Add("a_1", CurVar.MyConnectorList.ConnectorList(SchraubenIndex).HeadElementSpacing.a_1G.ToString("0.0"))
            .Add("a_2", CurVar.MyConnectorList.ConnectorList(SchraubenIndex).HeadElementSpacing.a_2G.ToString("0.0"))

            ' The edge distance shown includes the bearing offset dl_Lager on top of the screw
            ' spacing.
            .Add("a_1c", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).HeadElementSpacing.a_1cG + CurVar.dl_Lager).ToString("0.0"))
            ' Adds half the timber width not covered by the bearing, e.g. b=20, bLager=12, a_2G=3
            ' gives 0.5·8+3 = "7.0".
            .Add("a_2c", (0.5 * (CurVar.TimberElement.Querschnittswerte.b - CurVar.bLager) + CurVar.MyConnectorList.ConnectorList(SchraubenIndex).HeadElementSpacing.a_2G).ToString("0.0"))

            'R-Werte:
            .Add("R_90d", CurVar.R_90d.ToString("0.00"))
            .Add("R_190d", CurVar.R_190d.ToString("0.00"))
            .Add("R_290d", CurVar.R_290d.ToString("0.00"))
            .Add("k_c90", CurVar.k_c90.ToString("0.00"))

            'l_ef-Elemente:
            .Add("l_ef", (10.0F * CurVar.l_ef).ToString("0"))
            .Add("l_ef1", (10.0F * CurVar.l_ef1).ToString("0"))
            .Add("l_ef2", (10.0F * CurVar.l_ef2).ToString("0"))

            'Weitere Werte:
            .Add("n_Sr", CurVar.n.ToString("0"))
            .Add("n_0", CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ShearConnection.n0.ToString("0"))
            .Add("n_90", CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ShearConnection.n90.ToString("0"))
            .Add("n_ef", CurVar.n_ef.ToString("0.00"))

            'f_c90d-Wert
            .Add("f_c90d", (10.0F * CurVar.TimberElement.MaterialProperties.k_mod(CurVar.KLED_ID, CurVar.NKL_ID - 1) * CurVar.TimberElement.MaterialProperties.f_c90k / CurVar.TimberElement.MaterialProperties.GAMMA_M).ToString("0.00"))

            'Einzelwerte
            .Add("R_axd", CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacityPoint.R_ax_td.ToString("0.00"))
            .Add("R_kid", CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacityPoint.R_bucklingd.ToString("0.00"))

            ' Prints the coefficient f_axk/ρ² with six decimals so the formula reads as
            ' coefficient times ρk²; the bracket tags are kept as text in the string.
            Formula = (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).f_axk / (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ref_ROH_ax ^ 2)).ToString("0.000000") & " · [SYM]r[/SYM][TIEF]k[/TIEF][HOCH]2[/HOCH]"
            .Add("Formel_f1k", Formula)

            .Add("f_1k", (10.0F * CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacityPoint.f_axk_ROH).ToString("0.00"))
            .Add("f_axk", (10.0F * CurVar.MyConnectorList.ConnectorList(SchraubenIndex).f_axk).ToString("0.00"))
            .Add("ref_ROH_ax", CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ref_ROH_ax.ToString("0"))
            .Add("d_Sr", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).d_1 * 10.0F).ToString("0.0"))

            '## FORMELN
            'lef_2:

            If CurVar.LagerTyp = 1 Then
                ' With an end bearing the last term compares l_ef with the end distance, whose
                ' subscript depends on whether the current timber norm identifier equals this
                ' literal.
                If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                    Formula = "l[TIEF]ef[/TIEF] + (n[TIEF]0[/TIEF] - 1) · a[TIEF]1[/TIEF] + Min(l[TIEF]ef[/TIEF] ; a[TIEF]1,c[/TIEF])"
                Else
                    Formula = "l[TIEF]ef[/TIEF] + (n[TIEF]0[/TIEF] - 1) · a[TIEF]1[/TIEF] + Min(l[TIEF]ef[/TIEF] ; a[TIEF]1,CG[/TIEF])"
                End If
            Else
                ' Without an end bearing both ends contribute l_ef.
                Formula = "2 · l[TIEF]ef[/TIEF] + (n[TIEF]0[/TIEF] - 1) · a[TIEF]1[/TIEF]"
            End If

            .Add("Formel_lef2", Formula)

            'lef_1:
            Formula = "30mm + l[TIEF]A[/TIEF]"

            If CurVar.LagerTyp = 1 Then
                ' The min term is only appended when there is a positive overhang; with zero or
                ' negative dl_Lager the formula stays "30mm + l_A".
                If CurVar.dl_Lager > 0.0F Then
                    Formula = Formula & " + min(30mm ; dl[TIEF]A[/TIEF])"
                End If
            Else
                ' Without an end bearing a fixed 30mm is added instead.
                Formula = Formula & " + 30mm"
            End If

            .Add("Formel_lef1", Formula)

            ' Uses the date at call time, so the same inputs give different output on different
            ' days.
            .Add("Datum", Today.ToString("dd.MM.yyyy"))
            .Add("CodeTimber", NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER)
            .Add("CodeLoads", NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_LOADS)

        End With

        ' Callers read values only from this dictionary; the shared collection was just cleared
        ' and is left empty here.
        Return MYOutput

    End Function

End Class
