' Runs the load-bearing checks for a shear connection described by a Statik_M03 value against a
' list of fasteners, and marks each list entry as passing or failing. VMListeInternInitialisieren
' must run first: it creates Statik_DIN_AnhangF_Obj, which MaterialparameterM03 uses, and passes
' the private list MyVMListe to the list initialiser. Every check path runs WinkelEinstellungenM03
' for the angles and usually MaterialparameterM03 for strengths and k_mod. It then calls
' Nachweis_M03_SCHRAUBEN, which copies one fastener into the connection, chooses spacings, applies
' exclusion rules, computes lateral and axial design resistances and tests them against V_d and
' N_d. Nachweis_M03_ForAllScrews loops over the shared array VM_TreeVerwaltenClass.SrListe,
' optionally pointed at the private list first, and uses check_RandbdingungenSchraubeOK as a
' thickness pre-filter per member.
Imports StatikStrukturenDefinieren.StatikStructurenDefInterface
Imports VMTreeVerwalten
Imports NormEinstellungen
Imports AllgemeineRoutinen

''' <summary>
''' None of the members is Shared, so one instance carries MyVMListe and Statik_DIN_AnhangF_Obj
''' across all calls.
''' </summary>
Public Class StatikM03_Berechnung
    '----------------Propertys--------------------------------------------
    Private MyVMListe() As PrivateVM_Parameter
    '----------------Public Propertys---------------------------------
    Public Property DBCom As MyDBCom.DBCommands
    ''' <summary>
    ''' DBCom, Sprache and MBox are handed to helper objects in VMListeInternInitialisieren, so they
    ''' must be set before that call; MBox is also passed to the split check and the design-value
    ''' routine in every fastener check.
    ''' </summary>
    Public Property Sprache As MyDBCom.Spracheinstellungen
    ''' <summary>
    ''' Compared with fixed strings to switch single rules. One value keeps the plain angle
    ''' conversion and skips the group-5 setting-depth filter. Another value adds penetration rules
    ''' and can disable ROHdurchlochtbar.
    ''' </summary>
    Public Property FIRM As String
    Public Property MBox As MyMsgBox.ClassMyMsgBox
    ''' <summary>
    ''' Created in VMListeInternInitialisieren and used by MaterialparameterM03, so running a check
    ''' before initialisation fails with a null reference.
    ''' </summary>
    Public Property Statik_DIN_AnhangF_Obj As Statik_DIN.Statik_DIN_AnhangF
    ''' <summary>
    ''' Passed unchanged to every get_BemessungswerteScherbeanspruchteVerbindung call;
    ''' initialisation resets it to False, so a value set before VMListeInternInitialisieren is
    ''' lost.
    ''' </summary>
    Public Property ANAHNG_G_CHAR As Boolean

    ''' <summary>
    ''' Input and result record for one connection check. Because it is a Structure, methods taking
    ''' it ByVal work on a copy, while the ByRef methods leave spacings, material data and
    ''' resistances of the last checked fastener in the caller's value.
    ''' </summary>
    Public Structure Statik_M03
        ''' <summary>
        ''' When True, a fastener also needs a '1' at the third character of its NKL string to pass
        ''' in Nachweis_M03_ForAllScrews.
        ''' </summary>
        Public Korrosionsgefahr As Boolean
        ''' <summary>
        ''' Used as the 1-based character position read from a fastener's NKL string and as input to
        ''' get_kMod.
        ''' </summary>
        Public NKL As Integer
        ''' <summary>
        ''' Passed to get_kMod and compared with 2, 3 and 4 to decide whether the axial resistance
        ''' of nails and staples is counted.
        ''' </summary>
        Public LED As Integer
        Public NKL_Text As String
        Public LED_Text As String
        ''' <summary>
        ''' Design shear and axial actions; the final test in Nachweis_M03_SCHRAUBEN compares them
        ''' with R_ges.R_d and R_axd.
        ''' </summary>
        Public V_d As Single
        Public N_d As Single
        Public F_d As Single
        ''' <summary>
        ''' Minimum spacings for member 1, member 2 and the reinforcement, written by
        ''' Nachweis_M03_SCHRAUBEN. Branches that compute nothing, such as the SIA265 norm or aVM_V
        ''' without a reinforcement, keep the previous values.
        ''' </summary>
        Public aVM_H1 As PrivateVM_Abstaende
        Public aVM_H2 As PrivateVM_Abstaende
        Public aVM_V As PrivateVM_Abstaende
        ''' <summary>
        ''' Holds the members, fastener, angles and results; Nachweis_M03_SCHRAUBEN overwrites its
        ''' VM and resistance fields for each fastener it checks.
        ''' </summary>
        Public Connection As StatikParameterScherVerbindung
        Public CaptionHolz1 As String
        Public CaptionHolz2 As String
        Public CaptionStahl As String
    End Structure

    ''' <summary>
    ''' Must run before any check. It builds Statik_DIN_AnhangF_Obj from this instance's DBCom,
    ''' Sprache and MBox, resets ANAHNG_G_CHAR and passes MyVMListe to the list initialiser under
    ''' key "Modul03". UBound(MyVMListe) in the internal-list pass throws if the array is still
    ''' Nothing.
    ''' </summary>
    Public Sub VMListeInternInitialisieren()
        '--------------------------------------Initialisierung----------------------------------------
        ANAHNG_G_CHAR = False
        Statik_DIN_AnhangF_Obj = New Statik_DIN.Statik_DIN_AnhangF
        With Statik_DIN_AnhangF_Obj
            .DBCom = Me.DBCom
            .Sprache = Me.Sprache
            .MBox = Me.MBox
        End With
        Dim VerbObj As New StatikVerbindungsmittelAllgemein.VerbindungsmittelInitialisieren(Me.DBCom, Me.Sprache)
        Call VerbObj.VM_ListeInitialisieren("Modul03", MyVMListe)
    End Sub
    ''' <summary>
    ''' Runs the all-fastener check on the private list instead of the tree list and returns it with
    ''' VM_Okay, ToolTipText, Anzahl and resistances updated. No tree node is touched, and because
    ''' M03 is ByVal the caller's structure keeps its values.
    ''' </summary>
    Public Function get_VMListe(ByVal M03 As Statik_M03) As PrivateVM_Parameter()
        '--------------------------------------Initialisierung----------------------------------------
        Call Nachweis_M03_ForAllScrews(M03, True)
        Return MyVMListe
    End Function

    ''' <summary>
    ''' Checks one chosen fastener with full preparation: angles, then material values, then the
    ''' check. CurSr is ByRef, so the R_axd and R_d the check writes reach the caller's variable.
    ''' </summary>
    Public Sub Nachweis_M03_ForSelectedScrew(ByRef M03 As Statik_M03, ByRef CurSr As PrivateVM_Parameter)
        '--------------------------------------Initialisierung----------------------------------------
        Call WinkelEinstellungenM03(M03)
        Call MaterialparameterM03(M03)
        Call Nachweis_M03_SCHRAUBEN(M03, CurSr)
    End Sub


    ''' <summary>
    ''' Same as the selected-fastener check but without MaterialparameterM03. It relies on charWerte
    ''' and k_mod already stored in M03 by an earlier call. The Boolean result is discarded; only
    ''' the values left in M03 and CurSr matter.
    ''' </summary>
    Public Sub ScherkraftBerechnungM03_ForSelectedScrew(ByRef M03 As Statik_M03, ByRef CurSr As PrivateVM_Parameter)
        '--------------------------------------Initialisierung----------------------------------------
        Call WinkelEinstellungenM03(M03)
        Call Nachweis_M03_SCHRAUBEN(M03, CurSr)
    End Sub
    ''' <summary>
    ''' Checks every entry of VM_TreeVerwaltenClass.SrListe and records the result on each entry.
    ''' With InterneList the shared array is first pointed at MyVMListe and tree nodes are left
    ''' alone. Without it, every entry must already have its VM_Node set. Angles are prepared once,
    ''' using the fastener group already in M03 at call time, and materials once, both before the
    ''' loop.
    ''' </summary>
    Public Sub Nachweis_M03_ForAllScrews(ByRef M03 As Statik_M03, Optional ByVal InterneList As Boolean = False)
        '--------------------------------------Initialisierung----------------------------------------
        If InterneList Then
            ReDim VM_TreeVerwaltenClass.SrListe(UBound(MyVMListe))
            ' Arrays are reference types, so after this assignment SrListe and MyVMListe name the
            ' same array and writes in the loop land in the private list.
            VM_TreeVerwaltenClass.SrListe = MyVMListe
        End If
        Call WinkelEinstellungenM03(M03)
        Call MaterialparameterM03(M03)
        For i = 0 To UBound(VM_TreeVerwaltenClass.SrListe)
            Dim Neu As Boolean = (VM_TreeVerwaltenClass.SrListe(i).d_1 = 0.28) And (VM_TreeVerwaltenClass.SrListe(i).l_s = 5.1)
            Dim OKAY As Boolean
            ' First filter: the connection types SH and SHS exclude fasteners whose KopfformID is
            ' "Zylinderkopf".
            If (((M03.Connection.V_Typ = "SH") Or (M03.Connection.V_Typ = "SHS")) And (VM_TreeVerwaltenClass.SrListe(i).KopfformID = "Zylinderkopf")) Then
                OKAY = False
            Else
                OKAY = True
            End If
            ' Group-5 fasteners with any other head form are excluded when a setting depth is set,
            ' except for one particular FIRM value.
            If OKAY And ((VM_TreeVerwaltenClass.SrListe(i).VM_Grp = 5) And (FIRM <> "SOLLAVO") And (M03.Connection.VM.Setztiefe <> 0) And (VM_TreeVerwaltenClass.SrListe(i).KopfformID <> "Zylinderkopf")) Then
                OKAY = False
            End If
            If OKAY Then
                ' Thickness pre-filter on member 1; member 2 is checked as well only for the HH
                ' and HHH connection types.
                OKAY = Me.check_RandbdingungenSchraubeOK(M03.Connection.Holz1, VM_TreeVerwaltenClass.SrListe(i))
            End If
            If OKAY And ((M03.Connection.V_Typ = "HH") Or (M03.Connection.V_Typ = "HHH")) Then
                OKAY = Me.check_RandbdingungenSchraubeOK(M03.Connection.Holz2, VM_TreeVerwaltenClass.SrListe(i))
            End If
            ' Anzahl is reset to 1 for every entry, whether it passes or not.
            VM_TreeVerwaltenClass.SrListe(i).Anzahl = 1
            ' A pass needs a '1' at position M03.NKL of the fastener's NKL string, and with
            ' corrosion risk also at position 3. For example, NKL "110" passes for class 1 or 2
            ' without corrosion risk but fails with it. VB's And does not short-circuit, so
            ' Nachweis_M03_SCHRAUBEN runs for every entry, including filtered ones, and overwrites
            ' M03 each time.
            If CDbl(Mid(VM_TreeVerwaltenClass.SrListe(i).NKL, M03.NKL, 1)) = 1 And ((M03.Korrosionsgefahr = False) Or (CDbl(Mid(VM_TreeVerwaltenClass.SrListe(i).NKL, 3, 1)) = 1)) And OKAY = True And Me.Nachweis_M03_SCHRAUBEN(M03, VM_TreeVerwaltenClass.SrListe(i)) Then
                If InterneList = False Then
                    ' Image index 0 marks a passing entry in the tree, index 1 a failing one.
                    VM_TreeVerwaltenClass.SrListe(i).VM_Node.ImageIndex = 0
                    VM_TreeVerwaltenClass.SrListe(i).VM_Node.SelectedImageIndex = 0
                End If
                VM_TreeVerwaltenClass.SrListe(i).VM_Okay = True
                ' R_d and R_axd of the entry just checked are scaled by 1000 and shown in N, e.g.
                ' R_d = 1.2344 gives "R_ld=1234 N".
                VM_TreeVerwaltenClass.SrListe(i).ToolTipText = "R_ld=" & (1000 * M03.Connection.R_ges.R_d).ToString("0") & " N, R_axd=" & (1000 * M03.Connection.R_axd).ToString("0") & " N"
            Else
                If InterneList = False Then
                    VM_TreeVerwaltenClass.SrListe(i).VM_Node.ImageIndex = 1
                    VM_TreeVerwaltenClass.SrListe(i).VM_Node.SelectedImageIndex = 1

                End If
                VM_TreeVerwaltenClass.SrListe(i).VM_Okay = False
                ' Failing entries get an empty tooltip.
                VM_TreeVerwaltenClass.SrListe(i).ToolTipText = ""

            End If
        Next
        If InterneList Then
            ' Both names already share the array, so this keeps MyVMListe pointing at the checked
            ' entries for get_VMListe to return.
            MyVMListe = VM_TreeVerwaltenClass.SrListe
        End If
    End Sub
    ''' <summary>
    ''' Sets head and shank angles in degrees, and only for group-5 fasteners; other groups keep
    ''' their angles. The group is read from MainParas, that is, from the fastener last copied into
    ''' M03.
    ''' </summary>
    Public Sub WinkelEinstellungenM03(ByRef M03 As Statik_M03)


        '--------------------------------------Initialisierung----------------------------------------

        If M03.Connection.VM.MainParas.VM_Grp = 5 Then
            ' Default: the head angle comes from the sum of both connection angles and the shank
            ' angle from ALFA_XY alone, both converted from radians; e.g. 0.5236 + 0 rad gives
            ' 30°.
            M03.Connection.VM.VMKopf.ParaWT.ALFA_Grad = (M03.Connection.ALFA_RAD + M03.Connection.ALFA_XY_RAD) * 180 / Math.PI
            M03.Connection.VM.VMSchaft.ParaWT.ALFA_Grad = M03.Connection.ALFA_XY_RAD * 180 / Math.PI
            ' For every FIRM value but one, the default angles are replaced by a projection that
            ' includes the fastener's own inclination ALFA_VM_GRAD.
            If FIRM <> "SOLLAVO" Then
                ' At 90° the cosine in the divisor below is at or near zero, so 90 is set
                ' directly.
                If M03.Connection.VM.ALFA_VM_GRAD = 90 Then
                    M03.Connection.VM.VMKopf.ParaWT.ALFA_Grad = 90
                    M03.Connection.VM.VMSchaft.ParaWT.ALFA_Grad = 90
                Else
                    ' acos(sin(α)/cos(α_VM)): with α = 15° and α_VM = 60°, 0.2588/0.5 = 0.5176
                    ' gives about 58.8°; with α = 0 the result is 90° for any α_VM.
                    M03.Connection.VM.VMKopf.ParaWT.ALFA_Grad = Math.Acos(Math.Sin(M03.Connection.ALFA_RAD + M03.Connection.ALFA_XY_RAD) / Math.Cos(M03.Connection.VM.ALFA_VM_GRAD / 180 * Math.PI)) * 180 / Math.PI
                    M03.Connection.VM.VMSchaft.ParaWT.ALFA_Grad = Math.Acos(Math.Sin(M03.Connection.ALFA_XY_RAD) / Math.Cos(M03.Connection.VM.ALFA_VM_GRAD / 180 * Math.PI)) * 180 / Math.PI
                End If
            End If

        End If

    End Sub
    ''' <summary>
    ''' Reads characteristic strengths and k_mod for both members and the optional reinforcement
    ''' from Statik_DIN_AnhangF_Obj. It uses each member's strength-class index and thickness t, its
    ''' material index, and NKL and LED.
    ''' </summary>
    Public Sub MaterialparameterM03(ByRef M03 As Statik_M03)


        '--------------------------------------Initialisierung----------------------------------------
        ' '' --- Holzeigenschaften auslesen---


        With M03.Connection
            .Holz1.MatProp.charWerte = Statik_DIN_AnhangF_Obj.get_charFestigkeiten(.Holz1.MatProp.FKL.Index, .Holz1.t)
            .Holz1.MatProp.k_mod = Statik_DIN_AnhangF_Obj.get_kMod(.Holz1.MatProp.Material.Index, M03.NKL, M03.LED)
            ' Holz3 receives Holz1 only after Holz1's strengths and k_mod are set, so this line
            ' must stay below the two lines above.
            .Holz3 = .Holz1
            .Holz2.MatProp.charWerte = Statik_DIN_AnhangF_Obj.get_charFestigkeiten(.Holz2.MatProp.FKL.Index, .Holz2.t)
            .Holz2.MatProp.k_mod = Statik_DIN_AnhangF_Obj.get_kMod(.Holz2.MatProp.Material.Index, M03.NKL, M03.LED)

            ' An FKL index of -1 means no reinforcement material is chosen. The helper is then
            ' skipped, GAMMA_M is set to 1 and k_mod to 0.
            If .Verstaerkung.MatProp.FKL.Index <> -1 Then
                .Verstaerkung.MatProp.charWerte = Statik_DIN_AnhangF_Obj.get_charFestigkeiten(.Verstaerkung.MatProp.FKL.Index, .Verstaerkung.t)
                .Verstaerkung.MatProp.k_mod = Statik_DIN_AnhangF_Obj.get_kMod(.Verstaerkung.MatProp.Material.Index, M03.NKL, M03.LED)
            Else
                .Verstaerkung.MatProp.charWerte.GAMMA_M = 1
                .Verstaerkung.MatProp.k_mod = 0
            End If
            ' The combined k_mod is the geometric mean of both members, e.g. 0.8 and 0.6 give
            ' sqrt(0.48) ≈ 0.69.
            .kModGes = Math.Sqrt(.Holz1.MatProp.k_mod * .Holz2.MatProp.k_mod)
        End With
    End Sub

    ''' <summary>
    ''' Standsicherheitsnachweis einer eigenen Variante in der Komponente M03
    ''' </summary>
    Public Function Nachweis_M03_SCHRAUBEN(ByRef M03 As Statik_M03, ByRef CurVM As PrivateVM_Parameter) As Boolean
        '--------------------------------------Deklarationen-----------------------------------
        Dim ZusatzScherfugeM09 As Boolean
        '--------------------------------------Initialisierung----------------------------------------

        M03.Connection.VM.MainParas = CurVM
        ' With the fastener copied into MainParas, the check derives missing values, picks
        ' spacings, applies norm- and FIRM-specific exclusion rules and assigns material data to
        ' head, shank and tip. It then computes lateral and axial design resistances and returns
        ' True only if they cover V_d and N_d. Every early False leaves M03 partly updated.
        M03.Connection.VM.VMSpitze.LGewi = CurVM.b
        M03.Connection.VM.VMKopf.LGewi = CurVM.bKopf
        M03.Connection.VM.VM_Grp = M03.Connection.VM.MainParas.VM_Grp
        ' A zero M_yk means no stored yield moment, so it is computed and divided by the steel
        ' bending factor, e.g. 10 / 1.1 ≈ 9.09. Only the connection's copy is updated, not CurVM.
        If M03.Connection.VM.MainParas.M_yk = 0 Then
            Call StatikDIN1052.Statik_DIN1052_Abs12.get_M_yk(M03.Connection.VM)
            M03.Connection.VM.MainParas.M_yd = M03.Connection.VM.MainParas.M_yk / NormEinstellungenClass.GAMMA_SteelBend
        End If
        ' InStr returns 0 when "S" is absent, so HH and HHH give False while SH, HSH and SHS give
        ' True. The flag is passed to every nail spacing call.
        If InStr(M03.Connection.V_Typ, "S") = 0 Then
            ZusatzScherfugeM09 = False
        Else
            ZusatzScherfugeM09 = True
        End If
        '''----- Randabstände Holz-Holz
        Select Case M03.Connection.VM.VM_Grp
            ' Group 4 uses DIN 1052 or EC5 nail spacing depending on the current norm. Under
            ' SIA265 no spacing is computed, and aVM_H1, aVM_H2 and aVM_V keep their previous
            ' values.
            Case 4
                '--------
                If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                    M03.aVM_H1 = StatikDIN1052.Statik_DIN1052_Abs12_5.get_NagelAbstaendeDIN1052(M03.Connection.Holz1.KF_Winkel, M03.Connection.Holz1.MatProp.charWerte.ROH, M03.Connection.Holz1.MatProp.Material.Index, M03.Connection.VM.MainParas.VM_Grp, M03.Connection.VM.MainParas.d_1, M03.Connection.VM.MainParas.d_k, M03.Connection.VM.Vorgebohrt, ZusatzScherfugeM09)
                    M03.aVM_H2 = StatikDIN1052.Statik_DIN1052_Abs12_5.get_NagelAbstaendeDIN1052(M03.Connection.Holz2.KF_Winkel, M03.Connection.Holz2.MatProp.charWerte.ROH, M03.Connection.Holz2.MatProp.Material.Index, M03.Connection.VM.MainParas.VM_Grp, M03.Connection.VM.MainParas.d_1, M03.Connection.VM.MainParas.d_k, M03.Connection.VM.Vorgebohrt, ZusatzScherfugeM09)

                    ' Reinforcement spacing is computed only when a reinforcement or intermediate
                    ' layer exists; otherwise aVM_V keeps its previous value.
                    If M03.Connection.VerstaerkungVorh Or M03.Connection.ZwischenSchichtVorh Then
                        M03.aVM_V = StatikDIN1052.Statik_DIN1052_Abs12_5.get_NagelAbstaendeDIN1052(M03.Connection.Verstaerkung.KF_Winkel, M03.Connection.Verstaerkung.MatProp.charWerte.ROH, M03.Connection.Verstaerkung.MatProp.Material.Index, M03.Connection.VM.MainParas.VM_Grp, M03.Connection.VM.MainParas.d_1, M03.Connection.VM.MainParas.d_k, M03.Connection.VM.Vorgebohrt, ZusatzScherfugeM09)
                    End If
                ElseIf NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "SIA265" Then

                Else
                    M03.aVM_H1 = StatikEC5.Statik_EC5_Abs8_3_1.get_NagelAbstaendeEC5(M03.Connection.Holz1.KF_Winkel, M03.Connection.Holz1.MatProp.charWerte.ROH, M03.Connection.Holz1.MatProp.Material.Index, M03.Connection.VM.MainParas.VM_Grp, M03.Connection.VM.MainParas.d_1, M03.Connection.VM.MainParas.d_k, M03.Connection.VM.Vorgebohrt, ZusatzScherfugeM09)
                    M03.aVM_H2 = StatikEC5.Statik_EC5_Abs8_3_1.get_NagelAbstaendeEC5(M03.Connection.Holz2.KF_Winkel, M03.Connection.Holz2.MatProp.charWerte.ROH, M03.Connection.Holz2.MatProp.Material.Index, M03.Connection.VM.MainParas.VM_Grp, M03.Connection.VM.MainParas.d_1, M03.Connection.VM.MainParas.d_k, M03.Connection.VM.Vorgebohrt, ZusatzScherfugeM09)

                    If M03.Connection.VerstaerkungVorh Or M03.Connection.ZwischenSchichtVorh Then
                        M03.aVM_V = StatikEC5.Statik_EC5_Abs8_3_1.get_NagelAbstaendeEC5(M03.Connection.Verstaerkung.KF_Winkel, M03.Connection.Verstaerkung.MatProp.charWerte.ROH, M03.Connection.Verstaerkung.MatProp.Material.Index, M03.Connection.VM.MainParas.VM_Grp, M03.Connection.VM.MainParas.d_1, M03.Connection.VM.MainParas.d_k, M03.Connection.VM.Vorgebohrt, ZusatzScherfugeM09)
                    End If
                End If
                '-----
            Case 5
                '-----------------
                Select Case M03.Connection.VM.MainParas.VM_ID
                    '---------------
                    Case 472
                        ' Fastener ID 472 always uses DIN nail spacing with the predrilled flag
                        ' forced to False, whatever the norm or Vorgebohrt says.
                        M03.aVM_H1 = StatikDIN1052.Statik_DIN1052_Abs12_5.get_NagelAbstaendeDIN1052(M03.Connection.Holz1.KF_Winkel, M03.Connection.Holz1.MatProp.charWerte.ROH, M03.Connection.Holz1.MatProp.Material.Index, M03.Connection.VM.MainParas.VM_Grp, M03.Connection.VM.MainParas.d_1, M03.Connection.VM.MainParas.d_k, False, ZusatzScherfugeM09)
                        M03.aVM_H2 = StatikDIN1052.Statik_DIN1052_Abs12_5.get_NagelAbstaendeDIN1052(M03.Connection.Holz2.KF_Winkel, M03.Connection.Holz2.MatProp.charWerte.ROH, M03.Connection.Holz2.MatProp.Material.Index, M03.Connection.VM.MainParas.VM_Grp, M03.Connection.VM.MainParas.d_1, M03.Connection.VM.MainParas.d_k, False, ZusatzScherfugeM09)
                        If M03.Connection.VerstaerkungVorh Or M03.Connection.ZwischenSchichtVorh Then
                            M03.aVM_V = StatikDIN1052.Statik_DIN1052_Abs12_5.get_NagelAbstaendeDIN1052(M03.Connection.Verstaerkung.KF_Winkel, M03.Connection.Verstaerkung.MatProp.charWerte.ROH, M03.Connection.Verstaerkung.MatProp.Material.Index, M03.Connection.VM.MainParas.VM_Grp, M03.Connection.VM.MainParas.d_1, M03.Connection.VM.MainParas.d_k, False, ZusatzScherfugeM09)
                        End If
                        '---------------
                    Case 514, 465, 435, 656, 632
                        ' These IDs use DIN spacing with the actual predrilled flag and compute no
                        ' reinforcement spacing.
                        M03.aVM_H1 = StatikDIN1052.Statik_DIN1052_Abs12_5.get_NagelAbstaendeDIN1052(M03.Connection.Holz1.KF_Winkel, M03.Connection.Holz1.MatProp.charWerte.ROH, M03.Connection.Holz1.MatProp.Material.Index, M03.Connection.VM.MainParas.VM_Grp, M03.Connection.VM.MainParas.d_1, M03.Connection.VM.MainParas.d_k, M03.Connection.VM.Vorgebohrt, ZusatzScherfugeM09)

                        ' From d_1 ≥ 0.8 the a1 spacings are raised to at least 15·d_1, e.g. at
                        ' least 12 for d_1 = 0.8 and at least 15 for d_1 = 1.0.
                        If M03.Connection.VM.MainParas.d_1 >= 0.8 Then
                            M03.aVM_H1.a1c = Math.Max(M03.aVM_H1.a1c, 15 * M03.Connection.VM.MainParas.d_1)
                            M03.aVM_H1.a1t = Math.Max(M03.aVM_H1.a1t, 15 * M03.Connection.VM.MainParas.d_1)
                        End If
                        M03.aVM_H2 = StatikDIN1052.Statik_DIN1052_Abs12_5.get_NagelAbstaendeDIN1052(M03.Connection.Holz2.KF_Winkel, M03.Connection.Holz2.MatProp.charWerte.ROH, M03.Connection.Holz2.MatProp.Material.Index, M03.Connection.VM.MainParas.VM_Grp, M03.Connection.VM.MainParas.d_1, M03.Connection.VM.MainParas.d_k, M03.Connection.VM.Vorgebohrt, ZusatzScherfugeM09)
                        If M03.Connection.VM.MainParas.d_1 >= 0.8 Then
                            M03.aVM_H2.a1c = Math.Max(M03.aVM_H2.a1c, 15 * M03.Connection.VM.MainParas.d_1)
                            M03.aVM_H2.a1t = Math.Max(M03.aVM_H2.a1t, 15 * M03.Connection.VM.MainParas.d_1)
                        End If
                        '---------------
                    Case 614
                        ' A thin member (t < 5·d_1) is treated as not predrilled and gets the
                        ' 15·d_1 floor; a thicker one is treated as predrilled without it.
                        ' Example: d_1 = 0.8 and t = 3.6 < 4 take the first branch. Member 2
                        ' follows the same rule on its own thickness.
                        If M03.Connection.Holz1.t < 5 * M03.Connection.VM.MainParas.d_1 Then
                            M03.aVM_H1 = StatikDIN1052.Statik_DIN1052_Abs12_5.get_NagelAbstaendeDIN1052(M03.Connection.Holz1.KF_Winkel, M03.Connection.Holz1.MatProp.charWerte.ROH, M03.Connection.Holz1.MatProp.Material.Index, M03.Connection.VM.MainParas.VM_Grp, M03.Connection.VM.MainParas.d_1, M03.Connection.VM.MainParas.d_k, False, ZusatzScherfugeM09)
                            If M03.Connection.VM.MainParas.d_1 >= 0.8 Then
                                M03.aVM_H1.a1c = Math.Max(M03.aVM_H1.a1c, 15 * M03.Connection.VM.MainParas.d_1)
                                M03.aVM_H1.a1t = Math.Max(M03.aVM_H1.a1t, 15 * M03.Connection.VM.MainParas.d_1)
                            End If
                        Else
                            M03.aVM_H1 = StatikDIN1052.Statik_DIN1052_Abs12_5.get_NagelAbstaendeDIN1052(M03.Connection.Holz1.KF_Winkel, M03.Connection.Holz1.MatProp.charWerte.ROH, M03.Connection.Holz1.MatProp.Material.Index, M03.Connection.VM.MainParas.VM_Grp, M03.Connection.VM.MainParas.d_1, M03.Connection.VM.MainParas.d_k, True, ZusatzScherfugeM09)
                        End If
                        If M03.Connection.Holz2.t < 5 * M03.Connection.VM.MainParas.d_1 Then
                            M03.aVM_H2 = StatikDIN1052.Statik_DIN1052_Abs12_5.get_NagelAbstaendeDIN1052(M03.Connection.Holz2.KF_Winkel, M03.Connection.Holz2.MatProp.charWerte.ROH, M03.Connection.Holz2.MatProp.Material.Index, M03.Connection.VM.MainParas.VM_Grp, M03.Connection.VM.MainParas.d_1, M03.Connection.VM.MainParas.d_k, False, ZusatzScherfugeM09)
                            If M03.Connection.VM.MainParas.d_1 >= 0.8 Then
                                M03.aVM_H2.a1c = Math.Max(M03.aVM_H2.a1c, 15 * M03.Connection.VM.MainParas.d_1)
                                M03.aVM_H2.a1t = Math.Max(M03.aVM_H2.a1t, 15 * M03.Connection.VM.MainParas.d_1)
                            End If
                        Else
                            M03.aVM_H2 = StatikDIN1052.Statik_DIN1052_Abs12_5.get_NagelAbstaendeDIN1052(M03.Connection.Holz2.KF_Winkel, M03.Connection.Holz2.MatProp.charWerte.ROH, M03.Connection.Holz2.MatProp.Material.Index, M03.Connection.VM.MainParas.VM_Grp, M03.Connection.VM.MainParas.d_1, M03.Connection.VM.MainParas.d_k, True, ZusatzScherfugeM09)

                        End If
                        '---------------
                    Case 681, 695
                        ' Same thickness rule as for ID 614, applied to each member separately.
                        If M03.Connection.Holz1.t < 5 * M03.Connection.VM.MainParas.d_1 Then
                            M03.aVM_H1 = StatikDIN1052.Statik_DIN1052_Abs12_5.get_NagelAbstaendeDIN1052(M03.Connection.Holz1.KF_Winkel, M03.Connection.Holz1.MatProp.charWerte.ROH, M03.Connection.Holz1.MatProp.Material.Index, M03.Connection.VM.MainParas.VM_Grp, M03.Connection.VM.MainParas.d_1, M03.Connection.VM.MainParas.d_k, False, ZusatzScherfugeM09)
                            If M03.Connection.VM.MainParas.d_1 >= 0.8 Then
                                M03.aVM_H1.a1c = Math.Max(M03.aVM_H1.a1c, 15 * M03.Connection.VM.MainParas.d_1)
                                M03.aVM_H1.a1t = Math.Max(M03.aVM_H1.a1t, 15 * M03.Connection.VM.MainParas.d_1)
                            End If
                        Else
                            M03.aVM_H1 = StatikDIN1052.Statik_DIN1052_Abs12_5.get_NagelAbstaendeDIN1052(M03.Connection.Holz1.KF_Winkel, M03.Connection.Holz1.MatProp.charWerte.ROH, M03.Connection.Holz1.MatProp.Material.Index, M03.Connection.VM.MainParas.VM_Grp, M03.Connection.VM.MainParas.d_1, M03.Connection.VM.MainParas.d_k, True, ZusatzScherfugeM09)
                        End If
                        If M03.Connection.Holz2.t < 5 * M03.Connection.VM.MainParas.d_1 Then
                            M03.aVM_H2 = StatikDIN1052.Statik_DIN1052_Abs12_5.get_NagelAbstaendeDIN1052(M03.Connection.Holz2.KF_Winkel, M03.Connection.Holz2.MatProp.charWerte.ROH, M03.Connection.Holz2.MatProp.Material.Index, M03.Connection.VM.MainParas.VM_Grp, M03.Connection.VM.MainParas.d_1, M03.Connection.VM.MainParas.d_k, False, ZusatzScherfugeM09)
                            If M03.Connection.VM.MainParas.d_1 >= 0.8 Then
                                M03.aVM_H2.a1c = Math.Max(M03.aVM_H2.a1c, 15 * M03.Connection.VM.MainParas.d_1)
                                M03.aVM_H2.a1t = Math.Max(M03.aVM_H2.a1t, 15 * M03.Connection.VM.MainParas.d_1)
                            End If
                        Else
                            M03.aVM_H2 = StatikDIN1052.Statik_DIN1052_Abs12_5.get_NagelAbstaendeDIN1052(M03.Connection.Holz2.KF_Winkel, M03.Connection.Holz2.MatProp.charWerte.ROH, M03.Connection.Holz2.MatProp.Material.Index, M03.Connection.VM.MainParas.VM_Grp, M03.Connection.VM.MainParas.d_1, M03.Connection.VM.MainParas.d_k, True, ZusatzScherfugeM09)

                        End If

                    ' All other group-5 IDs follow the norm-dependent nail spacing of group 4.
                    Case Else
                        '---------------

                        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                            M03.aVM_H1 = StatikDIN1052.Statik_DIN1052_Abs12_5.get_NagelAbstaendeDIN1052(M03.Connection.Holz1.KF_Winkel, M03.Connection.Holz1.MatProp.charWerte.ROH, M03.Connection.Holz1.MatProp.Material.Index, M03.Connection.VM.MainParas.VM_Grp, M03.Connection.VM.MainParas.d_1, M03.Connection.VM.MainParas.d_k, M03.Connection.VM.Vorgebohrt, ZusatzScherfugeM09)
                            M03.aVM_H2 = StatikDIN1052.Statik_DIN1052_Abs12_5.get_NagelAbstaendeDIN1052(M03.Connection.Holz2.KF_Winkel, M03.Connection.Holz2.MatProp.charWerte.ROH, M03.Connection.Holz2.MatProp.Material.Index, M03.Connection.VM.MainParas.VM_Grp, M03.Connection.VM.MainParas.d_1, M03.Connection.VM.MainParas.d_k, M03.Connection.VM.Vorgebohrt, ZusatzScherfugeM09)

                            If M03.Connection.VerstaerkungVorh Or M03.Connection.ZwischenSchichtVorh Then
                                M03.aVM_V = StatikDIN1052.Statik_DIN1052_Abs12_5.get_NagelAbstaendeDIN1052(M03.Connection.Verstaerkung.KF_Winkel, M03.Connection.Verstaerkung.MatProp.charWerte.ROH, M03.Connection.Verstaerkung.MatProp.Material.Index, M03.Connection.VM.MainParas.VM_Grp, M03.Connection.VM.MainParas.d_1, M03.Connection.VM.MainParas.d_k, M03.Connection.VM.Vorgebohrt, ZusatzScherfugeM09)
                            End If
                        ElseIf NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "SIA265" Then

                        Else
                            M03.aVM_H1 = StatikEC5.Statik_EC5_Abs8_3_1.get_NagelAbstaendeEC5(M03.Connection.Holz1.KF_Winkel, M03.Connection.Holz1.MatProp.charWerte.ROH, M03.Connection.Holz1.MatProp.Material.Index, M03.Connection.VM.MainParas.VM_Grp, M03.Connection.VM.MainParas.d_1, M03.Connection.VM.MainParas.d_k, M03.Connection.VM.Vorgebohrt, ZusatzScherfugeM09)
                            M03.aVM_H2 = StatikEC5.Statik_EC5_Abs8_3_1.get_NagelAbstaendeEC5(M03.Connection.Holz2.KF_Winkel, M03.Connection.Holz2.MatProp.charWerte.ROH, M03.Connection.Holz2.MatProp.Material.Index, M03.Connection.VM.MainParas.VM_Grp, M03.Connection.VM.MainParas.d_1, M03.Connection.VM.MainParas.d_k, M03.Connection.VM.Vorgebohrt, ZusatzScherfugeM09)

                            If M03.Connection.VerstaerkungVorh Or M03.Connection.ZwischenSchichtVorh Then
                                M03.aVM_V = StatikEC5.Statik_EC5_Abs8_3_1.get_NagelAbstaendeEC5(M03.Connection.Verstaerkung.KF_Winkel, M03.Connection.Verstaerkung.MatProp.charWerte.ROH, M03.Connection.Verstaerkung.MatProp.Material.Index, M03.Connection.VM.MainParas.VM_Grp, M03.Connection.VM.MainParas.d_1, M03.Connection.VM.MainParas.d_k, M03.Connection.VM.Vorgebohrt, ZusatzScherfugeM09)
                            End If

                        End If

                End Select
                '------------
            Case 6
                '-----------------
                If M03.Connection.VM.MainParas.d_k > 10 * M03.Connection.VM.MainParas.d_1 Then
                    ' Group 6 with d_k above 10·d_1 (e.g. d_1 = 0.1, d_k = 1.2) uses nail spacing
                    ' for all layers; otherwise the spacing depends on each member's material
                    ' index.
                    M03.aVM_H1 = StatikDIN1052.Statik_DIN1052_Abs12_5.get_NagelAbstaendeDIN1052(M03.Connection.Holz1.KF_Winkel, M03.Connection.Holz1.MatProp.charWerte.ROH, M03.Connection.Holz1.MatProp.Material.Index, M03.Connection.VM.MainParas.VM_Grp, M03.Connection.VM.MainParas.d_1, M03.Connection.VM.MainParas.d_k, M03.Connection.VM.Vorgebohrt, ZusatzScherfugeM09)
                    M03.aVM_H2 = StatikDIN1052.Statik_DIN1052_Abs12_5.get_NagelAbstaendeDIN1052(M03.Connection.Holz2.KF_Winkel, M03.Connection.Holz2.MatProp.charWerte.ROH, M03.Connection.Holz2.MatProp.Material.Index, M03.Connection.VM.MainParas.VM_Grp, M03.Connection.VM.MainParas.d_1, M03.Connection.VM.MainParas.d_k, M03.Connection.VM.Vorgebohrt, ZusatzScherfugeM09)

                    If M03.Connection.VerstaerkungVorh Or M03.Connection.ZwischenSchichtVorh Then
                        M03.aVM_V = StatikDIN1052.Statik_DIN1052_Abs12_5.get_NagelAbstaendeDIN1052(M03.Connection.Verstaerkung.KF_Winkel, M03.Connection.Verstaerkung.MatProp.charWerte.ROH, M03.Connection.Verstaerkung.MatProp.Material.Index, M03.Connection.VM.MainParas.VM_Grp, M03.Connection.VM.MainParas.d_1, M03.Connection.VM.MainParas.d_k, M03.Connection.VM.Vorgebohrt, ZusatzScherfugeM09)
                    End If
                Else
                    ' Material indices 5, 7, 9, 11, 14, 20, 21 and 22 get nail spacing. All others
                    ' get staple spacing from the member's BETA angle and the 30° rotation flag.
                    Select Case M03.Connection.Holz1.MatProp.Material.Index
                        Case 5, 7, 9, 11, 14, 20, 21, 22
                            M03.aVM_H1 = StatikDIN1052.Statik_DIN1052_Abs12_5.get_NagelAbstaendeDIN1052(M03.Connection.Holz1.KF_Winkel, M03.Connection.Holz1.MatProp.charWerte.ROH, M03.Connection.Holz1.MatProp.Material.Index, M03.Connection.VM.MainParas.VM_Grp, M03.Connection.VM.MainParas.d_1, M03.Connection.VM.MainParas.d_k, M03.Connection.VM.Vorgebohrt, ZusatzScherfugeM09)
                        Case Else
                            M03.aVM_H1 = StatikDIN1052.Statik_DIN1052_Abs12_7.get_KlammerAbstaendeDIN1052(M03.Connection.Holz1.KF_Winkel, M03.Connection.BETA_H1, M03.Connection.Holz1.MatProp.Material.Index, M03.Connection.VM.MainParas.d_1, M03.Connection.VM.Klammer30Gedreht)
                    End Select
                    Select Case M03.Connection.Holz2.MatProp.Material.Index
                        Case 5, 7, 9, 11, 14, 20, 21, 22
                            M03.aVM_H2 = StatikDIN1052.Statik_DIN1052_Abs12_5.get_NagelAbstaendeDIN1052(M03.Connection.Holz2.KF_Winkel, M03.Connection.Holz2.MatProp.charWerte.ROH, M03.Connection.Holz2.MatProp.Material.Index, M03.Connection.VM.MainParas.VM_Grp, M03.Connection.VM.MainParas.d_1, M03.Connection.VM.MainParas.d_k, M03.Connection.VM.Vorgebohrt, ZusatzScherfugeM09)
                        Case Else
                            M03.aVM_H2 = StatikDIN1052.Statik_DIN1052_Abs12_7.get_KlammerAbstaendeDIN1052(M03.Connection.Holz2.KF_Winkel, M03.Connection.BETA_H2, M03.Connection.Holz2.MatProp.Material.Index, M03.Connection.VM.MainParas.d_1, M03.Connection.VM.Klammer30Gedreht)
                    End Select
                    If M03.Connection.VerstaerkungVorh Or M03.Connection.ZwischenSchichtVorh Then
                        Select Case M03.Connection.Verstaerkung.MatProp.Material.Index
                            Case 5, 7, 9, 11, 14, 20, 21, 22
                                M03.aVM_V = StatikDIN1052.Statik_DIN1052_Abs12_5.get_NagelAbstaendeDIN1052(M03.Connection.Verstaerkung.KF_Winkel, M03.Connection.Verstaerkung.MatProp.charWerte.ROH, M03.Connection.Verstaerkung.MatProp.Material.Index, M03.Connection.VM.MainParas.VM_Grp, M03.Connection.VM.MainParas.d_1, M03.Connection.VM.MainParas.d_k, M03.Connection.VM.Vorgebohrt, ZusatzScherfugeM09)
                            Case Else
                                ' The reinforcement's staple spacing is computed with BETA_H2, the
                                ' angle stored for member 2.
                                M03.aVM_V = StatikDIN1052.Statik_DIN1052_Abs12_7.get_KlammerAbstaendeDIN1052(M03.Connection.Verstaerkung.KF_Winkel, M03.Connection.BETA_H2, M03.Connection.Verstaerkung.MatProp.Material.Index, M03.Connection.VM.MainParas.d_1, M03.Connection.VM.Klammer30Gedreht)
                        End Select
                    End If
                End If
                '-----------------
        End Select
        ''' ---------Effektiver Bereich der Schraube im Holz --------------------------

        Call StatikDIN1052.Statik_DIN1052_Abs12.get_EffektiveVMLaengenInScherverbindung(M03.Connection)
        '''-------------------------Mindestanforderungen an die Schraubenlänge------------
        '''-------------------Min einschraubtiefen------------------------------------
        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            ' Under DIN 1052 one FIRM value adds a rule. By VB operator precedence the condition
            ' reads (material 14/22 And group 4 with TFKSchaft "0") Or (group 6 with tip length s
            ' below 12·d_1), so the second part rejects whatever the material.
            If FIRM = "PRIROTO" Then
                If (M03.Connection.Holz1.MatProp.Material.Index = 14 Or M03.Connection.Holz1.MatProp.Material.Index = 22) And (CurVM.VM_Grp = 4 And CurVM.TFKSchaft = "0") Or (CurVM.VM_Grp = 6 And M03.Connection.VM.VMSpitze.s < 12 * M03.Connection.VM.MainParas.d_1) Then
                    '----------------------------------------------------------            
                    Nachweis_M03_SCHRAUBEN = False
                    Exit Function
                End If
            End If
            ' For member-1 material 14 or 22, a fastener with '0' at NKL position 3 and
            ' Beschichtung below 35 is rejected.
            If (M03.Connection.Holz1.MatProp.Material.Index = 14 Or M03.Connection.Holz1.MatProp.Material.Index = 22) Then
                '----------------------------------------------------------            
                If Mid(CurVM.NKL, 3, 1) = "0" And CurVM.Beschichtung < 35 Then
                    Nachweis_M03_SCHRAUBEN = False

                    '----------------------------------------------------------            
                    Exit Function
                End If
            End If
            ' Under DIN 1052 every group-6 fastener needs a tip length s of at least 8·d_1, e.g.
            ' 1.6 for d_1 = 0.2.
            If (CurVM.VM_Grp = 6 And M03.Connection.VM.VMSpitze.s < 8 * M03.Connection.VM.MainParas.d_1) Then
                '----------------------------------------------------------            
                Nachweis_M03_SCHRAUBEN = False

                '----------------------------------------------------------            
                Exit Function
            End If
        ElseIf NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "SIA265" Then

        Else
            ' Under other norms the same FIRM and material rules apply only for national annex
            ' code "D", and the 8·d_1 rule is not applied.
            If NormEinstellungenClass.CurrentNorm.KennungNAD_EC5 = "D" Then
                If FIRM = "PRIROTO" Then
                    If (M03.Connection.Holz1.MatProp.Material.Index = 14 Or M03.Connection.Holz1.MatProp.Material.Index = 22) And (CurVM.VM_Grp = 4 And CurVM.TFKSchaft = "0") Or (CurVM.VM_Grp = 6 And M03.Connection.VM.VMSpitze.s < 12 * M03.Connection.VM.MainParas.d_1) Then
                        '----------------------------------------------------------            
                        Nachweis_M03_SCHRAUBEN = False
                        Exit Function
                    End If
                End If
                If (M03.Connection.Holz1.MatProp.Material.Index = 14 Or M03.Connection.Holz1.MatProp.Material.Index = 22) Then
                    '----------------------------------------------------------            
                    If Mid(CurVM.NKL, 3, 1) = "0" And CurVM.Beschichtung < 35 Then
                        Nachweis_M03_SCHRAUBEN = False
                        '----------------------------------------------------------            
                        Exit Function
                    End If
                End If
            End If
        End If
        ''' --------------------
        Dim ROHdurchlochtbar As Boolean = True
        ' Passed to the split check; it is False only for that FIRM value with annex code FIN or
        ' GB.
        If FIRM = "PRIROTO" And (NormEinstellungenClass.CurrentNorm.KennungNAD_EC5 = "FIN" Or NormEinstellungenClass.CurrentNorm.KennungNAD_EC5 = "GB") Then ROHdurchlochtbar = False

        ' Rejects when the split check reports a risk or the fastener length lies outside [min_l,
        ' max_l]. Unlike the other early exits, this one zeroes R_d.
        If StatikDIN1052.Statik_DIN1052_Abs12.ScherVerbindungSpaltgefaehrdet(M03.Connection, M03.aVM_H1.a2c, M03.aVM_H1.a2t, M03.aVM_H2.a2c, M03.aVM_H2.a2t, MBox, ROHdurchlochtbar) Or M03.Connection.VM.MainParas.l_s < M03.Connection.min_l Or M03.Connection.VM.MainParas.l_s > M03.Connection.max_l Then
            With M03.Connection
                .R_ges.R_d = 0
            End With
            Nachweis_M03_SCHRAUBEN = False
            Exit Function
        End If


        ' All three fastener parts get BETA 90° before the material data is assigned.
        M03.Connection.VM.VMKopf.ParaWT.BETA_Grad = 90
        M03.Connection.VM.VMSchaft.ParaWT.BETA_Grad = 90
        M03.Connection.VM.VMSpitze.ParaWT.BETA_Grad = 90
        With M03.Connection
            ' For each connection type, head, shank and tip get the data of the member they sit
            ' in. Parts marked MatGrpID 1000 carry zero density and k_mod and GAMMA_M_Mat 1, and
            ' MatGrpID 0 means no material. Type codes not listed here leave these fields
            ' unchanged.
            Select Case M03.Connection.V_Typ
                '---------------
                Case "HH"
                    ' HH: the shank gets no material, and von1zu2 decides whether the head sits in
                    ' member 1 and the tip in member 2 or the reverse.
                    .VM.VMSchaft.MatGrpID = 0
                    .VM.VMSchaft.ROH_Mat = 0
                    .VM.VMSchaft.k_mod = 0
                    .VM.VMSchaft.ParaWT.ALFA_Grad = 0
                    If .VM.von1zu2 Then
                        .VM.VMKopf.MatGrpID = .Holz1.MatProp.Material.Index
                        .VM.VMKopf.ROH_Mat = .Holz1.MatProp.charWerte.ROH
                        .VM.VMKopf.k_mod = .Holz1.MatProp.k_mod
                        .VM.VMKopf.ParaWT.ALFA_Grad = .Holz1.KF_Winkel * 180 / Math.PI
                        .VM.VMKopf.GAMMA_M_Mat = .Holz1.MatProp.charWerte.GAMMA_M

                        .VM.VMSpitze.MatGrpID = .Holz2.MatProp.Material.Index
                        .VM.VMSpitze.ROH_Mat = .Holz2.MatProp.charWerte.ROH
                        .VM.VMSpitze.k_mod = .Holz2.MatProp.k_mod
                        .VM.VMSpitze.ParaWT.ALFA_Grad = .Holz2.KF_Winkel * 180 / Math.PI
                        .VM.VMSpitze.GAMMA_M_Mat = .Holz2.MatProp.charWerte.GAMMA_M
                    Else
                        .VM.VMKopf.MatGrpID = .Holz2.MatProp.Material.Index
                        .VM.VMKopf.ROH_Mat = .Holz2.MatProp.charWerte.ROH
                        .VM.VMKopf.k_mod = .Holz2.MatProp.k_mod
                        .VM.VMKopf.ParaWT.ALFA_Grad = .Holz2.KF_Winkel * 180 / Math.PI
                        .VM.VMKopf.GAMMA_M_Mat = .Holz2.MatProp.charWerte.GAMMA_M

                        .VM.VMSpitze.MatGrpID = .Holz1.MatProp.Material.Index
                        .VM.VMSpitze.ROH_Mat = .Holz1.MatProp.charWerte.ROH
                        .VM.VMSpitze.k_mod = .Holz1.MatProp.k_mod
                        .VM.VMSpitze.ParaWT.ALFA_Grad = .Holz1.KF_Winkel * 180 / Math.PI
                        .VM.VMSpitze.GAMMA_M_Mat = .Holz1.MatProp.charWerte.GAMMA_M

                    End If
                ' SH: the head gets the MatGrpID 1000 data, the tip member 1.
                Case "SH"
                    .VM.VMKopf.MatGrpID = 1000
                    .VM.VMKopf.ROH_Mat = 0
                    .VM.VMKopf.k_mod = 0
                    .VM.VMKopf.ParaWT.ALFA_Grad = 0
                    .VM.VMKopf.GAMMA_M_Mat = 1
                    .VM.VMSchaft.MatGrpID = 0
                    .VM.VMSchaft.ROH_Mat = 0
                    .VM.VMSchaft.k_mod = 0
                    .VM.VMSchaft.ParaWT.ALFA_Grad = 0
                    .VM.VMSchaft.GAMMA_M_Mat = 1

                    .VM.VMSpitze.MatGrpID = .Holz1.MatProp.Material.Index
                    .VM.VMSpitze.ROH_Mat = .Holz1.MatProp.charWerte.ROH
                    .VM.VMSpitze.k_mod = .Holz1.MatProp.k_mod
                    .VM.VMSpitze.ParaWT.ALFA_Grad = .Holz1.KF_Winkel * 180 / Math.PI
                    .VM.VMSpitze.GAMMA_M_Mat = .Holz1.MatProp.charWerte.GAMMA_M

                    '---------------
                Case "HHH"
                    ' HHH: head and tip in member 1, shank in member 2.
                    .VM.VMKopf.MatGrpID = .Holz1.MatProp.Material.Index
                    .VM.VMKopf.ROH_Mat = .Holz1.MatProp.charWerte.ROH
                    .VM.VMKopf.k_mod = .Holz1.MatProp.k_mod
                    .VM.VMKopf.ParaWT.ALFA_Grad = .Holz1.KF_Winkel * 180 / Math.PI
                    .VM.VMKopf.GAMMA_M_Mat = .Holz1.MatProp.charWerte.GAMMA_M

                    .VM.VMSchaft.MatGrpID = .Holz2.MatProp.Material.Index
                    .VM.VMSchaft.ROH_Mat = .Holz2.MatProp.charWerte.ROH
                    .VM.VMSchaft.k_mod = .Holz2.MatProp.k_mod
                    .VM.VMSchaft.ParaWT.ALFA_Grad = .Holz2.KF_Winkel * 180 / Math.PI
                    .VM.VMSchaft.GAMMA_M_Mat = .Holz2.MatProp.charWerte.GAMMA_M

                    .VM.VMSpitze.MatGrpID = .Holz1.MatProp.Material.Index
                    .VM.VMSpitze.ROH_Mat = .Holz1.MatProp.charWerte.ROH
                    .VM.VMSpitze.k_mod = .Holz1.MatProp.k_mod
                    .VM.VMSpitze.ParaWT.ALFA_Grad = .Holz1.KF_Winkel * 180 / Math.PI
                    .VM.VMSpitze.GAMMA_M_Mat = .Holz1.MatProp.charWerte.GAMMA_M
                    '---------------
                Case "HSH"
                    ' HSH: head and tip in member 1, shank with the MatGrpID 1000 data.
                    .VM.VMKopf.MatGrpID = .Holz1.MatProp.Material.Index
                    .VM.VMKopf.ROH_Mat = .Holz1.MatProp.charWerte.ROH
                    .VM.VMKopf.k_mod = .Holz1.MatProp.k_mod
                    .VM.VMKopf.ParaWT.ALFA_Grad = .Holz1.KF_Winkel * 180 / Math.PI
                    .VM.VMKopf.GAMMA_M_Mat = .Holz1.MatProp.charWerte.GAMMA_M

                    .VM.VMSchaft.MatGrpID = 1000
                    .VM.VMSchaft.ROH_Mat = 0
                    .VM.VMSchaft.k_mod = 0
                    .VM.VMSchaft.ParaWT.ALFA_Grad = 0
                    .VM.VMSchaft.GAMMA_M_Mat = 1

                    .VM.VMSpitze.MatGrpID = .Holz1.MatProp.Material.Index
                    .VM.VMSpitze.ROH_Mat = .Holz1.MatProp.charWerte.ROH
                    .VM.VMSpitze.k_mod = .Holz1.MatProp.k_mod
                    .VM.VMSpitze.ParaWT.ALFA_Grad = .Holz1.KF_Winkel * 180 / Math.PI
                    .VM.VMSpitze.GAMMA_M_Mat = .Holz1.MatProp.charWerte.GAMMA_M

                ' SHS: head and tip with the MatGrpID 1000 data, shank in member 1.
                Case "SHS"
                    .VM.VMKopf.MatGrpID = 1000
                    .VM.VMKopf.ROH_Mat = 0
                    .VM.VMKopf.k_mod = 0
                    .VM.VMKopf.ParaWT.ALFA_Grad = 0
                    .VM.VMKopf.GAMMA_M_Mat = 1

                    .VM.VMSchaft.MatGrpID = .Holz1.MatProp.Material.Index
                    .VM.VMSchaft.ROH_Mat = .Holz1.MatProp.charWerte.ROH
                    .VM.VMSchaft.k_mod = .Holz1.MatProp.k_mod
                    .VM.VMSchaft.ParaWT.ALFA_Grad = .Holz1.KF_Winkel * 180 / Math.PI
                    .VM.VMSchaft.GAMMA_M_Mat = .Holz1.MatProp.charWerte.GAMMA_M

                    .VM.VMSpitze.MatGrpID = 1000
                    .VM.VMSpitze.ROH_Mat = 0
                    .VM.VMSpitze.k_mod = 0
                    .VM.VMSpitze.ParaWT.ALFA_Grad = 0
                    .VM.VMSpitze.GAMMA_M_Mat = 1
                    '---------------
            End Select
        End With

        '-------------grundlegende Parameter-----------------------------------------
        Select Case M03.Connection.VM.MainParas.VM_Grp
            ' Nail path: norm-dependent axial resistance first, then the lateral design values,
            ' then the interaction exponent.
            Case VM_Gruppen.VM_Nagel
                If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                    ' Member-1 material 14 or 22 requires the fastener to pass check_VM18182_okay
                    ' for group 4 with its d_1, d_k, l_s and b.
                    If (M03.Connection.Holz1.MatProp.Material.Index = 14 Or M03.Connection.Holz1.MatProp.Material.Index = 22) AndAlso Not StatikDIN18182.Statik_DIN18182.check_VM18182_okay(4, CurVM.d_1, CurVM.d_k, CurVM.l_s, CurVM.b) Then
                        Nachweis_M03_SCHRAUBEN = False
                        '----------------------------------------------------------
                        Exit Function
                    End If
                    If M03.Connection.V_Typ = "SH" Or M03.Connection.V_Typ = "SHS" Then
                        ' For SH and SHS, Beschichtung below 50 together with '0' at NKL position
                        ' 3 rejects the nail.
                        If CurVM.Beschichtung < 50 And Mid(CurVM.NKL, 3, 1) = "0" Then
                            '----------------------------------------------------------
                            Nachweis_M03_SCHRAUBEN = False
                            '----------------------------------------------------------
                            Exit Function
                        End If
                    End If
                    Call StatikDIN1052.Statik_DIN1052_Abs12_8.get_R_ax_Nagel(M03.Connection.VM)

                    ' The computed axial resistance counts only if Val(TFKSchaft) > 1 or LED > 3.
                    ' Otherwise the connection and MainParas values are zeroed, and the final
                    ' check runs with R_axd = 0. Val of a non-numeric string gives 0.
                    If Val(M03.Connection.VM.MainParas.TFKSchaft) > 1 Or M03.LED > 3 Then
                        M03.Connection.R_axk = M03.Connection.VM.MainParas.R_axk
                        M03.Connection.R_axd = M03.Connection.VM.MainParas.R_axd
                    Else
                        M03.Connection.VM.MainParas.R_axk = 0
                        M03.Connection.VM.MainParas.R_axd = 0
                        M03.Connection.R_axk = 0
                        M03.Connection.R_axd = 0
                    End If
                    ' The lateral design resistance is computed only after R_axd has been fixed
                    ' above.
                    Call StatikDIN1052.Statik_DIN1052_Abs12.get_BemessungswerteScherbeanspruchteVerbindung(M03.Connection, Me.ANAHNG_G_CHAR, MBox)

                    ' Exponent 1 gives a linear interaction for TFKSchaft ≤ 1 and exponent 2 a
                    ' quadratic one otherwise.
                    If Val(M03.Connection.VM.MainParas.TFKSchaft) <= 1 Then
                        M03.Connection.Potenz = 1
                    Else
                        M03.Connection.Potenz = 2
                    End If
                ElseIf NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "SIA265" Then

                Else
                    If (M03.Connection.Holz1.MatProp.Material.Index = 14 Or M03.Connection.Holz1.MatProp.Material.Index = 22) AndAlso Not StatikDIN18182.Statik_DIN18182.check_VM18182_okay(4, CurVM.d_1, CurVM.d_k, CurVM.l_s, CurVM.b) Then
                        Nachweis_M03_SCHRAUBEN = False
                        '----------------------------------------------------------
                        Exit Function
                    End If
                    ' EC5 path: the axial resistance is computed with FIRM passed on. It is kept
                    ' unless the type is "1glattNagel" with LED ≤ 2 or the member-1 material is 14
                    ' or 22.
                    Call StatikEC5.Statik_EC5_Abs8_3_2.get_R_ax_Nagel_EC5(M03.Connection.VM, FIRM)
                    If (M03.Connection.VM.MainParas.VM_Typ <> "1glattNagel" Or M03.LED > 2) And Not (M03.Connection.Holz1.MatProp.Material.Index = 14 Or M03.Connection.Holz1.MatProp.Material.Index = 22) Then
                        M03.Connection.R_axk = M03.Connection.VM.MainParas.R_axk
                        M03.Connection.R_axd = M03.Connection.VM.MainParas.R_axd
                    Else
                        M03.Connection.VM.MainParas.R_axk = 0
                        M03.Connection.VM.MainParas.R_axd = 0
                        M03.Connection.R_axk = 0
                        M03.Connection.R_axd = 0
                    End If
                    Call StatikDIN1052.Statik_DIN1052_Abs12.get_BemessungswerteScherbeanspruchteVerbindung(M03.Connection, Me.ANAHNG_G_CHAR, MBox)
                    ' Type "1glattNagel" uses a linear interaction, every other nail type a
                    ' quadratic one.
                    If M03.Connection.VM.MainParas.VM_Typ = "1glattNagel" Then
                        M03.Connection.Potenz = 1
                    Else
                        M03.Connection.Potenz = 2
                    End If
                End If
                '-----------------
            Case VM_Gruppen.VM_Schraube
                ' Screws are rejected outright when the member-1 material index is 8, 14 or 22.
                If M03.Connection.Holz1.MatProp.Material.Index = 8 Or M03.Connection.Holz1.MatProp.Material.Index = 14 Or M03.Connection.Holz1.MatProp.Material.Index = 22 Then
                    '----------------------------------------------------------
                    Nachweis_M03_SCHRAUBEN = False
                    '----------------------------------------------------------

                    Exit Function
                End If

                If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                    ' Under DIN 1052 one routine gives the axial resistance. Otherwise the
                    ' fastener ID selects an approval-specific routine, and unlisted IDs keep the
                    ' R_axk and R_axd already in MainParas from CurVM.
                    Call StatikDIN1052.Statik_DIN1052_Abs12_8.get_R_ax_Schraube(M03.Connection.VM)

                Else
                    Select Case CurVM.VM_ID
                        Case "14592"
                            Call StatikTechnicalApprovals.EN1995Abs8_7_2.get_Rax14592(M03.Connection.VM, FIRM)
                        Case 514
                            Call StatikTechnicalApprovals.GTA514.GTA514_get_Rax(M03.Connection.VM)
                        Case 614, 656
                            Call StatikTechnicalApprovals.GTA614.GTA614_get_Rax(M03.Connection.VM)
                        Case 435, 564
                            Call StatikTechnicalApprovals.GTA435Ex.GTA435Ex_get_Rax(M03.Connection.VM)
                    End Select
                End If
                If Not (M03.Connection.Holz1.MatProp.Material.Index = 14 Or M03.Connection.Holz1.MatProp.Material.Index = 22) Then
                    '---------- Beim Mauerwerk ist Rax=0
                    M03.Connection.R_axk = M03.Connection.VM.MainParas.R_axk
                    M03.Connection.R_axd = M03.Connection.VM.MainParas.R_axd
                    ' Written to the ByRef CurVM, so the list entry keeps the axial value.
                    CurVM.R_axd = M03.Connection.VM.MainParas.R_axd
                Else
                    M03.Connection.VM.MainParas.R_axk = 0
                    M03.Connection.VM.MainParas.R_axd = 0
                    M03.Connection.R_axk = 0
                    M03.Connection.R_axd = 0
                End If

                ' ID 472 in an HH connection gets a capped axial value 7·d_1·(t − d_1)·100/1000
                ' when member 1 has the HWS property and 1.5·d_1 ≤ t ≤ 2.5·d_1. For example, d_1 =
                ' 0.8 and t = 1.6 give 0.448.
                If M03.Connection.VM.MainParas.VM_ID = 472 And M03.Connection.V_Typ = "HH" And M03.Connection.Holz1.MatProp.Material.HWS = True And 1.5 * M03.Connection.VM.MainParas.d_1 <= M03.Connection.Holz1.t And M03.Connection.Holz1.t <= 2.5 * M03.Connection.VM.MainParas.d_1 Then
                    'Zusatzbedingung muss in der GTA stehen 
                    Dim R_axk_HWS As Single = 7 * M03.Connection.VM.MainParas.d_1 * (M03.Connection.Holz1.t - M03.Connection.VM.MainParas.d_1) * 100 / 1000
                    ' Only a lower value replaces R_axk, and R_axd then becomes
                    ' k_mod·R_axk_HWS/GAMMA_M, e.g. 0.8·0.448/1.3 ≈ 0.276. CurVM.R_axd keeps the
                    ' value written before this cap.
                    If R_axk_HWS < M03.Connection.R_axk Then
                        M03.Connection.R_axk = R_axk_HWS
                        M03.Connection.R_axd = M03.Connection.Holz1.MatProp.k_mod * R_axk_HWS / M03.Connection.Holz1.MatProp.charWerte.GAMMA_M
                    End If
                End If
                Call StatikDIN1052.Statik_DIN1052_Abs12.get_BemessungswerteScherbeanspruchteVerbindung(M03.Connection, Me.ANAHNG_G_CHAR, MBox)
                ' Screws always use the quadratic interaction.
                M03.Connection.Potenz = 2
                ' The lateral result is copied back into the ByRef list entry.
                CurVM.R_d = M03.Connection.R_ges.R_d
                '-----------------
            Case VM_Gruppen.VM_Klammer
                ' Staples reject immediately for the types SH, SHS and HSH.
                If M03.Connection.V_Typ = "SH" Or M03.Connection.V_Typ = "SHS" Or M03.Connection.V_Typ = "HSH" Then
                    '----------------------------------------------------------
                    Nachweis_M03_SCHRAUBEN = False
                    '----------------------------------------------------------

                    Exit Function
                End If

                ' Member-1 material 14 or 22 requires the staple to pass check_VM18182_okay for
                ' group 6 with its d_1, d_k, l_s and b.
                If (M03.Connection.Holz1.MatProp.Material.Index = 14 Or M03.Connection.Holz1.MatProp.Material.Index = 22) AndAlso Not StatikDIN18182.Statik_DIN18182.check_VM18182_okay(6, CurVM.d_1, CurVM.d_k, CurVM.l_s, CurVM.b) Then
                    '----------------------------------------------------------
                    Nachweis_M03_SCHRAUBEN = False
                    '----------------------------------------------------------
                    Exit Function
                End If
                If M03.Connection.V_Typ = "SH" Or M03.Connection.V_Typ = "SHS" Then
                    If CurVM.Beschichtung < 50 And Mid(CurVM.NKL, 3, 1) = "0" Then
                        '----------------------------------------------------------
                        Nachweis_M03_SCHRAUBEN = False
                        '----------------------------------------------------------
                        Exit Function
                    End If
                End If
                ' With no stored R_axd_DEF, or with LED above 3, the axial resistance is computed.
                ' For LED ≥ 4 it is doubled, e.g. MainParas.R_axd 0.3 gives 0.6 on the connection.
                ' LED ≤ 3 reaches this inner branch only when R_axd_DEF is 0, and then both axial
                ' values are zero.
                If M03.Connection.VM.MainParas.R_axd_DEF = 0 Or M03.LED > 3 Then
                    Call StatikDIN1052.Statik_DIN1052_Abs12_8.get_R_ax_Klammer(M03.Connection.VM)
                    If M03.LED >= 4 Then
                        M03.Connection.R_axk = 2 * M03.Connection.VM.MainParas.R_axk
                        M03.Connection.R_axd = 2 * M03.Connection.VM.MainParas.R_axd
                        ' A larger stored R_axd_DEF replaces the doubled value for 30°-rotated
                        ' staples, and R_axk becomes 0.
                        If M03.Connection.R_axd <> 0 And M03.Connection.VM.MainParas.R_axd_DEF > M03.Connection.R_axd And M03.Connection.VM.Klammer30Gedreht = True Then
                            M03.Connection.R_axk = 0
                            M03.Connection.R_axd = M03.Connection.VM.MainParas.R_axd_DEF
                        End If
                    Else
                        M03.Connection.R_axk = 0
                        M03.Connection.R_axd = 0
                        M03.Connection.VM.MainParas.R_axk = 0
                        M03.Connection.VM.MainParas.R_axd = 0
                    End If
                Else
                    ' With a stored R_axd_DEF and LED ≤ 3 no characteristic value is used. The
                    ' stored design value counts only if L_ef ≥ 12·d_1, the staple is 30°-rotated
                    ' and member 1 is not 14 or 22.
                    M03.Connection.R_axk = 0
                    M03.Connection.VM.MainParas.R_axk = 0
                    If M03.Connection.VM.VMSpitze.L_ef < 12 * M03.Connection.VM.MainParas.d_1 Or M03.Connection.VM.Klammer30Gedreht = False Or M03.Connection.Holz1.MatProp.Material.Index = 14 Or M03.Connection.Holz1.MatProp.Material.Index = 22 Then
                        M03.Connection.R_axd = 0
                        M03.Connection.VM.MainParas.R_axd = 0
                    Else
                        M03.Connection.R_axd = M03.Connection.VM.MainParas.R_axd_DEF
                        ' The connection gets the full R_axd_DEF and MainParas gets half of it,
                        ' e.g. 0.6 and 0.3.
                        M03.Connection.VM.MainParas.R_axd = M03.Connection.VM.MainParas.R_axd_DEF / 2
                    End If

                End If

                ' The tip's axial value takes the connection value before the lateral design
                ' values are computed.
                M03.Connection.VM.VMSpitze.R_axd = M03.Connection.R_axd
                Call StatikDIN1052.Statik_DIN1052_Abs12.get_BemessungswerteScherbeanspruchteVerbindung(M03.Connection, Me.ANAHNG_G_CHAR, MBox)
                ' Staples use a linear interaction.
                M03.Connection.Potenz = 1

                '-----------------
        End Select
        ' Fails if the shear or axial resistance is below its action, if the interaction sum
        ' exceeds 1, or if both resistances are zero. Example with Potenz 2: V_d 1, R_d 2, N_d 0.5
        ' and R_axd 1 give 0.25 + 0.25 = 0.5, a pass. With Potenz 1 the sum is 1.0, which also
        ' passes, since only values above 1 fail. Other fastener groups reach this test with the
        ' resistances left in M03.
        If M03.Connection.R_ges.R_d < M03.V_d Or M03.Connection.R_axd < M03.N_d Or (M03.V_d / M03.Connection.R_ges.R_d) ^ M03.Connection.Potenz + (M03.N_d / M03.Connection.R_axd) ^ M03.Connection.Potenz > 1 Or (M03.Connection.R_ges.R_d = 0 And M03.Connection.R_axd = 0) Then
            Nachweis_M03_SCHRAUBEN = False
            '----------------------------------------------------------
            Exit Function
        End If

        '----------------------------------------------------------
        Nachweis_M03_SCHRAUBEN = True
    End Function

    ''' <summary>
    ''' Derives a minimum member thickness minAbstand from the fastener group, type string, d_1 and
    ''' the member's material index. Returns False if the member is thinner or the material is not
    ''' listed for the type. Nails and staples set no minimum, so they pass for any t ≥ 0.
    ''' </summary>
    Function check_RandbdingungenSchraubeOK(ByVal CurHolz As StatikParameterHolz, ByVal CurVM As PrivateVM_Parameter) As Boolean
        '-----------------------------Funktionsbeschreibung-------------------------------
        'In dieser Funktion wird geprüft, ob die Randbedingungen der Schraube von den
        'stark konstruktiven Vorgaben abweichen. Es wird eher ein Dialog als eine Standsicherheit
        'Überprüft. 
        '---------------------------Deklarationen----------------------------------------
        Dim minAbstand As Single
        '--------------------------Initialisierung--------------------------------------
        '---------------Überprüfung der Mindestabstände--------------------------------
        Select Case CurVM.VM_Grp
            ' The nail and staple branches only list material indices and never set a minimum.
            Case VM_Gruppen.VM_Nagel, VM_Gruppen.VM_Klammer
                Select Case CurHolz.MatProp.Material.Index
                    Case 0, 1, 2, 3, 12, 13
                    Case 5, 21
                        If CurHolz.MatProp.FKL.Index = 100 Or CurHolz.MatProp.FKL.Index = 101 Then
                        End If
                    Case 7, 11, 20
                    Case 9
                    Case 4, 6, 8, 10, 14, 15, 16, 17, 18, 19, 22
                End Select
            Case VM_Gruppen.VM_Schraube
                ' Fastener ID "14592" skips all type rules and passes.
                If CurVM.VM_ID = "14592" Then
                    Exit Select
                End If
                Select Case CurVM.VM_Typ
                    Case "DoTec/MZS plus", "EASYfast plus"
                        Select Case CurHolz.MatProp.Material.Index
                            Case 0, 1, 2, 3, 4, 6, 12, 13, 15
                                ' Diameter steps: d_1 of exactly 0.8 needs t ≥ 3 and 1.0 needs 4,
                                ' while other diameters set no minimum. minAbstand starts at 0, so
                                ' Math.Max just sets the value.
                                If CurVM.d_1 = 0.8F Then minAbstand = Math.Max(minAbstand, 3)
                                If CurVM.d_1 = 1 Then minAbstand = Math.Max(minAbstand, 4)
                            Case 5, 9, 10, 21
                                ' These materials scale with the diameter: 1.2·d_1 here, and in
                                ' the next case at least 0.8, e.g. d_1 = 0.6 gives max(0.72, 0.8)
                                ' = 0.8.
                                minAbstand = 1.2 * CurVM.d_1
                            Case 7, 8, 11, 20
                                minAbstand = AllgemeineRoutinenClass.Max(1.2 * CurVM.d_1, 0.8)
                            Case Else
                                ' Material indices not listed for the type make the fastener fail.
                                Return False
                        End Select

                    ' The long list of type strings shares one rule set. It adds d_1 = 1.2 needing
                    ' 8 and a floor of 0.6 for indices 5, 9, 10 and 21, e.g. d_1 = 0.4 gives 0.6.
                    Case "DoTec",
                         "DoTec/MZS",
                         "DoTec/R",
                         "Drilltec BS (gelb)",
                         "Drilltec BS (zink)",
                         "Drilltec BS ES",
                         "Drilltec BS Z ES",
                         "EASYfast Cut SFK gv",
                         "EASYfast Cut SFK zi",
                         "EASYfast Cut SK gv",
                         "EASYfast Cut SK zi",
                         "EASYfast Ø 8-10 mm",
                         "EASYtop ES/mar",
                         "EASYtop gv",
                         "EASYtop zi",
                         "EASYtop ZK ES/mar",
                         "Vi-PORT HBS",
                         "Vi-PORT HBS VG",
                         "DNS",
                         "HBS"
                        Select Case CurHolz.MatProp.Material.Index
                            Case 0, 1, 2, 3, 4, 6, 12, 13, 15
                                If CurVM.d_1 = 0.8F Then minAbstand = Math.Max(minAbstand, 3)
                                If CurVM.d_1 = 1 Then minAbstand = Math.Max(minAbstand, 4)
                                If CurVM.d_1 = 1.2F Then minAbstand = Math.Max(minAbstand, 8)
                            Case 7, 8, 11, 20
                                minAbstand = AllgemeineRoutinenClass.Max(1.2 * CurVM.d_1, 0.8)
                            Case 5, 9, 10, 21
                                minAbstand = AllgemeineRoutinenClass.Max(1.2 * CurVM.d_1, 0.6)
                            Case Else
                                Return False
                        End Select
                    ' This type leaves indices 4 and 15 out of the diameter-step group, so they
                    ' fall to Case Else and fail.
                    Case "ASSY VG"
                        Select Case CurHolz.MatProp.Material.Index
                            Case 0, 1, 2, 3, 6, 12, 13
                                If CurVM.d_1 = 0.8F Then minAbstand = Math.Max(minAbstand, 3)
                                If CurVM.d_1 = 1 Then minAbstand = Math.Max(minAbstand, 4)
                            Case 5, 9, 10, 21
                                minAbstand = 1.2 * CurVM.d_1
                            Case 7, 8, 11, 20
                                minAbstand = AllgemeineRoutinenClass.Max(1.2 * CurVM.d_1, 0.8)
                            Case Else
                                Return False
                        End Select

                    ' These types use the same rules as the long list above.
                    Case "ASSY 3.0",
                         "ASSY 3.0 SK",
                         "ASSY 3.0 Kombi"
                        Select Case CurHolz.MatProp.Material.Index
                            Case 0, 1, 2, 3, 4, 6, 12, 13, 15
                                If CurVM.d_1 = 0.8F Then minAbstand = Math.Max(minAbstand, 3)
                                If CurVM.d_1 = 1 Then minAbstand = Math.Max(minAbstand, 4)
                                If CurVM.d_1 = 1.2F Then minAbstand = Math.Max(minAbstand, 8)
                            Case 7, 8, 11, 20
                                minAbstand = AllgemeineRoutinenClass.Max(1.2 * CurVM.d_1, 0.8)
                            Case 5, 9, 10, 21
                                minAbstand = AllgemeineRoutinenClass.Max(1.2 * CurVM.d_1, 0.6)
                            Case Else
                                Return False
                        End Select
                    ' This type has its own diameter steps: 0.65 needs 3, 0.82 needs 4 and 0.89
                    ' needs 4.5. Indices 5, 7, 11, 20 and 21 need 1.5·d_1, e.g. 1.23 for d_1 =
                    ' 0.82, and indices 4, 8, 9, 10 and 15 fail.
                    Case "WT-T"
                        Select Case CurHolz.MatProp.Material.Index
                            Case 0, 1, 2, 3, 6, 12, 13
                                If CurVM.d_1 = 0.65F Then minAbstand = Math.Max(minAbstand, 3)
                                If CurVM.d_1 = 0.82F Then minAbstand = Math.Max(minAbstand, 4)
                                If CurVM.d_1 = 0.89F Then minAbstand = Math.Max(minAbstand, 4.5)
                            Case 5, 7, 11, 20, 21
                                minAbstand = 1.5 * CurVM.d_1
                            Case Else
                                Return False
                        End Select
                    ' Any other type string uses the same rules as the long list.
                    Case Else

                        Select Case CurHolz.MatProp.Material.Index
                            Case 0, 1, 2, 3, 4, 6, 12, 13, 15
                                If CurVM.d_1 = 0.8F Then minAbstand = Math.Max(minAbstand, 3)
                                If CurVM.d_1 = 1 Then minAbstand = Math.Max(minAbstand, 4)
                                If CurVM.d_1 = 1.2F Then minAbstand = Math.Max(minAbstand, 8)
                            Case 7, 8, 11, 20
                                minAbstand = AllgemeineRoutinenClass.Max(1.2 * CurVM.d_1, 0.8)
                            Case 5, 9, 10, 21
                                minAbstand = AllgemeineRoutinenClass.Max(1.2 * CurVM.d_1, 0.6)
                            Case Else
                                Return False
                        End Select

                End Select
        End Select

        ' Fails only when the required minimum exceeds the thickness t; equal values pass, e.g.
        ' minAbstand 4 with t = 4.
        If minAbstand > CurHolz.t Then
            Return False
        End If
        Return True
    End Function


End Class
