' Runs the strength and deflection checks for a two-layer screwed composite beam, under the
' calculation keys "Modul13" and "Modul15", and picks a screw spacing that passes them. Both
' public entry points first call get_MaterialParameterM13, which builds load-case internal forces,
' k_def/k_mod values, design moments and shears, the start spacing e0VM and the raw deflection
' extremals in MemVerformungen. They then call check_VerbindungsmittelOkayM13 for each screw. That
' function checks screw length and embedment, sets spacings through check_n90_okay and resistance
' through get_RdVM, then loops over get_QuerschnittswerteM13 and
' check_SpannungsVergleichVerbundquerschnittOK, shrinking the spacing eVM or adding a row (n90)
' until the beam passes or no change is left. All results go into the ByRef StatikM13 structure,
' and the collaborator properties must be assigned before either entry point runs.
Imports StatikM03.StatikM03_Berechnung
Imports StatikStrukturenDefinieren.StatikStructurenDefInterface
''' <summary>
''' Holds collaborator objects that are only assigned through properties, never created here; the
''' private fields below carry values from the material step into every later screw check.
''' </summary>
Public Class StatikM13_Berechnung

    Private _StatikM03_BerechnungObj As StatikM03.StatikM03_Berechnung
    ''' <summary>
    ''' Used for the localized tooltip text and as the source of FIRM.
    ''' </summary>
    Private _DBCom As MyDBCom.DBCommands
    Private _Sprache As MyDBCom.Spracheinstellungen
    ''' <summary>
    ''' Filled only by the DBCom setter, so FIRM stays Nothing until DBCom has been assigned.
    ''' </summary>
    Private _FIRM As String
    Private _Statik_DIN_AnhangF_Obj As Statik_DIN.Statik_DIN_AnhangF
    Private _LastfallKombinationObj As LastfallKombination.LastfallKombinationClass

    ''' <summary>
    ''' Spacing step in the units of eVM and aVM; spacings are rounded up to, and reduced by,
    ''' multiples of this value. For example, a1 = 8 rounds up to Ceiling(8 / 2.5) * 2.5 = 10.
    ''' </summary>
    Private DELTA_eVM As Single = 2.5

    ''' <summary>
    ''' Used only by get_RdVM, for the shear resistance of screws at 90 degrees whose VM_ID is not
    ''' 648.
    ''' </summary>
    Property StatikM03_BerechnungObj() As StatikM03.StatikM03_Berechnung
        Get
            Return _StatikM03_BerechnungObj
        End Get
        Set(value As StatikM03.StatikM03_Berechnung)
            _StatikM03_BerechnungObj = value
        End Set
    End Property
    Property DBCom() As MyDBCom.DBCommands
        Get
            Return _DBCom
        End Get
        Set(value As MyDBCom.DBCommands)
            ' The value must not be Nothing, because the next line reads FIRM from it at once and
            ' caches it for the firm test in Nachweis_M13_ForAllScrews.
            _DBCom = value
            _FIRM = DBCom.FIRM
        End Set
    End Property
    Property Sprache() As MyDBCom.Spracheinstellungen
        Get
            Return _Sprache
        End Get
        Set(value As MyDBCom.Spracheinstellungen)
            _Sprache = value
        End Set
    End Property
    ReadOnly Property FIRM() As String
        Get
            Return _FIRM
        End Get
    End Property
    ''' <summary>
    ''' Provides k_def, k_mod and characteristic strengths, and also keeps k_def_mean as state that
    ''' get_MaterialParameterM13 writes on it.
    ''' </summary>
    Property Statik_DIN_AnhangF_Obj() As Statik_DIN.Statik_DIN_AnhangF
        Get
            Return _Statik_DIN_AnhangF_Obj
        End Get
        Set(value As Statik_DIN.Statik_DIN_AnhangF)
            _Statik_DIN_AnhangF_Obj = value
        End Set
    End Property
    ''' <summary>
    ''' Its single load cases receive the internal forces computed here, its combinations are built
    ''' before extremal values are read, and its EinzelLastfall(2).PSI_2 feeds the Modul15
    ''' deflection formulas.
    ''' </summary>
    Property LastfallKombinationObj() As LastfallKombination.LastfallKombinationClass
        Get
            Return _LastfallKombinationObj
        End Get
        Set(value As LastfallKombination.LastfallKombinationClass)
            _LastfallKombinationObj = value
        End Set
    End Property
    ''' <summary>
    ''' Number of span intervals passed to every internal-force and extremal-value call, so all of
    ''' them use the same span division.
    ''' </summary>
    ReadOnly Property AnzIntervalle() As Integer
        Get
            Return StatikVV.Statik_VV.AnzIntervalle
        End Get
    End Property
    ''' <summary>
    ''' Final spacing of the last successful check, equal to n90 times the per-row eVM; it is reset
    ''' to 0 on every check and shown in the tooltip.
    ''' </summary>
    Private Cur_eVM As Single
    ''' <summary>
    ''' Start spacing set by get_MaterialParameterM13, either L_ef / 4 or the input e0_VM; every
    ''' screw check starts each layer's eVM from it.
    ''' </summary>
    Private e0VM As Single
    ''' <summary>
    ''' Deflection extremals kept without stiffness, so each screw check can divide them by its own
    ''' EI_ef_GTK without redoing the load combinations.
    ''' </summary>
    Private MemVerformungen As StatikPropertiesVerformungen
#Region "Nachweis M13 für angeklickte Schraube"
    ''' <summary>
    ''' Material parameters must come first, because the check reads e0VM, MemVerformungen, k_mod
    ''' and char values from that step; the Boolean result is dropped here, so callers read the
    ''' outcome from M13.
    ''' </summary>
    Public Sub Nachweis_M13_SelectedScrew(CurSr As PrivateVM_Parameter, ByRef M13 As StatikM13, CurCalModul_Key As String)

        get_MaterialParameterM13(M13, CurCalModul_Key)
        check_VerbindungsmittelOkayM13(M13, CurSr, CurCalModul_Key)
    End Sub
#End Region
#Region "Nachweis aller Schrauben M13"
    ''' <summary>
    ''' Computes material parameters once, then runs the screw check for every entry of the shared
    ''' screw list and marks each tree node with image 0 (passed) or 1 (failed) and a tooltip.
    ''' </summary>
    Public Sub Nachweis_M13_ForAllScrews(ByRef M13 As StatikM13, CurCalModul_Key As String)
        ' Looked up once in the input language and reused for every tooltip in the loop.
        Dim Meld As String = DBCom.get_TextByTextID("M13-D-0010", Sprache.LandesKennungInput)

        get_MaterialParameterM13(M13, CurCalModul_Key)

        With M13
            'nachweisprozedur für jede Schraube laufen lassen
            For i = 0 To UBound(VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe)
                ' Declared inside the loop and set on every branch below, so no value carries over
                ' from the previous screw.
                Dim VM_Okay As Boolean
                'für M15 dürfen SWS (menge 5) bei eta_n = 90 nur beim ersten Falmilienmitglied berücksichtigt werden!
                If VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(i).VM_Grp = 5 And FIRM <> "SOLLAVO" And M13.Eingabe.sVM <> 0 _
                    And VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(i).Kopfform <> "Zylinderkopf" Then
                    ' A group-5 screw is rejected without running the check when the firm key
                    ' differs from the fixed value, sVM is nonzero and the head form is anything
                    ' other than "Zylinderkopf".
                    VM_Okay = False
                Else
                    VM_Okay = True
                End If
                If VM_Okay Then
                    'für M13 dürfen keine IKN verwendet werden, wobei bei 687 für t_sh = 0 wohl okay wäre
                    If .QuerschnittsWerte_t0.TQS(1).VM.VM_ParaM03.ALFA_VM_GRAD <> 90.0F And VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(i).bKopf > 0 _
                        Or .QuerschnittsWerte_t0.TQS(1).VM.VM_ParaM03.ALFA_VM_GRAD = 90.0F And .Eingabe.t_Schalung = 0 Then
                        ' The check mutates M13 (n90, eVM, aVM and the cross-section values), so
                        ' the values left behind belong to the last screw in the list.
                        VM_Okay = check_VerbindungsmittelOkayM13(M13, VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(i), CurCalModul_Key)
                    Else
                        VM_Okay = False
                    End If
                End If
                If VM_Okay Then
                    'okay => kreis grün
                    VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(i).VM_Node.ImageIndex = 0
                    VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(i).VM_Node.SelectedImageIndex = 0
                    ' Cur_eVM already holds n90 times eVM; for example, n90 = 2 and eVM = 12.5
                    ' give Cur_eVM = 25, so the text ends in "2x25.0cm".
                    VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(i).ToolTipText = Meld & " = " & CStr(.n90) & "x" & Cur_eVM.ToString("0.0") & "cm"
                Else
                    'nicht okay => kreis rot
                    VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(i).VM_Node.ImageIndex = 1
                    VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(i).VM_Node.SelectedImageIndex = 1
                    ' Clears any tooltip left from an earlier run, so failed screws show no
                    ' spacing.
                    VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(i).ToolTipText = ""
                End If
            Next
        End With
    End Sub
