''' <summary>
''' Turns the stored results of a reinforcement calculation into a dictionary of named, formatted
''' strings with markup tags for one fastener. OutputVariablesM14 selects the fastener by index,
''' looks up its calculation parameters and capacities by fastener ID, and fills the shared
''' OutputVar field in sections: connection type, reinforcing element (timber or steel), original
''' timber element, system and loads, fastener capacities, spacings, screw description, checks and
''' deflection limits. get_PrintCodeLoadCombinattion runs last and builds the load-combination
''' table, adding per-combination keys to the same dictionary as it goes. Most values come from the
''' combination at maxETA_Combination, whose second entry, cast to Integer, indexes k_mod and every
''' capacity list.
''' </summary>
Public Class StatikM14_AusgabeIso

    ''' <summary>
    ''' Database manager supplied at construction. It provides the timber code used in the spacing
    ''' references, the identifier that selects the screw description, and the language-dependent
    ''' texts for the combination table.
    ''' </summary>
    Private MyDBControl As MyDBCom.DBManagement
    ''' <summary>
    ''' This field and the two below are overwritten at the start of each OutputVariablesM14 call
    ''' from the fastener chosen by index. They carry meaning only during that call.
    ''' </summary>
    Private CurFastener As StatikVerbindungsmittelAllgemein.TypeConnector
    Private CurCalculationPara As StatikM14_CalculationParameter
    Private CurFastenerCapacities As StatikVerbindungsmittelAllgemein.TypeConnectorCapacityList

    ''' <summary>
    ''' A single dictionary is reused by every call and returned by reference, so a caller holding
    ''' an earlier result sees it cleared and refilled by the next call. StringDictionary compares
    ''' keys case-insensitively.
    ''' </summary>
    Private OutputVar As New Specialized.StringDictionary

    Public Sub New(ByVal CurDBControl As MyDBCom.DBManagement)
        MyDBControl = CurDBControl
    End Sub

    ''' <summary>
    ''' Returns the dictionary for the fastener at SchraubenIndex. Every value is added with Add,
    ''' which throws on a key that is already present, so each key may be written only once per
    ''' call; ElementIndex 1 and 2 keep the key names of the two element sections apart. CurVar must
    ''' already hold the results read here: parameters and capacities for this fastener ID, combined
    ''' loads, and maxETA_Combination.
    ''' </summary>
    Public Function OutputVariablesM14(ByVal CurVar As StatikM14_BerechnungIso, ByVal SchraubenIndex As Integer) As Specialized.StringDictionary
        CurFastener = CurVar.MyConnectorList.ConnectorList(SchraubenIndex)
        ' The chosen fastener's ID keys both the calculation parameters and the capacity lists, so
        ' both must contain an entry for it.
        CurCalculationPara = CurVar.CalculationParameters(CurFastener.ID)
        CurFastenerCapacities = CurVar.FastenerLoadCapicities(CurFastener.ID)

        Dim beta_k2, beta_k As Single

        ' RichtungVH pairs each embedding strength with an element. When True, element 1 (the
        ' reinforcement) gets the head value and element 2 gets the point value; when False they
        ' swap. The spacing section further down uses the same pairing.
        If CurVar.RichtungVH Then
            'Verstärkung ist Kopfseitig
            beta_k = CurFastener.HeadElementEmbeddingStrength.f_hALFAk
            beta_k2 = CurFastener.PointElementEmbeddingStrength.f_hALFAk
        Else
            beta_k2 = CurFastener.HeadElementEmbeddingStrength.f_hALFAk
            beta_k = CurFastener.PointElementEmbeddingStrength.f_hALFAk
        End If

        ' Needed because the dictionary field is reused between calls; without the clear, the
        ' first Add would throw on a key left over from the previous fastener.
        OutputVar.Clear()

        Dim ElementIndex As Integer

        'Werte die für Holz-Holz und Holz-Stahl gleich sind
        With OutputVar
            ' Maps the connection type code to the material letter of the second part, the number
            ' of shear planes, and the formula text for the design resistance. For a code not
            ' listed, none of these three keys is added.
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

            .Add("f_q1", CurVar.FaktorReI.ToString("0.00"))
            ' Scaled by 100: FaktorReI 0.60 with a combined load of 0.050 gives 100 · 0.60 · 0.050
            ' = "3.00". The first entry of the maxETA_Combination row is the load value used here
            ' and in the rest of the method.
            .Add("q_d1", (100 * CurVar.FaktorReI * CurVar.CombinatedLoads(CurVar.maxETA_Combination)(0)).ToString("0.00"))
        End With

        Dim kmod1_VM, kmod2_VM As Single

        ' Both branches write keys with index 1. The timber branch adds the design strengths
        ' f_md1, f_vd1 and f_h1d1; the steel branch writes "---" placeholders and kmod keys
        ' instead, so the two key sets differ. In the steel case kmod1_VM keeps its default of 0,
        ' and that is what the kmod1_VM key later prints.
        If CurVar.VerstaerkungHolz Then
            'Verstärkung ist aus Holz
            ElementIndex = 1
            ' The second entry of the combination, cast to Integer, selects the k_mod row, and
            ' NKL_ID minus one selects the column. NKL_ID is therefore treated as one-based, so
            ' NKL_ID 2 reads column 1.
            kmod1_VM = CurVar.TimberElementReI.MaterialProperties.k_mod(CInt(CurVar.CombinatedLoads(CurVar.maxETA_Combination)(1)), CurVar.NKL_ID - 1)
            With OutputVar
                .Add("IsStahl", "FALSE")
                .Add("b" & ElementIndex, CurVar.TimberElementReI.Querschnittswerte.b.ToString("0.0"))
                .Add("h" & ElementIndex, CurVar.TimberElementReI.Querschnittswerte.h.ToString("0.0"))
                .Add("A" & ElementIndex, CurVar.TimberElementReI.Querschnittswerte.A.ToString("0.0"))
                .Add("Wy" & ElementIndex, CurVar.TimberElementReI.Querschnittswerte.Wy_o.ToString("0.0"))
                .Add("Iy" & ElementIndex, CurVar.TimberElementReI.Querschnittswerte.Iy.ToString("0.0"))
                .Add("Mat" & ElementIndex, CurVar.TimberElementReI.MaterialProperties.MaterialName)
                .Add("FKL" & ElementIndex, CurVar.TimberElementReI.MaterialProperties.FKLName)
                ' Converts the load-to-grain angle from radians to degrees: 0.5236 rad gives
                ' "30.0".
                .Add("KFW" & ElementIndex, (CurVar.TimberElementReI.ALFA_RAD_LoadGrain * 180 / Math.PI).ToString("0.0"))
                .Add("f_mk" & ElementIndex, CurVar.TimberElementReI.MaterialProperties.f_mk.ToString("0.00"))
                ' The design value is k_mod times the characteristic value divided by GAMMA_M:
                ' 0.80 · 24.00 / 1.30 = "14.77". f_vd1 below uses the same pattern.
                .Add("f_md" & ElementIndex, (kmod1_VM * CurVar.TimberElementReI.MaterialProperties.f_mk / CurVar.TimberElementReI.MaterialProperties.GAMMA_M).ToString("0.00"))
                .Add("f_vk" & ElementIndex, CurVar.TimberElementReI.MaterialProperties.f_vk.ToString("0.00"))
                .Add("f_vd" & ElementIndex, (kmod1_VM * CurVar.TimberElementReI.MaterialProperties.f_vk / CurVar.TimberElementReI.MaterialProperties.GAMMA_M).ToString("0.00"))
                .Add("Emean" & ElementIndex, CurVar.TimberElementReI.MaterialProperties.E_0mean.ToString("0.00"))
                .Add("ROH" & ElementIndex, CurVar.TimberElementReI.MaterialProperties.ROH.ToString("0"))

                .Add("f_h1k" & ElementIndex, beta_k.ToString("0.00"))
                ' Uses the embedding strength chosen for element 1 by RichtungVH, converted to a
                ' design value in the same way as f_md1.
                .Add("f_h1d" & ElementIndex, (kmod1_VM * beta_k / CurVar.TimberElementReI.MaterialProperties.GAMMA_M).ToString("0.00"))

                .Add("M_d" & ElementIndex, CurCalculationPara.LoadsAndStresses(CurVar.maxETA_Combination).CurForcesReI.Loads.M_y.ToString("0"))
                ' maxETA_Combination is zero-based, so one is added for display: index 2 prints
                ' "3". This matches the row numbers of the combination table.
                .Add("Kombi_M" & ElementIndex, (1 + CurVar.maxETA_Combination).ToString("0"))
                ' Prints the larger magnitude of the two bending stresses: max(8.20, |-9.10|)
                ' gives "9.10".
                .Add("Sigma_M" & ElementIndex, (Math.Max(CurCalculationPara.LoadsAndStresses(CurVar.maxETA_Combination).CurForcesReI.SIGMA_My_max, Math.Abs(CurCalculationPara.LoadsAndStresses(CurVar.maxETA_Combination).CurForcesReI.SIGMA_My_min))).ToString("0.00"))
                .Add("mue_M" & ElementIndex, CurCalculationPara.LoadsAndStresses(CurVar.maxETA_Combination).CurForcesReI.ETA_BiegeZug.ToString("0.00"))

                .Add("V_d" & ElementIndex, (CurCalculationPara.LoadsAndStresses(CurVar.maxETA_Combination).CurForcesReI.Loads.V_z.ToString("0.00")))
                .Add("Kombi_V" & ElementIndex, (1 + CurVar.maxETA_Combination).ToString("0"))
                .Add("Tau_V" & ElementIndex, (CurCalculationPara.LoadsAndStresses(CurVar.maxETA_Combination).CurForcesReI.TAU_Vz.ToString("0.00")))
                .Add("mue_V" & ElementIndex, (CurCalculationPara.LoadsAndStresses(CurVar.maxETA_Combination).CurForcesReI.ETA_vz.ToString("0.00")))
            End With
        Else
            'Verstärkung ist aus Stahl
            ElementIndex = 1
            With OutputVar
                .Add("IsStahl", "TRUE")
                .Add("b" & ElementIndex, CurVar.SteelElement.Querschnittswerte.b.ToString("0.0"))
                .Add("h" & ElementIndex, CurVar.SteelElement.Querschnittswerte.h.ToString("0.0"))
                .Add("A" & ElementIndex, CurVar.SteelElement.Querschnittswerte.A.ToString("0.0"))
                .Add("Wy" & ElementIndex, CurVar.SteelElement.Querschnittswerte.Wy_o.ToString("0.0"))
                .Add("Iy" & ElementIndex, CurVar.SteelElement.Querschnittswerte.Iy.ToString("0.0"))
                .Add("Mat" & ElementIndex, CurVar.SteelElement.Bezeichnung)
                .Add("FKL" & ElementIndex, CurVar.SteelElement.Bezeichnung)
                .Add("kmod" & ElementIndex, "---")
                .Add("kmodM" & ElementIndex, "---")
                .Add("kmodQ" & ElementIndex, "---")
                .Add("KFW" & ElementIndex, "---")

                ' Bending, compression and tension strength of the steel element are all printed
                ' as its yield strength f_yk.
                .Add("f_mk" & ElementIndex, CurVar.SteelElement.f_yk.ToString("0.00"))
                .Add("f_ck" & ElementIndex, CurVar.SteelElement.f_yk.ToString("0.00"))
                .Add("f_tk" & ElementIndex, CurVar.SteelElement.f_yk.ToString("0.00"))
                ' Shear strength is f_yk / √3: 235 / 1.732 = "135.68".
                .Add("f_vk" & ElementIndex, (CurVar.SteelElement.f_yk / Math.Sqrt(3)).ToString("0.00"))
                .Add("Emean" & ElementIndex, CurVar.SteelElement.E.ToString("0"))
                .Add("ROH" & ElementIndex, "---")

                .Add("f_h1k" & ElementIndex, "---")

                ' For steel, the forces and utilisations come from SteelElementStresses rather
                ' than CurForcesReI, and the bending stress is a single value rather than the
                ' larger of two.
                .Add("M_d" & ElementIndex, CurCalculationPara.LoadsAndStresses(CurVar.maxETA_Combination).SteelElementStresses.Loads.M_y.ToString("0"))
                .Add("Kombi_M" & ElementIndex, (1 + CurVar.maxETA_Combination).ToString("0"))
                .Add("Sigma_M" & ElementIndex, (CurCalculationPara.LoadsAndStresses(CurVar.maxETA_Combination).SteelElementStresses.SIGMA_My).ToString("0.00"))
                .Add("mue_M" & ElementIndex, CurCalculationPara.LoadsAndStresses(CurVar.maxETA_Combination).SteelElementStresses.ETA_My.ToString("0.00"))

                .Add("V_d" & ElementIndex, (CurCalculationPara.LoadsAndStresses(CurVar.maxETA_Combination).SteelElementStresses.Loads.V_z.ToString("0.00")))
                .Add("Kombi_V" & ElementIndex, (1 + CurVar.maxETA_Combination).ToString("0"))
                .Add("Tau_V" & ElementIndex, (CurCalculationPara.LoadsAndStresses(CurVar.maxETA_Combination).SteelElementStresses.SIGMA_V.ToString("0.00")))
                .Add("mue_V" & ElementIndex, (CurCalculationPara.LoadsAndStresses(CurVar.maxETA_Combination).SteelElementStresses.ETA_SigmaV.ToString("0.00")))
            End With
        End If

        '******************************
        'Verstärkung-Original
        '******************************
        ElementIndex = 2
        ' The original element (index 2) is always timber. Its k_mod is read with the same
        ' combination row and NKL column as element 1 in the timber case.
        kmod2_VM = CurVar.TimberElementOld.MaterialProperties.k_mod(CInt(CurVar.CombinatedLoads(CurVar.maxETA_Combination)(1)), CurVar.NKL_ID - 1)
        With OutputVar
            .Add("b" & ElementIndex, CurVar.TimberElementOld.Querschnittswerte.b.ToString("0.0"))
            .Add("h" & ElementIndex, CurVar.TimberElementOld.Querschnittswerte.h.ToString("0.0"))
            .Add("A" & ElementIndex, CurVar.TimberElementOld.Querschnittswerte.A.ToString("0.0"))
            .Add("Wy" & ElementIndex, CurVar.TimberElementOld.Querschnittswerte.Wy_o.ToString("0.0"))
            .Add("Iy" & ElementIndex, CurVar.TimberElementOld.Querschnittswerte.Iy.ToString("0.0"))
            .Add("Mat" & ElementIndex, CurVar.TimberElementOld.MaterialProperties.MaterialName)
            .Add("FKL" & ElementIndex, CurVar.TimberElementOld.MaterialProperties.FKLName)
            .Add("KFW" & ElementIndex, (CurVar.TimberElementOld.ALFA_RAD_LoadGrain * 180 / Math.PI).ToString("0.0"))
            .Add("Emean" & ElementIndex, CurVar.TimberElementOld.MaterialProperties.E_0mean.ToString("0.00"))
            .Add("ROH" & ElementIndex, CurVar.TimberElementOld.MaterialProperties.ROH.ToString("0"))
            .Add("f_mk" & ElementIndex, CurVar.TimberElementOld.MaterialProperties.f_mk.ToString("0.00"))
            .Add("f_md" & ElementIndex, (kmod2_VM * CurVar.TimberElementOld.MaterialProperties.f_mk / CurVar.TimberElementOld.MaterialProperties.GAMMA_M).ToString("0.00"))
            .Add("f_vk" & ElementIndex, CurVar.TimberElementOld.MaterialProperties.f_vk.ToString("0.00"))
            .Add("f_vd" & ElementIndex, (kmod2_VM * CurVar.TimberElementOld.MaterialProperties.f_vk / CurVar.TimberElementOld.MaterialProperties.GAMMA_M).ToString("0.00"))
            ' Element 2 receives the embedding strength of the side not given to element 1.
            .Add("f_h1k" & ElementIndex, (beta_k2).ToString("0.00"))
            .Add("f_h1d" & ElementIndex, (kmod2_VM * beta_k2 / CurVar.TimberElementOld.MaterialProperties.GAMMA_M).ToString("0.00"))
            .Add("f_q" & ElementIndex, CurVar.FaktorOld.ToString("0.00"))
            ' Uses the same scaling as q_d1, but with FaktorOld as the share of the combined load.
            .Add("q_d" & ElementIndex, (100 * CurVar.FaktorOld * CurVar.CombinatedLoads(CurVar.maxETA_Combination)(0)).ToString("0.00"))

            .Add("M_d" & ElementIndex, CurCalculationPara.LoadsAndStresses(CurVar.maxETA_Combination).CurForcesOld.Loads.M_y.ToString("0"))
            .Add("Kombi_M" & ElementIndex, (1 + CurVar.maxETA_Combination).ToString("0"))
            .Add("Sigma_M" & ElementIndex, (Math.Max(CurCalculationPara.LoadsAndStresses(CurVar.maxETA_Combination).CurForcesOld.SIGMA_My_max, Math.Abs(CurCalculationPara.LoadsAndStresses(CurVar.maxETA_Combination).CurForcesOld.SIGMA_My_min))).ToString("0.00"))
            .Add("mue_M" & ElementIndex, CurCalculationPara.LoadsAndStresses(CurVar.maxETA_Combination).CurForcesOld.ETA_BiegeZug.ToString("0.00"))

            .Add("V_d" & ElementIndex, (CurCalculationPara.LoadsAndStresses(CurVar.maxETA_Combination).CurForcesOld.Loads.V_z.ToString("0.00")))
            .Add("Kombi_V" & ElementIndex, (1 + CurVar.maxETA_Combination).ToString("0"))
            .Add("Tau_V" & ElementIndex, (CurCalculationPara.LoadsAndStresses(CurVar.maxETA_Combination).CurForcesOld.TAU_Vz.ToString("0.00")))
            .Add("mue_V" & ElementIndex, (CurCalculationPara.LoadsAndStresses(CurVar.maxETA_Combination).CurForcesOld.ETA_vz.ToString("0.00")))

            'System
            .Add("LSys", (CurVar.LSys / 100).ToString("0.00"))

            'Verstärkungsrand
            .Add("aRand", CurVar.aVerstaerkung.ToString("0.0"))
            ' Zero and nonzero aVerstaerkung select two ways of computing nGrp, aVM and F_90d
            ' further down; this flag tells the output which way applies.
            If CurVar.aVerstaerkung = 0 Then
                .Add("BEREICHSWEISE", "FALSE")
            Else
                .Add("BEREICHSWEISE", "TRUE")
            End If

            .Add("k_PARA", CurVar.k.ToString("0.00"))
            .Add("m_PARA", CurVar.m.ToString("0.00"))
            .Add("kVM_PARA", CurCalculationPara.Xi.ToString("0.00"))
            .Add("gamma_PARA", CurCalculationPara.GAMMA_f.ToString("0.00"))

            'Einwirkungen
            .Add("gLast", (CurVar.ExternalLoads(0) * 100).ToString("0.00"))
            .Add("pLast", (CurVar.ExternalLoads(1) * 100).ToString("0.00"))
            .Add("p1Last", (CurVar.ExternalLoads(1) * 100).ToString("0.00"))
            .Add("p2Last", (CurVar.ExternalLoads(2) * 100).ToString("0.00"))
            ' Load duration texts of the first three standard load effects, in the same order as
            ' the g, p1 and p2 values above.
            .Add("LED_0", CurVar.StandardLoadEffectsList(0).KLED_Text)
            .Add("LED_1", CurVar.StandardLoadEffectsList(1).KLED_Text)
            .Add("LED_2", CurVar.StandardLoadEffectsList(2).KLED_Text)
            ' The combined load of the governing combination, without the FaktorReI or FaktorOld
            ' share used in q_d1 and q_d2.
            .Add("qLast", (CurVar.CombinatedLoads(CurVar.maxETA_Combination)(0) * 100).ToString("0.00"))

            'KMOD
            .Add("kmod1_VM", kmod1_VM.ToString("0.00"))
            .Add("kmod2_VM", kmod2_VM.ToString("0.00"))

            'NKL
            .Add("NKL", CurVar.NKL_Text)

            'Schnittigkeit
            'Angeschlossener Ständer ist Winkel zu 90ment
            If CInt(CurVar.AngleFastenerGRAD) = 90 Then
                ' CInt rounds to the nearest integer with ties going to even, so 89.6 and 90.5
                ' count as 90 here while 90.6 does not. At 90 degrees the three flags mark timber
                ' reinforcement, steel with a four-entry per-extension array, or steel with any
                ' other array size.
                If CurVar.VerstaerkungHolz Then
                    'Holz ist die verstärkung
                    .Add("ALFA_SR", CurVar.AngleFastenerGRAD.ToString("0"))
                    .Add("ALFA_SR90_HH", "TRUE")
                    .Add("ALFA_SR90_SH3", "FALSE")
                    .Add("ALFA_SR90_SH5", "FALSE")
                Else
                    'Stahl ist die Verstärkung
                    .Add("ALFA_SR", CurVar.AngleFastenerGRAD.ToString("0"))
                    .Add("ALFA_SR90_HH", "FALSE")

                    ' GetUpperBound(0) = 3 means four entries; any other length, shorter or
                    ' longer, sets the SH5 flag instead.
                    If CurFastener.ShearLoadCapacityPerExtension.GetUpperBound(0) = 3 Then
                        .Add("ALFA_SR90_SH3", "TRUE")
                        .Add("ALFA_SR90_SH5", "FALSE")
                    Else
                        .Add("ALFA_SR90_SH3", "FALSE")
                        .Add("ALFA_SR90_SH5", "TRUE")
                    End If
                End If

            Else
                ' For any other angle all three flags are FALSE, and the numbered resistance keys
                ' further down are not written.
                .Add("ALFA_SR", CurVar.AngleFastenerGRAD.ToString("0"))
                .Add("ALFA_SR90_HH", "FALSE")
                .Add("ALFA_SR90_SH3", "FALSE")
                .Add("ALFA_SR90_SH5", "FALSE")
            End If

            'Verbindungsmittel
            .Add("eVM", CurFastener.SingleParamterList1(3).ToString("0.0"))
            .Add("l_effKopf", CurFastener.AxialLoadCapacityHead.l_ef_Fastener.ToString("0.0"))
            .Add("l_effSchaft", CurFastener.AxialLoadCapacityBody.l_ef_Fastener.ToString("0.0"))
            .Add("l_effSpitze", CurFastener.AxialLoadCapacityPoint.l_ef_Fastener.ToString("0.0"))
            .Add("s_VM", CurFastener.AxialLoadCapacityHead.s_Fastener.ToString("0.0"))
            .Add("f_1k", CurFastener.f_axk.ToString("0.00"))
            .Add("f_2k", CurFastener.f_headk.ToString("0.00"))
            .Add("M_yk", CurFastener.M_yk.ToString("0.00"))
            ' R_axk reads capacity entry 0, while R_axd and R_kid read the entry selected by the
            ' second value of the governing combination.
            .Add("R_axk", CurFastenerCapacities.AxialLoadCapacity(0).R_ax_td.ToString("0.00"))
            .Add("R_axd", CurFastenerCapacities.AxialLoadCapacity(CInt(CurVar.CombinatedLoads(CurVar.maxETA_Combination)(1))).R_ax_td.ToString("0.00"))
            .Add("R_kid", CurFastenerCapacities.AxialLoadCapacity(CInt(CurVar.CombinatedLoads(CurVar.maxETA_Combination)(1))).R_ax_cd.ToString("0.00"))

            ' Both keys print the same horizontal capacity for the governing combination, and
            ' mue_VM below divides by it as well.
            .Add("R_90d", CurFastenerCapacities.F_Rd_horizontal(CInt(CurVar.CombinatedLoads(CurVar.maxETA_Combination)(1))).ToString("0.00"))
            .Add("R_ld", CurFastenerCapacities.F_Rd_horizontal(CInt(CurVar.CombinatedLoads(CurVar.maxETA_Combination)(1))).ToString("0.00"))

            .Add("vorgebohrt", CType(IIf(CurFastener.HeadElement.Predrilled = True, "TRUE", "FALSE"), String))
            If CurVar.nBauteile = 1 Then
                If CurVar.FastenerCouple = False Then
                    .Add("SrAnordnung", "[TXTID]M14-P-0003[/TXTID]")
                Else
                    .Add("SrAnordnung", "[TXTID]M14-P-0004[/TXTID]")
                End If
            Else
                If CurVar.FastenerCouple = False Then
                    .Add("SrAnordnung", "[TXTID]M14-P-0003[/TXTID]")
                Else
                    .Add("SrAnordnung", "[TXTID]M14-P-0004[/TXTID]")
                End If
            End If

            'Schnittigkeit
            'Angeschlossener Ständer ist Winkel zu 90ment
            If CInt(CurVar.AngleFastenerGRAD) = 90 Then
                ' Fills one numbered slot for each entry of the governing combination's shear
                ' list; slot numbers are one-based with two digits, so j = 0 writes R_01. The
                ' second loop blanks the remaining slots up to 10: a list of 4 fills R_01 to R_04
                ' and blanks R_05 to R_10. With more than 10 entries the second loop runs zero
                ' times.
                For j = 0 To CurFastenerCapacities.ShearLoadCapacityPerExtension(CInt(CurVar.CombinatedLoads(CurVar.maxETA_Combination)(1))).Count - 1
                    .Add("FormelDruck_" & (1 + j).ToString("00"), "TRUE")
                    .Add("R_" & (1 + j).ToString("00"), (CurFastenerCapacities.ShearLoadCapacityPerExtension(CInt(CurVar.CombinatedLoads(CurVar.maxETA_Combination)(1)))(j).R_l_0.ToString("0.00")))
                    .Add("dR_" & (1 + j).ToString("00"), (CurFastenerCapacities.ShearLoadCapacityPerExtension(CInt(CurVar.CombinatedLoads(CurVar.maxETA_Combination)(1)))(j).dR_R.ToString("0.00")))
                    .Add("Gleichung" & (1 + j).ToString("00"), CurFastenerCapacities.ShearLoadCapacityPerExtension(CInt(CurVar.CombinatedLoads(CurVar.maxETA_Combination)(1)))(j).Equation)
                    ' Only the first slot turns a "(3)" supplement into a text ID; later slots
                    ' print "(3)" as it stands, and any other supplement gives an empty string.
                    ' Zusatz keys exist only for the filled slots.
                    If j = 0 Then
                        If CurFastenerCapacities.ShearLoadCapacityPerExtension(CInt(CurVar.CombinatedLoads(CurVar.maxETA_Combination)(1)))(j).Supplement = "(3)" Then
                            .Add("Zusatz" & (1 + j).ToString("00"), "[TXTID]M03-P-0046[/TXTID]")
                        Else
                            .Add("Zusatz" & (1 + j).ToString("00"), "")
                        End If
                    Else
                        If CurFastenerCapacities.ShearLoadCapacityPerExtension(CInt(CurVar.CombinatedLoads(CurVar.maxETA_Combination)(1)))(j).Supplement = "(3)" Then
                            .Add("Zusatz" & (1 + j).ToString("00"), CurFastenerCapacities.ShearLoadCapacityPerExtension(CInt(CurVar.CombinatedLoads(CurVar.maxETA_Combination)(1)))(j).Supplement)
                        Else
                            .Add("Zusatz" & (1 + j).ToString("00"), "")
                        End If
                    End If

                Next
                For j = CurFastenerCapacities.ShearLoadCapacityPerExtension(CInt(CurVar.CombinatedLoads(CurVar.maxETA_Combination)(1))).Count To 9
                    .Add("FormelDruck_" & (1 + j).ToString("00"), "FALSE")
                    .Add("R_" & (1 + j).ToString("00"), "")
                    .Add("dR_" & (1 + j).ToString("00"), "")
                    .Add("Gleichung" & (1 + j).ToString("00"), "")
                Next
                ' Summary resistances of the governing combination, written only in the 90-degree
                ' case, like the slot keys above.
                .Add("dR_d", (CurFastenerCapacities.ShearLoadCapacity(CInt(CurVar.CombinatedLoads(CurVar.maxETA_Combination)(1))).dR_R.ToString("0.00")))
                .Add("R_0d", (CurFastenerCapacities.ShearLoadCapacity(CInt(CurVar.CombinatedLoads(CurVar.maxETA_Combination)(1))).R_l_0.ToString("0.00")))
                .Add("R_d", (CurFastenerCapacities.ShearLoadCapacity(CInt(CurVar.CombinatedLoads(CurVar.maxETA_Combination)(1))).R_l.ToString("0.00")))
            End If

            ' V_lRd exists only with steel reinforcement and comes from the fastener's steel
            ' plate.
            If CurVar.VerstaerkungHolz = False Then
                'Stahlverstärkung
                .Add("V_lRd", (CurFastener.SteelPlate.R_ld.ToString("0.00")))
            End If

            'Verbindungsmittelabstand
            Dim nGrp As Integer
            ' With aVerstaerkung 0, the group count is LSys divided by the spacing and rounded up:
            ' LSys 450 and spacing 20 give ceiling(22.5) = 23. Otherwise the stored group count is
            ' used.
            If CurVar.aVerstaerkung = 0 Then
                nGrp = CInt(Math.Ceiling(CurVar.LSys / CurFastener.SingleParamterList1(3)))
            Else
                nGrp = CurVar.nVM_Grp
            End If
            .Add("nGrp", nGrp.ToString("0"))
            .Add("nVM", CurVar.nVM_je_Grp.ToString("0"))

            If CurVar.aVerstaerkung = 0 Then
                ' Centres the row by splitting the leftover length equally between both ends: (450
                ' − 22 · 20) / 2 = "5.0" with the numbers above. Otherwise the end distance comes
                ' from the calculation parameters.
                .Add("aVM", ((CurVar.LSys - ((nGrp - 1) * CurFastener.SingleParamterList1(3))) / 2).ToString("0.0"))
            Else
                .Add("aVM", CurCalculationPara.a1c.ToString("0.0"))
            End If

            ' The "2 · " prefix appears only for paired fasteners, matching the factor of two used
            ' in F_90d and in the screw count.
            If CurVar.FastenerCouple = False Then
                .Add("n_VM_Text", "")
            Else
                .Add("n_VM_Text", "2 · ")
            End If

            Dim F_90d As Single
            ' Force per fastener. With aVerstaerkung 0 it is the load share times the spacing,
            ' divided by the number of fasteners per position: 0.60 · 0.050 · 20 / (2 · 1) = 0.30
            ' for a pair and nBauteile 1. Otherwise the combination's F_90 is shared among the
            ' fasteners of a group, doubled for pairs: 12.00 / (2 · 3) = 2.00.
            If CurVar.aVerstaerkung = 0 Then
                F_90d = CSng((CurVar.FaktorReI * CurVar.CombinatedLoads(CurVar.maxETA_Combination)(0) * CurFastener.SingleParamterList1(3)) / (IIf(CurVar.FastenerCouple, 2, 1) * CurVar.nBauteile))
            Else
                If CurVar.FastenerCouple Then
                    F_90d = CurCalculationPara.LoadsAndStresses(CurVar.maxETA_Combination).F_90 / (2 * CurVar.nVM_je_Grp)
                Else
                    F_90d = CurCalculationPara.LoadsAndStresses(CurVar.maxETA_Combination).F_90 / CurVar.nVM_je_Grp
                End If
            End If
            .Add("F_90d", (F_90d.ToString("0.00")))
            ' Utilisation is force divided by horizontal capacity: 2.00 / 2.50 = "0.80".
            .Add("mue_VM", (F_90d / CurFastenerCapacities.F_Rd_horizontal(CInt(CurVar.CombinatedLoads(CurVar.maxETA_Combination)(1)))).ToString("0.00"))

            'Aussteifungsabstände
            If CurVar.VerstaerkungHolz Then
                If CurVar.RichtungVH Then
                    'Wenn die Richtung so beaufschlagt wird, dass der Kopf des Verbindungsmittels durch die Einwirkung in die Verstärkung eindrückt, 
                    'dann dürfen die Abstände am Kopf verwendet werden
                    .Add("a1_1", (CurFastener.HeadElementSpacing.a_1).ToString("0.00"))
                    .Add("a1c_1", (CurFastener.HeadElementSpacing.a_1c).ToString("0.00"))
                    .Add("a2_1", (CurFastener.HeadElementSpacing.a_2).ToString("0.00"))
                    .Add("a2t_1", (CurFastener.HeadElementSpacing.a_2t).ToString("0.00"))
                    ' The reference text joins the timber code with the spacing column, and
                    ' appends the supplement text only when Zusatz is not empty.
                    .Add("VM_ABSTAND_TEXT1", ("(*) " & MyDBControl.TimberCode & ",[TXTID]MXX-VM-0002[/TXTID].10, [TXTID]MXX-VM-0003[/TXTID] " & CurFastener.HeadElementSpacing.Spalte & IIf(CurFastener.HeadElementSpacing.Zusatz = "", "", " [TXTID]MXX-VM-0004[/TXTID] " & CurFastener.HeadElementSpacing.Zusatz)))
                Else
                    'Wenn die Richtung so beaufschlagt wird, so dass die Spitze in die Verstärkung eindrückt, 
                    'dann dürfen die Abstände an der Spitze verwendet werden
                    .Add("a1_1", (CurFastener.PointElementSpacing.a_1).ToString("0.00"))
                    .Add("a1c_1", (CurFastener.PointElementSpacing.a_1c).ToString("0.00"))
                    .Add("a2_1", (CurFastener.PointElementSpacing.a_2).ToString("0.00"))
                    .Add("a2t_1", (CurFastener.PointElementSpacing.a_2t).ToString("0.00"))
                    .Add("VM_ABSTAND_TEXT1", ("(*) " & MyDBControl.TimberCode & ",[TXTID]MXX-VM-0002[/TXTID].10, [TXTID]MXX-VM-0003[/TXTID] " & CurFastener.PointElementSpacing.Spalte & IIf(CurFastener.PointElementSpacing.Zusatz = "", "", " [TXTID]MXX-VM-0004[/TXTID] " & CurFastener.PointElementSpacing.Zusatz)))
                End If
            Else
                ' Steel reinforcement takes its spacings from CurVar.SteelSpacing, with a fixed
                ' standard reference instead of the timber code text.
                .Add("a1_1", CurVar.SteelSpacing.a_1.ToString("0.00"))
                .Add("a1c_1", CurVar.SteelSpacing.a_1c.ToString("0.00"))
                .Add("a2_1", CurVar.SteelSpacing.a_2.ToString("0.00"))
                .Add("a2t_1", CurVar.SteelSpacing.a_2t.ToString("0.00"))
                .Add("VM_ABSTAND_TEXT1", ("(*) DIN 18800"))
            End If

            'Richtung VH
            If CurVar.RichtungVH Then
                ' Element 2 takes the side opposite to element 1 in the timber case: point spacing
                ' when RichtungVH is True, head spacing otherwise.
                .Add("a1_2", CurFastener.PointElementSpacing.a_1.ToString("0.00"))
                .Add("a1c_2", CurFastener.PointElementSpacing.a_1c.ToString("0.00"))
                .Add("a2_2", CurFastener.PointElementSpacing.a_2.ToString("0.00"))
                .Add("a2t_2", CurFastener.PointElementSpacing.a_2t.ToString("0.00"))
                .Add("VM_ABSTAND_TEXT2", ("(*) " & MyDBControl.TimberCode & ",[TXTID]MXX-VM-0002[/TXTID].10, [TXTID]MXX-VM-0003[/TXTID] " & CurFastener.PointElementSpacing.Spalte & IIf(CurFastener.PointElementSpacing.Zusatz = "", "", " [TXTID]MXX-VM-0004[/TXTID] " & CurFastener.PointElementSpacing.Zusatz)))
            Else
                .Add("a1_2", CurFastener.HeadElementSpacing.a_1.ToString("0.00"))
                .Add("a1c_2", CurFastener.HeadElementSpacing.a_1c.ToString("0.00"))
                .Add("a2_2", CurFastener.HeadElementSpacing.a_2.ToString("0.00"))
                .Add("a2t_2", CurFastener.HeadElementSpacing.a_2t.ToString("0.00"))
                .Add("VM_ABSTAND_TEXT2", ("(*) " & MyDBControl.TimberCode & ",[TXTID]MXX-VM-0002[/TXTID].10, [TXTID]MXX-VM-0003[/TXTID] " & CurFastener.HeadElementSpacing.Spalte & IIf(CurFastener.HeadElementSpacing.Zusatz = "", "", " [TXTID]MXX-VM-0004[/TXTID] " & CurFastener.HeadElementSpacing.Zusatz)))
            End If


            ' The screw description depends on the identifier from the database. For an identifier
            ' not listed, no Schrauben key is written, and only the first case writes
            ' Schrauben_Text1, Schrauben_Text2 and SchraubenZusatz.
            Select Case MyDBControl.KennungFirma
                Case "TORDETRO", "ELBETIA"

                    Dim HerstellerKennung As String
                    Dim Herstellername As String

                    'SDotc  ---- AUSNAHME: VERÄNDERE NICHT DIE REIHENFOLGE, DAS PROGRAMMIERTE VERHALTEN IST GEWÜNSCHT!!!
                    If CurFastener.VM_ID = CDbl("514") Then
                        ' SchraubenZusatz is TRUE only for fastener 514 with timber reinforcement
                        ' of material index 2 or 6. VB's And evaluates both operands, so
                        ' TimberElementReI is read even when VerstaerkungHolz is False.
                        If CurVar.VerstaerkungHolz And ((CurVar.TimberElementReI.MaterialProperties.MaterialIndex = 2) Or (CurVar.TimberElementReI.MaterialProperties.MaterialIndex = 6)) Then
                            HerstellerKennung = "[HOCH](1)[/HOCH]"
                            .Add("SchraubenZusatz", "TRUE")
                        Else
                            HerstellerKennung = ""
                            .Add("SchraubenZusatz", "FALSE")
                        End If
                    Else
                        HerstellerKennung = ""
                        .Add("SchraubenZusatz", "FALSE")
                    End If

                    ' Only one of the two identifiers in this case prefixes the product name; the
                    ' other leaves the prefix empty.
                    If MyDBControl.KennungFirma = "ELBETIA" Then
                        'für Elbetia-Versionen -> hier wird dann anstelle von "SDotc" "Priviro SDotc" geschrieben!
                        Herstellername = "Priviro "
                    Else
                        Herstellername = ""
                    End If

                    ' The count is fasteners per group times groups, doubled for pairs: 2 · 23 · 1
                    ' = 46. d_1 and l_s are multiplied by 10 for the printed size, so 0.8 and 16
                    ' give "8.0x160".
                    .Add("Schrauben", (CInt(IIf(CurVar.FastenerCouple, 2, 1)) * nGrp * CurVar.nVM_je_Grp).ToString("0") & " x " & Herstellername & CurFastener.VM_Typ & " " & CurFastener.Kopfform & " " & (CurFastener.d_1 * 10).ToString("0.0") & "x" & (CurFastener.l_s * 10).ToString("0") & " (" & CurFastener.ZulNr & " / Art.-Nr. " & CurFastener.ArtNr & "), e[TIEF]VM[/TIEF] = " & CurFastener.SingleParamterList1(3).ToString("0.0") & "cm")
                    .Add("Schrauben_Text1", (CInt(IIf(CurVar.FastenerCouple, 2, 1)) * nGrp * CurVar.nVM_je_Grp).ToString("0") & " x " & Herstellername & CurFastener.VM_Typ & " " & CurFastener.Kopfform & " " & (CurFastener.d_1 * 10).ToString("0.0") & "x" & (CurFastener.l_s * 10).ToString("0") & ", e[TIEF]VM[/TIEF] = " & CurFastener.SingleParamterList1(3).ToString("0.0") & "cm")
                    .Add("Schrauben_Text2", "(" & CurFastener.ZulNr & " / Art.-Nr. " & CurFastener.ArtNr & ")")

                Case "SOLLAVO"
                    ' These cases print nGrp alone as the count, without the pair factor or the
                    ' number per group.
                    .Add("Schrauben", nGrp.ToString("0") & " x " & CurFastener.VM_Typ & " " & (CurFastener.d_1 * 10).ToString("0.0") & "x" & (CurFastener.l_s * 10).ToString("0") & " (" & CurFastener.ZulNr & "), e[TIEF]VM[/TIEF] = " & CurFastener.SingleParamterList1(3).ToString("0.0") & "cm")

                Case "MELLENIA", "VELRETIX"
                    .Add("Schrauben", nGrp.ToString("0") & " x " & CurFastener.VM_Typ & " " & CurFastener.Kopfform & " " & (CurFastener.d_1 * 10).ToString("0.0") & "x" & (CurFastener.l_s * 10).ToString("0") & " gem. " & CurFastener.ZulNr & " (Art.-Nr. " & CurFastener.ArtNr & ")")

            End Select


            'Nachweis GTN
            If CurVar.check_GTN Then
                ' The check flags pass CurVar's switches through as the text TRUE or FALSE.
                .Add("CHECK_GTN", "TRUE")
            Else
                .Add("CHECK_GTN", "FALSE")
            End If

            'Nachweis Eigenfrqequenz
            If CurVar.check_Eigenfrequenz Then
                .Add("CHECK_EIGENFREQUENZ", "TRUE")
            Else
                .Add("CHECK_EIGENFREQUENZ", "FALSE")
            End If

            ' Deflection limits are the span over 300 and over 200: LSys 450 gives "1.50" and
            ' "2.25".
            .Add("zul_w1", (CurVar.LSys / 300).ToString("0.00"))
            .Add("zul_w2", (CurVar.LSys / 200).ToString("0.00"))
            .Add("w_Qinst_1", CurCalculationPara.max_wq_inst.ToString("0.00"))
            .Add("w_Qinst_2", CurCalculationPara.max_w_fin1.ToString("0.00"))
            .Add("w_quasi_staendig", CurCalculationPara.max_w_fin2.ToString("0.00"))

            .Add("NameSB", CurVar.SachbearbeiterName)
            ' The phone and fax values get their label prefix only when a value is set, so an
            ' unset field adds no separator.
            .Add("TelSB", CType(IIf(CurVar.SachbearbeiterTel = "", "", ", Tel " & CurVar.SachbearbeiterTel), String))
            .Add("FaxSB", CType(IIf(CurVar.SachbearbeiterFax = "", "", ", Fax " & CurVar.SachbearbeiterFax), String))
            ' The custom format fixes day.month.year with literal dots, whatever the current
            ' culture.
            .Add("Datum", Today.ToString("dd.MM.yyyy"))
            .Add("CodeTimber", NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER)
            .Add("CodeLoads", NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_LOADS)

            ' Called last because, besides returning the table text, it adds LoadFactor and qComb
            ' keys to the same dictionary.
            .Add("TableLoadCombination", get_PrintCodeLoadCombinattion(CurVar))


        End With

        Return OutputVar
    End Function

    ''' <summary>
    ''' Builds the load-combination table as a markup string: a title line, a framed six-column
    ''' header, one row per combination, and a closing line. It also writes each factor and combined
    ''' load into OutputVar, so it relies on OutputVariablesM14 having cleared the dictionary, and a
    ''' second call during the same fill would throw on duplicate keys.
    ''' </summary>
    Private Function get_PrintCodeLoadCombinattion(ByVal CurVar As StatikM14_BerechnungIso) As String
        'Ausgabe der Lastkombinationen in einer Tabelle
        Dim Val(5) As String
        'Einwirkung Stanadrd ist immer 1
        Val(1) = MyDBControl.get_TextByTextID("000KLED1", MyDBControl.KennungSpracheOutput)
        'Einwirkung Wind ist immer 2
        Val(2) = MyDBControl.get_TextByTextID("000KLED2", MyDBControl.KennungSpracheOutput)
        'Einwirkung Schnee ist immer 3
        Val(3) = MyDBControl.get_TextByTextID("000KLED3", MyDBControl.KennungSpracheOutput)
        'Einwirkung Sonstige 1= 4
        Val(4) = MyDBControl.get_TextByTextID("000KLED4", MyDBControl.KennungSpracheOutput)
        'Einwirkung Sonstige 2= 5
        Val(5) = MyDBControl.get_TextByTextID("000KLED5", MyDBControl.KennungSpracheOutput)

        Dim Ausgabe As String
        Ausgabe = "[TAB][COL]100/L[/COL][/TAB]"
        Ausgabe = Ausgabe & "[LINE][FONT]NAME=Microsoft Sans Serif,SIZE=10,BOLD[/FONT]"
        Ausgabe = Ausgabe & "[FIXLH]1.1[/FIXLH]"
        Ausgabe = Ausgabe & "[TXTID]MXX-P-0022[/TXTID][/LINE]"
        ' Six centred columns of width 15, matching the six pipe-separated cells of each row:
        ' number, three factors, q and duration text.
        Ausgabe = Ausgabe & "[TAB][COL]15/C,15/C,15/C,15/C,15/C,15/C"
        Ausgabe = Ausgabe & "[/COL]SPACE=2,FRAME=1111/1111/1111/1111/1111/1111[/TAB]" & vbCrLf
        Ausgabe = Ausgabe & "[LINE][FONT]NAME=Microsoft Sans Serif,SIZE=10[/FONT]"

        Ausgabe = Ausgabe & "[TXTID]MXX-P-0020[/TXTID]|" & "g[TIEF]k[/TIEF]" & "|" & "p[TIEF]1,k[/TIEF]" & "|" & "p[TIEF]2,k[/TIEF]" & "|" & "q[TIEF]d[/TIEF]" & "|" & "KLED[/LINE]" & vbCrLf

        ' GetUpperBound(1) is the last combination index, so the rows follow the matrix's second
        ' dimension. The first dimension is read only at rows 0 to 2, the factors printed under g,
        ' p1 and p2.
        For i = 0 To CurVar.LoadFactorMatrixStressAnalysis.GetUpperBound(1)
            Ausgabe = Ausgabe & "[LINE]" & CStr(i + 1) & "|"
            For j = 0 To 2
                ' Keys combine the factor row with the two-digit combination index: factor 1 of
                ' combination 3 becomes "LoadFactor1-03".
                OutputVar.Add("LoadFactor" & j & "-" & i.ToString("00"), CurVar.LoadFactorMatrixStressAnalysis(j, i).ToString("0.00"))
                Ausgabe &= CurVar.LoadFactorMatrixStressAnalysis(j, i).ToString("0.00") & "|"
            Next

            ' qComb keeps the raw combined load while the table cell shows it times 100: 0.050 is
            ' stored as "0.05" and printed as "5.00".
            OutputVar.Add("qComb" & i.ToString("00"), CurVar.CombinatedLoads(i)(0).ToString("0.00"))
            Ausgabe &= (100 * CurVar.CombinatedLoads(i)(0)).ToString("0.00") & "|"
            ' The second entry of the combination, cast to Integer, selects the duration text from
            ' Val, where values 1 to 5 map to the texts loaded above; an index outside 0 to 5
            ' throws IndexOutOfRangeException.
            Ausgabe &= Val(CInt(CurVar.CombinatedLoads(i)(1))) & "[/LINE]"

        Next

        'Tabelle abschließen

        Ausgabe = Ausgabe & "[TAB][COL]100/L[/COL][/TAB]"
        ' Closes the table with a single-column layout and a blank line.
        Ausgabe = Ausgabe & "[LINE] [/LINE]" & vbCrLf

        Return Ausgabe
    End Function

End Class
