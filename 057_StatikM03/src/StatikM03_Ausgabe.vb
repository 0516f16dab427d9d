' Collects the formatted values for the report of one screw connection check. It writes them as
' named string entries into the shared OutputVariables collection, which is not declared in this
' class, and reads the screw list SrListe and the active norm CurrentNorm, which are not declared
' here either. A caller first assigns StatikM_Berechnung_Obj, which also fixes FIRM, and
' CurSachbearbeiter. It then calls set_OutputVariablesM03 with a result record and an index into
' SrListe. That method runs the check for the chosen screw, clears the collection and refills it
' in a fixed order: connection data, the person responsible, the date and the norm codes. Firm
' code, norm code, connection type and fastener group decide which keys are written, how numbers
' are scaled and what formula text is shown.
Imports Ausgabe.AusgabeKonstruktor
Imports AllgemeineRoutinen.AllgemeineRoutinenClass
Imports NormEinstellungen.NormEinstellungenClass
Imports StatikSchrauben
Imports VMTreeVerwalten.VM_TreeVerwaltenClass
Imports System.Math

''' <summary>
''' Builds the report variables from a StatikM03_Berechnung object. It keeps only the firm code and
''' the person data as its own state.
''' </summary>
Public Class StatikM03_Ausgabe
    ''' <summary>
    ''' Calculation object that runs the check for a selected screw. Its FIRM is copied into _FIRM
    ''' when it is assigned.
    ''' </summary>
    Private _StatikM_Berechnung_Obj As StatikM03_Berechnung
    Private _AusgabeFormelObj As Ausgabe.AusgabeFormel
    ''' <summary>
    ''' Firm code copied from the calculation object. It chooses the number scaling and which screw
    ''' description is written.
    ''' </summary>
    Private _FIRM As String
    ''' <summary>
    ''' Person whose name, phone and fax are added after the calculated values.
    ''' </summary>
    Private _CurSachbearbeiter As StructurenDefinieren.SructurenDefInterface.PrivatePropertiesSachbearbeiter

    '#######################################################################################
    ' Die Variablen können unabhänig von der Schraubensuche belegt werden
    '####################################################################################
    Public Property StatikM_Berechnung_Obj As StatikM03_Berechnung
        Get
            Return _StatikM_Berechnung_Obj
        End Get
        Set(value As StatikM03_Berechnung)
            ' The assigned object must not be Nothing, because its FIRM is read on the next line.
            ' Changing FIRM on the object later does not update the copy held here.
            _StatikM_Berechnung_Obj = value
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
    ''' Only the StatikM_Berechnung_Obj setter changes this value, so it is empty until that
    ''' property has been assigned.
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
    ''' Entry point for one screw. The first call clears OutputVariables and the later calls only
    ''' add to it, so this order has to stay. If the person, date or norm entries were written
    ''' first, the clear would remove them.
    ''' </summary>
    Public Sub set_OutputVariablesM03(CurVar As StatikM03_Berechnung.Statik_M03, SchraubenIndex As Integer)
        set_OutputVariablesM03_WithoutSachbearbeiter(CurVar, SchraubenIndex)

        set_OutputVariablesM03_Sachbearbeiter()

        set_OutputVariablesM03_Datum()

        set_OutputVariablesM03_Norm()

    End Sub

    ''' <summary>
    ''' Does the main work for set_OutputVariablesM03. It can also be called alone when no person
    ''' data is wanted, and it leaves the collection holding only connection and screw values.
    ''' </summary>
    Sub set_OutputVariablesM03_WithoutSachbearbeiter(CurVar As StatikM03_Berechnung.Statik_M03, SchraubenIndex As Integer)
        ' Stays Nothing unless a reinforcement or intermediate layer exists, so HEADER_V is then
        ' added as Nothing.
        Dim txtHeader_V As String = Nothing
        ' Number of shear planes the resistance is shared over. The two-shear connection types set
        ' it to 2, and the per-row resistances and the F_vRd text are divided by it.
        Dim multVar As Integer = 1
        ' Runs the check for this result and screw before anything is read from CurVar, so every
        ' value below comes after that call.
        StatikM_Berechnung_Obj.Nachweis_M03_ForSelectedScrew(CurVar, SrListe(SchraubenIndex))

        ' Starts from an empty collection, so keys left over from an earlier screw cannot leak in
        ' and the Add calls below do not meet keys from a previous run.
        OutputVariables.Clear()


        ' The PRIROTO firm gets scaled whole-number output and all other firms get unscaled
        ' values with two decimals. For example, R_d = 2.5 prints "2500" for PRIROTO and
        ' "2.50" otherwise. A thickness of 1.6 prints "16.0" against "1.6", and M_y = 0.25
        ' prints "2500" against "0.25".
        Dim Rd_Multi, l_Multi, kUnity_Format, tFh_Format As Integer
        ' kUnity_Format and tFh_Format are plain multipliers despite their names. The format
        ' pattern itself is held only in the string variables.
        Dim Rd_Format, Ch_tFh_Format As String

        ' Only this exact firm code gets the scaled whole-number settings. Any other code,
        ' including an empty one, takes the Else branch.
        If FIRM = "PRIROTO" Then
            Rd_Multi = 1000
            Rd_Format = "0"
            l_Multi = 10
            kUnity_Format = 10
            Ch_tFh_Format = "0.0"

            tFh_Format = 10000
            Rd_Format = "0"

        Else
            l_Multi = 1
            Rd_Format = "0.00"
            Rd_Multi = 1
            kUnity_Format = 1
            Ch_tFh_Format = "0.00"

            tFh_Format = 1
            Rd_Format = "0.00"
        End If


        With OutputVariables

            ' Chooses the norm reference texts. DIN and the default branch add all of VAR_CODEDEF,
            ' VAR_CODEDEF_AX, VAR_CODEDEF_L and VAR_NADDEF. SIA265 adds only VAR_CODEDEF. Every
            ' branch adds VAR_CODEDEF, which BOX_TEXT_1 later refers to by name.
            Select Case CurrentNorm.NormKennung_TIMBER
                Case "DIN1052:2008-12"
                    .Add("VAR_CODEDEF", "[TXTID]M03-P-0127h[/TXTID]")
                    ' Crossed-screw group 6 gets a different axial reference text from all other
                    ' groups.
                    If SrListe(SchraubenIndex).VM_Grp = 6 Then
                        .Add("VAR_CODEDEF_AX", "[TXTID]M03-P-0127h[/TXTID], [TXTID]M03-P-0204h[/TXTID]") '"NADelV127WU, NADelV204WU"
                    Else
                        .Add("VAR_CODEDEF_AX", "[TXTID]M03-P-0127h[/TXTID], [TXTID]M03-P-0201h[/TXTID]") '"NADelV127WU, NADelV201WU"
                    End If
                    .Add("VAR_CODEDEF_L", "[TXTID]M03-P-0127h[/TXTID], [TXTID]M03-P-0203h[/TXTID]") '"NADelV127WU, NADelV203WU"
                    .Add("VAR_NADDEF", "[TXTID]M03-P-0127h[/TXTID]") '"NADelV127WU"
                Case "SIA265"
                    .Add("VAR_CODEDEF", "SIA 265")
                ' Any norm code other than the two above is treated as the Eurocode case, and its
                ' national annex code then picks the VAR_NADDEF text.
                Case Else
                    .Add("VAR_CODEDEF", "[TXTID]M03-P-0126h[/TXTID]") '"NADelV126WU"
                    .Add("VAR_CODEDEF_AX", "[TXTID]M03-P-0126h[/TXTID], [TXTID]M03-P-0200h[/TXTID]") '"NADelV126WU, NADelV200WU"
                    .Add("VAR_CODEDEF_L", "[TXTID]M03-P-0126h[/TXTID], [TXTID]M03-P-0202h[/TXTID]") '"NADelV126WU, NADelV202WU"

                    ' An annex code not listed here adds no VAR_NADDEF entry.
                    Select Case CurrentNorm.KennungNAD_EC5
                        Case "XX"
                            .Add("VAR_NADDEF", "[TXTID]M03-P-0126h[/TXTID]")    '"NADelV126WU"
                        Case "D"
                            .Add("VAR_NADDEF", "[TXTID]M03-P-0180h[/TXTID]")    '"NADelV180WU"
                        Case "GB"
                            .Add("VAR_NADDEF", "[TXTID]M03-P-0181h[/TXTID]")    '"NADelV181WU"
                        Case "F"
                            .Add("VAR_NADDEF", "[TXTID]M03-P-0182h[/TXTID]")    '"NADelV182WU"
                        Case "NL"
                            .Add("VAR_NADDEF", "[TXTID]M03-P-0183h[/TXTID]")    '"NADelV183WU"
                        Case "A"
                            .Add("VAR_NADDEF", "[TXTID]M03-P-0184h[/TXTID]")    '"NADelV184WU"
                        Case "DK"
                            .Add("VAR_NADDEF", "[TXTID]M03-P-0185h[/TXTID]")    '"NADelV185WU"
                        Case "SWE"
                            .Add("VAR_NADDEF", "[TXTID]M03-P-0186h[/TXTID]")    '"NADelV186WU"
                        Case "CZ"
                            .Add("VAR_NADDEF", "[TXTID]M03-P-0187h[/TXTID]")    '"NADelV187WU"
                        Case "I"
                            .Add("VAR_NADDEF", "[TXTID]M03-P-0188h[/TXTID]")    '"NADelV188WU"
                    End Select

            End Select
            ' Sets the per-type layout keys. Mat_BT2 and VAR1_HEADER are read back below, so V_Typ
            ' is expected to be one of these five codes. Types ending in a second member, HHH, SHS
            ' and HSH, count as two-shear and set multVar to 2.
            Select Case CurVar.Connection.V_Typ
                Case "HH"
                    .Add("Mat_BT2", "H")
                    .Add("Schnittigkeit", "1")
                    .Add("FormelRd", "(R[TIEF]min,d[/TIEF] + [SYM]D[/SYM]R[TIEF]d[/TIEF])")
                    .Add("VAR1_HEADER", CurVar.Connection.Holz1.MatProp.Material.Name)
                    .Add("TabVAR", "12")
                Case "HHH"
                    .Add("Mat_BT2", "H")
                    .Add("Schnittigkeit", "2")
                    .Add("FormelRd", "R[TIEF]min,d[/TIEF]")
                    .Add("VAR1_HEADER", CurVar.Connection.Holz1.MatProp.Material.Name)
                    .Add("TabVAR", "12")
                    multVar = 2
                Case "SH"
                    .Add("Mat_BT2", "S")
                    .Add("Schnittigkeit", "1")
                    .Add("FormelRd", "Min[R[TIEF]min,d[/TIEF] + [SYM]D[/SYM]R[TIEF]d[/TIEF]; V[TIEF]l,R,d[/TIEF]]")
                    .Add("VAR1_HEADER", "[TXTID]03grp23[/TXTID]") '"Stabdübel"
                    .Add("TabVAR", "1") 'Text
                Case "SHS"
                    .Add("Mat_BT2", "S")
                    .Add("Schnittigkeit", "2")
                    .Add("FormelRd", "Min[R[TIEF]min,d[/TIEF]; 2 · V[TIEF]l,R,d[/TIEF]]")
                    .Add("VAR1_HEADER", "[TXTID]03grp23[/TXTID]") '"Stabdübel"

                    .Add("TabVAR", "1") 'Text 
                    multVar = 2
                Case "HSH"
                    .Add("Mat_BT2", "S")
                    .Add("Schnittigkeit", "2")
                    .Add("FormelRd", "Min[R[TIEF]min,d[/TIEF]; V[TIEF]l,R,d[/TIEF]]")
                    .Add("VAR1_HEADER", CurVar.Connection.Holz1.MatProp.Material.Name)
                    .Add("TabVAR", "1") 'Text
                    multVar = 2
            End Select

            ' The header is extended only when the list entry exists and has a tree node. For
            ' example, a material name gets wrapped as "(name + path part)", where the part is
            ' taken from the node's backslash-separated FullPath with index 1.
            If Not IsNothing(SrListe(SchraubenIndex)) Then
                If Not SrListe(SchraubenIndex).VM_Node Is Nothing Then

                    .Item("VAR1_HEADER") = "(" & OutputVariables.Item("VAR1_HEADER") & " + " & get_xTeilKette(SrListe(SchraubenIndex).VM_Node.FullPath, "\"c, 1) & ")"

                End If
            End If

            ' The second member's caption depends on Mat_BT2. Timber-timber types use the second
            ' timber caption and steel types use the steel caption.
            .Add("BT1_HL", CurVar.CaptionHolz1)
            If OutputVariables.Item("Mat_BT2") = "H" Then
                .Add("BT2_HL", CurVar.CaptionHolz2)
            Else
                .Add("BT2_HL", CurVar.CaptionStahl)
            End If
            ' Thickness is scaled by l_Multi, and the grain angle is converted from radians. For
            ' example, 0.5236 rad times 180/PI prints "30.0".
            .Add("t1", (CurVar.Connection.Holz1.t * l_Multi).ToString("0.0"))
            .Add("Mat1", CurVar.Connection.Holz1.MatProp.Material.Name)
            .Add("FKL1", CurVar.Connection.Holz1.MatProp.FKL.Name)
            .Add("KFW1", (CurVar.Connection.Holz1.KF_Winkel * 180 / PI).ToString("0.0"))
            .Add("roh1", CurVar.Connection.Holz1.MatProp.charWerte.ROH.ToString("0"))
            .Add("f_h1k", (CurVar.Connection.Holz1.MatProp.Lockleibung.f_hALFAk * kUnity_Format).ToString(Ch_tFh_Format))
            ' Design embedment strength = k_mod·f_hk/GAMMA_M. For k_mod = 0.8, f_hk = 2.5 and
            ' GAMMA_M = 1.3 this is 1.538, printed "1.54", or "15.4" with the PRIROTO factor
            ' 10.
            .Add("f_h1d", (CurVar.Connection.Holz1.MatProp.k_mod * CurVar.Connection.Holz1.MatProp.Lockleibung.f_hALFAk * kUnity_Format / CurVar.Connection.Holz1.MatProp.charWerte.GAMMA_M).ToString(Ch_tFh_Format))
            .Add("k_mod1", CurVar.Connection.Holz1.MatProp.k_mod.ToString("0.00"))
            .Add("GAMMA_M_MAT1", CurVar.Connection.Holz1.MatProp.charWerte.GAMMA_M.ToString("0.00"))

            ' The second timber member is always written, even for steel-to-timber types, so
            ' CurVar.Connection.Holz2 has to be present for every type.
            .Add("t2", (CurVar.Connection.Holz2.t * l_Multi).ToString("0.0"))
            .Add("Mat2", CurVar.Connection.Holz2.MatProp.Material.Name)
            .Add("FKL2", CurVar.Connection.Holz2.MatProp.FKL.Name)
            .Add("KFW2", (CurVar.Connection.Holz2.KF_Winkel * 180 / PI).ToString("0.0"))
            .Add("roh2", CurVar.Connection.Holz2.MatProp.charWerte.ROH.ToString("0"))
            .Add("f_h2k", (CurVar.Connection.Holz2.MatProp.Lockleibung.f_hALFAk * kUnity_Format).ToString(Ch_tFh_Format))
            .Add("f_h2d", (CurVar.Connection.Holz2.MatProp.k_mod * CurVar.Connection.Holz2.MatProp.Lockleibung.f_hALFAk * kUnity_Format / CurVar.Connection.Holz2.MatProp.charWerte.GAMMA_M).ToString(Ch_tFh_Format))
            .Add("k_mod2", CurVar.Connection.Holz2.MatProp.k_mod.ToString("0.00"))
            .Add("GAMMA_M_MAT2", CurVar.Connection.Holz2.MatProp.charWerte.GAMMA_M.ToString("0.00"))

            ' Steel plate thickness is always multiplied by 10, whatever the firm. For example, t
            ' = 0.5 prints "5.0".
            .Add("tSt", (CurVar.Connection.Stahl.t * 10).ToString("0.0"))
            .Add("StGuete", CurVar.Connection.Stahl.Bezeichnung)
            .Add("f_yk", CurVar.Connection.Stahl.f_yk.ToString("0.00"))
            ' Steel-side resistance uses the same firm scaling as all other resistances.
            .Add("V_lRd", (CurVar.Connection.NW_Stahl.R_d * Rd_Multi).ToString(Rd_Format))

            ' A reinforcement takes precedence over an intermediate layer when both flags are set.
            ' Either one appends "V" to the table code, so "12" becomes "12V".
            If CurVar.Connection.ZwischenSchichtVorh Or CurVar.Connection.VerstaerkungVorh Then
                .Item("TabVAR") = .Item("TabVAR") & "V"
                .Add("ZusatzSchicht", "True")
                If CurVar.Connection.VerstaerkungVorh Then
                    .Add("BemZusatz1", "VERSTAERKUNG")
                    .Add("ZwischenSchicht", "False")
                    txtHeader_V = "[TXTID]M03-P-0050[/TXTID]"
                    .Add("INDEX_V", "v")
                Else
                    .Add("BemZusatz1", "ZWISCHENSCHICHT")
                    .Add("ZwischenSchicht", "True")
                    .Add("INDEX_V", "zw")
                    ' A rigid intermediate layer and a non-rigid one get different header texts,
                    ' while both use the index "zw".
                    If CurVar.Connection.StarreZwischenSchicht Then
                        txtHeader_V = "[TXTID]M03-P-0051[/TXTID]"

                    Else
                        txtHeader_V = "[TXTID]M03-P-0052[/TXTID]"
                    End If
                End If
            Else
                .Add("BemZusatz1", "-")
                .Add("ZusatzSchicht", "False")
                .Add("ZwischenSchicht", "False")
            End If
            .Add("HEADER_V", txtHeader_V)
            ' The reinforcement values are written even when no extra layer exists, so
            ' CurVar.Connection.Verstaerkung has to be present in every case.
            .Add("t_V", (CurVar.Connection.Verstaerkung.t * l_Multi).ToString("0.0"))
            .Add("MAT_V", CurVar.Connection.Verstaerkung.MatProp.Material.Name)
            .Add("FKL_V", CurVar.Connection.Verstaerkung.MatProp.FKL.Name)
            .Add("KFW_V", (CurVar.Connection.Verstaerkung.KF_Winkel * 180 / PI).ToString("0.0"))
            .Add("ROH_V", CurVar.Connection.Verstaerkung.MatProp.charWerte.ROH.ToString("0"))
            .Add("f_hVk", (CurVar.Connection.Verstaerkung.MatProp.Lockleibung.f_hALFAk * kUnity_Format).ToString(Ch_tFh_Format))

            .Add("f_hVd", (CurVar.Connection.Verstaerkung.MatProp.k_mod * CurVar.Connection.Verstaerkung.MatProp.Lockleibung.f_hALFAk * kUnity_Format / CurVar.Connection.Verstaerkung.MatProp.charWerte.GAMMA_M).ToString(Ch_tFh_Format))
            .Add("k_mod_V", CurVar.Connection.Verstaerkung.MatProp.k_mod.ToString("0.00"))
            .Add("GAMMA_M_MAT_V", CurVar.Connection.Verstaerkung.MatProp.charWerte.GAMMA_M.ToString("0.00"))
            ' Group 6 under DIN splits on the head-to-shank ratio. For example, d_1 = 0.6 and d_k
            ' = 5.0 gives 5.0 <= 6.0, so "6a". SIA265 adds no VM_GRP for either group.
            If SrListe(SchraubenIndex).VM_Grp = 6 Then
                Select Case CurrentNorm.NormKennung_TIMBER
                    Case "DIN1052:2008-12"
                        If SrListe(SchraubenIndex).d_k <= 10 * SrListe(SchraubenIndex).d_1 Then
                            .Add("VM_GRP", "6a")
                        Else
                            .Add("VM_GRP", "6b")
                        End If
                    Case "SIA265"
                    Case Else
                        .Add("VM_GRP", "6EC")
                End Select
            Else

                Select Case CurrentNorm.NormKennung_TIMBER
                    Case "DIN1052:2008-12"
                        .Add("VM_GRP", "4")
                    Case "SIA265"
                    Case Else
                        .Add("VM_GRP", "4EC")
                End Select
            End If


            ' Template flags are written as the strings "TRUE" and "FALSE", not as Boolean values.
            If CurVar.Connection.VM.Klammer30Gedreht Then
                .Add("Klammer30", "TRUE")
            Else
                .Add("Klammer30", "FALSE")
            End If

            'Verdrehsicherung
            'False, wenn in DB-verdrwei = "nicht verfügbar"oder = "An Seitenholz"' entfernt
            'True wenn in DB-verdrwei = "beliebig" ist
            If CurVar.Korrosionsgefahr Then
                .Add("Korrosion", "TRUE")   '"beliebig"
            Else
                .Add("Korrosion", "FALSE")  ',"nicht verfügbar"
            End If


            'Schraube
            Select Case FIRM
                Case "SOLLAVO", "TORDETRO", "GALDETRA", "BELVARIA"
                    'Die Firmen geben nur die Artikelnummer an
                    .Add("Schraube", "1 x " & SrListe(SchraubenIndex).VM_Typ & _
                         " " & SrListe(SchraubenIndex).Kopfform & " " & _
                         (SrListe(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" & (SrListe(SchraubenIndex).l_s * 10).ToString("0") & _
                         " (Art.-Nr. " & SrListe(SchraubenIndex).ArtNr & ")")
                Case "MELLENIA", "VELRETIX"
                    'Die Firmen geben Artikelnummer und Zulassungsnummer an
                    .Add("Schraube", "1 x " & SrListe(SchraubenIndex).VM_Typ & _
                         " " & SrListe(SchraubenIndex).Kopfform & " " & _
                         (SrListe(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" & (SrListe(SchraubenIndex).l_s * 10).ToString("0") & _
                         " gem. " & SrListe(SchraubenIndex).ZulNr & " (Art.-Nr. " & SrListe(SchraubenIndex).ArtNr & ")")
                ' For the scaling firm the description is split into two parts. Group 5 screws and
                ' screws without a tree node get no path parts. The others append path parts 1 and
                ' 2 of the node's FullPath and end with the article number from the connection's
                ' main parameters.
                Case "PRIROTO"
                    'Artikelnummnr überschreiben
                    .Add("ArtNr_VM", "(" & SrListe(SchraubenIndex).ArtNr & ")")
                    If SrListe(SchraubenIndex).VM_Grp = 5 OrElse SrListe(SchraubenIndex).VM_Node Is Nothing Then
                        .Add("Schraube", SrListe(SchraubenIndex).VM_Name)
                        .Add("SchraubePart1", SrListe(SchraubenIndex).NamePart1)
                        .Add("SchraubePart2", SrListe(SchraubenIndex).NamePart2 & " (" & CurVar.Connection.VM.MainParas.ArtNr & ")")
                    Else
                        .Add("Schraube", SrListe(SchraubenIndex).VM_Name & " - " & get_xTeilKette(SrListe(SchraubenIndex).VM_Node.FullPath, "\"c, 2))
                        .Add("SchraubePart1", SrListe(SchraubenIndex).NamePart1)
                        .Add("SchraubePart2", SrListe(SchraubenIndex).NamePart2 & get_xTeilKette(SrListe(SchraubenIndex).VM_Node.FullPath, "\"c, 1) & ", " & get_xTeilKette(SrListe(SchraubenIndex).VM_Node.FullPath, "\"c, 2) & " (" & CurVar.Connection.VM.MainParas.ArtNr & ")")
                    End If

            End Select


            'Kraftumlenkung

            '2012.06.16
            'Das betrifft immer die Holzteile (und nicht die richtige Mitte der Statik_VerbindungsmittelAllgemein)
            'deshalb immer "TypConnector" = "SCHRAUBE_PARA3"
            If FIRM = "PRIROTO" Then
                ' The connector type is chosen by picture index and only for the scaling firm. An
                ' index outside the listed ranges adds no TypConnector key.
                Select Case SrListe(SchraubenIndex).ImgIndex
                    Case 0 To 18
                        'Nagelklammer, Nagelklammer, Nagelklammer Verzinkt, Nagelklammer Verzinkt, Nagelklammer Verzinkt, Nagelklammer verzinkt, Nagelklammer verzinkt
                        .Add("TypConnector", "NAGEL-KLAMMER")
                    Case 20 To 22, 26 To 30, 32  'Klammer Hafterschluss, hafterschluss, hafterschluss EC5 eingebaut
                        .Add("TypConnector", "SCHRAUBE_PARA1")
                    Case 23 To 25, 33
                        .Add("TypConnector", "SCHRAUBE_PARA2")

                    Case 19, 31
                        '2012.06.16
                        .Add("TypConnector", "SCHRAUBE_PARA3")
                End Select
            End If

            ' The effective lengths of head, shank and tip use the length factor. The setting
            ' depth s_VM is written unscaled.
            .Add("l_effKopf", (CurVar.Connection.VM.VMKopf.L_ef * l_Multi).ToString("0.0"))
            .Add("l_effSchaft", (CurVar.Connection.VM.VMSchaft.L_ef * l_Multi).ToString("0.0"))
            .Add("l_effSpitze", (CurVar.Connection.VM.VMSpitze.L_ef * l_Multi).ToString("0.0"))
            .Add("s_VM", CurVar.Connection.VM.Setztiefe.ToString("0.0"))
            ' Withdrawal parameters use the strength multiplier but keep a fixed "0.00" pattern,
            ' unlike the embedment strengths, which use Ch_tFh_Format.
            .Add("f_1k_Kopf", (CurVar.Connection.VM.VMKopf.f1k * kUnity_Format).ToString("0.00"))
            .Add("f_1k_Schaft", (CurVar.Connection.VM.VMSchaft.f1k * kUnity_Format).ToString("0.00"))
            .Add("f_1k_Spitze", (CurVar.Connection.VM.VMSpitze.f1k * kUnity_Format).ToString("0.00"))
            .Add("f_2k_Kopf", (CurVar.Connection.VM.VMKopf.f2k * kUnity_Format).ToString("0.00"))
            .Add("f_2k_Schaft", (CurVar.Connection.VM.VMSchaft.f2k * kUnity_Format).ToString("0.00"))
            .Add("f_2k_Spitze", (CurVar.Connection.VM.VMSpitze.f2k * kUnity_Format).ToString("0.00"))

            ' M_y uses the 10000 factor for PRIROTO, so 0.25 prints "2500".
            .Add("M_yk", (CurVar.Connection.VM.MainParas.M_yk * tFh_Format).ToString(Rd_Format))
            .Add("M_yd", (CurVar.Connection.VM.MainParas.M_yd * tFh_Format).ToString(Rd_Format))
            ' g_M_VM is filled from g_Max, while GAMMA_M_VM further down is filled from g_M.
            .Add("g_M_VM", SrListe(SchraubenIndex).g_Max.ToString("0.00"))

            'Bei der Ausnutzung ist AXK_35.Value auf den Wert 350 fix vorgegeben
            'und nicht auf SrListe(SchraubenIndex).f_axk
            If SrListe(SchraubenIndex).VM_Grp = 6 Then
                ' Group 6 shows each part's axial value halved and the total doubled. For example,
                ' with MainParas.R_axd = 1.2 and no scaling, R_axd_0 prints "2.40" and F_axRd
                ' prints "2 · 1.20 = 2.40", while a part value of 1.2 prints "0.60".
                .Add("R_axk_Kopf", (CurVar.Connection.VM.VMKopf.R_axk * Rd_Multi / 2).ToString(Rd_Format))
                .Add("R_axk_Schaft", (CurVar.Connection.VM.VMSchaft.R_axk * Rd_Multi / 2).ToString(Rd_Format))
                .Add("R_axk_Spitze", (CurVar.Connection.VM.VMSpitze.R_axk * Rd_Multi / 2).ToString(Rd_Format))
                .Add("R_axd_Kopf", (CurVar.Connection.VM.VMKopf.R_axd * Rd_Multi / 2).ToString(Rd_Format))
                .Add("R_axd_Schaft", (CurVar.Connection.VM.VMSchaft.R_axd * Rd_Multi / 2).ToString(Rd_Format))
                .Add("R_axd_Spitze", (CurVar.Connection.VM.VMSpitze.R_axd * Rd_Multi / 2).ToString(Rd_Format))

                .Add("R_axd_0", (2 * CurVar.Connection.VM.MainParas.R_axd * Rd_Multi).ToString(Rd_Format))
                .Add("F_axRd", "2 · " & (CurVar.Connection.VM.MainParas.R_axd * Rd_Multi).ToString(Rd_Format) & " = " & (2 * CurVar.Connection.VM.MainParas.R_axd * Rd_Multi).ToString(Rd_Format)) 'F_ax_vRd_0_Text
            Else
                .Add("R_axk_Kopf", (CurVar.Connection.VM.VMKopf.R_axk * Rd_Multi).ToString(Rd_Format))
                .Add("R_axk_Schaft", (CurVar.Connection.VM.VMSchaft.R_axk * Rd_Multi).ToString(Rd_Format))
                .Add("R_axk_Spitze", (CurVar.Connection.VM.VMSpitze.R_axk * Rd_Multi).ToString(Rd_Format))
                .Add("R_axd_Kopf", (CurVar.Connection.VM.VMKopf.R_axd * Rd_Multi).ToString(Rd_Format))
                .Add("R_axd_Schaft", (CurVar.Connection.VM.VMSchaft.R_axd * Rd_Multi).ToString(Rd_Format))
                .Add("R_axd_Spitze", (CurVar.Connection.VM.VMSpitze.R_axd * Rd_Multi).ToString(Rd_Format))

                .Add("R_axd_0", (CurVar.Connection.VM.MainParas.R_axd * Rd_Multi).ToString(Rd_Format))
                .Add("F_axRd", (CurVar.Connection.VM.MainParas.R_axd * Rd_Multi).ToString(Rd_Format)) 'F_ax_vRd_0_Text
            End If
            ' The characteristic total is never doubled, even in group 6.
            .Add("R_axk_0", (CurVar.Connection.VM.MainParas.R_axk * Rd_Multi).ToString(Rd_Format)) '"R_axk"
            ' The connection's axial design value is multiplied by the shear-plane factor here,
            ' but the interaction ratios below divide by the unmultiplied Connection.R_axd.
            .Add("R_axd", (CurVar.Connection.ScherflaechenMultiplikator * CurVar.Connection.R_axd * Rd_Multi).ToString(Rd_Format))

            'Der Sonderfall mit Stahlblechkontakt bei HWS-Holz
            'Wenn Holzdicke zwischen 1,5 * d und 2,5 *d ist Holzdicke/1000
            If CurVar.Connection.VM.MainParas.VM_ID = 472 And CurVar.Connection.V_Typ = "HH" And CurVar.Connection.Holz1.MatProp.Material.HWS And 1.5 * CurVar.Connection.VM.MainParas.d_1 <= CurVar.Connection.Holz1.t And CurVar.Connection.Holz1.t <= 2.5 * CurVar.Connection.VM.MainParas.d_1 Then
                ' The plate value is 7·d·(t − d)·100/1000. For example, d = 0.6 and t = 1.2 give
                ' 7·0.6·0.6·0.1 = 0.252.
                Dim R_axk_Platte_0 As Single = 7 * CurVar.Connection.VM.MainParas.d_1 * (CurVar.Connection.Holz1.t - CurVar.Connection.VM.MainParas.d_1) * 100 / 1000
                .Add("MinR_axk_Platte", "True")
                .Add("R_axk_Platte", (R_axk_Platte_0 * Rd_Multi).ToString(Rd_Format))
                ' The design value uses a fixed 1.3 instead of the material's GAMMA_M. For
                ' example, k_mod = 0.8 with 0.252 gives 0.155, which prints "0.16" unscaled.
                .Add("R_axd_Platte", (CurVar.Connection.Holz1.MatProp.k_mod * R_axk_Platte_0 / 1.3 * Rd_Multi).ToString(Rd_Format))
            Else
                .Add("MinR_axk_Platte", "False")

            End If


            .Add("vorgebohrt", IIf(CurVar.Connection.VM.Vorgebohrt, "TRUE", "FALSE"))
            ' Staples also get the drilling text followed by the 30° turn condition. Other types
            ' get only the drilling text.
            If SrListe(SchraubenIndex).VM_Typ = "4Klammer" Then
                If CurVar.Connection.VM.Vorgebohrt Then
                    .Add("Text_vorgebohrt", "[TXTID]M03-P-0028[/TXTID]" & " / " & "[TXTID]03grp16[/TXTID]" & " " & IIf(CurVar.Connection.VM.Klammer30Gedreht, "[SYM]grossergleich[/SYM] 30°", "< 30°"))   ' "Schraube in Vorbohrung" / Vorbohrung
                Else
                    .Add("Text_vorgebohrt", "[TXTID]M03-P-0029[/TXTID]" & " / " & "[TXTID]03grp16[/TXTID]" & " " & IIf(CurVar.Connection.VM.Klammer30Gedreht, "[SYM]grossergleich[/SYM] 30°", "< 30°")) '"Schraube in Bohrung eingedreht" / Bohrung
                End If
            Else
                If CurVar.Connection.VM.Vorgebohrt Then
                    .Add("Text_vorgebohrt", "[TXTID]M03-P-0028[/TXTID]") '"Schraube_in_Vorbohrung"
                Else
                    .Add("Text_vorgebohrt", "[TXTID]M03-P-0029[/TXTID]")  '"Schraube_in_Bohrung_eingedreht"
                End If
            End If

            ' The f_1k and f_2k formula texts come from a shared helper and are chosen by screw
            ' type.
            .Add("Formel_f1k", Statik_SchraubenTordetro.get_FormelText_f1k(SrListe(SchraubenIndex).VM_Typ))
            .Add("Formel_f2k", Statik_SchraubenTordetro.get_FormelText_f2k(SrListe(SchraubenIndex).VM_Typ))
            ' The head and withdrawal strengths are multiplied by a fixed 10, with no firm
            ' scaling.
            .Add("f_axk_350", (10 * SrListe(SchraubenIndex).f_axk).ToString("0.00"))
            .Add("f_headk_350", (10 * SrListe(SchraubenIndex).f_headk).ToString("0.00"))

            .Add("d1_VM", (10 * SrListe(SchraubenIndex).d_1).ToString("0.00"))
            ' For staples, the head field shows the staple width d_k and the thread field shows b.
            ' Screws instead report core diameter, head height and the head length minus k.
            If SrListe(SchraubenIndex).VM_Typ = "4Klammer" Then
                .Add("Text_dk", "[TXTID]M03-P-0161h[/TXTID]")  '"Klammerbreite" 
                .Add("SYM_dk", "b[TIEF]h[/TIEF]")
                .Add("dk_VM", (10 * SrListe(SchraubenIndex).d_k).ToString("0.00"))
                .Add("Text_l", "[TXTID]M03-P-0163h[/TXTID]")
                .Add("l_VM", (10 * SrListe(SchraubenIndex).l_s).ToString("0"))
                .Add("Text_lg", "[TXTID]M03-P-0165h[/TXTID]")
                .Add("lg_VM", (10 * SrListe(SchraubenIndex).b).ToString("0"))

            Else
                .Add("Text_dk", "[TXTID]M03-P-0162h[/TXTID]")  '"Kopfdurchmesser"
                .Add("d_KERN", (10 * SrListe(SchraubenIndex).d_2).ToString("0.00"))
                .Add("k_KOPF", (10 * SrListe(SchraubenIndex).k).ToString("0.00"))
                ' The head length is written as bKopf minus k. For example, bKopf = 1.5 and k =
                ' 0.3 prints "12".
                .Add("lgKOPF_VM", (10 * (SrListe(SchraubenIndex).bKopf - SrListe(SchraubenIndex).k)).ToString("0"))
                ' A single head diameter is shown for group 5, or when k rounds to zero at two
                ' decimals. Otherwise two values are shown, for example d_k = 1.2 and k = 0.8
                ' prints "12.00 / 8.00". The subscript is k for DIN and SIA265 and h for any other
                ' norm.
                If SrListe(SchraubenIndex).VM_Grp = 5 Or Round(SrListe(SchraubenIndex).k, 2) = 0 Then
                    Select Case CurrentNorm.NormKennung_TIMBER
                        Case "DIN1052:2008-12"
                            .Add("SYM_dk", "d[TIEF]k[/TIEF]")
                        Case "SIA265"
                            .Add("SYM_dk", "d[TIEF]k[/TIEF]")
                        Case Else
                            .Add("SYM_dk", "d[TIEF]h[/TIEF]")
                    End Select
                    .Add("dk_VM", (10 * SrListe(SchraubenIndex).d_k).ToString("0.00"))
                Else
                    Select Case CurrentNorm.NormKennung_TIMBER
                        Case "DIN1052:2008-12"
                            .Add("SYM_dk", "d[TIEF]k,1[/TIEF] / d[TIEF]k,2[/TIEF]")
                        Case "SIA265"
                            .Add("SYM_dk", "d[TIEF]k,1[/TIEF] / d[TIEF]k,2[/TIEF]")
                        Case Else
                            .Add("SYM_dk", "d[TIEF]h,1[/TIEF] / d[TIEF]h,2[/TIEF]")
                    End Select
                    .Add("dk_VM", (10 * SrListe(SchraubenIndex).d_k).ToString("0.00") & " / " & (10 * SrListe(SchraubenIndex).k).ToString("0.00"))
                End If

                ' "8Schrauben" gets its own length and thread-length captions. All other screw
                ' types share the default captions.
                If SrListe(SchraubenIndex).VM_Typ = "8Schrauben" Then
                    .Add("Text_l", "[TXTID]M03-P-0261[/TXTID]") 'Gesamtlänge 'l'/z
                Else
                    .Add("Text_l", "[TXTID]M03-P-0164h[/TXTID]")  '"Gesamtlänge 'l'"
                End If
                .Add("l_VM", (10 * SrListe(SchraubenIndex).l_s).ToString("0"))

                If SrListe(SchraubenIndex).VM_Typ = "8Schrauben" Then
                    .Add("Text_lg", "[TXTID]M03-P-0262[/TXTID]")  'Länge Schottnut 'lg'/z
                Else
                    .Add("Text_lg", "[TXTID]M03-P-0166h[/TXTID]")  '"Gewindelänge 'b'"
                End If
                .Add("lg_VM", (10 * SrListe(SchraubenIndex).b).ToString("0"))
            End If
            .Add("fu_VM", (10 * SrListe(SchraubenIndex).f_uk).ToString("0"))

            .Add("t_Schicht", SrListe(SchraubenIndex).Beschichtung.ToString("0.0"))
            .Add("GAMMA_M_VM", SrListe(SchraubenIndex).g_M.ToString("0.00"))
            ' The picture number is the screw's image index offset by 6. For example, ImgIndex 19
            ' gives 25. It is added as an Integer, not as text.
            .Add("PicNrVM", 6 + SrListe(SchraubenIndex).ImgIndex)   '"6+Bildindex der Schraubenart" vom VM_Tree

            ' The scaling firm gets extra explanatory texts. A screw type not listed adds no
            ' TEXT_LEFFEKTIV or VAR2_HEADER.
            If FIRM = "PRIROTO" Then
                Select Case SrListe(SchraubenIndex).VM_Typ
                    Case "1glattNagel"
                        .Add("TEXT_LEFFEKTIV", "[TXTID]M03-P-0060[/TXTID]") '"Leffektiv         = l - cb"
                        .Add("VAR2_HEADER", "[TXTID]M03-P-0063[/TXTID]") '"Klammer bzw. Nagel"
                    Case "2Nagelschrauben", "3Rillennagel"
                        .Add("TEXT_LEFFEKTIV", "[TXTID]M03-P-0061[/TXTID]") '"Leffektiv         = l"
                        .Add("VAR2_HEADER", "[TXTID]M03-P-0063[/TXTID]") '"Klammer bzw. Nagel"
                    Case "4Klammer"
                        .Add("TEXT_LEFFEKTIV", "[TXTID]M03-P-0062[/TXTID]") '"Leffektiv         = l /s"
                        .Add("VAR2_HEADER", "[TXTID]M03-P-0064[/TXTID]") '"Schraube"
                    Case "8Schrauben"
                        .Add("TEXT_LEFFEKTIV", "[TXTID]M03-P-0060a[/TXTID]") '"Leffektiv         = l - lp                               [z]"
                        .Add("VAR2_HEADER", "[TXTID]M03-P-0063[/TXTID]") '"Klammer bzw. Nagel"
                End Select
                .Add("BOX_TEXT_a", "[TXTID]M03-P-0130h[/TXTID] [TXTID]M03-P-0130hA[/TXTID]") '###Hoch# Stahl-Holz-Abscheren bei Nagel und Klammer erfolgt in Bandblechen.#Günstigsten Falls bei t = 0,5*d      ###
                .Add("BOX_TEXT_b", "[TXTID]M03-P-0131hA[/TXTID] [TXTID]M03-P-0131hB[/TXTID]") '###Hoch#Für Schnittigkeit 2 werden die Stahlbleche untereinander gesichert,                                   #um Momente zu vermeiden.                                                                                        ###
                .Add("BOX_TEXT_c", "[TXTID]M03-P-0132hA[/TXTID]") '   "Schiefgedrehte Schrauben (z.B. Nagelklammer) mit größerem Schraubendurchmesser nachrechnen.                                       #*Die Klammer wird in diesem Fall als eine Schraube mit d = 1.2*dvsx angesehen.*                         "
                ' The [VAR]VAR_CODEDEF[/VAR] placeholder points at the entry added by the norm
                ' branch above. Every norm branch adds that entry, so the reference always
                ' resolves.
                .Add("BOX_TEXT_1", "[TXTID]M03-P-0212hA[/TXTID] [VAR]VAR_CODEDEF[/VAR] [TXTID]M03-P-0212hB[/TXTID][TXTID]M03-P-0212hC[/TXTID]")  'Die zulässigen Tragfähigkeiten sind , die Angaben über die Charakteristischen Gewindeauszugs- und Drehsicherungswerte entsprechend Zulassungen sowie den Empfehlungen des Herstellers ermittelt worden.
            End If

            '########################################################################################################################################################################
            '########################################################################################################################################################################
            ' Statik_Verbindungsmittel A-Parameter
            '########################################################################################################################################################################
            '########################################################################################################################################################################
            .Add("a1H1", (CurVar.aVM_H1.a1 * 10).ToString("0.0"))        '"a1_H1"
            .Add("a2H1", (CurVar.aVM_H1.a2 * 10).ToString("0.0"))        '"a2_H1"
            .Add("a1tH1", (CurVar.aVM_H1.a1t * 10).ToString("0.0"))        '"a1t_H1"
            .Add("a1cH1", (CurVar.aVM_H1.a1c * 10).ToString("0.0"))        '"a1c_H1"
            .Add("a2tH1", (CurVar.aVM_H1.a2t * 10).ToString("0.0"))        '"a2t_H1"
            .Add("a2cH1", (CurVar.aVM_H1.a2c * 10).ToString("0.0"))        '"a2c_H1"

            .Add("a1H2", (CurVar.aVM_H2.a1 * 10).ToString("0.0"))       '"a1_H2"
            .Add("a2H2", (CurVar.aVM_H2.a2 * 10).ToString("0.0"))       '"a2_H2"
            .Add("a1tH2", (CurVar.aVM_H2.a1t * 10).ToString("0.0"))     '"a1t_H2"
            .Add("a1cH2", (CurVar.aVM_H2.a1c * 10).ToString("0.0"))     '"a1c_H2"
            .Add("a2tH2", (CurVar.aVM_H2.a2t * 10).ToString("0.0"))     '"a2t_H2"
            .Add("a2cH2", (CurVar.aVM_H2.a2c * 10).ToString("0.0"))     '"a2c_H2"

            .Add("a1V", (CurVar.aVM_V.a1 * 10).ToString("0.0"))         '"a1_V"
            .Add("a2V", (CurVar.aVM_V.a2 * 10).ToString("0.0"))         '"a2_V"
            .Add("a1tV", (CurVar.aVM_V.a1t * 10).ToString("0.0"))       '"a1t_V"
            .Add("a1cV", (CurVar.aVM_V.a1c * 10).ToString("0.0"))       '"a1c_V"
            .Add("a2tV", (CurVar.aVM_V.a2t * 10).ToString("0.0"))       '"a2t_V"
            .Add("a2cV", (CurVar.aVM_V.a2c * 10).ToString("0.0"))       '"a2c_V"
            ' Only the last character of the service class text is kept. For example, "NKL 2"
            ' gives "2", and an empty text gives an empty value.
            .Add("NKL", Right(CurVar.NKL_Text, 1))
            .Add("LED", CurVar.LED_Text)
            ' Both load angles are converted from radians to degrees, the same way as the grain
            ' angles.
            .Add("ALFA1", (CurVar.Connection.ALFA_RAD * 180 / PI).ToString("0.0"))
            .Add("ALFA2", (CurVar.Connection.ALFA_XY_RAD * 180 / PI).ToString("0.0"))
            .Add("k_mod_ges", CurVar.Connection.kModGes.ToString("0.00"))
            .Add("V_d", (CurVar.V_d * Rd_Multi).ToString(Rd_Format))
            .Add("N_d", (CurVar.N_d * Rd_Multi).ToString(Rd_Format))

            ' UBound gives the last index of the row array. Rows 0 to ubCon are filled, and the
            ' remaining slots up to 10 are blanked, so the template finds every key from 0 to 10.
            Dim ubCon = UBound(CurVar.Connection.BemWerte)

            For i = 0 To ubCon
                .Add("FormelDruck" & i, "TRUE")
                ' Each row's resistance is shared over the shear planes. For example, R_d = 3.0
                ' with multVar = 2 prints "1.50" unscaled, or "1500" for the scaling firm.
                .Add("R_" & i & "d", (CurVar.Connection.BemWerte(i).R_d * Rd_Multi / multVar).ToString(Rd_Format))
                .Add("Gleichung" & i, CurVar.Connection.BemWerte(i).Gleichung)
                ' The first row decides whether note texts appear at all. When its Zusatz is "(3)"
                ' it gets a fixed text and the later rows show their own Zusatz. Otherwise every
                ' note is empty.
                If i = 0 Then
                    If CurVar.Connection.BemWerte(i).Zusatz = "(3)" Then
                        .Add("Zusatz" & i, "[TXTID]M03-P-0046[/TXTID]") '"Schwache Seite Mitelholz zwischen 0.5fache bis 1fache der Schaftdicke"
                    Else
                        .Add("Zusatz" & i, "")
                    End If
                Else
                    If CurVar.Connection.BemWerte(0).Zusatz = "(3)" Then
                        .Add("Zusatz" & i, CurVar.Connection.BemWerte(i).Zusatz)
                    Else
                        .Add("Zusatz" & i, "")
                    End If
                End If
            Next


            ' If ubCon is 10 or more, this loop does not run. For example, ubCon = 3 fills rows 0
            ' to 3 and blanks rows 4 to 10.
            For i = ubCon + 1 To 10
                .Add("FormelDruck" & i, "FALSE")
                .Add("R_" & i & "d", "")
                .Add("Gleichung" & i, "")
                .Add("Zusatz" & i, "")
            Next

            ' Uses the same "(3)" test on the first row as the notes above, so INTERPOLIERT and
            ' the notes always agree.
            If CurVar.Connection.BemWerte(0).Zusatz = "(3)" Then
                .Add("INTERPOLIERT", "True")
            Else
                .Add("INTERPOLIERT", "False")
            End If


            .Add("dR_d", (CurVar.Connection.dR_d * Rd_Multi).ToString(Rd_Format))
            .Add("R_d", (CurVar.Connection.R_ges.R_d * Rd_Multi).ToString(Rd_Format))
            ' The ratios use the unscaled values, so they are the same for every firm.
            .Add("Flad_ZU_Rlad", (CurVar.V_d / CurVar.Connection.R_ges.R_d).ToString("0.00"))
            .Add("Faxd_ZU_Raxd", (CurVar.N_d / CurVar.Connection.R_axd).ToString("0.00"))
            ' The combined check raises each ratio to Potenz and adds them. For example, V_d =
            ' 1.0, R_d = 2.0, N_d = 0.6, R_axd = 1.2 and Potenz = 2 gives 0.25 + 0.25, printed
            ' "0.50".
            .Add("F_ZU_R", (((CurVar.V_d / CurVar.Connection.R_ges.R_d) ^ CurVar.Connection.Potenz) + ((CurVar.N_d / CurVar.Connection.R_axd) ^ CurVar.Connection.Potenz)).ToString("0.00"))

            ' The "2 · " prefix appears only when the shear-plane multiplier is not 1.
            .Add("FugenFaktor", IIf(CurVar.Connection.ScherflaechenMultiplikator = 1, "", "2 · ")) '"2*"
            .Add("POTENZ", CurVar.Connection.Potenz.ToString("0"))
            Select Case CurrentNorm.NormKennung_TIMBER
                ' Under DIN the formula text stacks one factor of 2 for group 6 and another for
                ' two-shear. The group is read from the connection's VM here, not from the SrListe
                ' entry.
                Case "DIN1052:2008-12"
                    If multVar = 1 Then
                        If CurVar.Connection.VM.VM_Grp = 6 Then
                            OutputVariables.Add("R_0d_TEXT", "2 · R[TIEF]min,i,d[/TIEF]") '"F_v_Rd_0_Text" EC5Kap8.2
                        Else
                            OutputVariables.Add("R_0d_TEXT", "R[TIEF]min,i,d[/TIEF]") '"F_v_Rd_0_Text" EC5Kap8.2
                        End If
                    Else
                        If CurVar.Connection.VM.VM_Grp = 6 Then
                            OutputVariables.Add("R_0d_TEXT", "2 · 2 · R[TIEF]min,i,d[/TIEF]") '"F_v_Rd_0_Text" EC5Kap8.2
                        Else
                            OutputVariables.Add("R_0d_TEXT", "2 · R[TIEF]min,i,d[/TIEF]") '"F_v_Rd_0_Text" EC5Kap8.2
                        End If
                    End If


                    If CurVar.Connection.VM.VM_Grp = 6 Then
                        ' Group 6 halves the first row's resistance before dividing by multVar.
                        ' For example, 4.0 with multVar = 2 prints "1.00" unscaled.
                        .Add("F_vRd_Text", "[TXTID]M03-P-0141h[/TXTID] R[TIEF]min,i,d[/TIEF] = " & (CurVar.Connection.BemWerte(0).R_d / 2 * Rd_Multi / multVar).ToString(Rd_Format) & " N [TXTID]M03-P-0142hA[/TXTID]")
                        .Add("Pic_text", "[TXTID]M03-P-0250h[/TXTID]") ':### , beide Schrauben
                    Else
                        '2012.08.20
                        .Add("F_vRd_Text", "[TXTID]M03-P-0141h[/TXTID] R[TIEF]min,i,d[/TIEF] = " & (CurVar.Connection.BemWerte(0).R_d * Rd_Multi / multVar).ToString(Rd_Format) & " N [TXTID]M03-P-0142hB[/TXTID]")
                        .Add("Pic_text", "")
                    End If

                    'Deltda_R wird nur beim  diagonal eingedrehten 4Klammer angezeigt
                    If SrListe(SchraubenIndex).VM_Grp = 6 Or (SrListe(SchraubenIndex).VM_Grp = 4 And Not (CurVar.Connection.V_Typ = "SH" Or CurVar.Connection.V_Typ = "HH" And CurVar.Connection.Holz1.MatProp.Material.HWS)) Then 'Grp5 : Parallelität, Grp6:Kreuzung
                        .Add("DELTA_R", "FALSE")
                        ' FormelRd_M03 is added only in the FALSE case. Timber-only types get the
                        ' plain minimum, and types with steel also get the steel limit.
                        If CurVar.Connection.V_Typ = "HH" Or CurVar.Connection.V_Typ = "HHH" Then
                            .Add("FormelRd_M03", "R[TIEF]min,d[/TIEF]")
                        Else
                            .Add("FormelRd_M03", "Min[R[TIEF]min,d[/TIEF]; V[TIEF]l,R,d[/TIEF]]") 'Rd = Min[R,d ; V,l,Rd]
                        End If
                    Else
                        .Add("DELTA_R", "TRUE")
                    End If


                    'ENDE2012
                Case "SIA265"
                Case Else
                    'EC5Kap 8.7.2 (3)
                    'EC5Kap 8.7.2 (4) ##Besonderheit Vollgewindeschrauben##

                    'f_vRd_0_Text
                    'aus EC5Kap8.2 Gl (8.1) bzw. Gl.(8.2.)
                    If multVar = 1 Then
                        If CurVar.Connection.VM.VM_Grp = 6 Then
                            OutputVariables.Add("R_0d_TEXT", "2 · F[TIEF]min,i,v,Rd[/TIEF]") '"F_v_Rd_0_Text"   EC5Kap8.2 Gl (8.1) bzw
                        Else
                            OutputVariables.Add("R_0d_TEXT", "F[TIEF]min,i,v,Rd[/TIEF]") '"F_v_Rd_0_Text"   EC5Kap8.2 Gl (8.1) bzw
                        End If
                    Else
                        If CurVar.Connection.VM.VM_Grp = 6 Then
                            OutputVariables.Add("R_0d_TEXT", "2 · 2 · F[TIEF]min,i,v,Rd[/TIEF]") '"F_v_Rd_0_Text"   EC5Kap8.2 Gl (8.1) bzw 
                        Else
                            OutputVariables.Add("R_0d_TEXT", "2 · F[TIEF]min,i,v,Rd[/TIEF]") '"F_v_Rd_0_Text"   EC5Kap8.2 Gl (8.1) bzw 
                        End If
                    End If

                    ' Unlike DIN, the text uses the total resistance R_ges instead of the first
                    ' row. Group 6 is halved again here. A group outside 4 to 6 adds no
                    ' F_vRd_Text.
                    Select Case SrListe(SchraubenIndex).VM_Grp
                        Case 4
                            .Add("F_vRd_Text", "[TXTID]M03-P-0141h[/TXTID] F[TIEF]v,Rd[/TIEF] = " & (CurVar.Connection.R_ges.R_d * Rd_Multi / multVar).ToString(Rd_Format) & " N [TXTID]M03-P-0142hB[/TXTID]")
                        Case 5
                            .Add("F_vRd_Text", "[TXTID]M03-P-0141h[/TXTID] F[TIEF]v,Rd[/TIEF] = " & (CurVar.Connection.R_ges.R_d * Rd_Multi / multVar).ToString(Rd_Format) & " N [TXTID]M03-P-0263[/TXTID]") '":###, bei HERA-Schrauben ist"
                        Case 6
                            .Add("F_vRd_Text", "[TXTID]M03-P-0141h[/TXTID] F[TIEF]v,Rd[/TIEF] = " & (CurVar.Connection.R_ges.R_d / 2 * Rd_Multi / multVar).ToString(Rd_Format) & " N [TXTID]M03-P-0142hA[/TXTID]")
                    End Select

                    '######################################################################
                    '#029_AnnahmeFormelDeltaRd_EC5_Formel##
                    'Formel zur Annahme von d_vRd
                    .Add("DELTA_R", "TRUE")
                    'Das gilt für Gruppe 4 und Ab-Bauchklammern-Verbindung 
                    'EC5 8.7.2 (5)

                    Select Case SrListe(SchraubenIndex).VM_Grp
                        ' For groups 4 and 6, a thread length b above zero allows half the lateral
                        ' resistance. Without a thread, round shanks get 0.15 and other shapes get
                        ' 0.25.
                        Case 4, 6
                            If SrListe(SchraubenIndex).b > 0 Then
                                .Add("Formel_Delta_F_EC5", "Min{0,25 · F[TIEF]ax,Rd[/TIEF]; 0,5 · F[TIEF]v,lat,Rd[/TIEF]}")
                            Else
                                If SrListe(SchraubenIndex).VM_Rund Then
                                    .Add("Formel_Delta_F_EC5", "Min{0,25 · F[TIEF]ax,Rd[/TIEF]; 0,15 · F[TIEF]v,lat,Rd[/TIEF]}")
                                Else
                                    .Add("Formel_Delta_F_EC5", "Min{0,25 · F[TIEF]ax,Rd[/TIEF]; 0,25 · F[TIEF]v,lat,Rd[/TIEF]}")
                                End If
                            End If

                        ' Group 5 caps the value at the full lateral resistance and blanks the
                        ' picture text. Groups 4 and 6 add no Pic_text in this branch.
                        Case 5

                            .Add("Formel_Delta_F_EC5", "Min{0,25 · F[TIEF]ax,Rd[/TIEF]; F[TIEF]v,lat,Rd[/TIEF]}")
                            .Add("Pic_text", "")
                    End Select

                    '############################################################
            End Select

        End With

    End Sub
    ''' <summary>
    ''' Adds the person entries after the clear done by the main fill. A Tel or Fax that is Nothing
    ''' or empty compares equal to "" in Visual Basic and leaves the entry empty. Otherwise it gets
    ''' a leading ", Tel " or ", Fax ".
    ''' </summary>
    Private Sub set_OutputVariablesM03_Sachbearbeiter()

        With OutputVariables
            .Add("NameSB", CurSachbearbeiter.Name)
            .Add("TelSB", IIf(CurSachbearbeiter.Tel = "", "", ", Tel " & CurSachbearbeiter.Tel))
            .Add("FaxSB", IIf(CurSachbearbeiter.Fax = "", "", ", Fax " & CurSachbearbeiter.Fax))
        End With
    End Sub
    '##############################################################################################
    'Datum
    '##############################################################################################
    Sub set_OutputVariablesM03_Datum()
        ' Uses the local system date. In a custom format the dots are literal, so the output is
        ' always day.month.year with two-digit day and month.
        With OutputVariables
            .Add("Datum", Today.ToString("dd.MM.yyyy"))
        End With
    End Sub


    ''' <summary>
    ''' Records the timber and load norm codes that were active when the report was built.
    ''' </summary>
    Sub set_OutputVariablesM03_Norm()
        With OutputVariables
            .Add("CodeTimber", CurrentNorm.NormKennung_TIMBER)
            .Add("CodeLoads", CurrentNorm.NormKennung_LOADS)
        End With
    End Sub
End Class