#End Region
#Region "Parameter M13 beschaffen"
    ''' <summary>
    ''' Fills single-load-case internal forces, k_def_mean, characteristic values, gammaM and k_mod
    ''' for each layer, design M and V, Min_b and e0VM, then caches four deflection extremals in
    ''' MemVerformungen.
    ''' </summary>
    Private Sub get_MaterialParameterM13(ByRef M13 As StatikM13, CurCalModul_Key As String)
        With M13
            ' ReDim without Preserve sizes Spannungen_t0 to the layer count and drops earlier
            ' values; Spannungen_tX is not resized here, but the Modul15 branches below index into
            ' it.
            ReDim .Spannungen_t0(UBound(.QuerschnittsWerte_t0.TQS))
            'Schnittgrößen für Variable Belastung
            If .Eingabe.Var_Bem = 0 Then
                ' Only in the Var_Bem = 0 mode are internal forces for a single-span beam under
                ' uniform load computed: g goes into load case 1, q1 into case 2 and, when the
                ' array has a third case, q2 into case 3.
                StatikVV.Statik_Einfeldtraeger.SchnittgroessenEinfeldbalkenAusGleichstreckenlast(.Eingabe.g, .Eingabe.L_Sys,
                    Me.LastfallKombinationObj.EinzelLastfall(1).SG, AnzIntervalle)
                StatikVV.Statik_Einfeldtraeger.SchnittgroessenEinfeldbalkenAusGleichstreckenlast(.Eingabe.q1, .Eingabe.L_Sys,
                    Me.LastfallKombinationObj.EinzelLastfall(2).SG, AnzIntervalle)
                If UBound(Me.LastfallKombinationObj.EinzelLastfall) > 2 Then
                    StatikVV.Statik_Einfeldtraeger.SchnittgroessenEinfeldbalkenAusGleichstreckenlast(.Eingabe.q2, .Eingabe.L_Sys,
                        Me.LastfallKombinationObj.EinzelLastfall(3).SG, AnzIntervalle)
                End If
            End If
            'Faktoren für Langzeitwerte berechnen
            If CurCalModul_Key = "Modul13" Then
                ' Seeded with 1 so the loop can build a running product.
                Statik_DIN_AnhangF_Obj.k_def_mean = 1
                For i = 0 To UBound(.QuerschnittsWerte_t0.TQS)
                    .Spannungen_t0(i).k_def = Statik_DIN_AnhangF_Obj.get_kdef(.QuerschnittsWerte_t0.TQS(i).SelMat.Mat.IndexTabM2, .Eingabe.IndexNKL)
                    ' Multiplies each layer's k_def into the running product stored on the shared
                    ' object.
                    Statik_DIN_AnhangF_Obj.k_def_mean = Statik_DIN_AnhangF_Obj.k_def_mean * .Spannungen_t0(i).k_def
                Next
                ' The square root of the product; with two layers this is their geometric mean.
                ' For example, 0.6 and 0.8 give sqrt(0.48) ≈ 0.693.
                Statik_DIN_AnhangF_Obj.k_def_mean = CSng(System.Math.Sqrt(Statik_DIN_AnhangF_Obj.k_def_mean))
            End If
            'k_mod-Beiwerte berechnen, da diese vom Material der Querschnitte abhängen
            LastfallKombinationObj.get_LastfallKombinationen()
            ' Indexed 1 to 5, one value per load-duration class; index 0 is not used.
            Dim kMod(5) As Single
            Dim SGExtrem As StatikPropertiesBemessungsschnittgroessen
            For i = 0 To UBound(.QuerschnittsWerte_t0.TQS)
                ' Layer 0 gets material-based values only under Modul13; under Modul15 it keeps
                ' its existing CharWerte and uses kMod = 1.
                If i > 0 Or CurCalModul_Key = "Modul13" Then
                    ' Characteristic strengths depend on the layer height, so a layer with height
                    ' 0 keeps its previous CharWerte.
                    If .QuerschnittsWerte_t0.TQS(i).QGeo.h > 0 Then
                        .QuerschnittsWerte_t0.TQS(i).CharWerte = Statik_DIN_AnhangF_Obj.get_charFestigkeiten(.QuerschnittsWerte_t0.TQS(i).SelMat.FKL_ID, _
                        .QuerschnittsWerte_t0.TQS(i).QGeo.h)
                        If CurCalModul_Key = "Modul15" Then
                            .QuerschnittsWerte_tX.TQS(i).CharWerte = Statik_DIN_AnhangF_Obj.get_charFestigkeiten(.QuerschnittsWerte_t0.TQS(i).SelMat.FKL_ID, _
                            .QuerschnittsWerte_t0.TQS(i).QGeo.h)
                        End If
                    End If

                    .Spannungen_t0(i).gammaM = .QuerschnittsWerte_t0.TQS(i).CharWerte.GAMMA_M
                    If CurCalModul_Key = "Modul15" Then
                        .Spannungen_tX(i).gammaM = .QuerschnittsWerte_tX.TQS(i).CharWerte.GAMMA_M
                    End If
                    ' One k_mod per load-duration class for this layer's material and service
                    ' class, so the extremal search can factor each combination.
                    For j = 1 To 5
                        kMod(j) = CSng(Statik_DIN_AnhangF_Obj.get_kMod(.QuerschnittsWerte_t0.TQS(i).SelMat.Mat.Index, .Eingabe.IndexNKL, j))
                    Next
                Else
                    For j = 1 To 5
                        kMod(j) = 1.0
                    Next
                End If
                ' e0_VM = 0 means automatic: a quarter of the effective length, for example L_ef =
                ' 400 gives 100; the value is the same on every pass of the loop.
                If .Eingabe.e0_VM = 0 Then
                    Me.e0VM = .QuerschnittsWerte_t0.L_ef / 4.0F
                Else
                    Me.e0VM = .Eingabe.e0_VM
                End If
                ' Resetting at i = 0 keeps a value from a previous run from leaking in; for
                ' example, widths 20 and 12 give Min_b = 12.
                If i = 0 Or .QuerschnittsWerte_t0.TQS(i).QGeo.b < .Eingabe.Min_b Then
                    .Eingabe.Min_b = .QuerschnittsWerte_t0.TQS(i).QGeo.b
                End If

                'Maximalmomente berechnen
                If .Eingabe.Var_Bem = 0 Then
                    SGExtrem = LastfallKombinationObj.get_ExtremalSchnittgroessen(0, "M"c, 1, 5, 0, UBound(LastfallKombinationObj.LastfallKombination), _
                        1, 1, 0, AnzIntervalle, kMod)
                    ' The k_mod and combination of the governing case are stored with the moment
                    ' so they can be reported together.
                    .Spannungen_t0(i).Md = CSng(SGExtrem.SG.M_Stab)
                    .Spannungen_t0(i).k_mod_M = SGExtrem.k_mod
                    .Spannungen_t0(i).LF_Kombi_M = SGExtrem.Kombination
                    If CurCalModul_Key = "Modul15" Then
                        .Spannungen_tX(i).Md = CSng(SGExtrem.SG.M_Stab)
                        .Spannungen_tX(i).k_mod_M = SGExtrem.k_mod
                        .Spannungen_tX(i).LF_Kombi_M = SGExtrem.Kombination
                    End If

                    'Maximalquerkraefte berechnen
                    SGExtrem = LastfallKombinationObj.get_ExtremalSchnittgroessen(0, "Q"c, 1, 5, 0, UBound(LastfallKombinationObj.LastfallKombination), _
                        1, 1, 0, AnzIntervalle, kMod)
                    .Spannungen_t0(i).Vd = CSng(SGExtrem.SG.Q_Stab)
                    .Spannungen_t0(i).k_mod_V = SGExtrem.k_mod
                    .Spannungen_t0(i).LF_Kombi_V = SGExtrem.Kombination
                    ' No axial force is applied to this beam, so N is 0 with a neutral k_mod.
                    .Spannungen_t0(i).Nd = 0.0F
                    .Spannungen_t0(i).k_mod_n = 1.0
                    If CurCalModul_Key = "Modul15" Then
                        ' Called with the same arguments as the t0 shear search, so tX receives
                        ' the same shear values.
                        SGExtrem = LastfallKombinationObj.get_ExtremalSchnittgroessen(0, "Q"c, 1, 5, 0, UBound(LastfallKombinationObj.LastfallKombination), _
                            1, 1, 0, AnzIntervalle, kMod)
                        .Spannungen_tX(i).Vd = CSng(SGExtrem.SG.Q_Stab)
                        .Spannungen_tX(i).k_mod_V = SGExtrem.k_mod
                        .Spannungen_tX(i).LF_Kombi_V = SGExtrem.Kombination
                        .Spannungen_tX(i).Nd = 0.0F
                        .Spannungen_tX(i).k_mod_n = 1.0
                    End If
                End If
            Next
            'Verformungen berechnen
            For i = 1 To 5
                ' Deflection combinations are searched with kMod = 1, so serviceability values
                ' carry no strength modification.
                kMod(i) = 1.0
            Next
            ' Selectors 10 to 13 pick the four deflection combinations; f_Stab is stored unchanged
            ' and later divided by EI_ef_GTK in check_VerbindungsmittelOkayM13.
            SGExtrem = LastfallKombinationObj.get_ExtremalSchnittgroessen(0, "f"c, 10, 10, 0, UBound(LastfallKombinationObj.LastfallKombination), _
                1, 1, 0, AnzIntervalle, kMod)
            MemVerformungen.w_charakt_1 = CSng(SGExtrem.SG.f_Stab)
            MemVerformungen.LF_Kombi_10 = SGExtrem.Kombination

            SGExtrem = LastfallKombinationObj.get_ExtremalSchnittgroessen(0, "f"c, 11, 11, 0, UBound(LastfallKombinationObj.LastfallKombination), _
                1, 1, 0, AnzIntervalle, kMod)
            MemVerformungen.w_charakt_2 = CSng(SGExtrem.SG.f_Stab)
            MemVerformungen.LF_Kombi_11 = SGExtrem.Kombination

            SGExtrem = LastfallKombinationObj.get_ExtremalSchnittgroessen(0, "f"c, 12, 12, 0, UBound(LastfallKombinationObj.LastfallKombination), _
                1, 1, 0, AnzIntervalle, kMod)
            MemVerformungen.w_quasi_staendig = CSng(SGExtrem.SG.f_Stab)
            MemVerformungen.LF_Kombi_12 = SGExtrem.Kombination

            SGExtrem = LastfallKombinationObj.get_ExtremalSchnittgroessen(0, "f"c, 13, 13, 0, UBound(LastfallKombinationObj.LastfallKombination), _
                1, 1, 0, AnzIntervalle, kMod)
            MemVerformungen.w_schwingen = CSng(SGExtrem.SG.f_Stab)
            MemVerformungen.LF_Kombi_13 = SGExtrem.Kombination

        End With
    End Sub
    ''' <summary>
    ''' Checks one screw against the section: embedment and length first, then spacing and
    ''' resistance per layer, then a retry loop over cross-section values, stresses and deflections
    ''' that shrinks eVM or raises n90. It returns True only when a passing arrangement is found and
    ''' leaves that arrangement in M13.
    ''' </summary>
    Private Function check_VerbindungsmittelOkayM13(ByRef M13 As StatikM13, ByRef CurSr As PrivateVM_Parameter, CurCalModul_Key As String) As Boolean
        Dim VerbindungsmittelOkay As Boolean
        Dim eVMn90 As Single
        Dim L_ef_t As Single
        Dim A_Ten2 As Single
        Dim i, j As Integer
        ' The initial value is always replaced by the TopToBottom branch below.
        Dim TopIndex As Integer = 1
        Dim BottomIndex As Integer
        Dim LastVMableRemoved As Boolean
        ' TopToBottom chooses which layer index is the head side (Top) and which holds the tip
        ' (Bottom); later length, density and spacing formulas follow this choice.
        If M13.Eingabe.TopToBottom Then
            TopIndex = 0
            BottomIndex = 1
        Else
            TopIndex = 1
            BottomIndex = 0
        End If
        'Einschraubtiefe der Schrauben prüfen
        If CurCalModul_Key = "Modul13" Then
            With M13
                ' Var_sVM = 0 means the embedment depth is derived here and written back into the
                ' input.
                If .Eingabe.Var_sVM = 0 Then
                    'Einschraubtiefe ist vorgegeben und veränderlich
                    .Eingabe.sVM = CSng(.QuerschnittsWerte_t0.TQS(TopIndex).QGeo.h / System.Math.Sin(.QuerschnittsWerte_t0.TQS(TopIndex).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI) - CurSr.l_s / 2)
                    ' A negative depth means half the screw length already exceeds the path
                    ' through the head layer.
                    If .Eingabe.sVM < 0 Then
                        Return False
                    End If
                End If
                ' Fails when the screw is longer than both layer paths minus sVM, when the
                ' head-side length (path minus sVM) is below 4·d_1, or when the tip-side remainder
                ' is below 4·d_1. For example, h_top = 10, h_bot = 20, alpha = 90, sVM = 2, l_s =
                ' 16, d_1 = 0.8: 16 > 28 no, 3.2 > 8 no, 3.2 > 16 - 10 + 2 = 8 no, so the check
                ' passes.
                If CurSr.l_s > (.QuerschnittsWerte_t0.TQS(TopIndex).QGeo.h / System.Math.Sin(.QuerschnittsWerte_t0.TQS(TopIndex).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI) + _
                    .QuerschnittsWerte_t0.TQS(BottomIndex).QGeo.h / System.Math.Sin(.QuerschnittsWerte_t0.TQS(BottomIndex).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI) - .Eingabe.sVM) Or _
                4 * CurSr.d_1 > (.QuerschnittsWerte_t0.TQS(TopIndex).QGeo.h / System.Math.Sin(.QuerschnittsWerte_t0.TQS(TopIndex).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI) - .Eingabe.sVM) Or _
                4 * CurSr.d_1 > (CurSr.l_s - (.QuerschnittsWerte_t0.TQS(TopIndex).QGeo.h + .Eingabe.t_Schalung) / System.Math.Sin(.QuerschnittsWerte_t0.TQS(TopIndex).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI) + .Eingabe.sVM) Then
                    Return False
                End If
            End With
        Else
            ' Division binds before subtraction, so only the sheathing thickness is projected by
            ' the angle of TQS(1); for example, l_s = 16, t = 2.2 and alpha = 90 give L_ef_t =
            ' 8.8.
            L_ef_t = CSng(CurSr.l_s - 5 - M13.Eingabe.t_Schalung / _
                            System.Math.Sin(M13.QuerschnittsWerte_t0.TQS(1).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI))
            If L_ef_t < 0 Then
                Return False
            Else
                ' The effective length must fit in the path through layer 1 and be at least 4·d_1.
                If L_ef_t > M13.QuerschnittsWerte_t0.TQS(1).QGeo.h / System.Math.Sin(M13.QuerschnittsWerte_t0.TQS(1).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI) _
                    Or 4 * CurSr.d_1 > L_ef_t Then
                    Return False
                End If
            End If
        End If

        ' Sets a minimum layer height for the listed type names and diameters; any other
        ' combination leaves A_Ten2 = 0, so the height test below cannot fail for it.
        Select Case CurSr.VM_Typ
            Case "WT-T"
                Select Case CurSr.d_1
                    Case 0.65F
                        A_Ten2 = 3
                    Case 0.82F
                        A_Ten2 = 4
                End Select
            Case "ASSY VG"
                Select Case CurSr.d_1
                    Case 0.6F
                        A_Ten2 = 3
                    Case 0.8F
                        A_Ten2 = 3
                    Case 1
                        A_Ten2 = 4
                End Select
            Case "ASSY 3.0", "ASSY 3.0 SK", "ASSY 3.0 Kombi"
                Select Case CurSr.d_1
                    Case 0.6F
                        A_Ten2 = 3
                    Case 0.8F
                        A_Ten2 = 3
                    Case 1
                        A_Ten2 = 4
                    Case 1.2F
                        A_Ten2 = 8
                End Select
            Case "DoTec/MZS plus", "EASYfast plus"
                Select Case CurSr.d_1
                    Case 0.8F
                        A_Ten2 = 3
                    Case 1
                        A_Ten2 = 4
                End Select
        End Select
        ' Because And binds first, layer 0 is tested only under Modul13, while layer 1 is tested
        ' under both keys.
        If CurCalModul_Key = "Modul13" And A_Ten2 > M13.QuerschnittsWerte_t0.TQS(0).QGeo.h _
            Or A_Ten2 > M13.QuerschnittsWerte_t0.TQS(1).QGeo.h Then
            Return False
        End If

        'Querschnittsparameter M13 berechnen
        M13.n90 = 1
        For i = 0 To UBound(M13.QuerschnittsWerte_t0.TQS)
            For j = 0 To UBound(M13.QuerschnittsWerte_t0.TQS)
                ' Every layer's eVM is reset to the start spacing at the top of each outer pass,
                ' for t0 and, under Modul15, for tX.
                M13.QuerschnittsWerte_t0.TQS(j).VM.eVM = Me.e0VM
                If CurCalModul_Key = "Modul15" Then
                    M13.QuerschnittsWerte_tX.TQS(j).VM.eVM = Me.e0VM
                End If
            Next

            'Verbindungsmitteleigenschaften für t0-Querschnittsparameter extern berechnen
            Select Case M13.QuerschnittsWerte_t0.TQS(i).VM.VM_ParaM03.VM_Grp
                Case 5
                    ' Screw data comes from the current screw; the head density is taken from the
                    ' head layer and the tip density from the bottom layer.
                    M13.QuerschnittsWerte_t0.TQS(i).VM.VM_ParaM03.MainParas = CurSr
                    M13.QuerschnittsWerte_t0.TQS(i).VM.VM_ParaM03.VMKopf.ROH_Mat = M13.QuerschnittsWerte_t0.TQS(TopIndex).CharWerte.ROH
                    M13.QuerschnittsWerte_t0.TQS(i).VM.VM_ParaM03.VMSpitze.ROH_Mat = M13.QuerschnittsWerte_t0.TQS(BottomIndex).CharWerte.ROH
                    If CurCalModul_Key = "Modul13" Then
                        'Achsabstände
                        check_n90_okay(M13, CurSr)
                        ' Both layers need room for two edge distances; for example, a2c = 4 needs
                        ' a width of at least 8.
                        If System.Math.Min(M13.QuerschnittsWerte_t0.TQS(0).QGeo.b, M13.QuerschnittsWerte_t0.TQS(1).QGeo.b) < 2 * M13.aVM.a2c Then
                            Return False
                        End If

                        'Randabstand kontrollieren und alle Abstände anpassen
                        If M13.QuerschnittsWerte_t0.TQS(i).VM.eVM < M13.aVM.a1 Then
                            eVMn90 = CSng(System.Math.Ceiling(CDbl(M13.aVM.a1 / DELTA_eVM)) * DELTA_eVM)
                            For j = 0 To UBound(M13.QuerschnittsWerte_t0.TQS)
                                M13.QuerschnittsWerte_t0.TQS(j).VM.eVM = eVMn90
                            Next
                        End If
                        ' Screw layout and resistance are computed only while processing a layer
                        ' that is not the last one.
                        If i < UBound(M13.QuerschnittsWerte_t0.TQS) Then
                            Select Case M13.QuerschnittsWerte_t0.QuerschnittID
                                Case 103
                                    StatikDIN1052.Statik_DIN1052_Abs8_6_2.get_SchraubenEinteilungQuerschnitt103( _
                                        M13.Eingabe.Var_sVM, M13.Eingabe.sVM, M13.QuerschnittsWerte_t0.TQS(TopIndex), _
                                        M13.QuerschnittsWerte_t0.TQS(BottomIndex), CurSr)
                            End Select
                            'Tragfähigkeit der Verbindungsmittel berechnen und anschließend spannungsnachweis berechnen
                            get_RdVM(M13, CurSr)
                        End If
                    Else
                        ' The Modul15 path writes into the tX parameters and takes head density
                        ' from layer 0 and tip density from layer 1, whatever TopToBottom says.
                        M13.QuerschnittsWerte_tX.TQS(i).VM.VM_ParaM03.MainParas = CurSr
                        M13.QuerschnittsWerte_tX.TQS(i).VM.VM_ParaM03.VMKopf.ROH_Mat = M13.QuerschnittsWerte_t0.TQS(0).CharWerte.ROH
                        M13.QuerschnittsWerte_tX.TQS(i).VM.VM_ParaM03.VMSpitze.ROH_Mat = M13.QuerschnittsWerte_t0.TQS(1).CharWerte.ROH
                        ' Fixed spacings are used and checked only when layer 1 is processed; a2c
                        ' = 2.5 requires a layer-1 width of at least 5.
                        If i = 1 Then
                            M13.aVM.a2 = 2.5
                            M13.aVM.a2c = 2.5
                            M13.aVM.a1 = 8
                            M13.aVM.a1t = 7
                            M13.aVM.a1c = 7
                            If M13.QuerschnittsWerte_t0.TQS(1).QGeo.b < 2 * M13.aVM.a2c Then
                                Return False
                            End If
                            If M13.QuerschnittsWerte_t0.TQS(1).VM.eVM < M13.aVM.a1 Then
                                ' With a1 = 8 this gives Ceiling(3.2) * 2.5 = 10, written to both
                                ' t0 and tX.
                                eVMn90 = CSng(System.Math.Ceiling(CDbl(M13.aVM.a1 / DELTA_eVM)) * DELTA_eVM)
                                For j = 0 To UBound(M13.QuerschnittsWerte_t0.TQS)
                                    M13.QuerschnittsWerte_t0.TQS(j).VM.eVM = eVMn90
                                    M13.QuerschnittsWerte_tX.TQS(j).VM.eVM = eVMn90
                                Next
                            End If
                            ' The effective length found in the length check goes to the tip of
                            ' both layers in both time states.
                            M13.QuerschnittsWerte_t0.TQS(1).VM.VM_ParaM03.VMSpitze.L_ef = L_ef_t
                            M13.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.VMSpitze.L_ef = L_ef_t
                            M13.QuerschnittsWerte_tX.TQS(1).VM.VM_ParaM03.VMSpitze.L_ef = L_ef_t
                            M13.QuerschnittsWerte_tX.TQS(0).VM.VM_ParaM03.VMSpitze.L_ef = L_ef_t

                            'Tragfähigkeit der Verbindungsmittel berechnen und anschließend spannungsnachweis berechnen
                            get_RdVM(M13, CurSr)
                        End If
                    End If
            End Select

        Next
        ' Each pass recomputes section values with the current spacing and retests; a failed pass
        ' changes at most one spacing value or n90 before the next pass.
        Do 'wenn vm austauschen nicht okay => verringere achsabstände und versuche es erneut, bis n90 > 1 erreicht ist


            ' Must run before the stress check, because slip moduli and composite stiffness depend
            ' on the current eVM.
            get_QuerschnittswerteM13(M13, CurSr, CurCalModul_Key)

            ' In the Var_Bem = 2 mode only the section values of this screw matter, so stresses
            ' and deflections are not checked.
            If M13.Eingabe.Var_Bem = 2 Then 'bei größter Ausnutzung Werte der aktuellen schraube geben (Nachweis selbst spielt keine Rolle)
                VerbindungsmittelOkay = True
                Exit Do
            End If

            'Spannungsvergleich und Verformungsnachweis des Verbundquerschnittes
            VerbindungsmittelOkay = check_SpannungsVergleichVerbundquerschnittOK(M13, CurCalModul_Key)
            If VerbindungsmittelOkay Then
                If CurCalModul_Key = "Modul13" Then
                    'Güte (Verformungsnachweis) prüfen
                    M13.Verformungen.w_charakt_1 = MemVerformungen.w_charakt_1 / M13.QuerschnittsWerte_t0.EI_ef_GTK
                    If M13.Verformungen.w_charakt_1 > M13.Eingabe.L_Sys / 300 Then
                        VerbindungsmittelOkay = False
                    Else
                        ' The governing combination is copied only when the limit holds.
                        M13.Verformungen.LF_Kombi_10 = MemVerformungen.LF_Kombi_10
                    End If
                    M13.Verformungen.w_charakt_2 = MemVerformungen.w_charakt_2 / M13.QuerschnittsWerte_t0.EI_ef_GTK
                    ' The second and quasi-permanent deflections are limited to L/200, for example
                    ' 500 / 200 = 2.5.
                    If M13.Verformungen.w_charakt_2 > M13.Eingabe.L_Sys / 200 Then
                        VerbindungsmittelOkay = False
                    Else
                        M13.Verformungen.LF_Kombi_11 = MemVerformungen.LF_Kombi_11
                    End If
                    M13.Verformungen.w_quasi_staendig = MemVerformungen.w_quasi_staendig / M13.QuerschnittsWerte_t0.EI_ef_GTK
                    If M13.Verformungen.w_quasi_staendig > M13.Eingabe.L_Sys / 200 Then
                        VerbindungsmittelOkay = False
                    Else
                        M13.Verformungen.LF_Kombi_12 = MemVerformungen.LF_Kombi_12
                    End If
                    ' The vibration deflection is only recorded under Modul13; no limit is checked
                    ' for it.
                    M13.Verformungen.w_schwingen = MemVerformungen.w_schwingen / M13.QuerschnittsWerte_t0.EI_ef_GTK
                Else
                    ' 0.1 * 25 / 192 equals 5/384, the midspan factor of a simply supported beam
                    ' under uniform load, applied here to q1 with the t0 stiffness.
                    M13.Verformungen.w_charakt_1 = CSng(0.1 * 25 / 192 * M13.Eingabe.q1 * M13.Eingabe.L_Sys ^ 4 / M13.QuerschnittsWerte_t0.EI_ef_GTK)
                    If M13.Verformungen.w_charakt_1 > M13.Eingabe.L_Sys / 300 Then
                        VerbindungsmittelOkay = False
                    End If
                    ' Algebraically g/EI_tX - g/EI_t0 + q1/EI_t0 + PSI_2·(q1/EI_tX - q1/EI_t0):
                    ' the added long-term deflection from g, plus the instant q1 part, plus the
                    ' long-term share of the quasi-permanent q1.
                    M13.Verformungen.w_charakt_2 = CSng(0.1 * 25 / 192 * M13.Eingabe.L_Sys ^ 4 * _
                        (M13.Eingabe.g / M13.QuerschnittsWerte_tX.EI_ef_GTK + _
                        M13.Eingabe.q1 / M13.QuerschnittsWerte_t0.EI_ef_GTK + _
                        Me.LastfallKombinationObj.EinzelLastfall(2).PSI_2 * _
                        (M13.Eingabe.q1 / M13.QuerschnittsWerte_tX.EI_ef_GTK - _
                        M13.Eingabe.q1 / M13.QuerschnittsWerte_t0.EI_ef_GTK) - _
                        M13.Eingabe.g / M13.QuerschnittsWerte_t0.EI_ef_GTK))
                    If M13.Verformungen.w_charakt_2 > M13.Eingabe.L_Sys / 200 Then
                        VerbindungsmittelOkay = False
                    End If
                    ' The quasi-permanent load g + PSI_2·q1 with the long-term (tX) stiffness.
                    M13.Verformungen.w_quasi_staendig = CSng(0.1 * 25 / 192 * M13.Eingabe.L_Sys ^ 4 * _
                        ((M13.Eingabe.g + Me.LastfallKombinationObj.EinzelLastfall(2).PSI_2 *
                        M13.Eingabe.q1) / M13.QuerschnittsWerte_tX.EI_ef_GTK))
                    If M13.Verformungen.w_quasi_staendig > M13.Eingabe.L_Sys / 200 Then
                        VerbindungsmittelOkay = False
                    End If
                    ' Uses the same quasi-permanent load with the t0 stiffness and an absolute
                    ' limit of 0.6 in the span's length unit.
                    M13.Verformungen.w_schwingen = CSng(0.1 * 25 / 192 * M13.Eingabe.L_Sys ^ 4 * _
                        (M13.Eingabe.g + Me.LastfallKombinationObj.EinzelLastfall(2).PSI_2 *
                        M13.Eingabe.q1) / M13.QuerschnittsWerte_t0.EI_ef_GTK)
                    If M13.Verformungen.w_schwingen > 0.6 Then
                        VerbindungsmittelOkay = False
                    End If
                End If
            End If

            If Not VerbindungsmittelOkay Then 'Verbindungsmittel nicht okay => verringere Abstände => erhöhe n90
                ' Stays True only when neither a smaller spacing nor another row is possible,
                ' which ends the loop with a failure.
                LastVMableRemoved = True
                For i = 0 To UBound(M13.QuerschnittsWerte_t0.TQS)
                    ' The spacing can shrink by DELTA_eVM / n90 while n90 times the new spacing
                    ' stays above a1. For example, n90 = 1, eVM = 25, a1 = 10: 22.5 > 10, so eVM
                    ' becomes 22.5; n90 = 2, eVM = 12.5: 2·11.25 = 22.5 > 10, so eVM becomes
                    ' 11.25.
                    If M13.n90 * (M13.QuerschnittsWerte_t0.TQS(i).VM.eVM - DELTA_eVM / M13.n90) > M13.aVM.a1 Then
                        eVMn90 = M13.QuerschnittsWerte_t0.TQS(i).VM.eVM - DELTA_eVM / M13.n90
                        For j = 0 To UBound(M13.QuerschnittsWerte_t0.TQS)
                            M13.QuerschnittsWerte_t0.TQS(j).VM.eVM = eVMn90

                            If CurCalModul_Key = "Modul15" Then
                                M13.QuerschnittsWerte_tX.TQS(j).VM.eVM = eVMn90
                            End If
                        Next

                        'Abbruch => es wäre eine Verringerung der Tragfähigkeit aufgrund der Schrauben-
                        'abstände möglich
                        LastVMableRemoved = False
                        Exit For
                    Else
                        ' Otherwise one more row is added and its lateral fit is checked.
                        M13.n90 = M13.n90 + 1

                        If CurCalModul_Key = "Modul13" Then
                            ' Under Modul13, check_n90_okay recomputes a2 for the new n90 and
                            ' fails when the rows no longer fit the width.
                            If Not check_n90_okay(M13, CurSr) Then
                                LastVMableRemoved = True
                                Exit For
                            End If
                        Else
                            ' Under Modul15 the rows fit when 2·a2c + (n90 - 1)·a2 <= Min_b; for
                            ' example, with 2.5 and 2.5 and Min_b = 12, n90 = 4 gives 12.5 > 12
                            ' and stops.
                            If 2 * M13.aVM.a2c + (M13.n90 - 1) * M13.aVM.a2 > M13.Eingabe.Min_b Then
                                LastVMableRemoved = True
                                Exit For
                            End If
                        End If
                        ' Rescales the spacing for the larger row count and floors it to a
                        ' multiple of DELTA_eVM / n90; for example, eVM = 10 and new n90 = 2 give
                        ' 10·2/1 = 20, and 20 / 1.25 = 16, so eVM = 16·1.25 = 20.
                        eVMn90 = CSng(Math.Floor(CDbl(M13.QuerschnittsWerte_t0.TQS(i).VM.eVM * M13.n90 / (M13.n90 - 1) / (DELTA_eVM / M13.n90))) * (DELTA_eVM / M13.n90))
                        For j = 0 To UBound(M13.QuerschnittsWerte_t0.TQS)
                            M13.QuerschnittsWerte_t0.TQS(j).VM.eVM = eVMn90
                            If CurCalModul_Key = "Modul15" Then
                                M13.QuerschnittsWerte_tX.TQS(j).VM.eVM = eVMn90
                            End If
                        Next

                        'Abbruch da eVM bereits automatisch auf nächsten Schritt erhöht
                        LastVMableRemoved = False
                        Exit For
                    End If
                Next
            End If
        Loop Until VerbindungsmittelOkay = True Or LastVMableRemoved = True
        ' Stays 0 on failure, so callers can see that no spacing was accepted.
        Cur_eVM = 0
        If VerbindungsmittelOkay Then
            ' Takes the smallest eVM over layers 0 to UBound - 1, the layers that carry screw
            ' resistance, and applies it to every layer.
            Cur_eVM = M13.QuerschnittsWerte_t0.TQS(0).VM.eVM
            For i = 1 To UBound(M13.QuerschnittsWerte_t0.TQS) - 1
                If M13.QuerschnittsWerte_t0.TQS(i).VM.eVM < Cur_eVM Then
                    Cur_eVM = M13.QuerschnittsWerte_t0.TQS(i).VM.eVM
                End If
            Next
            For i = 0 To UBound(M13.QuerschnittsWerte_t0.TQS)
                M13.QuerschnittsWerte_t0.TQS(i).VM.eVM = Cur_eVM
            Next
            ' Converted to the spacing of all n90 rows together and stored as a1; for example, n90
            ' = 2 and eVM = 11.25 give 22.5.
            Cur_eVM = M13.n90 * Cur_eVM
            M13.aVM.a1 = Cur_eVM
        End If
        Return VerbindungsmittelOkay
    End Function
#End Region
#Region "get Querschnittswerte"
    ''' <summary>
    ''' Computes per-layer slip moduli and gross section values; under Modul15 it also derives tX
    ''' values and the effective top-layer width, then builds the composite section for t0 and,
    ''' under Modul15, tX.
    ''' </summary>
    Public Sub get_QuerschnittswerteM13(ByRef M13 As StatikM13, CurSr As PrivateVM_Parameter, CurCalModul_Key As String)
        Dim i As Integer
        Dim b_eff As Single, b_OG As Single
        'VM-Parameter berechnen
        For i = 0 To UBound(M13.QuerschnittsWerte_t0.TQS)
            ' The last layer gets no slip modulus; with two layers, the hard-coded index 1 is that
            ' last layer.
            If i = UBound(M13.QuerschnittsWerte_t0.TQS) Then
                M13.QuerschnittsWerte_t0.TQS(1).VM.K_ser = 0
                M13.QuerschnittsWerte_t0.TQS(1).VM.K = 0
            Else
                ' The slip modulus of the other layers depends on the sheathing thickness between
                ' the layers.
                StatikDIN1052.Statik_DIN1052_Tab_G1.get_VerschiebungsModul(M13.QuerschnittsWerte_t0.TQS(i), M13.Eingabe.t_Schalung)
            End If
            'wenn Gurt zweigeteilt ist => Gurtbreite des Obergurtes berechnen
            If i = 0 And CurCalModul_Key = "Modul15" Then
                ' The real top-layer width is kept so it can be restored after the composite
                ' calculation.
                b_OG = M13.QuerschnittsWerte_t0.TQS(0).QGeo.b
                ' The overhang per side of layer 0 beyond layer 1, never negative.
                b_eff = System.Math.Max(0, (M13.QuerschnittsWerte_t0.TQS(0).QGeo.b - M13.QuerschnittsWerte_t0.TQS(1).QGeo.b) / 2)
                ' b_eff = b1 + 2·min(0.2·overhang + 0.1·L, 0.2·L, overhang), capped at b0. For
                ' example, b0 = 100, b1 = 12, L = 150: overhang 44, candidates 23.8, 30 and 44, so
                ' b_eff = 12 + 47.6 = 59.6.
                M13.b_eff = CSng((M13.QuerschnittsWerte_t0.TQS(1).QGeo.b + 2 * System.Math.Min(0.2 * b_eff + 0.1 * M13.Eingabe.L_Sys, _
                    System.Math.Min(0.2 * M13.Eingabe.L_Sys, b_eff))))
                M13.b_eff = System.Math.Min(M13.b_eff, b_OG)
                ' The effective width temporarily replaces the geometric width in both states, so
                ' the section values below use it.
                M13.QuerschnittsWerte_t0.TQS(0).QGeo.b = M13.b_eff
                M13.QuerschnittsWerte_tX.TQS(0).QGeo.b = M13.QuerschnittsWerte_t0.TQS(0).QGeo.b
            End If
            'Querschnittsparameter berechnen
            StandardQuerschnittswerte.Statik_StandardQuerschnittswerte.get_StandardQuerschnittsParameter(M13.QuerschnittsWerte_t0.TQS(i).QGeo)
            ' Both branches use the gross area and Iy, whatever the diameter.
            If M13.QuerschnittsWerte_t0.TQS(i).VM.VM_ParaM03.MainParas.d_1 > 0.8 Then
                M13.QuerschnittsWerte_t0.TQS(i).A_n = M13.QuerschnittsWerte_t0.TQS(i).QGeo.A
                M13.QuerschnittsWerte_t0.TQS(i).I_n = M13.QuerschnittsWerte_t0.TQS(i).QGeo.Iy
            Else
                M13.QuerschnittsWerte_t0.TQS(i).A_n = M13.QuerschnittsWerte_t0.TQS(i).QGeo.A
                M13.QuerschnittsWerte_t0.TQS(i).I_n = M13.QuerschnittsWerte_t0.TQS(i).QGeo.Iy
            End If
            If CurCalModul_Key = "Modul15" Then
                StandardQuerschnittswerte.Statik_StandardQuerschnittswerte.get_StandardQuerschnittsParameter(M13.QuerschnittsWerte_tX.TQS(i).QGeo)
                If M13.QuerschnittsWerte_tX.TQS(i).VM.VM_ParaM03.MainParas.d_1 > 0.8 Then
                    ' The tX net values are taken from the t0 geometry of the same layer.
                    M13.QuerschnittsWerte_tX.TQS(i).A_n = M13.QuerschnittsWerte_t0.TQS(i).QGeo.A
                    M13.QuerschnittsWerte_tX.TQS(i).I_n = M13.QuerschnittsWerte_t0.TQS(i).QGeo.Iy
                Else
                    M13.QuerschnittsWerte_tX.TQS(i).A_n = M13.QuerschnittsWerte_t0.TQS(i).QGeo.A
                    M13.QuerschnittsWerte_tX.TQS(i).I_n = M13.QuerschnittsWerte_t0.TQS(i).QGeo.Iy
                End If
                If i = 1 Then
                    ' Layer 1 in the long-term state gets two thirds of its instant modulus.
                    M13.QuerschnittsWerte_tX.TQS(i).CharWerte.E_0mean = CSng((2 / 3) * M13.QuerschnittsWerte_t0.TQS(i).CharWerte.E_0mean)
                Else
                    ' Layer 0 gets fixed moduli: 3200 for t0 and 900 for tX, overwriting its
                    ' CharWerte value.
                    M13.QuerschnittsWerte_t0.TQS(0).CharWerte.E_0mean = 3200
                    M13.QuerschnittsWerte_tX.TQS(0).CharWerte.E_0mean = 900
                End If
                ' The long-term slip moduli are also two thirds of the instant ones.
                M13.QuerschnittsWerte_tX.TQS(i).VM.K_ser = CSng(2 / 3 * M13.QuerschnittsWerte_t0.TQS(i).VM.K_ser)
                M13.QuerschnittsWerte_tX.TQS(i).VM.K = CSng(2 / 3 * M13.QuerschnittsWerte_t0.TQS(i).VM.K)
            End If
        Next
        'Querschnittsparameter M13 berechnen
        With M13
            ' Must run after the loop, because it combines the section and slip values of every
            ' layer.
            StatikDIN1052.Statik_DIN1052_Abs8_6_2.get_QuerschnittsParameterVerbundquerschnitt(.QuerschnittsWerte_t0)
            If CurCalModul_Key = "Modul15" Then
                StatikDIN1052.Statik_DIN1052_Abs8_6_2.get_QuerschnittsParameterVerbundquerschnitt(.QuerschnittsWerte_tX)
                ' After the For loop i holds UBound + 1, so this restores the real top-layer width
                ' whenever the loop ran.
                If i > 0 Then
                    .QuerschnittsWerte_t0.TQS(0).QGeo.b = b_OG
                    .QuerschnittsWerte_tX.TQS(0).QGeo.b = b_OG
                End If
            End If
        End With
    End Sub
