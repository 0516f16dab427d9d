' Turns one fastener's calculation results into a StringDictionary of named, preformatted strings
' for a report, along with one block of table markup. OutputVariablesM13 clears the shared
' dictionary and picks the fastener, its composite-section parameters and its capacities. It then
' writes the connection keys and builds the load-combination table through
' get_PrintCodeLoadCombinattion. Next it writes the keys for each sub-element, and passes each of
' four conditions through WriteCondition, which calls WriteElementStresses for every sub-element.
' WriteElementStresses writes per-combination values and raises the class-level maxETA_* fields.
' OutputVariablesM13 reads those fields afterwards to decide which condition and combination go
' into the summary, then adds screw layout, deflection and header values.
Imports StatikElemente
Imports Lastenmanagement
Imports StatikStrukturenDefinieren
Imports StatikEC5
Imports StatikVerbindungsmittelAllgemein

''' <summary>
''' Every field is overwritten by each OutputVariablesM13 call. Each call returns the same
''' dictionary object, so the next call clears a result the caller may still hold.
''' </summary>
Public Class StatikM13_AusgabeIso

    ''' <summary>
    ''' Supplies the company code, language-dependent texts and the steel partial factor used in the
    ''' output.
    ''' </summary>
    Private MyDBControl As MyDBCom.DBManagement
    ''' <summary>
    ''' StringDictionary.Add throws on a key that already exists, and its keys are case-insensitive.
    ''' Every key name built in this class must therefore be unique within one call.
    ''' </summary>
    Private OutputVar As New Specialized.StringDictionary


    ''' <summary>
    ''' Largest bending ratio found over all conditions and sub-elements. _Con holds the condition
    ''' key and _Combination the combination index where it occurred. The N, V and F groups below
    ''' follow the same pattern, and OutputVariablesM13 indexes Conditions and SubStresses with
    ''' them.
    ''' </summary>
    Private maxETA_M As Single = 0
    Private maxETA_M_Con As Integer
    Private maxETA_M_Combination As Integer
    Private maxETA_N As Single = 0
    Private maxETA_N_Con As Integer
    Private maxETA_N_Combination As Integer
    Private maxETA_V As Single = 0
    Private maxETA_V_Con As Integer
    Private maxETA_V_Combination As Integer
    Private maxETA_F As Single = 0
    Private maxETA_F_Con As Integer
    Private maxETA_F_Combination As Integer
    ''' <summary>
    ''' Load-duration class of the combination that governs the horizontal fastener force. It later
    ''' indexes ShearLoadCapacityPerExtension and ShearLoadCapacity, and it stays 0 if no ratio
    ''' exceeds 0.
    ''' </summary>
    Private maxETA_F_KLED As Integer

    ''' <summary>
    ''' Set at the start of OutputVariablesM13. WriteElementStresses reads CurFastenerCapacities, so
    ''' these must be assigned before any condition is written.
    ''' </summary>
    Private CurFastener As TypeConnector
    Private CurFastenerPara As Statik_EC5_Abs9_1_3
    Private CurFastenerCapacities As TypeConnectorCapacityList


    Public Sub New(ByVal CurDBControl As MyDBCom.DBManagement)
        MyDBControl = CurDBControl
    End Sub

    ''' <summary>
    ''' SchraubenIndex selects the connector in ConnectorList. That connector's ID is then the key
    ''' for both the composite-section and the capacity lookups.
    ''' </summary>
    Public Function OutputVariablesM13(ByVal CurVar As StatikM13_BerechnungIso, ByVal SchraubenIndex As Integer) As Specialized.StringDictionary
        ' Without this Clear, the first Add of a key left over from a previous call would throw.
        OutputVar.Clear()

        '-------------------------------------------------------------------------------------------
        '----------- Parameters

        CurFastener = CurVar.MyConnectorList.ConnectorList(SchraubenIndex)
        ' Must run before the WriteCondition loop, which divides by
        ' CurFastenerCapacities.F_Rd_horizontal.
        CurFastenerPara = CurVar.FastenerCompositeSection(CurFastener.ID)
        CurFastenerCapacities = CurVar.FastenerLoadCapicities(CurFastener.ID)


        '-------------------------------------------------------------------------------------------
        '----------- Connection
        Dim f_w_k(1), f_w_k_end(1) As Single
        With OutputVar

            ' Only index 1 of both arrays is used. TopToBottom decides which element's embedding
            ' strength goes to f_h1k1 (from f_w_k_end) and which to f_h1k2 (from f_w_k).
            If CurVar.TopToBottom Then
                f_w_k_end(1) = CurFastener.HeadElementEmbeddingStrength.f_hALFAk
                f_w_k(1) = CurFastener.PointElementEmbeddingStrength.f_hALFAk
            Else
                f_w_k(1) = CurFastener.HeadElementEmbeddingStrength.f_hALFAk
                f_w_k_end(1) = CurFastener.PointElementEmbeddingStrength.f_hALFAk
            End If


            ' The connection type sets Mat_BT2, the shear-plane count and the resistance formula
            ' text. A type not listed here leaves all three keys out. The formula strings keep
            ' their bracket markup as plain text and are not evaluated.
            Select Case CurFastener.ShearConnection.ConnectionTyp
                Case "HH"
                    .Add("Mat_BT2", "H")
                    .Add("Schnittigkeit", "1")
                    .Add("FormelRd", "(R[TIEF]min,d[/TIEF] + [SYM]D[/SYM]R[TIEF]d[/TIEF])")
                Case "HHH"
                    .Add("Mat_BT2", "H")
                    .Add("Schnittigkeit", "2")
                    .Add("FormelRd", "R[TIEF]min,d[/TIEF]")
                Case "SH"
                    .Add("Mat_BT2", "S")
                    .Add("Schnittigkeit", "1")
                    .Add("FormelRd", "Min[R[TIEF]min,d[/TIEF] + [SYM]D[/SYM]R[TIEF]d[/TIEF]; V[TIEF]l,R,d[/TIEF]]")
                Case "SHS"
                    .Add("Mat_BT2", "S")
                    .Add("Schnittigkeit", "2")
                    .Add("FormelRd", "Min[R[TIEF]min,d[/TIEF]; 2 · V[TIEF]l,R,d[/TIEF]]")
                Case "HSH"
                    .Add("Mat_BT2", "S")
                    .Add("Schnittigkeit", "2")
                    .Add("FormelRd", "Min[R[TIEF]min,d[/TIEF]; V[TIEF]l,R,d[/TIEF]]")
            End Select

            ' At 90° every listed KennungFirma gets the same K_ser formula text; otherwise SOLLAVO
            ' differs. Any other KennungFirma adds no FORMEL_K_ser key.
            Select Case MyDBControl.KennungFirma
                Case "TORDETRO"
                    ' CInt rounds to the nearest integer, with halves going to the even number, so
                    ' 89.6 and 90.5 both count as 90 here and in the later angle checks.
                    If CInt(CurVar.AngleGRAD_Fasterner) = 90 Then
                        .Add("FORMEL_K_ser", "[BRUCH][SYM]r[/SYM][TIEF]k[/TIEF][HOCH]1,5[/HOCH] · d[TIEF]1[/TIEF][HOCH]0,8[/HOCH][NENNER]25[/BRUCH]")
                    Else
                        .Add("FORMEL_K_ser", "780 · d[TIEF]1[/TIEF][HOCH]0,2[/HOCH] · l[TIEF]ef[/TIEF][HOCH]0,4[/HOCH]")
                    End If
                Case "MELLENIA", "VELRETIX"
                    If CInt(CurVar.AngleGRAD_Fasterner) = 90 Then
                        .Add("FORMEL_K_ser", "[BRUCH][SYM]r[/SYM][TIEF]k[/TIEF][HOCH]1,5[/HOCH] · d[TIEF]1[/TIEF][HOCH]0,8[/HOCH][NENNER]25[/BRUCH]")
                    Else
                        .Add("FORMEL_K_ser", "780 · d[TIEF]1[/TIEF][HOCH]0,2[/HOCH] · l[TIEF]ef[/TIEF][HOCH]0,4[/HOCH]")
                    End If
                Case "SOLLAVO"
                    If CInt(CurVar.AngleGRAD_Fasterner) = 90 Then
                        .Add("FORMEL_K_ser", "[BRUCH][SYM]r[/SYM][TIEF]k[/TIEF][HOCH]1,5[/HOCH] · d[TIEF]1[/TIEF][HOCH]0,8[/HOCH][NENNER]25[/BRUCH]")
                    Else
                        .Add("FORMEL_K_ser", "25 · l[TIEF]ef[/TIEF] · d[TIEF]1[/TIEF]")
                    End If
            End Select


            ' Besides returning the table text, this call adds LoadFactor and qComb keys to
            ' OutputVar.
            .Add("TableLoadCombination", Me.get_PrintCodeLoadCombinattion(CurVar))
        End With

        '-------------------------------------------------------------------------------------------
        '----------- Internal Forces
        With OutputVar

            ' Sub-element keys are numbered from 1, so element 0 writes b1, h1 and so on.
            For i As Integer = 0 To CurFastenerPara.ElementCount - 1
                Me.SubElementParameters(CurFastenerPara.SubTimberElements(i), i)
            Next

            ' Reset so results of an earlier call cannot win. The _Con and _Combination indices,
            ' the class and maxF_hor_E/R are reset too, as they stay in use when no ratio exceeds
            ' 0.
            maxETA_M = 0
            maxETA_N = 0
            maxETA_V = 0
            maxETA_F = 0
            maxETA_M_Con = 0 : maxETA_M_Combination = 0
            maxETA_N_Con = 0 : maxETA_N_Combination = 0
            maxETA_V_Con = 0 : maxETA_V_Combination = 0
            maxETA_F_Con = 0 : maxETA_F_Combination = 0 : maxETA_F_KLED = 0
            maxF_hor_E = 0 : maxF_hor_R = 0
            ' Condition positions 0 to 3 are fixed, so Conditions needs at least four entries.
            ' maxETA_*_Con stores MyConditionKey and is later used as a position in Conditions, so
            ' the key and the position must agree.
            For k As Integer = 0 To 3
                Me.WriteCondition(CurFastenerPara.Conditions(k))
            Next

            ' If no ratio exceeded 0, these stay at 0 and print as 0.00.
            .Add("maxETA_M", maxETA_M.ToString("0.00"))
            .Add("maxETA_N", maxETA_N.ToString("0.00"))
            .Add("maxETA_V", maxETA_V.ToString("0.00"))
            .Add("maxETA_F", maxETA_F.ToString("0.00"))

            ' Both sub-elements are read at the same governing condition and combination, so at
            ' least two sub-elements are required.
            .Add("maxM0", CurFastenerPara.Conditions(maxETA_M_Con).SubElements(0).SubStresses(maxETA_M_Combination).Loads.M_y.ToString("0"))
            .Add("maxM1", CurFastenerPara.Conditions(maxETA_M_Con).SubElements(1).SubStresses(maxETA_M_Combination).Loads.M_y.ToString("0"))

            ' Adds the SIGMA_Myo bending stress to SIGMA_t0 and SIGMA_c0 for element 0. The next
            ' three lines repeat this with SIGMA_Myu and for element 1.
            .Add("maxSigmaM_0o", (CurFastenerPara.Conditions(maxETA_M_Con).SubElements(0).SubStresses(maxETA_M_Combination).SIGMA_Myo + CurFastenerPara.Conditions(maxETA_M_Con).SubElements(0).SubStresses(maxETA_M_Combination).SIGMA_t0 + CurFastenerPara.Conditions(maxETA_M_Con).SubElements(0).SubStresses(maxETA_M_Combination).SIGMA_c0).ToString("0.00"))
            .Add("maxSigmaM_0u", (CurFastenerPara.Conditions(maxETA_M_Con).SubElements(0).SubStresses(maxETA_M_Combination).SIGMA_Myu + CurFastenerPara.Conditions(maxETA_M_Con).SubElements(0).SubStresses(maxETA_M_Combination).SIGMA_t0 + CurFastenerPara.Conditions(maxETA_M_Con).SubElements(0).SubStresses(maxETA_M_Combination).SIGMA_c0).ToString("0.00"))
            .Add("maxSigmaM_1o", (CurFastenerPara.Conditions(maxETA_M_Con).SubElements(1).SubStresses(maxETA_M_Combination).SIGMA_Myo + CurFastenerPara.Conditions(maxETA_M_Con).SubElements(1).SubStresses(maxETA_M_Combination).SIGMA_t0 + CurFastenerPara.Conditions(maxETA_M_Con).SubElements(1).SubStresses(maxETA_M_Combination).SIGMA_c0).ToString("0.00"))
            .Add("maxSigmaM_1u", (CurFastenerPara.Conditions(maxETA_M_Con).SubElements(1).SubStresses(maxETA_M_Combination).SIGMA_Myu + CurFastenerPara.Conditions(maxETA_M_Con).SubElements(1).SubStresses(maxETA_M_Combination).SIGMA_t0 + CurFastenerPara.Conditions(maxETA_M_Con).SubElements(1).SubStresses(maxETA_M_Combination).SIGMA_c0).ToString("0.00"))


            ' Prints the larger magnitude of the bending-compression and bending-tension ratios.
            ' The selection in WriteElementStresses compared the signed values.
            .Add("maxETA_M_0", Math.Max(Math.Abs(CurFastenerPara.Conditions(maxETA_M_Con).SubElements(0).SubStresses(maxETA_M_Combination).ETA_BiegeDruck), Math.Abs(CurFastenerPara.Conditions(maxETA_M_Con).SubElements(0).SubStresses(maxETA_M_Combination).ETA_BiegeZug)).ToString("0.00"))
            .Add("maxETA_M_1", Math.Max(Math.Abs(CurFastenerPara.Conditions(maxETA_M_Con).SubElements(1).SubStresses(maxETA_M_Combination).ETA_BiegeDruck), Math.Abs(CurFastenerPara.Conditions(maxETA_M_Con).SubElements(1).SubStresses(maxETA_M_Combination).ETA_BiegeZug)).ToString("0.00"))
            ' Shows the combination as a 1-based number and the condition as "t=0" for condition 0
            ' or "t=00" for any other. For example, combination index 2 in condition 3 gives "3,
            ' t=00".
            .Add("maxM_AddText", (CStr(maxETA_M_Combination + 1) & ", t=" & IIf(maxETA_M_Con = 0, "0", "00")))

            .Add("maxN0", CurFastenerPara.Conditions(maxETA_N_Con).SubElements(0).SubStresses(maxETA_N_Combination).Loads.N_x.ToString("0.00"))
            .Add("maxN1", CurFastenerPara.Conditions(maxETA_N_Con).SubElements(1).SubStresses(maxETA_N_Combination).Loads.N_x.ToString("0.00"))
            .Add("maxSigmaN_0", Math.Max(Math.Abs(CurFastenerPara.Conditions(maxETA_N_Con).SubElements(0).SubStresses(maxETA_N_Combination).SIGMA_t0), Math.Abs(CurFastenerPara.Conditions(maxETA_N_Con).SubElements(0).SubStresses(maxETA_N_Combination).SIGMA_c0)).ToString("0.00"))
            .Add("maxSigmaN_1", Math.Max(Math.Abs(CurFastenerPara.Conditions(maxETA_N_Con).SubElements(1).SubStresses(maxETA_N_Combination).SIGMA_t0), Math.Abs(CurFastenerPara.Conditions(maxETA_N_Con).SubElements(1).SubStresses(maxETA_N_Combination).SIGMA_c0)).ToString("0.00"))
            .Add("maxETA_N_0", Math.Max(Math.Abs(CurFastenerPara.Conditions(maxETA_N_Con).SubElements(0).SubStresses(maxETA_N_Combination).ETA_c0), Math.Abs(CurFastenerPara.Conditions(maxETA_N_Con).SubElements(0).SubStresses(maxETA_N_Combination).ETA_t0)).ToString("0.00"))
            .Add("maxETA_N_1", Math.Max(Math.Abs(CurFastenerPara.Conditions(maxETA_N_Con).SubElements(1).SubStresses(maxETA_N_Combination).ETA_c0), Math.Abs(CurFastenerPara.Conditions(maxETA_N_Con).SubElements(1).SubStresses(maxETA_N_Combination).ETA_t0)).ToString("0.00"))
            .Add("maxN_AddText", (CStr(maxETA_N_Combination + 1) & ", t=" & IIf(maxETA_N_Con = 0, "0", "00")))

            ' maxV0 and maxV1 both read V_z from the condition's Stresses list rather than from a
            ' sub-element, so they hold the same value. The shear stresses and ratios below are
            ' taken per sub-element.
            .Add("maxV0", CurFastenerPara.Conditions(maxETA_V_Con).Stresses(maxETA_V_Combination).Loads.V_z.ToString("0.00"))
            .Add("maxV1", CurFastenerPara.Conditions(maxETA_V_Con).Stresses(maxETA_V_Combination).Loads.V_z.ToString("0.00"))
            .Add("maxTau_0", CurFastenerPara.Conditions(maxETA_V_Con).SubElements(0).SubStresses(maxETA_V_Combination).TAU_Vz.ToString("0.00"))
            .Add("maxTau_1", CurFastenerPara.Conditions(maxETA_V_Con).SubElements(1).SubStresses(maxETA_V_Combination).TAU_Vz.ToString("0.00"))
            .Add("maxETA_V_0", CurFastenerPara.Conditions(maxETA_V_Con).SubElements(0).SubStresses(maxETA_V_Combination).ETA_vz.ToString("0.00"))
            .Add("maxETA_V_1", CurFastenerPara.Conditions(maxETA_V_Con).SubElements(1).SubStresses(maxETA_V_Combination).ETA_vz.ToString("0.00"))
            .Add("maxV_AddText", (CStr(maxETA_V_Combination + 1) & ", t=" & IIf(maxETA_V_Con = 0, "0", "00")))

            ' If no condition raised them, both values are 0, and the Single division for
            ' maxETA_F_hor gives NaN instead of throwing.
            .Add("maxF_hor_E", Me.maxF_hor_E.ToString("0.00"))
            .Add("maxF_hor_R", Me.maxF_hor_R.ToString("0.00"))
            .Add("maxETA_F_hor", (maxF_hor_E / maxF_hor_R).ToString("0.00"))

            '----- Schrauben -----
            OutputVar.Add("l_ef1", CurFastener.AxialLoadCapacityHead.l_ef_Fastener.ToString("0.0"))
            ' The same head and point effective lengths are written again below as l_effKopf and
            ' l_effSpitze.
            OutputVar.Add("l_ef2", CurFastener.AxialLoadCapacityPoint.l_ef_Fastener.ToString("0.0"))

            ' KFW1 and KFW2 both carry the same fastener angle. Only the embedding strengths
            ' differ between the two sides.
            .Add("KFW1", CurVar.AngleGRAD_Fasterner.ToString("0.0"))
            .Add("f_h1k1", f_w_k_end(1).ToString("0.00"))
            .Add("KFW2", CurVar.AngleGRAD_Fasterner.ToString("0.0"))
            .Add("f_h1k2", f_w_k(1).ToString("0.00"))


            ' L_Sys is divided by 100 and the loads are multiplied by 100, so an L_Sys of 400
            ' prints as "4.00".
            .Add("LSys", (CurVar.L_Sys / 100).ToString("0.00"))
            .Add("gLast", (CurVar.ExternalLoads(0) * 100).ToString("0.00"))
            .Add("p1Last", (CurVar.ExternalLoads(1) * 100).ToString("0.00"))
            .Add("p2Last", (CurVar.ExternalLoads(2) * 100).ToString("0.00"))
            ' Only entries 1 and 2 of StandardLoadEffectsList are printed.
            .Add("LED_1", CurVar.StandardLoadEffectsList(1).KLED_Text)
            .Add("LED_2", CurVar.StandardLoadEffectsList(2).KLED_Text)
            .Add("NKL", CurVar.NKL_Text)

            .Add("ALFA_SR", CurVar.AngleGRAD_Fasterner.ToString("0"))
            .Add("l_effKopf", CurFastener.AxialLoadCapacityHead.l_ef_Fastener.ToString("0.0"))
            .Add("l_effSpitze", CurFastener.AxialLoadCapacityPoint.l_ef_Fastener.ToString("0.0"))
            .Add("s_VM", CurFastener.AxialLoadCapacityHead.s_Fastener.ToString("0.0"))
            ' For this connector ID, f_1k and f_2k print as dashes instead of numbers.
            If CurFastener.VM_ID = "514" Then
                .Add("f_1k", "---")
                .Add("f_2k", "---")
            Else
                .Add("f_1k", CurFastener.f_1k.ToString("0.00"))
                .Add("f_2k", CurFastener.f_2k.ToString("0.00"))
            End If
            .Add("f_axk", CurFastener.f_axk.ToString("0.00"))
            .Add("f_headk", CurFastener.f_headk.ToString("0.00"))
            .Add("M_yk", CurFastener.M_yk.ToString("0.00"))
            ' The design moment is the characteristic moment divided by the steel factor from the
            ' database. For example, 22 / 1.1 prints as "20.00".
            .Add("M_yd", (CurFastener.M_yk / MyDBControl.GAMMA_STEEL_EC3).ToString("0.00"))
            ' The value is taken from entry 0 of AxialLoadCapacity, field R_ax_td.
            .Add("R_axk", CurFastenerCapacities.AxialLoadCapacity(0).R_ax_td.ToString("0.00"))
            .Add("vorgebohrt", IIf(CurFastener.HeadElement.Predrilled = True, "TRUE", "FALSE"))


            ' The shear capacity table is written only at 90°. At other angles no FormelDruck_,
            ' R_, dR_, Gleichung, dR_d, R_0d or R_d keys exist.
            If CInt(CurVar.AngleGRAD_Fasterner) = 90 Then
                ' One row is written per capacity entry of the governing load-duration class. The
                ' second loop pads rows up to 09, so the report always finds ten rows. If there
                ' are ten or more entries, the padding loop does not run.
                For i As Integer = 0 To CurFastenerCapacities.ShearLoadCapacityPerExtension(maxETA_F_KLED).Count - 1
                    .Add("FormelDruck_" & i.ToString("00"), "TRUE")
                    .Add("R_" & i.ToString("00"), CurFastenerCapacities.ShearLoadCapacityPerExtension(maxETA_F_KLED)(i).R_l_0.ToString("0.00"))
                    .Add("dR_" & i.ToString("00"), CurFastenerCapacities.ShearLoadCapacityPerExtension(maxETA_F_KLED)(i).dR_R.ToString("0.00"))
                    .Add("Gleichung" & i.ToString("00"), CurFastenerCapacities.ShearLoadCapacityPerExtension(maxETA_F_KLED)(i).Equation)
                Next
                For i As Integer = CurFastenerCapacities.ShearLoadCapacityPerExtension(maxETA_F_KLED).Count To 9
                    .Add("FormelDruck_" & i.ToString("00"), "FALSE")
                    .Add("R_" & i.ToString("00"), "")
                    .Add("dR_" & i.ToString("00"), "")
                    .Add("Gleichung" & i.ToString("00"), "")
                Next
                ' The totals come from the same load-duration class as the rows above.
                .Add("dR_d", CurFastenerCapacities.ShearLoadCapacity(maxETA_F_KLED).dR_R.ToString("0.00"))
                .Add("R_0d", CurFastenerCapacities.ShearLoadCapacity(maxETA_F_KLED).R_l_0.ToString("0.00"))
                .Add("R_d", CurFastenerCapacities.ShearLoadCapacity(maxETA_F_KLED).R_l.ToString("0.00"))
            End If

            Dim Staffling_Okay As Boolean = True

            ' The end distance where the screw layout starts. At 90° it is the smaller a_1t of
            ' head and point, otherwise the head's a_1cG.
            Dim eVM_Min_Rand As Single
            If CInt(CurVar.AngleGRAD_Fasterner) = 90 Then
                eVM_Min_Rand = Math.Min(CurFastener.HeadElementSpacing.a_1t, CurFastener.PointElementSpacing.a_1t)
            Else
                eVM_Min_Rand = CurFastener.HeadElementSpacing.a_1cG
            End If

            Dim x_min_rand As Single = eVM_Min_Rand
            ' Entries 1 to 3 of SingleParamterList1 give the spacing and the two values used in
            ' the row check. Entry 0 is printed later as n90.
            Dim eVM As Single = CurFastener.SingleParamterList1(1)
            Dim a2 As Single = CurFastener.SingleParamterList1(2)
            Dim a3 As Single = CurFastener.SingleParamterList1(3)
            ' The smallest spacing step is eVM / 1.75 and the largest shown is four times that.
            ' For example, eVM = 17.5 gives 10.0 and 40.0.
            Dim min_ev As Single = eVM / 1.75
            Dim max_ev As Single
            Dim x_max As Double
            Dim n As Integer
            Dim nStk As Integer
            Dim n90 As Integer
            .Add("eVM1", eVM.ToString("0.0"))
            .Add("eVM_MIN", min_ev.ToString("0.0"))
            .Add("eVM_MAX", (min_ev * 4).ToString("0.0"))
            ' Divides the half span into four zones. Zone i uses the step i · min_ev and needs n =
            ' Ceiling(8 / step) rows; with min_ev = 3, zone 1 gets n = 3. If the rows no longer
            ' fit ((n − 1) · a2 > a3), the loop stops and keeps the keys of the zones already
            ' written.
            For i As Integer = 1 To 4
                n = CInt(Math.Ceiling(8 / (i * min_ev)))
                If (n - 1) * a2 > a3 Then
                    Staffling_Okay = False
                    Exit For
                Else
                    ' Because n is a ceiling, max_ev is never below 8. For example, n = 3 and step
                    ' 3 give 9.
                    max_ev = n * (i * min_ev)
                    .Add("eVM_" & i.ToString, max_ev.ToString("0.0"))
                    .Add("nVM_Reihen" & i.ToString, n.ToString("0"))
                    ' Zone i ends at i/8 of L_Sys, and x_min_rand is where the zone starts. Before
                    ' zone 4, the start also moves by the point effective length times the cosine
                    ' of the angle.
                    If i = 4 Then
                        x_min_rand += CurFastener.AxialLoadCapacityPoint.l_ef_Fastener * Math.Cos(CurVar.AngleRAD_Fasterner)
                        ' Zone 4 ends at mid-span and floors the number of spacings in the
                        ' remaining length, while zones 1 to 3 take its ceiling.
                        x_max = (i / 8 * CurVar.L_Sys) - x_min_rand
                        x_max = Math.Floor(x_max / max_ev)
                        nStk = CInt(x_max)
                    Else
                        ' Counts the spacings needed to reach the zone end. For example, L_Sys =
                        ' 400, start 10 and max_ev 9 give Ceiling(40 / 9) = 5, and zone 1 adds one
                        ' more for 6.
                        x_max = (i / 8 * CurVar.L_Sys) - x_min_rand
                        x_max = Math.Ceiling(x_max / max_ev)
                        nStk = CInt(x_max)
                        If i = 1 Then nStk += 1
                    End If
                    .Add("nVM_Stk" & i.ToString, nStk.ToString("0"))
                    ' The next zone starts where this zone's fasteners end (10 + 9 · 6 = 64 in the
                    ' example above). n90 starts at 0 and accumulates rows × count.
                    x_min_rand += max_ev * nStk
                    n90 += n * nStk
                End If
            Next

            ' The zones only reach 4/8 of L_Sys, so the staggered count is doubled.
            If Staffling_Okay Then
                .Add("nVM_Stk", (n90 * 2).ToString("0"))
                .Add("Staffelung", "TRUE")
            Else
                ' Constant-spacing count, used when staggering fails. Example: n90 = 2, L_Sys =
                ' 400, end distance 10, l_s·cos ≈ 0, eVM = 17.5 gives Floor(190 / 35) = 5 and 2
                ' · 6 = 12.
                n90 = CurVar.n90 * (1 + CInt(Math.Floor((CurVar.L_Sys / 2 - (eVM_Min_Rand + CurFastener.l_s * Math.Cos(CurVar.AngleRAD_Fasterner))) / (CurVar.n90 * eVM))))
                .Add("nVM_Stk", (n90 * 2).ToString("0"))
                .Add("Staffelung", "FALSE")

            End If
            ' The constant-spacing count is always written as nVM_StkConst, whether or not
            ' staggering succeeded.
            Dim n90_Const As Integer = CurVar.n90 * (1 + CInt(Math.Floor((CurVar.L_Sys / 2 - (eVM_Min_Rand + CurFastener.l_s * Math.Cos(CurVar.AngleRAD_Fasterner))) / (CurVar.n90 * eVM))))
            .Add("nVM_StkConst", (n90_Const * 2).ToString("0"))
            ' This n90 key comes from SingleParamterList1(0), not from the counted n90 or from
            ' CurVar.n90.
            .Add("n90", CurFastener.SingleParamterList1(0).ToString("0"))

            'Textpart
            Select Case CurFastener.VM_Typ
                Case "WT-T"
                    ' d_1 and l_s are multiplied by 10 in the label, so d_1 = 0.8 and l_s = 30
                    ' give "8.0x300". The n90 text is appended only when CurVar.n90 is above 1.
                    .Add("Schrauben", CurFastener.VM_Typ & " " & (CurFastener.d_1 * 10).ToString("0.0") & "x" & (CurFastener.l_s * 10).ToString("0") _
                                             & " (" & CurFastener.ZulNr & ")" & ", e[TIEF]Sr[/TIEF] = " & eVM.ToString("0.0") & "cm" _
                                             & IIf(CurVar.n90 > 1, "(" & CurVar.n90 & "[TXTID]M13-P-0037[/TXTID])", ""))
                    ' The same label without the approval number and spacing.
                    .Add("Schrauben_ohne", CurFastener.VM_Typ & " " & (CurFastener.d_1 * 10).ToString("0.0") & "x" & (CurFastener.l_s * 10).ToString("0"))
                Case Else
                    ' Other VM_Typ values write keys by company: TORDETRO gets Schrauben1 and
                    ' Schrauben2, MELLENIA and VELRETIX get Schrauben, and any other gets no screw
                    ' label.
                    Select Case MyDBControl.KennungFirma
                        Case "TORDETRO"
                            .Add("Schrauben1", CurFastener.VM_Typ & " " & CurFastener.Kopfform & " " & (CurFastener.d_1 * 10).ToString("0.0") & "x" & (CurFastener.l_s * 10).ToString("0") _
                                            & " (" & CurFastener.ZulNr & ")" & ", e[TIEF]VM[/TIEF] = " & eVM.ToString("0.0") & "cm" _
                                            & IIf(CurVar.n90 > 1, "(" & CurVar.n90 & "[TXTID]M13-P-0037[/TXTID])", ""))
                            .Add("Schrauben2", "(" & CurFastener.ZulNr & " / Art.-Nr. " & CurFastener.ArtNr & ")")
                        Case "MELLENIA", "VELRETIX"
                            .Add("Schrauben", CurFastener.VM_Typ & " " & CurFastener.Kopfform & " " & (CurFastener.d_1 * 10).ToString("0.0") & "x" & (CurFastener.l_s * 10).ToString("0") _
                                            & " gem. " & CurFastener.ZulNr & " (Art.-Nr. " & CurFastener.ArtNr & ")")
                    End Select
            End Select

            '----- Verformung -----
            .Add("w_Qinst_1", (CurFastenerPara.max_wq_inst).ToString("0.00"))
            ' The key names and sources do not line up one to one: w_Qinst_1 comes from
            ' max_wq_inst, w_Qinst_2 from max_w_fin1, and w_quasi_staendig from max_w_fin2.
            .Add("w_Qinst_2", (CurFastenerPara.max_w_fin1).ToString("0.00"))
            .Add("w_quasi_staendig", (CurFastenerPara.max_w_fin2).ToString("0.00"))

            ' The deflection limits are L/300 and L/200. For example, L_Sys = 400 gives 1.33 and
            ' 2.00.
            .Add("zul_w1", (CurVar.L_Sys / 300).ToString("0.00"))
            .Add("zul_w2", (CurVar.L_Sys / 200).ToString("0.00"))


            '----- Sachbearbeiter -----
            .Add("NameSB", CurVar.SachbearbeiterName)
            ' An empty phone or fax number adds an empty string, otherwise the value is prefixed
            ' with its label.
            .Add("TelSB", IIf(CurVar.SachbearbeiterTel = "", "", ", Tel " & CurVar.SachbearbeiterTel))
            .Add("FaxSB", IIf(CurVar.SachbearbeiterFax = "", "", ", Fax " & CurVar.SachbearbeiterFax))
            ' The dots in the custom format are literal, so the date layout does not depend on the
            ' culture's separator.
            .Add("Datum", Today.ToString("dd.MM.yyyy"))

            .Add("CodeTimber", NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER)
            .Add("CodeLoads", NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_LOADS)

        End With
        Return OutputVar

    End Function

    ''' <summary>
    ''' Writes one sub-element's section and material values with the suffix CurIndex + 1. Calling
    ''' it twice with the same index would throw on duplicate keys.
    ''' </summary>
    Private Sub SubElementParameters(ByVal CurSubTimberElement As Statik_EC5_Abs9_1_3_SubElement, ByVal CurIndex As Integer)

        Dim curTimberElement As TimberElement = CurSubTimberElement.MyTimberElement
        With OutputVar


            ' Here + binds tighter than &, so CurIndex + 1 is added before concatenation, just as
            ' in the bracketed keys below.
            .Add("GAMMA_M_Mat" & CurIndex + 1, curTimberElement.MaterialProperties.GAMMA_M.ToString("0.00"))

            .Add("b" & (CurIndex + 1), curTimberElement.Querschnittswerte.b.ToString("0.0"))
            .Add("h" & (CurIndex + 1), curTimberElement.Querschnittswerte.h.ToString("0.0"))
            .Add("A" & (CurIndex + 1), curTimberElement.Querschnittswerte.A.ToString("0.0"))
            .Add("An" & (CurIndex + 1), curTimberElement.Querschnittswerte.A_n.ToString("0.0"))
            .Add("Wy" & (CurIndex + 1), curTimberElement.Querschnittswerte.Wy_o.ToString("0.0"))
            .Add("Iy" & (CurIndex + 1), curTimberElement.Querschnittswerte.Iy.ToString("0.0"))
            .Add("Iyn" & (CurIndex + 1), curTimberElement.Querschnittswerte.Iy_n.ToString("0.0"))


            .Add("Mat" & (CurIndex + 1), curTimberElement.MaterialProperties.MaterialName)
            .Add("FKL" & (CurIndex + 1), curTimberElement.MaterialProperties.FKLName)
            .Add("f_mk" & (CurIndex + 1), curTimberElement.MaterialProperties.f_mk.ToString("0.00"))
            .Add("f_ck" & (CurIndex + 1), curTimberElement.MaterialProperties.f_c0k.ToString("0.00"))
            .Add("f_tk" & (CurIndex + 1), curTimberElement.MaterialProperties.f_t0k.ToString("0.00"))
            .Add("f_vk" & (CurIndex + 1), curTimberElement.MaterialProperties.f_vk.ToString("0.00"))
            .Add("Emean" & (CurIndex + 1), curTimberElement.MaterialProperties.E_0mean.ToString("0.00"))
            .Add("ROH" & (CurIndex + 1), curTimberElement.MaterialProperties.ROH.ToString("0"))

        End With
    End Sub

    ''' <summary>
    ''' Writes every sub-element of the condition and then its effective bending stiffness. All keys
    ''' use MyConditionKey, not the position passed in by the caller.
    ''' </summary>
    Private Sub WriteCondition(ByVal CurCondition As Statik_EC5_Abs9_1_3_Annex1)
        Dim ConditionIndex As Integer = CurCondition.MyConditionKey

        For Each Element As Statik_EC5_Abs9_1_3_Annex2 In CurCondition.SubElements
            Call Me.WriteElementStresses(Element, ConditionIndex)
        Next
        OutputVar.Add("EIef_Con" & ConditionIndex, CurCondition.EI_ef.ToString("0"))

    End Sub

    Private maxF_hor_E As Single
    Private maxF_hor_R As Single

    ''' <summary>
    ''' Writes one sub-element's parameters and per-combination results. It then finds this
    ''' element's governing combination for bending, axial force, shear and horizontal force, and
    ''' merges those into the class-wide maxima.
    ''' </summary>
    Private Sub WriteElementStresses(ByVal CurConditionElement As Statik_EC5_Abs9_1_3_Annex2, ByVal ConditionIndex As Integer)
        ' Keys use the linked sub-element's own MyIndex, so two elements sharing an index would
        ' collide.
        Dim ElementIndex As Integer = CurConditionElement.MyLinkedSubTimberElement.MyIndex


        '------- Output and Parameter
        OutputVar.Add("zA_Con" & ConditionIndex & "Ele" & ElementIndex, CurConditionElement.zAi.ToString("0.00"))
        OutputVar.Add("E_Con" & ConditionIndex & "Ele" & ElementIndex, CurConditionElement.E.ToString("0.00"))
        OutputVar.Add("K_Con" & ConditionIndex & "Ele" & ElementIndex, CurConditionElement.K.ToString("0.00"))
        OutputVar.Add("Kumean_Con" & ConditionIndex & "Ele" & ElementIndex, CurConditionElement.K_u_mean.ToString("0.00"))
        OutputVar.Add("GAMMA_Con" & ConditionIndex & "Ele" & ElementIndex, CurConditionElement.GAMMA.ToString("0.00"))

        ' With no combinations, only the parameter keys above are written. No max keys follow, and
        ' the class-wide maxima stay as they were.
        If CurConditionElement.SubStresses.Count = 0 Then Exit Sub

        ' The indices and maxima start at 0. If no ratio is above 0, combination 0 is reported as
        ' governing.
        Dim maxIndex_F_Ed_hor As Integer = 0
        Dim maxIndex_M_Eta As Integer = 0
        Dim maxIndex_N_Eta As Integer = 0
        Dim maxIndex_V_Eta As Integer = 0

        Dim maxF_Ed_Horizontal, maxM_Eta, maxN_Eta, maxV_Eta As Single

        For CombinationIndex As Integer = 0 To CurConditionElement.SubStresses.Count - 1


            OutputVar.Add("M_Con" & ConditionIndex & "Ele" & ElementIndex & "Loa" & CombinationIndex, CurConditionElement.SubStresses(CombinationIndex).Loads.M_y.ToString("0"))
            OutputVar.Add("N_Con" & ConditionIndex & "Ele" & ElementIndex & "Loa" & CombinationIndex, CurConditionElement.SubStresses(CombinationIndex).Loads.N_x.ToString("0"))

            OutputVar.Add("SigMu_Con" & ConditionIndex & "Ele" & ElementIndex & "Loa" & CombinationIndex, CurConditionElement.SubStresses(CombinationIndex).SIGMA_Myu.ToString("0.00"))
            OutputVar.Add("SigMo_Con" & ConditionIndex & "Ele" & ElementIndex & "Loa" & CombinationIndex, CurConditionElement.SubStresses(CombinationIndex).SIGMA_Myo.ToString("0.00"))

            ' Takes the signed larger of SIGMA_t0 and SIGMA_c0, not their magnitudes.
            OutputVar.Add("SigN_Con" & ConditionIndex & "Ele" & ElementIndex & "Loa" & CombinationIndex, Math.Max(CurConditionElement.SubStresses(CombinationIndex).SIGMA_t0, CurConditionElement.SubStresses(CombinationIndex).SIGMA_c0).ToString("0.00"))

            OutputVar.Add("SigV_Con" & ConditionIndex & "Ele" & ElementIndex & "Loa" & CombinationIndex, CurConditionElement.SubStresses(CombinationIndex).TAU_Vz.ToString("0.00"))

            OutputVar.Add("ETA_V_Con" & ConditionIndex & "Ele" & ElementIndex & "Loa" & CombinationIndex, CurConditionElement.SubStresses(CombinationIndex).ETA_vz.ToString("0.00"))

            ' ETA_N holds the larger of the tension and compression ratios.
            OutputVar.Add("ETA_N_Con" & ConditionIndex & "Ele" & ElementIndex & "Loa" & CombinationIndex, Math.Max(CurConditionElement.SubStresses(CombinationIndex).ETA_t0, CurConditionElement.SubStresses(CombinationIndex).ETA_c0).ToString("0.00"))


            ' F_Ed_horizontal is indexed by combination, so it needs at least as many entries as
            ' SubStresses.
            OutputVar.Add("FhorEd_Con" & ConditionIndex & "Ele" & ElementIndex & "Loa" & CombinationIndex, CurConditionElement.F_Ed_horizontal(CombinationIndex).ToString("0.00"))


            ' The comparison is strict, so on equal ratios the earlier combination is kept.
            If Math.Max(CurConditionElement.SubStresses(CombinationIndex).ETA_BiegeZug, CurConditionElement.SubStresses(CombinationIndex).ETA_BiegeDruck) > maxM_Eta Then
                maxM_Eta = Math.Max(CurConditionElement.SubStresses(CombinationIndex).ETA_BiegeZug, CurConditionElement.SubStresses(CombinationIndex).ETA_BiegeDruck)
                maxIndex_M_Eta = CombinationIndex
            End If

            ' N selection compares the tension and compression ratios, so maxIndex_N_Eta can
            ' differ from maxIndex_M_Eta.
            If Math.Max(CurConditionElement.SubStresses(CombinationIndex).ETA_t0, CurConditionElement.SubStresses(CombinationIndex).ETA_c0) > maxN_Eta Then
                maxN_Eta = Math.Max(CurConditionElement.SubStresses(CombinationIndex).ETA_t0, CurConditionElement.SubStresses(CombinationIndex).ETA_c0)
                maxIndex_N_Eta = CombinationIndex
            End If
            If CurConditionElement.SubStresses(CombinationIndex).ETA_vz > maxV_Eta Then
                maxV_Eta = CurConditionElement.SubStresses(CombinationIndex).ETA_vz
                maxIndex_V_Eta = CombinationIndex
            End If

            ' The divisor is looked up by the load-duration class of CombinationIndex. Values are
            ' compared by magnitude, so a large negative ratio can also win.
            If System.Math.Abs(CurConditionElement.F_Ed_horizontal(CombinationIndex) / CurFastenerCapacities.F_Rd_horizontal(CurConditionElement.SubStresses(CombinationIndex).Loads.KLED)) > Math.Abs(maxF_Ed_Horizontal) Then
                ' Stores the signed ratio of the winning combination, even though it was chosen by
                ' magnitude.
                maxF_Ed_Horizontal = CurConditionElement.F_Ed_horizontal(CombinationIndex) / CurFastenerCapacities.F_Rd_horizontal(CurConditionElement.SubStresses(CombinationIndex).Loads.KLED)
                maxIndex_F_Ed_hor = CombinationIndex
            End If


        Next

        'M
        OutputVar.Add("maxM_Con" & ConditionIndex & "Ele" & ElementIndex, CurConditionElement.SubStresses(maxIndex_M_Eta).Loads.M_y.ToString("0"))
        OutputVar.Add("maxSigMu_Con" & ConditionIndex & "Ele" & ElementIndex, CurConditionElement.SubStresses(maxIndex_M_Eta).SIGMA_Myu.ToString("0.00"))
        OutputVar.Add("maxSigMo_Con" & ConditionIndex & "Ele" & ElementIndex, CurConditionElement.SubStresses(maxIndex_M_Eta).SIGMA_Myo.ToString("0.00"))
        OutputVar.Add("maxETA_M_Con" & ConditionIndex & "Ele" & ElementIndex, Math.Max(CurConditionElement.SubStresses(maxIndex_M_Eta).ETA_BiegeZug, CurConditionElement.SubStresses(maxIndex_M_Eta).ETA_BiegeDruck).ToString("0.00"))
        OutputVar.Add("KombiID_maxM" & ConditionIndex & "Ele" & ElementIndex, CStr(maxIndex_M_Eta))
        If Math.Max(CurConditionElement.SubStresses(maxIndex_M_Eta).ETA_BiegeZug, CurConditionElement.SubStresses(maxIndex_M_Eta).ETA_BiegeDruck) > maxETA_M Then
            maxETA_M = Math.Max(CurConditionElement.SubStresses(maxIndex_M_Eta).ETA_BiegeZug, CurConditionElement.SubStresses(maxIndex_M_Eta).ETA_BiegeDruck)
            maxETA_M_Con = ConditionIndex
            maxETA_M_Combination = maxIndex_M_Eta
        End If
        'N
        OutputVar.Add("maxN_Con" & ConditionIndex & "Ele" & ElementIndex, CurConditionElement.SubStresses(maxIndex_N_Eta).Loads.N_x.ToString("0"))
        OutputVar.Add("maxSigN_Con" & ConditionIndex & "Ele" & ElementIndex, Math.Max(CurConditionElement.SubStresses(maxIndex_N_Eta).SIGMA_t0, CurConditionElement.SubStresses(maxIndex_N_Eta).SIGMA_c0).ToString("0.00"))
        OutputVar.Add("maxETA_N_Con" & ConditionIndex & "Ele" & ElementIndex, Math.Max(CurConditionElement.SubStresses(maxIndex_N_Eta).ETA_t0, CurConditionElement.SubStresses(maxIndex_N_Eta).ETA_c0).ToString("0.00"))
        OutputVar.Add("KombiID_maxN" & ConditionIndex & "Ele" & ElementIndex, CStr(maxIndex_N_Eta))
        If Math.Max(CurConditionElement.SubStresses(maxIndex_N_Eta).ETA_t0, CurConditionElement.SubStresses(maxIndex_N_Eta).ETA_c0) > maxETA_N Then
            maxETA_N = Math.Max(CurConditionElement.SubStresses(maxIndex_N_Eta).ETA_t0, CurConditionElement.SubStresses(maxIndex_N_Eta).ETA_c0)
            maxETA_N_Con = ConditionIndex
            maxETA_N_Combination = maxIndex_N_Eta
        End If

        'V
        OutputVar.Add("maxSigV_Con" & ConditionIndex & "Ele" & ElementIndex, CurConditionElement.SubStresses(maxIndex_V_Eta).TAU_Vz.ToString("0.00"))
        OutputVar.Add("maxETA_V_Con" & ConditionIndex & "Ele" & ElementIndex, CurConditionElement.SubStresses(maxIndex_V_Eta).ETA_vz.ToString("0.00"))
        OutputVar.Add("KombiID_maxV" & ConditionIndex & "Ele" & ElementIndex, CStr(maxIndex_V_Eta))

        If CurConditionElement.SubStresses(maxIndex_V_Eta).ETA_vz > maxETA_V Then
            maxETA_V = CurConditionElement.SubStresses(maxIndex_V_Eta).ETA_vz
            maxETA_V_Con = ConditionIndex
            maxETA_V_Combination = maxIndex_V_Eta
        End If

        ' This force is taken at the shear-governing combination maxIndex_V_Eta.
        OutputVar.Add("maxFhorEd_Con" & ConditionIndex & "Ele" & ElementIndex, CurConditionElement.F_Ed_horizontal(maxIndex_V_Eta).ToString("0.00"))

        ' The ratio compared with the class-wide maximum and the force, resistance and class
        ' stored below all come from maxIndex_F_Ed_hor.
        maxF_Ed_Horizontal = CurConditionElement.F_Ed_horizontal(maxIndex_F_Ed_hor) / CurFastenerCapacities.F_Rd_horizontal(CurConditionElement.SubStresses(maxIndex_F_Ed_hor).Loads.KLED)
        ' Compares the signed ratio, so an element whose largest ratio is negative never updates
        ' the class-wide F maximum.
        If maxF_Ed_Horizontal > maxETA_F Then
            maxETA_F = maxF_Ed_Horizontal
            maxETA_F_Con = ConditionIndex
            maxETA_F_Combination = maxIndex_F_Ed_hor
            maxF_hor_E = CurConditionElement.F_Ed_horizontal(maxIndex_F_Ed_hor)
            maxF_hor_R = CurFastenerCapacities.F_Rd_horizontal(CurConditionElement.SubStresses(maxIndex_F_Ed_hor).Loads.KLED)
            ' This class is later used to index the capacity lists written at 90° in
            ' OutputVariablesM13.
            maxETA_F_KLED = CurConditionElement.SubStresses(maxIndex_F_Ed_hor).Loads.KLED
        End If
    End Sub

    ''' <summary>
    ''' Builds the load-combination table as report markup with one line per combination. It also
    ''' writes each load factor and combined load into OutputVar.
    ''' </summary>
    Private Function get_PrintCodeLoadCombinattion(ByVal CurVar As StatikM13_BerechnungIso) As String
        ' Entries 1 to 5 hold the load-duration texts in the output language, and entry 0 stays
        ' Nothing. A class code above 5 would be out of range here.
        Dim TextKLEDn(5) As String
        TextKLEDn(1) = MyDBControl.get_TextByTextID("000KLED1", MyDBControl.KennungSpracheOutput)
        TextKLEDn(2) = MyDBControl.get_TextByTextID("000KLED2", MyDBControl.KennungSpracheOutput)
        TextKLEDn(3) = MyDBControl.get_TextByTextID("000KLED3", MyDBControl.KennungSpracheOutput)
        TextKLEDn(4) = MyDBControl.get_TextByTextID("000KLED4", MyDBControl.KennungSpracheOutput)
        TextKLEDn(5) = MyDBControl.get_TextByTextID("000KLED5", MyDBControl.KennungSpracheOutput)


        Dim TextBack As String
        ' A full-width title line above the six-column table.
        TextBack = "[TAB][COL]100/L[/COL][/TAB]"

        TextBack += "[LINE][FONT]NAME=Microsoft Sans Serif,SIZE=10,BOLD[/FONT]"
        TextBack += "[FIXLH]1.1[/FIXLH]"
        TextBack += "[TXTID]MXX-P-0022[/TXTID][/LINE]"

        ' Six columns, one for each field in the header line and in each data line.
        TextBack += "[TAB][COL]15/C,15/C,15/C,15/C,15/C,15/C"
        TextBack += "[/COL]SPACE=2,FRAME=1111/1111/1111/1111/1111/1111[/TAB]" & vbNewLine
        TextBack += "[LINE][FONT]NAME=Microsoft Sans Serif,SIZE=10[/FONT]"
        TextBack += "[TXTID]MXX-P-0020[/TXTID]|g[TIEF]k[/TIEF]|p[TIEF]1,k[/TIEF]|p[TIEF]2,k[/TIEF]|q[TIEF]d[/TIEF]|KLED[/LINE]" & vbNewLine

        Dim j As Integer
        ' Columns of the matrix are combinations. Rows 0 to 2 hold the factors for g, p1 and p2,
        ' and row 3 holds the load-duration class code.
        For i As Integer = 0 To CurVar.LoadFactorMatrixStressAnalysis.GetUpperBound(1)
            TextBack &= "[LINE]" & i + 1 & "|"


            For j = 0 To 2
                OutputVar.Add("LoadFactor" & j & "-" & i.ToString("00"), CurVar.LoadFactorMatrixStressAnalysis(j, i).ToString("0.00"))
                TextBack &= CurVar.LoadFactorMatrixStressAnalysis(j, i).ToString("0.00") & "|"
            Next
            ' qComb is stored unscaled while the table shows it times 100. For example, 0.0525
            ' gives "0.05" in qComb and "5.25" in the table.
            OutputVar.Add("qComb" & i.ToString("00"), CurVar.CombinatedLoads(i).ToString("0.00"))
            TextBack &= (100 * CurVar.CombinatedLoads(i)).ToString("0.00") & "|"
            ' j is declared outside the loop, so after For j = 0 To 2 it holds 3. This reads the
            ' class code from matrix row 3.
            TextBack &= TextKLEDn(CInt(CurVar.LoadFactorMatrixStressAnalysis(j, i))) & "[/LINE]"


        Next

        ' A full-width empty line closes the table.
        TextBack &= "[TAB][COL]100/L[/COL][/TAB]"
        TextBack &= "[LINE] [/LINE]" & vbNewLine

        Return TextBack
    End Function


End Class