#End Region

#Region "Spannungen prüfen"
    ''' <summary>
    ''' Under Modul13 it checks the utilization of every layer; under Modul15 it checks layer 1 in
    ''' both states, requires no positive normal stress in layer 0, and sizes reinforcement for
    ''' three plate strips. It returns False on the first exceeded limit.
    ''' </summary>
    Public Function check_SpannungsVergleichVerbundquerschnittOK(ByRef M13 As StatikM13, CurCalModul_Key As String) As Boolean
        'Spannungsvergleich nach DIN 1052 (1988), Abschnitt 8.6.2 durchführen
        With M13
            If CurCalModul_Key = "Modul13" Then
                'Spannungen berechnen
                For i = 0 To UBound(.QuerschnittsWerte_t0.TQS)
                    ' Fills this layer's stresses and utilizations; any ratio above 1 ends the
                    ' check at once, for example NUE_M = 1.02.
                    StatikDIN1052.Statik_DIN1052_Abs8_6_2.get_SpannungenVerbundquerschnitt(.QuerschnittsWerte_t0, i, .Spannungen_t0(i), CurCalModul_Key)
                    'bei überschreitung markieren
                    With .Spannungen_t0(i)
                        If .NUE_M > 1.0# Or .NUE_N > 1.0# Or .NUE_V > 1.0# Or .NUE_VM > 1.0# Then
                            Return False
                        End If
                    End With
                Next
            Else
                'Spannungen im Verbundquerschnitt t0 =>M13
                Call StatikDIN1052.Statik_DIN1052_Abs8_6_2.get_SpannungenVerbundquerschnitt(.QuerschnittsWerte_t0, 1, .Spannungen_t0(1), CurCalModul_Key)
                If .Spannungen_t0(1).NUE_M > 1.0# Or .Spannungen_t0(1).NUE_N > 1.0# Or .Spannungen_t0(1).NUE_V > 1.0# Or .Spannungen_t0(1).NUE_VM > 1.0# Then
                    Return False
                End If
                'Spannungen im Verbundquerschnitt tX =>M15
                Call StatikDIN1052.Statik_DIN1052_Abs8_6_2.get_SpannungenVerbundquerschnitt(.QuerschnittsWerte_tX, 1, .Spannungen_tX(1), CurCalModul_Key)
                If .Spannungen_tX(1).NUE_M > 1.0# Or .Spannungen_tX(1).NUE_N > 1.0# Or .Spannungen_tX(1).NUE_V > 1.0# Or .Spannungen_tX(1).NUE_VM > 1.0# Then
                    Return False
                End If
                'Spannungen im OG =>M15
                Call StatikDIN1052.Statik_DIN1052_Abs8_6_2.get_SpannungenVerbundquerschnitt(.QuerschnittsWerte_t0, 0, .Spannungen_t0(0), CurCalModul_Key)
                ' A positive normal stress in layer 0 fails the check before any reinforcement is
                ' sized.
                If .Spannungen_t0(0).SigmaN > 0 Then
                    'Gurte zu hoch belastet
                    Return False
                Else
                    'Bemessung nach DIN 1045 kd-Verfahren ausführen, um Momentenbewehrung für OG oben zu bestimmen
                    'Werte in plate überführen
                    .Plate_X_t0.h = .QuerschnittsWerte_t0.TQS(0).QGeo.h
                    .Plate_X_t0.b = .QuerschnittsWerte_t0.TQS(0).QGeo.b
                    ' The effective depth is taken as half the plate height.
                    .Plate_X_t0.d = .Plate_X_t0.h / 2
                    'Biegemoment
                    .Plate_X_t0.M_Ed = .Spannungen_t0(0).M_id - .Spannungen_t0(0).N_id * .Plate_X_t0.z_s1
                    .Plate_X_t0.N_Ed = .Spannungen_t0(0).N_id
                    ' The plate is designed with a fixed strength class.
                    .Plate_X_t0.FKL = "C20/25"
                    'Bemessung nach DIN 1045
                    StatikDIN1045.Statik_DIN1045_kd.DIN1045_kd_Biegebemessung(.Plate_X_t0)
                    ' Converts the result to an amount per 100 width units; for example, b = 250
                    ' divides by 2.5.
                    .Plate_X_t0.A_s1 = .Plate_X_t0.A_s1 / (.QuerschnittsWerte_t0.TQS(0).QGeo.b / 100)
                    'Mindestbewehrung überprüfen
                    .Plate_X_t0.A_s1 = CSng(System.Math.Max(.Plate_X_t0.A_s1, 22 * .Plate_X_t0.h ^ 2 / ((5.4) * .Plate_X_t0.d * 50)))
                    'Spannungen im OG für LF=>M15 ermitteln und bemessen
                    Call StatikDIN1052.Statik_DIN1052_Abs8_6_2.get_SpannungenVerbundquerschnitt(.QuerschnittsWerte_tX, 0, .Spannungen_tX(0), CurCalModul_Key)
                    ' The long-term state gets the same sign test and the same sizing steps as the
                    ' instant state.
                    If .Spannungen_tX(0).SigmaN > 0 Then
                        'Sollte eigentlich nie eintreten
                        Return False
                    Else
                        'Bemessung nach DIN 1045 kd-Verfahren ausführen, um Momentenbewehrung für OG oben zu bestimmen
                        'Werte in plate überführen
                        .Plate_X_tX.h = .QuerschnittsWerte_tX.TQS(0).QGeo.h
                        .Plate_X_tX.b = .QuerschnittsWerte_tX.TQS(0).QGeo.b
                        .Plate_X_tX.d = .Plate_X_tX.h / 2
                        'Biegemoment
                        .Plate_X_tX.M_Ed = .Spannungen_tX(0).M_id - .Spannungen_tX(0).N_id * .Plate_X_tX.z_s1
                        .Plate_X_tX.N_Ed = .Spannungen_tX(0).N_id
                        .Plate_X_tX.FKL = "C20/25"
                        'Bemessung nach DIN 1045
                        StatikDIN1045.Statik_DIN1045_kd.DIN1045_kd_Biegebemessung(.Plate_X_tX)
                        .Plate_X_tX.A_s1 = .Plate_X_tX.A_s1 / (.QuerschnittsWerte_tX.TQS(0).QGeo.b / 100)
                        'Mindestbewehrung überprüfen
                        .Plate_X_tX.A_s1 = CSng(System.Math.Max(.Plate_X_tX.A_s1, 22 * .Plate_X_tX.h ^ 2 / ((5.4) * .Plate_X_tX.d * 50)))
                    End If
                    'Untergurt
                    .Plate_Y.h = .QuerschnittsWerte_t0.TQS(0).QGeo.h
                    ' The transverse strip is designed for a 100-wide strip, so no width division
                    ' follows its design.
                    .Plate_Y.b = 100.0F
                    .Plate_Y.d = .Plate_Y.h / 2
                    'Biegemoment
                    .Plate_Y.M_Ed = CSng((1.35 * .Eingabe.g + 1.5 * .Eingabe.q1) / .QuerschnittsWerte_t0.TQS(0).QGeo.b * 100 * _
                                    .QuerschnittsWerte_t0.TQS(0).QGeo.b ^ 2 / 8)
                    .Plate_Y.FKL = "C20/25"
                    'Bemessung nach DIN 1045
                    StatikDIN1045.Statik_DIN1045_kd.DIN1045_kd_Biegebemessung(.Plate_Y)
                    'Mindestbewehrung überprüfen
                    .Plate_Y.A_s1 = CSng(System.Math.Max(.Plate_Y.A_s1, 22 * .Plate_Y.h ^ 2 / ((5.4) * .Plate_Y.d * 50)))
                End If
            End If
            ' Reached only when no limit above returned False.
            Return True
        End With
    End Function
#End Region
#Region "R_Ed für M13"
    ''' <summary>
    ''' Sets R_horVMd, the design resistance per screw: at 90 degrees by a shear connection,
    ''' otherwise from the withdrawal resistance. VM_ID 648 uses closed-form values here; other IDs
    ''' use the shear module or withdrawal routines.
    ''' </summary>
    Private Sub get_RdVM(ByRef M13 As StatikM13, ByRef CurSr As PrivateVM_Parameter)

        Dim TopIndex As Integer
        Dim BottomIndex As Integer
        If M13.Eingabe.TopToBottom Then
            TopIndex = 0
            BottomIndex = 1
        Else
            TopIndex = 1
            BottomIndex = 0
        End If
        Dim fht0, fhs As Single
        Dim MsTr As Single
        With M13
            ' Only group 5, read from layer 0, is handled; for other groups R_horVMd is left
            ' unchanged.
            Select Case .QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.VM_Grp
                Case 5 'Schrauben Ø> 8mm
                    'Abstände Schrauben - Querschnittsrand (kopf) aktualisieren
                    .QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.VMSchaft.ParaWT.ALFA_Grad = 0
                    ' A screw at 90 degrees is loaded in shear; any other angle takes the
                    ' withdrawal branch.
                    If .QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD = 90 Then
                        'Idx_Kopf = 0 vormalig Kopf im OG
                        .QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.Vorgebohrt = False
                        .QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.Setztiefe = .Eingabe.sVM
                        'ScherVerbindung.Typ maßgebend für loch USW
                        .ScherVerbindung.Connection.ZwischenSchichtVorh = False
                        .ScherVerbindung.Connection.VerstaerkungVorh = False
                        .ScherVerbindung.Connection.ALFA_RAD = 0
                        .ScherVerbindung.Connection.ALFA_XY_RAD = 0
                        .ScherVerbindung.Connection.ScherflaechenMultiplikator = 1
                        .ScherVerbindung.Connection.V_Typ = "HH"
                        .ScherVerbindung.Connection.MessageOnError = False
                        'Holzart 1 => .QuerschnittsParameter.TQS_Oben
                        .ScherVerbindung.Connection.Holz1.t = .QuerschnittsWerte_t0.TQS(TopIndex).QGeo.h
                        .ScherVerbindung.Connection.Holz1.MatProp.Material.IndexTabM1 = _
                                    .QuerschnittsWerte_t0.TQS(TopIndex).SelMat.Mat.IndexTabM1
                        .ScherVerbindung.Connection.Holz1.MatProp.FKL.Index = .QuerschnittsWerte_t0.TQS(TopIndex).SelMat.FKL_ID
                        .ScherVerbindung.Connection.Holz1.MatProp.Material.Index = .QuerschnittsWerte_t0.TQS(TopIndex).SelMat.Mat.Index
                        .ScherVerbindung.Connection.Holz1.MatProp.Material.HWS = .QuerschnittsWerte_t0.TQS(TopIndex).SelMat.Mat.HWS
                        .ScherVerbindung.Connection.Holz1.HolzSpalten.SpaltGefahr = .QuerschnittsWerte_t0.TQS(TopIndex).SelMat.Mat.Spaltgefahr
                        .ScherVerbindung.Connection.Holz1.MatProp.k_mod = .Spannungen_t0(TopIndex).k_mod_V
                        .ScherVerbindung.Connection.Holz1.MatProp.charWerte = .QuerschnittsWerte_t0.TQS(TopIndex).CharWerte
                        .ScherVerbindung.Connection.Holz1.KF_Winkel = 0 'Sinusänderung der Druckspannung wegen Winkel
                        'Holzart 2 => .QuerschnittsParameter.TQS_Unten
                        .ScherVerbindung.Connection.Holz2.t = .QuerschnittsWerte_t0.TQS(BottomIndex).QGeo.h
                        .ScherVerbindung.Connection.Holz2.MatProp.Material.IndexTabM1 = _
                                        .QuerschnittsWerte_t0.TQS(BottomIndex).SelMat.Mat.IndexTabM1
                        .ScherVerbindung.Connection.Holz2.MatProp.FKL.Index = .QuerschnittsWerte_t0.TQS(BottomIndex).SelMat.FKL_ID
                        .ScherVerbindung.Connection.Holz2.MatProp.Material.Index = .QuerschnittsWerte_t0.TQS(BottomIndex).SelMat.Mat.Index
                        .ScherVerbindung.Connection.Holz2.MatProp.Material.HWS = .QuerschnittsWerte_t0.TQS(BottomIndex).SelMat.Mat.HWS
                        .ScherVerbindung.Connection.Holz2.HolzSpalten.SpaltGefahr = .QuerschnittsWerte_t0.TQS(BottomIndex).SelMat.Mat.Spaltgefahr
                        .ScherVerbindung.Connection.Holz2.KF_Winkel = 0
                        .ScherVerbindung.Connection.Holz2.MatProp.k_mod = .Spannungen_t0(BottomIndex).k_mod_V
                        .ScherVerbindung.Connection.Holz2.MatProp.charWerte = .QuerschnittsWerte_t0.TQS(BottomIndex).CharWerte
                        .ScherVerbindung.Connection.VM = .QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03
                        .ScherVerbindung.LED = .Eingabe.IndexLED
                        .ScherVerbindung.NKL = .Eingabe.IndexNKL
                        ' For VM_ID 648 the embedding strengths are computed directly instead of
                        ' through the shear module.
                        If CurSr.VM_ID = 648 Then
                            StatikDIN1052.Statik_DIN1052_Abs12.get_f_hAlfak(CurSr.VM_Grp, CurSr.VM_ID, CurSr.d_1, False, .ScherVerbindung.Connection.Holz2)
                            ' When sheathing exists, timber 1 is replaced by the sheathing
                            ' material with its own char values and k_mod, and its embedding
                            ' strength is recomputed.
                            If .Eingabe.t_Schalung > 0 Then
                                .MatSchalung.charWerte = Statik_DIN_AnhangF_Obj.get_charFestigkeiten(.MatSchalung.FKL.Index, .Eingabe.t_Schalung)
                                .ScherVerbindung.Connection.Holz1.t = .Eingabe.t_Schalung
                                .ScherVerbindung.Connection.Holz1.MatProp = .MatSchalung
                                .ScherVerbindung.Connection.Holz1.HolzSpalten.SpaltGefahr = .MatSchalung.Material.Spaltgefahr
                                .ScherVerbindung.Connection.Holz1.KF_Winkel = 0
                                .ScherVerbindung.Connection.Holz1.MatProp.k_mod = CSng(Statik_DIN_AnhangF_Obj.get_kMod _
                                    (.MatSchalung.Material.Index, .Eingabe.IndexNKL, .Eingabe.IndexLED))
                                .MatSchalung.k_mod = .ScherVerbindung.Connection.Holz1.MatProp.k_mod
                                StatikDIN1052.Statik_DIN1052_Abs12.get_f_hAlfak(CurSr.VM_Grp, CurSr.VM_ID, CurSr.d_1, False, .ScherVerbindung.Connection.Holz1)
                            Else
                                ' Without sheathing, the head-side embedding strength is zero, so
                                ' only the tip side counts in the formula below.
                                .ScherVerbindung.Connection.Holz1.MatProp.Lockleibung.f_hALFAk = 0.0F
                            End If
                            ' Design embedding strength = characteristic value · k_mod / gammaM,
                            ' for the sheathing side (fht0) and the tip side (fhs).
                            fht0 = .ScherVerbindung.Connection.Holz1.MatProp.Lockleibung.f_hALFAk _
                                * .ScherVerbindung.Connection.Holz1.MatProp.k_mod _
                                / .ScherVerbindung.Connection.Holz1.MatProp.charWerte.GAMMA_M
                            fhs = .ScherVerbindung.Connection.Holz2.MatProp.Lockleibung.f_hALFAk _
                                * .ScherVerbindung.Connection.Holz2.MatProp.k_mod _
                                / .ScherVerbindung.Connection.Holz2.MatProp.charWerte.GAMMA_M
                            MsTr = CSng(1.67 / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelBend)
                            ' R = 1.25·fhs·d·(sqrt(t² + 4·MsTr/(fhs·d) + t²·fht0/(2·fhs)) - t);
                            ' with t = 0 this reduces to 2.5·sqrt(MsTr·fhs·d).
                            .QuerschnittsWerte_t0.TQS(0).VM.R_horVMd = CSng(1.25 * fhs * CurSr.d_1 * (System.Math.Sqrt _
                                (.Eingabe.t_Schalung ^ 2 + 4 * MsTr / (fhs * CurSr.d_1) + .Eingabe.t_Schalung ^ 2 * _
                                fht0 / (2 * fhs)) - .Eingabe.t_Schalung))
                            ' The same resistance is copied to both layers in both time states.
                            .QuerschnittsWerte_t0.TQS(1).VM.R_horVMd = .QuerschnittsWerte_t0.TQS(0).VM.R_horVMd
                            .QuerschnittsWerte_tX.TQS(0).VM.R_horVMd = .QuerschnittsWerte_t0.TQS(0).VM.R_horVMd
                            .QuerschnittsWerte_tX.TQS(1).VM.R_horVMd = .QuerschnittsWerte_t0.TQS(0).VM.R_horVMd
                        Else
                            ' Other screw IDs go through the shear module, whose total design
                            ' resistance is used for both t0 layers; tX is not set here.
                            Call StatikM03_BerechnungObj.ScherkraftBerechnungM03_ForSelectedScrew(.ScherVerbindung, CurSr)
                            .QuerschnittsWerte_t0.TQS(0).VM.R_horVMd = .ScherVerbindung.Connection.R_ges.R_d  'tragfähigkeit
                            .QuerschnittsWerte_t0.TQS(1).VM.R_horVMd = .QuerschnittsWerte_t0.TQS(0).VM.R_horVMd
                        End If
                    Else
                        'Rausziehtragfähigkeit (voraussetzung Schrauben-winkel ⌐ 45°
                        If CurSr.VM_ID = 648 Then
                            If .Eingabe.t_Schalung > 0 Then
                                .MatSchalung.charWerte = Statik_DIN_AnhangF_Obj.get_charFestigkeiten(.MatSchalung.FKL.Index, .Eingabe.t_Schalung)
                                .MatSchalung.k_mod = CSng(Statik_DIN_AnhangF_Obj.get_kMod _
                                    (.MatSchalung.Material.Index, .Eingabe.IndexNKL, .Eingabe.IndexLED))
                            End If
                            ' The sheathing char values are fetched again here whether or not the
                            ' sheathing thickness is above 0.
                            .MatSchalung.charWerte = Statik_DIN_AnhangF_Obj.get_charFestigkeiten(.MatSchalung.FKL.Index, .Eingabe.t_Schalung)
                            ' 56·min(20, L_ef)/100·k_mod/gammaM; for example, L_ef = 8, k_mod =
                            ' 0.9 and gammaM = 1.3 give 4.48·0.9 / 1.3 ≈ 3.10.
                            .QuerschnittsWerte_t0.TQS(0).VM.R_horVMd = 56 * System.Math.Min(20, .QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.VMSpitze.L_ef) _
                                / 100 * .Spannungen_t0(1).k_mod_V / .QuerschnittsWerte_t0.TQS(1).CharWerte.GAMMA_M
                            .QuerschnittsWerte_t0.TQS(1).VM.R_horVMd = .QuerschnittsWerte_t0.TQS(0).VM.R_horVMd
                            .QuerschnittsWerte_tX.TQS(0).VM.R_horVMd = .QuerschnittsWerte_t0.TQS(0).VM.R_horVMd
                            .QuerschnittsWerte_tX.TQS(1).VM.R_horVMd = .QuerschnittsWerte_t0.TQS(0).VM.R_horVMd
                        Else
                            ' The withdrawal resistance for IDs other than 648 is computed only
                            ' for QuerschnittID 103; other sections keep their previous R_horVMd.
                            Select Case .QuerschnittsWerte_t0.QuerschnittID
                                Case 103
                                    If CurSr.VM_ID = 614 Then
                                        ' The governing design value is the smaller of the tip
                                        ' side (bottom density, tip L_ef) and the head side (top
                                        ' density, head L_ef); R_axk takes the same minimum
                                        ' without k_mod and gammaM.
                                        CurSr.R_axd = System.Math.Min( _
                                            StatikTechnicalApprovals.GTA614.GTA614_get_Raxd(CurSr, .Spannungen_t0(BottomIndex).k_mod_V, _
                                                .QuerschnittsWerte_t0.TQS(TopIndex).VM.VM_ParaM03.VMSpitze.L_ef, .QuerschnittsWerte_t0.TQS(TopIndex).VM.VM_ParaM03.ALFA_VM_GRAD, _
                                                .QuerschnittsWerte_t0.TQS(BottomIndex).CharWerte.ROH, .QuerschnittsWerte_t0.TQS(BottomIndex).CharWerte.GAMMA_M), _
                                            StatikTechnicalApprovals.GTA614.GTA614_get_Raxd(CurSr, .Spannungen_t0(TopIndex).k_mod_V, _
                                                .QuerschnittsWerte_t0.TQS(TopIndex).VM.VM_ParaM03.VMKopf.L_ef, .QuerschnittsWerte_t0.TQS(TopIndex).VM.VM_ParaM03.ALFA_VM_GRAD, _
                                                .QuerschnittsWerte_t0.TQS(TopIndex).CharWerte.ROH, .QuerschnittsWerte_t0.TQS(TopIndex).CharWerte.GAMMA_M))
                                        CurSr.R_axk = System.Math.Min( _
                                            StatikTechnicalApprovals.GTA614.GTA614_get_Raxk(CurSr, .QuerschnittsWerte_t0.TQS(TopIndex).VM.VM_ParaM03.VMSpitze.L_ef, .QuerschnittsWerte_t0.TQS(TopIndex).VM.VM_ParaM03.ALFA_VM_GRAD, .QuerschnittsWerte_t0.TQS(BottomIndex).CharWerte.ROH), _
                                            StatikTechnicalApprovals.GTA614.GTA614_get_Raxk(CurSr, .QuerschnittsWerte_t0.TQS(TopIndex).VM.VM_ParaM03.VMKopf.L_ef, .QuerschnittsWerte_t0.TQS(TopIndex).VM.VM_ParaM03.ALFA_VM_GRAD, .QuerschnittsWerte_t0.TQS(TopIndex).CharWerte.ROH))
                                    Else
                                        ' Other IDs get R_axd written into CurSr by the DIN 1052
                                        ' withdrawal routine, from head-side and tip-side
                                        ' densities and k_mod values.
                                        StatikDIN1052.Statik_DIN1052_Abs12_8.get_R_ax(CurSr, .QuerschnittsWerte_t0.TQS(TopIndex).VM.VM_ParaM03, _
                                            .QuerschnittsWerte_t0.TQS(BottomIndex).CharWerte.ROH, .Spannungen_t0(BottomIndex).k_mod_V, .QuerschnittsWerte_t0.TQS(TopIndex).CharWerte.ROH, .Spannungen_t0(TopIndex).k_mod_V)
                                    End If
                                    ' The withdrawal resistance is multiplied by sin(alpha); for
                                    ' example, R_axd = 10 at 45 degrees gives about 7.07. The same
                                    ' value is then given to the tip layer.
                                    .QuerschnittsWerte_t0.TQS(TopIndex).VM.R_horVMd = CSng(CurSr.R_axd * System.Math.Sin(.QuerschnittsWerte_t0.TQS(TopIndex).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI))
                                    .QuerschnittsWerte_t0.TQS(BottomIndex).VM.R_horVMd = .QuerschnittsWerte_t0.TQS(TopIndex).VM.R_horVMd
                            End Select
                        End If
                    End If
            End Select
        End With

    End Sub
#End Region
#Region "Achsabstände/ Randabstände etc. kontrollieren"
    ''' <summary>
    ''' Sets the spacings a1, a1t, a1c, a2 and a2c from VM_ID, angle, layer heights, densities, n90
    ''' and Min_b. It returns False when the row spacing a2 falls below the allowed minimum; IDs not
    ''' listed leave aVM unchanged and return True.
    ''' </summary>
    Private Function check_n90_okay(ByRef M13 As StatikM13, CurSr As PrivateVM_Parameter) As Boolean
        Dim a, a_min As Single
        With M13
            Select Case CurSr.VM_ID
                Case 472 'M14
                    ' The first rule set applies at 90 degrees or when the thinner layer is below
                    ' 10·d_1·sin(alpha).
                    If .QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD = 90.0# Or _
                        System.Math.Min(.QuerschnittsWerte_t0.TQS(0).QGeo.h, .QuerschnittsWerte_t0.TQS(1).QGeo.h) _
                        < 10 * CurSr.d_1 * Math.Sin(.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI) Then
                        ' Layers with density up to 420 use the smaller factors 5, 12, 15 and 10;
                        ' denser layers use 7, 15, 20 and 15.
                        If System.Math.Max(.QuerschnittsWerte_t0.TQS(0).CharWerte.ROH, .QuerschnittsWerte_t0.TQS(1).CharWerte.ROH) <= 420 Then
                            'größter Achsabstand a_min
                            a_min = 5 * CurSr.d_1

                            'in 1045-1 aufgenommen und Q-Laschen bevorzugt (normal aber auch a2c = 1.5)
                            .aVM.a2c = 5 * CurSr.d_1
                            ' Spacings along the beam are divided by sin(alpha); for example, d =
                            ' 0.8 gives 9.6 at 90 degrees and about 13.58 at 45 degrees.
                            .aVM.a1 = CSng(12 * CurSr.d_1 / System.Math.Sin(.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI))
                            'für t/4-Verbinder (ø=0,6)
                            .aVM.a1t = CSng(15 * CurSr.d_1 / System.Math.Sin(.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI))
                            .aVM.a1c = CSng(10 * CurSr.d_1 / System.Math.Sin(.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI))
                            'M13spezifisch
                            If .n90 = 1 Then
                                .aVM.a2 = a_min
                            Else
                                ' The rows share the width left after both edge distances; for
                                ' example, Min_b = 20 and a2c = 4 give 6 for n90 = 3, 4 for n90 =
                                ' 4 (passes), and 3 for n90 = 5 (fails, since a_min = 4).
                                .aVM.a2 = (.Eingabe.Min_b - 2 * .aVM.a2c) / (.n90 - 1)
                                If .aVM.a2 < a_min Then
                                    Return False
                                End If
                            End If
                        Else
                            'größter Achsabstand a_min
                            a_min = 7 * CurSr.d_1

                            'in 1045-1 aufgenommen und Q-Laschen bevorzugt (normal aber auch a2c = 1.5)
                            .aVM.a2c = 7 * CurSr.d_1
                            .aVM.a1 = CSng(15 * CurSr.d_1 / System.Math.Sin(.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI))
                            'für t/4-Verbinder (ø=0,6)
                            .aVM.a1t = CSng(20 * CurSr.d_1 / System.Math.Sin(.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI))
                            .aVM.a1c = CSng(15 * CurSr.d_1 / System.Math.Sin(.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI))
                            'M13spezifisch
                            If .n90 = 1 Then
                                .aVM.a2 = a_min
                            Else
                                .aVM.a2 = (.Eingabe.Min_b - 2 * .aVM.a2c) / (.n90 - 1)
                                If .aVM.a2 < a_min Then
                                    Return False
                                End If
                            End If
                        End If
                    Else
                        'Anordnung nach Kap. 5.2
                        Dim a_lim As Single
                        'größter Achsabstand a_min
                        a_min = 5 * CurSr.d_1
                        ' In this arrangement a2 may not be below 2.5·d_1 and is capped at 5·d_1.
                        a_lim = CSng(2.5 * CurSr.d_1)

                        'kleinster Randabstand zum gezogenen Hirnholzende (ansonsten 7 * d (Ringzugnormal))
                        .aVM.a1t = CSng(5 * CurSr.d_1 / System.Math.Sin(.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI))
                        .aVM.a1c = CSng(5 * CurSr.d_1 / System.Math.Sin(.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI))

                        ' A diameter of exactly 0.65 gets a fixed edge distance of 1.5; any other
                        ' diameter gets 3·d_1.
                        If CurSr.d_1 = 0.65F Then
                            .aVM.a2c = 1.5
                        Else
                            .aVM.a2c = 3 * CurSr.d_1
                        End If
                        If .n90 = 1 Then
                            .aVM.a2 = a_min
                        Else
                            .aVM.a2 = (.Eingabe.Min_b - 2 * .aVM.a2c) / (.n90 - 1)
                        End If
                        ' With n90 = 1, a2 = a_min always reaches the capping branch.
                        If .aVM.a2 < a_lim Then
                            Return False
                        Else
                            If .aVM.a2 >= a_min Then
                                'angenommener Achsabstand ist größer als größt-zulässiger Achsabstand => auf achsabstand a_min begrenzen
                                .aVM.a2 = a_min
                                ' After capping, the edge distance takes up the spare width so the
                                ' group is centered; for example, Min_b = 20, d = 0.8, n90 = 2
                                ' gives a2 = 4 and a2c = (20 - 4) / 2 = 8.
                                .aVM.a2c = (.Eingabe.Min_b - (.n90 - 1) * .aVM.a2) / 2
                                .aVM.a1 = CSng(5 * CurSr.d_1 / System.Math.Sin(.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI))
                            Else
                                'angenommener Achsabstand ist größer als mind-zulässiger Achsabstand => Randabstand = 5 * d kontrollieren
                                .aVM.a1 = CSng(System.Math.Max(25 * CurSr.d_1 ^ 2 / .aVM.a2 / System.Math.Sin(.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI) / .n90, _
                                5 * CurSr.d_1 / System.Math.Sin(.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI)))
                            End If
                        End If
                    End If
                ' Here the height threshold is 10·d_1 with no angle factor.
                Case 614 'TG-Brettschichthölzer
                    'kraftwinkel ⌐ 34° die Schraube wird entsprechen TG im düb.verhältnis
                    'belastet ansonsten kann der vorhandene Achsabstand angesetzt werden
                    If .QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD = 90.0# Or _
                        System.Math.Min(.QuerschnittsWerte_t0.TQS(0).QGeo.h, .QuerschnittsWerte_t0.TQS(1).QGeo.h) _
                        < 10 * CurSr.d_1 Then
                        'a_min größter Achsabstand
                        a_min = 3 * CurSr.d_1

                        'kleiner Randabstand, ansonsten a1 = 7.5 * d
                        .aVM.a2c = 3 * CurSr.d_1
                        .aVM.a1 = CSng(5 * CurSr.d_1 / System.Math.Sin(.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI))

                        'für t/4-Verbinder (ø=0,6)
                        .aVM.a1t = CSng(12 * CurSr.d_1 / System.Math.Sin(.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI))
                        .aVM.a1c = CSng(7 * CurSr.d_1 / System.Math.Sin(.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI))
                        'M13spezifisch
                        If .n90 = 1 Then
                            .aVM.a2 = a_min
                        Else
                            .aVM.a2 = (.Eingabe.Min_b - 2 * .aVM.a2c) / (.n90 - 1)
                            If .aVM.a2 < a_min Then
                                Return False
                            End If
                        End If
                    Else
                        'Anordnung nach Kap. 5.2
                        Dim a_lim As Single
                        'größter Achsabstand a_min
                        a_min = 5 * CurSr.d_1
                        a_lim = CSng(2.5 * CurSr.d_1)

                        'kleinster Randabstand zum gezogenen Hirnholzende (ansonsten 7 * d (Ringzugnormal))
                        .aVM.a1t = CSng(5 * CurSr.d_1 / System.Math.Sin(.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI))
                        .aVM.a1c = CSng(5 * CurSr.d_1 / System.Math.Sin(.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI))

                        ' The lateral edge distance in the second arrangement is 4·d_1.
                        .aVM.a2c = 4 * CurSr.d_1
                        If .n90 = 1 Then
                            .aVM.a2 = a_min
                        Else
                            .aVM.a2 = (.Eingabe.Min_b - 2 * .aVM.a2c) / (.n90 - 1)
                            If .aVM.a2 < a_lim Then
                                Return False
                            End If
                        End If
                        If .aVM.a2 >= a_min Then
                            'angenommener Achsabstand ist größer als größt-zulässiger Achsabstand => auf achsabstand a_min begrenzen
                            .aVM.a2 = a_min
                            .aVM.a2c = (.Eingabe.Min_b - (.n90 - 1) * .aVM.a2) / 2
                            .aVM.a1 = CSng(5 * CurSr.d_1 / System.Math.Sin(.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI))
                        Else
                            'angenommener Achsabstand ist größer als mind-zulässiger Achsabstand => Randabstand = 5 * d kontrollieren
                            .aVM.a1 = CSng(System.Math.Max(25 * CurSr.d_1 ^ 2 / .aVM.a2 / System.Math.Sin(.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI) / .n90, _
                            5 * CurSr.d_1 / System.Math.Sin(.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI)))
                        End If
                    End If
                ' These IDs always use the same fixed factors, whatever the angle or height.
                Case 600, 620, 670, 514
                    'größter Achsabstand a_min
                    a_min = 5 * CurSr.d_1

                    'in 1045-1 aufgenommen und Q-Laschen bevorzugt (normal aber auch a2c = 1.5)
                    .aVM.a2c = 5 * CurSr.d_1
                    .aVM.a1 = CSng(12 * CurSr.d_1 / System.Math.Sin(.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI))
                    'für t/4-Verbinder (ø=0,6)
                    .aVM.a1t = CSng(15 * CurSr.d_1 / System.Math.Sin(.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI))
                    .aVM.a1c = CSng(10 * CurSr.d_1 / System.Math.Sin(.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI))
                    'M13spezifisch
                    If .n90 = 1 Then
                        .aVM.a2 = a_min
                    Else
                        .aVM.a2 = (.Eingabe.Min_b - 2 * .aVM.a2c) / (.n90 - 1)
                        If .aVM.a2 < a_min Then
                            Return False
                        End If
                    End If

                ' The height threshold for these IDs is 12.5·d_1.
                Case 681, 695
                    'EASYfast plus-Zuganker RAD12.5 HNr-EF plus_zuganker(wurde auch unter WBS geregelt)
                    If .QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD = 90.0# Or _
                        System.Math.Min(.QuerschnittsWerte_t0.TQS(0).QGeo.h, .QuerschnittsWerte_t0.TQS(1).QGeo.h) _
                        < CSng(12.5 * CurSr.d_1) Then
                        'a_min größter Achsabstand
                        a_min = 5 * CurSr.d_1

                        .aVM.a2c = 5 * CurSr.d_1
                        .aVM.a1 = CSng(12 * CurSr.d_1 / System.Math.Sin(.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI))

                        'Randabstände für t/4-Verbinder
                        .aVM.a1t = CSng(15 * CurSr.d_1 / System.Math.Sin(.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI))
                        .aVM.a1c = CSng(10 * CurSr.d_1 / System.Math.Sin(.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI))
                        'M13spezifisch
                        If .n90 = 1 Then
                            .aVM.a2 = a_min
                        Else
                            .aVM.a2 = (.Eingabe.Min_b - 2 * .aVM.a2c) / (.n90 - 1)
                            If .aVM.a2 < a_min Then
                                Return False
                            End If
                        End If
                    Else
                        'Anordnung nach Kap. 5.2
                        Dim a_lim As Single
                        'größter Achsabstand a_min
                        a_min = 5 * CurSr.d_1
                        a_lim = CSng(2.5 * CurSr.d_1)

                        'kleinster Randabstand zum gezogenen Hirnholzende
                        .aVM.a1t = CSng(10 * CurSr.d_1 / System.Math.Sin(.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI))
                        .aVM.a1c = CSng(10 * CurSr.d_1 / System.Math.Sin(.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI))
                        .aVM.a2c = 4 * CurSr.d_1
                        If .n90 = 1 Then
                            .aVM.a2 = a_min
                        Else
                            .aVM.a2 = (.Eingabe.Min_b - 2 * .aVM.a2c) / (.n90 - 1)
                            If .aVM.a2 < a_lim Then
                                Return False
                            End If
                        End If
                        If .aVM.a2 >= a_min Then
                            'angenommener Achsabstand ist größer als größt-zulässiger Achsabstand => auf achsabstand a_min begrenzen
                            .aVM.a2 = a_min
                            .aVM.a2c = (.Eingabe.Min_b - (.n90 - 1) * .aVM.a2) / 2
                            .aVM.a1 = CSng(5 * CurSr.d_1 / System.Math.Sin(.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI))
                        Else
                            'angenommener Achsabstand ist größer als mind-zulässiger Achsabstand => Randabstand = 5 * d kontrollieren
                            .aVM.a1 = CSng(System.Math.Max(25 * CurSr.d_1 ^ 2 / .aVM.a2 / System.Math.Sin(.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI) / .n90, _
                            5 * CurSr.d_1 / System.Math.Sin(.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI)))
                        End If
                    End If
            End Select


        End With

        ' Reached only when no spacing rule above returned False.
        Return True
    End Function
#End Region

#Region "Shared und Newstuff"
    ''' <summary>
    ''' Input values of a check; sVM is overwritten when Var_sVM = 0, Min_b is recomputed by
    ''' get_MaterialParameterM13, and e0_VM = 0 selects the automatic start spacing.
    ''' </summary>
    Structure ParaEingabeM13
        Dim g As Single
        Dim q1 As Single
        Dim q2 As Single
        Dim L_Sys As Single
        Dim sVM As Single
        Dim e0_VM As Single
        Dim t_Schalung As Single
        Dim IndexNKL As Integer
        Dim IndexLED As Integer
        Dim NKL_Text As String
        Dim LED_Text As String
        Dim Var_sVM As Integer
        Dim Var_eVM As Integer
        ''' <summary>
        ''' 0 computes internal forces from g, q1 and q2 here; 2 accepts the first section values
        ''' without stress or deflection checks.
        ''' </summary>
        Dim Var_Bem As Integer
        Dim Var_AlfaVM As Integer
        ''' <summary>
        ''' Smallest layer width, reset and recomputed in every material step and used for
        ''' row-spacing fits.
        ''' </summary>
        Dim Min_b As Single
        ''' <summary>
        ''' True makes index 0 the head layer and index 1 the tip layer; False swaps them.
        ''' </summary>
        Dim TopToBottom As Boolean
    End Structure
    ''' <summary>
    ''' Carries everything for one run: input, per-layer values and stresses for the instant state
    ''' (t0) and, under Modul15, the long-term state (tX), plus deflections, shear-connection data,
    ''' spacings and reinforcement plates.
    ''' </summary>
    Structure StatikM13
        Dim Eingabe As ParaEingabeM13
        Dim MatSchalung As PrivateMaterialeigenschaftenBauteil
        Dim QuerschnittsWerte_t0 As StatikParameterVerbundQuerschnitt
        Dim QuerschnittsWerte_tX As StatikParameterVerbundQuerschnitt
        Dim Spannungen_t0() As StatikSpannungenVerbundQuerschnitt
        Dim Spannungen_tX() As StatikSpannungenVerbundQuerschnitt
        Dim Verformungen As StatikPropertiesVerformungen
        Dim ScherVerbindung As Statik_M03
        'für variable Brettanzahl pro Reihe => Schrauben aufschreiten über t/4-Verbinder
        Dim n90 As Integer
        ''' <summary>
        ''' After a successful check, a1 holds n90 times the final per-row spacing instead of the
        ''' minimum distance.
        ''' </summary>
        Dim aVM As PrivateVM_Abstaende
        ''' <summary>
        ''' Reinforcement results are filled only on the Modul15 stress path.
        ''' </summary>
        Dim Plate_X_t0 As StatikParameter1045_kd
        Dim Plate_X_tX As StatikParameter1045_kd
        Dim Plate_Y As StatikParameter1045_kd
        ''' <summary>
        ''' The effective top-layer width from the last Modul15 section calculation.
        ''' </summary>
        Dim b_eff As Single
    End Structure
#End Region

End Class
