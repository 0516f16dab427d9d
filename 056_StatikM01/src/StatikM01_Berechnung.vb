' Checks whether screws can fasten a rib over on-rafter insulation to the rafters, and finds the
' largest allowed screw spacing and the screw count for a roof. Nachweis_M01_ForAllScrews loads
' the localized failure texts, walks the screw list and calls NachweisM01Steuern for each screw.
' NachweisM01Steuern runs NachweisBefestigungAufsparrenDaemmungOK once, or twice with a second
' layout when optimizing, and keeps the better result. The core check derives loads and design
' combinations, gets screw resistances through get_SchraubenBemessungswerte, lowers the spacing in
' steps of 5 until the rib and insulation checks pass, and then counts screws over the roof area.
' DBCom, Sprache and Statik_DIN_AnhangF_Obj must be set before any check. M01_TabellenErstellen
' runs the same check over a fixed grid of inputs and writes the spacings to text files.
Imports VMTreeVerwalten.VM_TreeVerwaltenClass
Imports AllgemeineRoutinen.AllgemeineRoutinenClass
Imports StatikStrukturenDefinieren.StatikStructurenDefInterface
Imports NormEinstellungen.NormEinstellungenClass
Imports Statik_DIN
Imports StatikSchrauben.Statik_SchraubenGaldetra
Imports StatikSchrauben.Statik_SchraubenTordetro
Imports StatikSchrauben.Statik_VM_MELLENIA
Imports StatikSchrauben.Statik_SchraubenSOLLAVO
Imports StatikAllgElastBettung.StatikAllg_ElastBettung
Imports StatikDIN1052.Statik_DIN1052_Abs10_3_1
Imports StatikDIN1055
Imports Lastannahmen

''' <summary>
''' Holds the database, language and message settings used by the checks, plus the failure texts and
''' the table-mode flag that all methods of one instance share.
''' </summary>
Public Class StatikM01_Berechnung
    Private _DBCom As MyDBCom.DBCommands
    ''' <summary>
    ''' Setting DBCom also takes over its FIRM value, so every firm-specific branch follows
    ''' whichever DBCom was assigned last.
    ''' </summary>
    Public Property DBCom() As MyDBCom.DBCommands
        Get
            DBCom = _DBCom
        End Get
        Set(ByVal Value As MyDBCom.DBCommands)
            _DBCom = Value
            ' The string is taken at assignment time; a later change of the firm on the DBCom
            ' object reaches this class only when DBCom is assigned again.
            _FIRM = DBCom.FIRM
        End Set
    End Property

    Private _Sprache As MyDBCom.Spracheinstellungen
    ''' <summary>
    ''' LandesKennungInput picks the language of every text fetched through DBCom; the value is also
    ''' passed on to the status window.
    ''' </summary>
    Public Property Sprache() As MyDBCom.Spracheinstellungen
        Get
            Sprache = _Sprache
        End Get
        Set(ByVal Value As MyDBCom.Spracheinstellungen)
            _Sprache = Value
        End Set
    End Property

    Private _FIRM As String
    Public ReadOnly Property FIRM() As String
        Get
            FIRM = _FIRM
        End Get
    End Property

    Private _MBox As MyMsgBox.ClassMyMsgBox
    ''' <summary>
    ''' Used only to show message 10101 when no screw in the list passes.
    ''' </summary>
    Public Property MBox() As MyMsgBox.ClassMyMsgBox
        Get
            MBox = _MBox
        End Get
        Set(ByVal Value As MyMsgBox.ClassMyMsgBox)
            _MBox = Value
        End Set
    End Property

    Private _M01_INTERN As Boolean
    ''' <summary>
    ''' When True, the screw tooltips also show VersagensUrsache, for passing and failing screws
    ''' alike.
    ''' </summary>
    Public Property M01_INTERN() As Boolean
        Get
            Return _M01_INTERN
        End Get
        Set(ByVal Value As Boolean)
            _M01_INTERN = Value
        End Set
    End Property


    Private _Statik_DIN_AnhangF_Obj As Statik_DIN_AnhangF
    ''' <summary>
    ''' Supplies characteristic strengths and k_mod values to the core check, which calls it with no
    ''' Nothing test, so it must be assigned before any check runs.
    ''' </summary>
    Public Property Statik_DIN_AnhangF_Obj() As Statik_DIN_AnhangF
        Get
            Return _Statik_DIN_AnhangF_Obj
        End Get
        Set(ByVal Value As Statik_DIN_AnhangF)
            _Statik_DIN_AnhangF_Obj = Value
        End Set
    End Property

    ''' <summary>
    ''' Input of one check. bGL and hGL give the rib section, and hGL + d_Dae + tUK1 is the depth
    ''' the screw must cross. A qWindDef of zero means the wind pressure is computed from the site
    ''' data; any other value replaces it. Sima10 times nueMaxSigDae is the limit for the insulation
    ''' stress SigDae.
    ''' </summary>
    Structure StatikEingabeM01
        Dim txt1, txt2, txt3, txt4, txt5, txt6, txt7 As String
        Dim txt22, txt23, txt24, txt25, txt26, txt27 As String

        ''' <summary>
        ''' DN_Grad is the roof pitch in degrees (converted to gamma), e_Sp multiplies area loads
        ''' into line loads, and L_Sp, L_Gl and A_Dach feed only the screw count.
        ''' </summary>
        Dim DN_Grad, e_Sp, L_Sp, L_Gl, A_Dach As Single
        Dim hFirst, LFirst, LOrtgang As Single
        Dim hID, WLZ, StandortID As Integer
        Dim NorddtTiefebene, HuNN1000, SattelDach, ExponierteLage As Boolean
        Dim Dachform, StandortText, EindeckungText As String

        ''' <summary>
        ''' g gets 0.03 added before use; snow is taken from Berechnung.Schnee, not from s_0.
        ''' </summary>
        Dim g, s_0, v_b0, qWindDef As Single
        ''' <summary>
        ''' DaeDruckfest selects the single-screw bedded-beam path (True) or the crossed-screw path
        ''' (False); MatGLisNH selects the material groups and the rib E modulus.
        ''' </summary>
        Dim DaeDruckfest, MatGLisNH As Boolean
        Dim NameDae, SrAnordnung As String
        Dim MatIndexGL, MatIndexSp As Integer
        Dim d_Dae, E_Dae, Sima10, tUK1 As Single

        'nur für Verankerung im WDVS- Systemen:
        Dim bGL, hGL As Single
        ''' <summary>
        ''' alfa and beta are both 90 minus this value, so 70 gives 20 degrees for both.
        ''' </summary>
        Dim EinSchraubWinkel_GRAD As Integer
        Dim MatName As String
    End Structure

    ''' <summary>
    ''' Result of one load combination: the resistances for the combination's k_mod, the spacing eSr
    ''' found for it, its design load pair q and the duration index LED passed to get_kMod.
    ''' </summary>
    Public Structure StatikSchraubenBemessungM01
        'Bemessungswerte der Tragfähigkeiten der Schraube in N:
        Dim R_axdGL_Zug, R_axdSp_Zug, R_axd_Zug As Single
        Dim R_axdGL_Druck, R_axdSp_Druck, R_axd_Druck As Single
        ''' <summary>
        ''' The 90-degree values are filled only when the insulation is pressure-resistant; they set
        ''' the suction spacings e1Sr to e3Sr.
        ''' </summary>
        Dim R_axdGL90, R_axdSp90, R_axd90 As Single

        'Vorgabe in N/cm:
        Dim eSr As Single
        Dim q As PrivateKraeftepaar

        'Lastfallnummer gemäß HBV Anhang F Tab. 7:
        Dim LED As Integer
    End Structure


    Public Structure PrivateKraeftepaar
        ''' <summary>
        ''' In this code p is the component along the slope (sin of the pitch) and s the component
        ''' normal to it (cos of the pitch).
        ''' </summary>
        Dim p As Single   'in Faserparallele Richtung gemessen
        Dim s As Single   'senkrecht zur Faserrichtung
    End Structure

    ''' <summary>
    ''' Working and result values of one check run; NachweisM01Steuern copies and restores the whole
    ''' structure when it compares two layouts.
    ''' </summary>
    Public Structure StatikBerechnungM01
        Dim g, s As PrivateKraeftepaar
        ''' <summary>
        ''' Five wind line loads, filled in the order of the cp values Druck, Sog, Rand, Eck and
        ''' Normal.
        ''' </summary>
        Dim w() As PrivateKraeftepaar

        Dim MannLast As PrivateKraeftepaar
        Dim Schnee As StatikParameterDIN1055T5_2005
        ''' <summary>
        ''' Twelve combinations, indices 0 to 11; how many are evaluated depends on the norm and on
        ''' NorddtTiefebene.
        ''' </summary>
        Dim CurSrBem() As StatikSchraubenBemessungM01
        ''' <summary>
        ''' Min_eSr is the smallest spacing over all evaluated combinations. e1Sr, e2Sr and e3Sr are
        ''' suction spacings set by combinations 8, 6 and 7, and only on the pressure-resistant
        ''' path.
        ''' </summary>
        Dim e1Sr, e2Sr, e3Sr, Min_eSr As Single
        Dim L_GLn As Single
        ''' <summary>
        ''' AnzSr is AnzSrSchub + AnzSrSog; the tooltip shows it as n_Sr.
        ''' </summary>
        Dim AnzSrSchub, AnzSrSog, AnzSr As Integer
        Dim cp As StatikParameterWindbeiwerte
        Dim k_s, psi2Schnee, d_ges As Single
        Dim charWerteGL As StatikCharakteristischeWerte
        Dim charWerteSp As StatikCharakteristischeWerte
        Dim Sr90 As StatikSchraubenParameterBerechnung
        Dim Sr60Druck As StatikSchraubenParameterBerechnung
        Dim Sr60Zug As StatikSchraubenParameterBerechnung
        ''' <summary>
        ''' Written by the screw resistance routines through ByRef, or set directly in table mode.
        ''' </summary>
        Dim k1, k2 As Single
        Dim A, W_y As Single            ' Querschnittswerte der Rippe ungeschwächt
        Dim A_n, W_yn As Single         ' Querschnittswerte der Rippe geschwächt (dh. geschraubt)


        Dim cNW As StatikDIN1052Abs10_3_1

        ''' <summary>
        ''' MFe and Mst are the two rib moments used in the utilizations nueFe, nueStZ and nueStD,
        ''' each of which must stay at or below 1.
        ''' </summary>
        Dim MFe, Mst, nueFe, nueStD, nueStZ As Single
        Dim SigDae, nueMaxSigDae As Single

        'Die gewählte Schraubenneigung:
        Dim SchraubWnkelGRAD As Single

        'Variable zur Schraubenaufteilung und -anordnung
        Dim V_Div As Single
        Dim VersagensUrsache As String

        ''' <summary>
        ''' LTraufe is the eave length; eL and eB size the wind zones; a1 to a4 are zone widths used
        ''' for the zone areas.
        ''' </summary>
        Dim LTraufe, eL, eB As Single
        Dim a1, a2, a3, a4 As Single

    End Structure

    ''' <summary>
    ''' Bundles input and results with the layout choice; VarId and AnordnungGestreckt are written
    ''' by NachweisM01Steuern.
    ''' </summary>
    Structure StatikM01
        Dim Eingabe As StatikEingabeM01
        Dim Berechnung As StatikBerechnungM01
        ''' <summary>
        ''' When True and the insulation is not pressure-resistant, a second layout is computed and
        ''' compared.
        ''' </summary>
        Dim Optimieren As Boolean
        Dim AnordnungGestreckt As Boolean
        Dim WahlAnordnung As Boolean
        Dim nPakete As Integer
        ''' <summary>
        ''' 0 after a pressure-resistant check, 1 otherwise; after optimizing it becomes the FirmID
        ''' or the second layout's ID.
        ''' </summary>
        Dim VarId As Integer
    End Structure

    ''' <summary>
    ''' On the pressure-resistant path the normal design load q.s is multiplied by this value to
    ''' give q1d for the bedded-beam routine.
    ''' </summary>
    Dim eDachlatten As Single = 35
    Dim VarText1 As String
    Dim VarText2 As String

    ''' <summary>
    ''' Failure texts, filled by Nachweis_M01_ForAllScrews; they hold whatever was there before
    ''' until that method has run.
    ''' </summary>
    Dim URSACHE_DAEM_DICKE, URSACHE_DAEM_PRESSUNG As String
    Dim URSACHE_SCHRAUBE, URSACHE_SCHRAUBE_GEO, URSACHE_GL As String
    ''' <summary>
    ''' M01_TabellenErstellen sets this to True and nothing sets it back, so every later check on
    ''' the same instance takes the simplified resistances and the infinite bedded beam.
    ''' </summary>
    Dim TYPENSTATIK_RECHNEN As Boolean = False


    ''' <summary>
    ''' Checks each screw in SrListe, marks its tree node with image 0 (passed) or 1 (failed or
    ''' skipped), and writes its tooltip. Within one type, once a longer screw no longer raises the
    ''' spacing, the remaining screws of that type that are at least as long are skipped; this
    ''' depends on SrListe being ordered by type and then length. PreSelectedTyp, when not empty,
    ''' limits the check to that type.
    ''' </summary>
    Public Sub Nachweis_M01_ForAllScrews(ByRef M01 As StatikM01, ByVal CurCalModul_CurForm_Top As Integer, ByVal CurCalModul_CurForm_Left As Integer, Optional PreSelectedTyp As String = "")
        Dim i As Integer
        Dim maxWert, maxl_s As Single
        Dim maxTyp As String = ""
        Dim NewMax As Boolean = True
        Dim imgIndex As Integer

        Dim Status As New Form_Status.frm_StatusAnzeige()
        Status.DBCom = DBCom
        Status.Sprache = Sprache
        Status.lab_SubStatus.Visible = False
        Status.probar_SubStatus.Visible = False
        ' The bar runs from 0 to the last index, matching the value i set inside the loop.
        Status.probar_MainStatus.Maximum = UBound(SrListe)
        Status.probar_MainStatus.Value = 0
        Status.Show()

        Dim OneSrFound As Boolean = False

        ' Tells the caller that a layout choice was made during this run.
        M01.WahlAnordnung = True

        VarText1 = DBCom.get_TextByTextID("01glob0001", Sprache.LandesKennungInput)
        VarText2 = DBCom.get_TextByTextID("01glob0002", Sprache.LandesKennungInput)

        ' Loaded once per call, before the loop, so every failure cause set inside the checks is
        ' in the input language.
        URSACHE_DAEM_DICKE = DBCom.get_TextByTextID("01URSACHE1", Sprache.LandesKennungInput)
        URSACHE_DAEM_PRESSUNG = DBCom.get_TextByTextID("01URSACHE2", Sprache.LandesKennungInput)
        URSACHE_SCHRAUBE_GEO = DBCom.get_TextByTextID("01URSACHE5", Sprache.LandesKennungInput)
        URSACHE_SCHRAUBE = DBCom.get_TextByTextID("01URSACHE4", Sprache.LandesKennungInput)
        URSACHE_GL = DBCom.get_TextByTextID("01URSACHE3", Sprache.LandesKennungInput)


        For i = 0 To UBound(SrListe)
            Status.probar_MainStatus.Value = i
            ' Diameter and length are scaled by 10 and shown without decimals, so d_1 0.8 and l_s
            ' 30 display as 8x300.
            Status.lab_MainStatus.Text = SrListe(i).VM_Name & " " & (SrListe(i).d_1 * 10).ToString("0") & "x" & (SrListe(i).l_s * 10).ToString("0")
            ' Update and Refresh redraw the window on each pass, so the label moves while the loop
            ' keeps the thread busy.
            Status.Update()
            Status.Refresh()

            ' Every screw is counted as one piece before its check.
            SrListe(i).Anzahl = 1

            ' A change of type, or a screw shorter than the best one so far, starts a new search:
            ' NewMax is reset and the best spacing is set back to 0.
            If SrListe(i).VM_Typ <> maxTyp Or SrListe(i).l_s < maxl_s Then NewMax = True : maxWert = 0

            ' A screw is checked only while the search is open and, if a type was preselected,
            ' only when its type matches.
            If NewMax = True And (PreSelectedTyp = "" Or SrListe(i).VM_Typ = PreSelectedTyp) Then
                If NachweisM01Steuern(M01, SrListe(i)) = True Then
                    imgIndex = 0
                    OneSrFound = True

                    ' Example for one type with lengths 16, 18 and 20: 16 gives 60 and becomes the
                    ' best, 18 also gives 60, which is not larger, so NewMax turns False and 20 is
                    ' skipped.
                    If M01.Berechnung.Min_eSr > maxWert Then
                        NewMax = True : maxWert = M01.Berechnung.Min_eSr : maxTyp = SrListe(i).VM_Typ : maxl_s = SrListe(i).l_s
                    Else
                        NewMax = False
                    End If
                Else
                    ' A failed check leaves NewMax unchanged, so the next, longer screw of the
                    ' same type is still tried.
                    imgIndex = 1
                End If
            Else
                imgIndex = 1
                ' The tooltip of a skipped screw is cleared so that no result from an earlier run
                ' stays visible.
                SrListe(i).ToolTipText = ""
            End If

            SrListe(i).VM_Node.ImageIndex = imgIndex
            SrListe(i).VM_Node.SelectedImageIndex = imgIndex

        Next i
        Status.Close()
        Status.Dispose()

        ' Shown only when no screw passed at all, including the case where PreSelectedTyp matched
        ' nothing.
        If OneSrFound = False Then
            MBox.ShowMyMessage(10101) 'Es wurde keine Lösung mit der angegebenen Sparrenneigung gefunden.
        End If
    End Sub


    ''' <summary>
    ''' Runs the core check for one screw and, when optimizing, a second layout, and keeps the one
    ''' with fewer screws. Returns True when the kept layout passed; M01.Berechnung, VarId and
    ''' AnordnungGestreckt are left describing the kept layout, and CurSr.ToolTipText lists the
    ''' results.
    ''' </summary>
    Public Function NachweisM01Steuern(ByRef M01 As StatikM01, ByRef CurSr As PrivateVM_Parameter) As Boolean
        Dim FirmID, PpOpt1Ausrichtung2 As Integer
        Dim ControlText_EINSCHICHTIG As String = ""
        Dim ControlText_ZWEISCHICHTIG As String = ""
        Dim AuSparrenNachweisOk, OptiNachweisOk As Boolean
        Dim TempNachweisM01 As StatikBerechnungM01

        ' Maps the firm to the first layout ID (FirmID), the second layout ID and the two labels;
        ' an unmatched firm leaves both IDs at 0 and the labels empty.
        Select Case FIRM
            ' Here the two labels are swapped compared with the other firms.
            Case "SOLLAVO"
                FirmID = 2
                PpOpt1Ausrichtung2 = 1
                ControlText_EINSCHICHTIG = DBCom.get_TextByTextID("01glob0002", Sprache.LandesKennungInput)
                ControlText_ZWEISCHICHTIG = DBCom.get_TextByTextID("01glob0001", Sprache.LandesKennungInput)
            Case "TORDETRO", "MELLENIA", "BERNER"
                FirmID = 1
                PpOpt1Ausrichtung2 = 2
                ControlText_EINSCHICHTIG = DBCom.get_TextByTextID("01glob0001", Sprache.LandesKennungInput)
                ControlText_ZWEISCHICHTIG = DBCom.get_TextByTextID("01glob0002", Sprache.LandesKennungInput)
            Case "GALDETRA"
                FirmID = 2
                PpOpt1Ausrichtung2 = 0
                ControlText_EINSCHICHTIG = DBCom.get_TextByTextID("01glob0001", Sprache.LandesKennungInput)
                ControlText_ZWEISCHICHTIG = DBCom.get_TextByTextID("01glob0002", Sprache.LandesKennungInput)
        End Select

        ' Pressure-resistant insulation always uses layout 0; otherwise the firm's first layout is
        ' used.
        AuSparrenNachweisOk = NachweisBefestigungAufsparrenDaemmungOK(M01, CurSr, IIf(M01.Eingabe.DaeDruckfest = True, 0, FirmID))


        If M01.Eingabe.DaeDruckfest = True Then 'Dann muss auf den Sparren geankert werden!!
            M01.VarId = 0
            If AuSparrenNachweisOk = True Then
                ' Example tooltip: "e_Sr=45cm, n_Sr=120", plus the failure cause in brackets when
                ' M01_INTERN is set.
                CurSr.ToolTipText = "e_Sr=" & CStr(M01.Berechnung.Min_eSr) & "cm, n_Sr=" & CStr(M01.Berechnung.AnzSr) & IIf(M01_INTERN = True, "(" & M01.Berechnung.VersagensUrsache & ")", "")
            Else
                CurSr.ToolTipText = IIf(M01_INTERN = True, M01.Berechnung.VersagensUrsache, "")
            End If
        Else
            M01.VarId = 1
            If AuSparrenNachweisOk = True Then
                CurSr.ToolTipText = ControlText_EINSCHICHTIG & "e_Sr=" & CStr(M01.Berechnung.Min_eSr) & "cm, n_Sr=" & CStr(M01.Berechnung.AnzSr) & IIf(M01_INTERN = True, "(" & M01.Berechnung.VersagensUrsache & ")", "")
            Else
                CurSr.ToolTipText = IIf(M01_INTERN = True, M01.Berechnung.VersagensUrsache, "")
            End If
        End If

        If M01.Optimieren = True And M01.Eingabe.DaeDruckfest = False Then
            ' The saved copy survives the second run because that run ReDims w and CurSrBem, which
            ' gives new arrays instead of writing into the ones the copy still refers to.
            TempNachweisM01 = M01.Berechnung
            ' Overwrites M01.Berechnung with the result of the second layout.
            OptiNachweisOk = NachweisBefestigungAufsparrenDaemmungOK(M01, CurSr, PpOpt1Ausrichtung2)
            If OptiNachweisOk Then
                ' An empty tooltip means the first layout failed, so the second result stands
                ' alone; otherwise it is appended after "; ".
                If CurSr.ToolTipText = "" Then
                    CurSr.ToolTipText = ControlText_ZWEISCHICHTIG & "e_Sr=" & CStr(M01.Berechnung.Min_eSr) & "cm, n_Sr=" & CStr(M01.Berechnung.AnzSr) & IIf(M01_INTERN = True, "(" & M01.Berechnung.VersagensUrsache & ")", "")
                Else
                    CurSr.ToolTipText = CurSr.ToolTipText & "; " & ControlText_ZWEISCHICHTIG & "e_Sr=" & CStr(M01.Berechnung.Min_eSr) & "cm, n_Sr=" & CStr(M01.Berechnung.AnzSr) & IIf(M01_INTERN = True, "(" & M01.Berechnung.VersagensUrsache & ")", "")
                End If
            End If

            ' The first result is kept when it passed and needs no more screws than the second, or
            ' when the second failed; if both failed, the first is restored and False is returned.
            If (AuSparrenNachweisOk = True And TempNachweisM01.AnzSr <= M01.Berechnung.AnzSr) Or OptiNachweisOk = False Then
                M01.AnordnungGestreckt = IIf(FirmID = 1, True, False)
                M01.Berechnung = TempNachweisM01
                M01.VarId = FirmID
            Else
                M01.AnordnungGestreckt = IIf(FirmID = 1, False, True)
                ' A passing second layout turns the overall result to True even if the first
                ' layout failed.
                If OptiNachweisOk = True Then AuSparrenNachweisOk = True
                M01.VarId = PpOpt1Ausrichtung2
            End If
        End If
        Return AuSparrenNachweisOk
    End Function

    ''' <summary>
    ''' Core check for one screw and layout. It validates geometry and insulation thickness, derives
    ''' line loads and design combinations, gets resistances, and for each combination finds the
    ''' largest spacing, rounded down to a multiple of 5, that passes the screw, rib and insulation
    ''' checks. It then derives the suction-zone spacings and counts screws over the roof. Returns
    ''' False on the first failed rule, usually with VersagensUrsache set; on True, Min_eSr and the
    ''' counts are in M01.Berechnung.
    ''' </summary>
    Public Function NachweisBefestigungAufsparrenDaemmungOK(ByRef M01 As StatikM01, ByRef CurSr As PrivateVM_Parameter, ByVal AnordnungID As Integer) As Boolean
        Dim Yi As Integer
        Dim ListenLaenge As Integer
        Dim SrSchritt As Integer
        Dim alfa_Grad, beta_Grad As Single
        Dim alfa, beta, eDruck, eZog, gamma As Single
        Dim CurSrStart As PrivateVM_Parameter = CurSr
        Dim CurSrKopie As PrivateVM_Parameter
        Dim Zhi As StatikParameterBalkenBettung
        Dim A_x, u As Single
        Dim q_g0, q_g_alpha, case_d1, q_s0, qWind As Single
        Dim aSr3, aSr4, a_12 As Single
        Dim q1d, q2d, R11, R12, Q3 As Single
        Dim L_GL, L_Sp As Single
        Dim A_1, A_2, A_3, A_4, A_6 As Single
        Dim D2 As Integer
        Dim AnzDachsparren, AnzDachsparrenKD, AnzDachSparrenVerlesen As Integer
        Dim ALfa_s2 As Single

        'Schraubenneigung in Faserlängsrichtung
        alfa_Grad = 90 - M01.Eingabe.EinSchraubWinkel_GRAD
        ' With an input angle of 70, alfa_Grad is 20 and alfa about 0.349 rad, so eDruck is 70
        ' degrees in radians.
        alfa = alfa_Grad / 180 * Math.PI
        eDruck = Math.PI / 2 - alfa

        ' Kept for the compression resistance call further down, which takes this copy instead of
        ' the current CurSr.
        CurSrKopie = CurSr

        beta_Grad = 90 - M01.Eingabe.EinSchraubWinkel_GRAD
        beta = beta_Grad / 180 * Math.PI
        ' beta is derived from the same input as alfa, so eZog always equals eDruck here.
        eZog = Math.PI / 2 - beta

        ' aSr4 is the fixed end part of a pitch in layout 2, a_12 caps every spacing at 175, and
        ' SrSchritt is the rounding step for spacings.
        aSr4 = 5
        a_12 = 175
        SrSchritt = 5

        ' ReDim allocates new arrays: five wind loads and twelve combinations.
        ReDim M01.Berechnung.w(4)
        ReDim M01.Berechnung.CurSrBem(11)


        ' A_x is the smallest rib width the screw needs; default is 2 * a2c * d_1, so a2c 10 and
        ' d_1 0.5 give 10, which a bGL of 10 still allows.
        A_x = 2 * CurSr.a2c * CurSr.d_1
        Select Case CurSr.VM_Typ
            Case "Ecofast ASSY II vz."
                A_x = 6 * CurSr.d_1
            Case "ASSY 3.0", "ASSY 3.0 SK"
                A_x = 6 * CurSr.d_1
            Case "DoTec/MZS", "EASYfast Ø 8-10 mm", "DoTec MZS Duo"
                A_x = 6 * CurSr.d_1
            ' For these types the width is a fixed 8 at diameter 1.2 and 6 at every other
            ' diameter.
            Case "Star Drive Vollgewinde", "Star Drive 2 Gewinde", "Rapid Komprex", "Star Drive"
                If CurSr.d_1 = 1.2F Then
                    A_x = 8
                Else
                    A_x = 6
                End If
            Case Else
                A_x = 2 * CurSr.a2c * CurSr.d_1
        End Select

        If A_x > M01.Eingabe.bGL Then
            Return False
        End If

        ' Example: hGL 4, d_Dae 10 and tUK1 0 give d_ges 14.
        M01.Berechnung.d_ges = M01.Eingabe.hGL + M01.Eingabe.d_Dae + M01.Eingabe.tUK1
        ' The slanted crossing length plus the minimum embedment must fit the screw: 14 / cos(20°)
        ' ≈ 14.9, plus 7 * 0.5 = 3.5, gives 18.4, so an l_s of 22 passes.
        If CurSr.l_s < M01.Berechnung.d_ges / Math.Min(Math.Cos(alfa), Math.Cos(beta)) + CurSr.Min_lad_ZU_d * CurSr.d_1 Then
            'Die verwendete Schraubenlänge reicht nicht aus.
            M01.Berechnung.VersagensUrsache = URSACHE_SCHRAUBE_GEO
            Return False
        End If

        ' Layouts above 0 need a head dimension; a zero bKopf rules the screw out.
        If AnordnungID > 0 And CurSr.bKopf = 0 Then
            'Die verwendete Schraube ist nicht als Dachschraube einsetzbar.
            M01.Berechnung.VersagensUrsache = URSACHE_SCHRAUBE
            Return False
        End If

        ' V_Div keeps the layout ID for the spacing split and for the final adjustment of Min_eSr.
        M01.Berechnung.V_Div = AnordnungID
        M01.Berechnung.SchraubWnkelGRAD = 90 - alfa_Grad
        ' gamma is the roof pitch in radians, used to split every load into p and s.
        gamma = M01.Eingabe.DN_Grad / 180 * Math.PI


        '==============================================================================
        'Berechnung von g, s und w:
        '==============================================================================

        M01.Berechnung.Sr60Zug.SrFaserWinkel = eDruck
        ' The tension record takes eDruck and the compression record eZog; they are equal because
        ' both come from the same input angle.
        M01.Berechnung.Sr60Druck.SrFaserWinkel = eZog
        M01.Berechnung.Sr90.SrFaserWinkel = Math.PI / 2

        q_g0 = M01.Eingabe.e_Sp  'Sparrenabstand
        ' g and s_0 are read here; the 0.03 is added to the area dead load before it becomes a
        ' line load.
        q_g_alpha = M01.Eingabe.g + 0.03
        case_d1 = M01.Eingabe.s_0

        ' psi2Schnee scales the snow in combination 4 only.
        If M01.Eingabe.HuNN1000 = True Then
            M01.Berechnung.psi2Schnee = 0.5
        Else
            M01.Berechnung.psi2Schnee = 0.7
        End If
        'charakteristische Schneelast:
        q_s0 = M01.Berechnung.Schnee.sk * M01.Berechnung.Schnee.DF_1.mue1 * 10000 'in N/m²

        ' The norm key selects where cp and the wind pressure come from. On the SIA265 branch
        ' neither is set, so qWind stays 0 and cp keeps its earlier values.
        If CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            ' The second argument is 0 for a gable roof and 1 for a mono-pitch roof.
            Call StatikDIN1055.Statik_DIN1055_T4.get_cpe_Werte(M01.Eingabe.DN_Grad, IIf(M01.Eingabe.SattelDach = True, 0, 1), M01.Berechnung.cp, DBCom)
            If M01.Eingabe.qWindDef = 0 Then
                qWind = StatikDIN1055.Statik_DIN1055_T4.get_Geschwindigkeitsdruck(M01.Eingabe.WLZ, M01.Eingabe.StandortID, M01.Eingabe.hID) / 10000
            Else
                qWind = M01.Eingabe.qWindDef / 10000
            End If

        ElseIf CurrentNorm.NormKennung_TIMBER = "SIA265" Then

        Else

            ' On every other norm, cp and the pressure come from the EC1Wrapper instance for the
            ' national annex key, with the base wind speed set from v_b0.
            Dim EC1 As EC1Wrapper
            EC1 = EC1Wrapper.getInstance(CurrentNorm.KennungNAD_EC5)
            EC1.DBCOM = DBCom
            'Lastannahmenrechner für externe (Landes-)normen
            Call EC1.get_cpe_Werte(M01.Eingabe.DN_Grad, IIf(M01.Eingabe.SattelDach = True, 0, 1), M01.Berechnung.cp, DBCom)
            EC1.Basiswindgeschwindigkeit = M01.Eingabe.v_b0
            If M01.Eingabe.qWindDef = 0 Then
                ' Here the pressure uses hFirst and ExponierteLage in place of the height class
                ' hID.
                qWind = EC1.get_Geschwindigkeitsdruck(M01.Eingabe.WLZ, M01.Eingabe.StandortID, M01.Eingabe.hFirst, M01.Eingabe.ExponierteLage)
            Else
                qWind = M01.Eingabe.qWindDef / 10000
            End If
        End If

        ' Type-specific limits on the insulation thickness; every branch that passes sets
        ' nueMaxSigDae to 1.1.
        Select Case CurSr.VM_Typ
            Case "TWIN UD"
                ' This type is rejected below 6 without a new VersagensUrsache.
                If M01.Eingabe.d_Dae < 6 Then Return False
                M01.Berechnung.nueMaxSigDae = 1.1

            Case "WT-T"
                M01.Berechnung.nueMaxSigDae = 1.1
                ' For this type the three records also get angle parameters: ALFA_Grad 0 and a
                ' BETA_Grad equal to the screw angle, or 90 for the 90-degree record.
                M01.Berechnung.Sr60Zug.ParaWT.ALFA_Grad = 0
                M01.Berechnung.Sr60Zug.ParaWT.BETA_Grad = 90 - alfa_Grad
                M01.Berechnung.Sr60Druck.ParaWT.ALFA_Grad = 0
                M01.Berechnung.Sr60Druck.ParaWT.BETA_Grad = 90 - beta_Grad
                M01.Berechnung.Sr90.ParaWT.ALFA_Grad = 0
                M01.Berechnung.Sr90.ParaWT.BETA_Grad = 90


            Case "ASSY VG"
                M01.Berechnung.nueMaxSigDae = 1.1

            Case "ASSY ISOTOP"
                If M01.Eingabe.d_Dae < 6 Or M01.Eingabe.d_Dae > 30.5 Then
                    M01.Berechnung.VersagensUrsache = URSACHE_DAEM_DICKE
                    Return False
                End If
                M01.Berechnung.nueMaxSigDae = 1.1
            Case "Ecofast ASSY II vz.", "ASSY 3.0", "ASSY 3.0 SK"
                M01.Berechnung.nueMaxSigDae = 1.1
            Case "DoTec/MZS", "EASYfast Ø 8-10 mm", "DoTec MZS Duo"
                If M01.Eingabe.d_Dae > 300 Then
                    M01.Berechnung.VersagensUrsache = URSACHE_DAEM_DICKE
                    Return False
                End If
                M01.Berechnung.nueMaxSigDae = 1.1
            Case "Star Drive Vollgewinde", "Star Drive 2 Gewinde", "Rapid Komprex", "Star Drive"
                ' The upper limit is 30 for pressure-resistant and 40 for other insulation; 5 is
                ' the lower limit for both.
                If M01.Eingabe.d_Dae < 5 Or (M01.Eingabe.DaeDruckfest = True And M01.Eingabe.d_Dae > 30) Or (M01.Eingabe.DaeDruckfest = False And M01.Eingabe.d_Dae > 40) Then
                    M01.Berechnung.VersagensUrsache = URSACHE_DAEM_DICKE
                    Return False
                End If
                M01.Berechnung.nueMaxSigDae = 1.1
            Case Else
                M01.Berechnung.nueMaxSigDae = 1.1
        End Select

        ' Material groups: 1 when MatGLisNH is set, 11 for rib material index 136, 7 for any other
        ' index; the rafter group is always 1.
        If M01.Eingabe.MatGLisNH = True Then
            M01.Berechnung.Sr60Zug.MatGrpIndexGL = 1        'Material GL gemäß Tafel 4 DIN 1052-1
            M01.Berechnung.Sr60Druck.MatGrpIndexGL = 1        'Material GL gemäß Tafel 4 DIN 1052-1
            M01.Berechnung.Sr90.MatGrpIndexGL = 1        'Material GL gemäß Tafel 4 DIN 1052-1
        Else
            'Annahme durchschnitteliches Buchenbrettschichtholz
            If M01.Eingabe.MatIndexGL = 136 Then
                M01.Berechnung.Sr60Zug.MatGrpIndexGL = 11                                       'Material GL gemäß Tafel 20 DIN 1052-1
                M01.Berechnung.Sr60Druck.MatGrpIndexGL = 11                                     'Material GL gemäß Tafel 20 DIN 1052-1
                M01.Berechnung.Sr90.MatGrpIndexGL = 11                                          'Material GL gemäß Tafel 20 DIN 1052-1
            Else 'Annahme GL 28c oder GL 30c
                M01.Berechnung.Sr60Zug.MatGrpIndexGL = 7                                        'Material GL gemäß Tafel 16 DIN 1052-1
                M01.Berechnung.Sr60Druck.MatGrpIndexGL = 7                                      'Material GL gemäß Tafel 16 DIN 1052-1
                M01.Berechnung.Sr90.MatGrpIndexGL = 7                                           'Material GL gemäß Tafel 16 DIN 1052-1
            End If
        End If
        M01.Berechnung.Sr60Zug.MatGrpIndexSp = 1            'Material Konstruktionsholz
        M01.Berechnung.Sr60Druck.MatGrpIndexSp = 1          'Material Konstruktionsholz
        M01.Berechnung.Sr90.MatGrpIndexSp = 1               'Material Konstruktionsholz

        ' The rib values depend on hGL; the rafter values are fetched with height 0. Both
        ' densities go to all three screw records as head and tip densities.
        M01.Berechnung.charWerteGL = Statik_DIN_AnhangF_Obj.get_charFestigkeiten(M01.Eingabe.MatIndexGL, M01.Eingabe.hGL)
        M01.Berechnung.Sr60Zug.RohSrKopf = M01.Berechnung.charWerteGL.ROH
        M01.Berechnung.Sr60Druck.RohSrKopf = M01.Berechnung.charWerteGL.ROH
        M01.Berechnung.Sr90.RohSrKopf = M01.Berechnung.charWerteGL.ROH
        M01.Berechnung.charWerteSp = Statik_DIN_AnhangF_Obj.get_charFestigkeiten(M01.Eingabe.MatIndexSp, 0)  'Konstruktionsvollholz
        M01.Berechnung.Sr60Zug.RohSrSpitze = M01.Berechnung.charWerteSp.ROH
        M01.Berechnung.Sr60Druck.RohSrSpitze = M01.Berechnung.charWerteSp.ROH
        M01.Berechnung.Sr90.RohSrSpitze = M01.Berechnung.charWerteSp.ROH

        ' Only the bedded-beam path needs the rib and insulation data in Zhi; the rib E modulus
        ' comes from the material values or from fixed numbers for the other two groups.
        If M01.Eingabe.DaeDruckfest = True Then
            Zhi.b_GL = M01.Eingabe.bGL
            Zhi.h_GL = M01.Eingabe.hGL
            Zhi.Daemmstoff1.d = M01.Eingabe.d_Dae
            Zhi.Daemmstoff1.E_Modul = M01.Eingabe.E_Dae
            If M01.Eingabe.MatGLisNH = True Then
                Zhi.E_GL = M01.Berechnung.charWerteGL.E_0mean
            Else
                If M01.Eingabe.MatIndexGL = 136 Then
                    Zhi.E_GL = 198
                Else
                    Zhi.E_GL = 400
                End If
            End If
            Zhi.ZweiLagig = False

            ' u is the smallest allowed spacing. Example: l_s 22 and eDruck 70° give 22 * 0.342 ≈
            ' 7.5, so u is 30.
            u = Max(30, CurSr.l_s * Math.Cos(eDruck))
        Else
            ' With crossed screws both projections and 5 * d_1 add up: l_s 40 and d_1 0.8 give 40
            ' * 0.684 + 4 ≈ 31.4, so u is 31.4.
            u = Max(30, CurSr.l_s * (Math.Cos(eDruck) + Math.Cos(eZog)) + 5 * CurSr.d_1)
        End If

        ' Gross section of the rib: bGL 10 and hGL 4 give A 40 and W_y 10 * 16 / 6 ≈ 26.7.
        M01.Berechnung.A = M01.Eingabe.bGL * M01.Eingabe.hGL
        M01.Berechnung.W_y = M01.Eingabe.bGL * M01.Eingabe.hGL ^ 2 / 6

        ' Above a diameter of 0.8 the hole is taken out of the width for the net values; smaller
        ' screws use the gross section.
        If CurSr.d_1 > 0.8 Then 'Lochabzug:
            M01.Berechnung.A_n = (M01.Eingabe.bGL - CurSr.d_1) * M01.Eingabe.hGL
            M01.Berechnung.W_yn = (M01.Eingabe.bGL - CurSr.d_1) * M01.Eingabe.hGL ^ 2 / 6
        Else
            M01.Berechnung.A_n = M01.Berechnung.A
            M01.Berechnung.W_yn = M01.Berechnung.W_y
        End If


        ' Dead load per rafter spacing split by the pitch; the sum of squares of p and s equals
        ' the full load.
        M01.Berechnung.g.s = q_g_alpha * q_g0 * Math.Cos(gamma) / 10000
        M01.Berechnung.g.p = q_g_alpha * q_g0 * Math.Sin(gamma) / 10000


        ' Snow gets cos² for s and cos * sin for p; at 30° these factors are 0.75 and 0.433.
        M01.Berechnung.s.s = q_s0 * q_g0 * Math.Cos(gamma) ^ 2 / 10000     'in N/m
        M01.Berechnung.s.p = q_s0 * q_g0 * Math.Cos(gamma) * Math.Sin(gamma) / 10000   'in N/m

        ' Wind acts only normal to the roof (s); the sign of each cp value sets pressure or
        ' suction.
        M01.Berechnung.w(0).s = M01.Berechnung.cp.Druck * qWind * M01.Eingabe.e_Sp    'in N/m
        M01.Berechnung.w(1).s = M01.Berechnung.cp.Sog * qWind * M01.Eingabe.e_Sp      'in N/m
        M01.Berechnung.w(2).s = M01.Berechnung.cp.Rand * qWind * M01.Eingabe.e_Sp      'in N/m
        M01.Berechnung.w(3).s = M01.Berechnung.cp.Eck * qWind * M01.Eingabe.e_Sp      'in N/m
        M01.Berechnung.w(4).s = M01.Berechnung.cp.Normal * qWind * M01.Eingabe.e_Sp 'in N/m

        ' A unit man load, split by the pitch like the dead load.
        M01.Berechnung.MannLast.p = 1 * M01.Eingabe.e_Sp * Math.Sin(gamma) / 10000
        M01.Berechnung.MannLast.s = 1 * M01.Eingabe.e_Sp * Math.Cos(gamma) / 10000

        '# Bemessungswerte der Lasten:

        M01.Berechnung.CurSrBem(0).LED = 1
        ' Combination 0: factored dead load only. Combinations 1 to 4 add snow, wind pressure or
        ' both with the factors shown; combination 4 uses psi2Schnee on the snow.
        M01.Berechnung.CurSrBem(0).q.p = 1.35 * M01.Berechnung.g.p
        M01.Berechnung.CurSrBem(0).q.s = 1.35 * M01.Berechnung.g.s

        M01.Berechnung.CurSrBem(1).LED = IIf(M01.Eingabe.HuNN1000 = True, 4, 3)
        M01.Berechnung.CurSrBem(1).q.p = 1.35 * M01.Berechnung.g.p + 1.5 * M01.Berechnung.s.p
        M01.Berechnung.CurSrBem(1).q.s = 1.35 * M01.Berechnung.g.s + 1.5 * M01.Berechnung.s.s

        M01.Berechnung.CurSrBem(2).LED = 4
        M01.Berechnung.CurSrBem(2).q.p = 1.35 * M01.Berechnung.g.p
        M01.Berechnung.CurSrBem(2).q.s = 1.35 * M01.Berechnung.g.s + 1.5 * M01.Berechnung.w(0).s

        M01.Berechnung.CurSrBem(3).LED = 4
        M01.Berechnung.CurSrBem(3).q.p = 1.35 * M01.Berechnung.g.p + 1.5 * M01.Berechnung.s.p
        M01.Berechnung.CurSrBem(3).q.s = 1.35 * M01.Berechnung.g.s + 1.5 * M01.Berechnung.s.s + 1.5 * 0.6 * M01.Berechnung.w(0).s

        M01.Berechnung.CurSrBem(4).LED = 4
        M01.Berechnung.CurSrBem(4).q.p = 1.35 * M01.Berechnung.g.p + 1.5 * M01.Berechnung.psi2Schnee * M01.Berechnung.s.p
        M01.Berechnung.CurSrBem(4).q.s = 1.35 * M01.Berechnung.g.s + 1.5 * M01.Berechnung.w(0).s + 1.5 * M01.Berechnung.psi2Schnee * M01.Berechnung.s.s

        M01.Berechnung.CurSrBem(5).LED = 4
        ' Combinations 5 to 8 pair 0.9 times the dead load with the four suction-type wind values
        ' w(1) to w(4); 6, 7 and 8 later set the suction spacings.
        M01.Berechnung.CurSrBem(5).q.p = 0.9 * M01.Berechnung.g.p
        M01.Berechnung.CurSrBem(5).q.s = 0.9 * M01.Berechnung.g.s + 1.5 * M01.Berechnung.w(1).s

        M01.Berechnung.CurSrBem(6).LED = 4
        M01.Berechnung.CurSrBem(6).q.p = 0.9 * M01.Berechnung.g.p
        M01.Berechnung.CurSrBem(6).q.s = 0.9 * M01.Berechnung.g.s + 1.5 * M01.Berechnung.w(2).s

        M01.Berechnung.CurSrBem(7).LED = 4
        M01.Berechnung.CurSrBem(7).q.p = 0.9 * M01.Berechnung.g.p
        M01.Berechnung.CurSrBem(7).q.s = 0.9 * M01.Berechnung.g.s + 1.5 * M01.Berechnung.w(3).s

        M01.Berechnung.CurSrBem(8).LED = 4
        M01.Berechnung.CurSrBem(8).q.p = 0.9 * M01.Berechnung.g.p
        M01.Berechnung.CurSrBem(8).q.s = 0.9 * M01.Berechnung.g.s + 1.5 * M01.Berechnung.w(4).s

        M01.Berechnung.CurSrBem(9).LED = 5
        ' Combination 9: dead load with the man load.
        M01.Berechnung.CurSrBem(9).q.p = 1.35 * M01.Berechnung.g.p + 1.5 * M01.Berechnung.MannLast.p
        M01.Berechnung.CurSrBem(9).q.s = 1.35 * M01.Berechnung.g.s + 1.5 * M01.Berechnung.MannLast.s

        ' Combinations 10 and 11 add the snow increased by 2.3. Without NorddtTiefebene the loop
        ' stops at index 9, so they are not evaluated.
        If CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            M01.Berechnung.CurSrBem(10).LED = IIf(M01.Eingabe.HuNN1000 = True, 4, 3)
            M01.Berechnung.CurSrBem(10).q.p = M01.Berechnung.g.p + 2.3 * M01.Berechnung.s.p
            M01.Berechnung.CurSrBem(10).q.s = M01.Berechnung.g.s + 2.3 * M01.Berechnung.s.s

            M01.Berechnung.CurSrBem(11).LED = 4
            M01.Berechnung.CurSrBem(11).q.p = M01.Berechnung.g.p + 2.3 * M01.Berechnung.s.p
            M01.Berechnung.CurSrBem(11).q.s = M01.Berechnung.g.s + 2.3 * M01.Berechnung.s.s + 0.5 * M01.Berechnung.w(0).s


            If M01.Eingabe.NorddtTiefebene = True Then
                ListenLaenge = 11
            Else
                ListenLaenge = 9
            End If
        ElseIf CurrentNorm.NormKennung_TIMBER = "SIA265" Then

        Else

            ' On the other norms the snow is scaled by s_Ad / sk and the loop always runs to 11.
            ' On SIA265 ListenLaenge stays 0, so only combination 0 is evaluated.
            M01.Berechnung.CurSrBem(10).LED = IIf(M01.Eingabe.HuNN1000 = True, 4, 3)
            M01.Berechnung.CurSrBem(10).q.p = M01.Berechnung.g.p + M01.Berechnung.Schnee.s_Ad / M01.Berechnung.Schnee.sk * M01.Berechnung.s.p

            M01.Berechnung.CurSrBem(10).q.s = M01.Berechnung.g.s + M01.Berechnung.Schnee.s_Ad / M01.Berechnung.Schnee.sk * M01.Berechnung.s.s

            M01.Berechnung.CurSrBem(11).LED = 4
            M01.Berechnung.CurSrBem(11).q.p = M01.Berechnung.g.p + M01.Berechnung.Schnee.s_Ad / M01.Berechnung.Schnee.sk * M01.Berechnung.s.p

            M01.Berechnung.CurSrBem(11).q.s = M01.Berechnung.g.s + M01.Berechnung.Schnee.s_Ad / M01.Berechnung.Schnee.sk * M01.Berechnung.s.s + 0.5 * M01.Berechnung.w(0).s
            ListenLaenge = 11


        End If

        '==============================================================================
        'Berechnung von R_ax_dGL in N:
        '==============================================================================

        '# Einwirkungswinkel-abhängige Tragfähigkeiten, Bemessungswerte:
        'Winkel im Bogenmaß!
        If TYPENSTATIK_RECHNEN = False Then

            ' Tension resistance at alfa; a failed length check ends the run with the geometry
            ' cause. CurSr is then set from CurSrStart before the 90-degree call.
            If get_SchraubenBemessungswerte(M01.Eingabe, M01.Berechnung.d_ges, alfa, CurSrStart, M01.Berechnung.Sr60Zug, M01.Berechnung.k1, M01.Berechnung.k2) = False Then
                M01.Berechnung.VersagensUrsache = URSACHE_SCHRAUBE_GEO
                Return False
            Else
                CurSr = CurSrStart
            End If


            ' Compression resistance is needed only for crossed screws on non-pressure-resistant
            ' insulation.
            If Not M01.Eingabe.DaeDruckfest Then

                If get_SchraubenBemessungswerte(M01.Eingabe, M01.Berechnung.d_ges, beta, CurSrKopie, M01.Berechnung.Sr60Druck, M01.Berechnung.k1, M01.Berechnung.k2) = False Then
                    M01.Berechnung.VersagensUrsache = URSACHE_SCHRAUBE_GEO

                    Return False
                End If
            End If
            ' The 90-degree record uses angle 0; its True/False result is not checked.
            get_SchraubenBemessungswerte(M01.Eingabe, M01.Berechnung.d_ges, 0, CurSr, M01.Berechnung.Sr90, M01.Berechnung.k1, M01.Berechnung.k2)
        Else
            ' Table mode sets k1 and k2 directly: d_Dae 10 gives 22/10 = 2.2, capped to 1, and
            ' d_Dae 30 gives about 0.73; Sima10 0.05 gives about 4.2, capped to 1.
            M01.Berechnung.k1 = Math.Min(1, 22 / M01.Eingabe.d_Dae)
            M01.Berechnung.k2 = Math.Min(1, M01.Eingabe.Sima10 / 0.012)
        End If

        ' The suction spacings start at 0 so that the first suction combination sets them.
        M01.Berechnung.e1Sr = 0
        M01.Berechnung.e2Sr = 0
        M01.Berechnung.e3Sr = 0


        ' Min_eSr starts at 0, which the clamping below reads as no limit yet.
        M01.Berechnung.Min_eSr = 0
        '# Bemessung der unterschiedlichen Kombinationsmöglichkeiten


        For Yi = 0 To ListenLaenge
            ' Marks a pass in which the spacing was already lowered by one step, so the spacing
            ' from the resistance is not computed again.
            Dim UeberSteuerFlag As Boolean = False

            ' k_mod depends on the combination's LED; the second argument is 2 for the rib and 1
            ' for the rafter.
            M01.Berechnung.Sr60Zug.k_modGL = Statik_DIN_AnhangF_Obj.get_kMod(M01.Berechnung.Sr60Zug.MatGrpIndexGL, 2, M01.Berechnung.CurSrBem(Yi).LED)
            M01.Berechnung.Sr60Druck.k_modGL = Statik_DIN_AnhangF_Obj.get_kMod(M01.Berechnung.Sr60Druck.MatGrpIndexGL, 2, M01.Berechnung.CurSrBem(Yi).LED)

            M01.Berechnung.Sr60Zug.k_modSp = Statik_DIN_AnhangF_Obj.get_kMod(M01.Berechnung.Sr60Zug.MatGrpIndexSp, 1, M01.Berechnung.CurSrBem(Yi).LED)

            M01.Berechnung.Sr60Druck.k_modSp = Statik_DIN_AnhangF_Obj.get_kMod(M01.Berechnung.Sr60Druck.MatGrpIndexSp, 1, M01.Berechnung.CurSrBem(Yi).LED)

            M01.Berechnung.Sr60Druck.k_modSp = Statik_DIN_AnhangF_Obj.get_kMod(M01.Berechnung.Sr60Druck.MatGrpIndexSp, 1, M01.Berechnung.CurSrBem(Yi).LED)


            '# Bemessungswerte der Tragfähigkeiten in N:

            If TYPENSTATIK_RECHNEN Then

                ' Table mode takes one characteristic value R_axk for rib and rafter and gives no
                ' compression resistance.
                M01.Berechnung.CurSrBem(Yi).R_axdGL_Zug = M01.Berechnung.Sr60Zug.k_modGL * CurSr.R_axk / 1.3
                M01.Berechnung.CurSrBem(Yi).R_axdSp_Zug = M01.Berechnung.Sr60Zug.k_modSp * CurSr.R_axk / 1.3
                M01.Berechnung.CurSrBem(Yi).R_axd_Zug = Min(M01.Berechnung.CurSrBem(Yi).R_axdGL_Zug, M01.Berechnung.CurSrBem(Yi).R_axdSp_Zug)

                M01.Berechnung.CurSrBem(Yi).R_axdGL_Druck = 0
                M01.Berechnung.CurSrBem(Yi).R_axdSp_Druck = 0
                M01.Berechnung.CurSrBem(Yi).R_axd_Druck = 0

                If M01.Eingabe.DaeDruckfest = True Then
                    M01.Berechnung.Sr90.k_modGL = Statik_DIN_AnhangF_Obj.get_kMod(M01.Berechnung.Sr90.MatGrpIndexGL, 2, M01.Berechnung.CurSrBem(Yi).LED)
                    M01.Berechnung.Sr90.k_modSp = Statik_DIN_AnhangF_Obj.get_kMod(M01.Berechnung.Sr90.MatGrpIndexSp, 1, M01.Berechnung.CurSrBem(Yi).LED)

                    M01.Berechnung.CurSrBem(Yi).R_axdGL90 = M01.Berechnung.Sr90.k_modGL * CurSr.R_axk / 1.3
                    M01.Berechnung.CurSrBem(Yi).R_axdSp90 = M01.Berechnung.Sr90.k_modSp * CurSr.R_axk / 1.3

                    M01.Berechnung.CurSrBem(Yi).R_axd90 = Min(M01.Berechnung.CurSrBem(Yi).R_axdGL_Zug, M01.Berechnung.CurSrBem(Yi).R_axdSp_Zug)
                End If

            Else
                ' Each design resistance is k_mod times the characteristic value divided by 1.3;
                ' example: 0.9 * 1.037 / 1.3 ≈ 0.718.
                M01.Berechnung.CurSrBem(Yi).R_axdGL_Zug = M01.Berechnung.Sr60Zug.k_modGL * M01.Berechnung.Sr60Zug.R_axkGL_Zug / 1.3
                M01.Berechnung.CurSrBem(Yi).R_axdSp_Zug = M01.Berechnung.Sr60Zug.k_modSp * M01.Berechnung.Sr60Zug.R_axkSp_Zug / 1.3
                M01.Berechnung.CurSrBem(Yi).R_axd_Zug = Min(M01.Berechnung.CurSrBem(Yi).R_axdGL_Zug, M01.Berechnung.CurSrBem(Yi).R_axdSp_Zug)

                M01.Berechnung.CurSrBem(Yi).R_axdGL_Druck = M01.Berechnung.Sr60Druck.k_modGL * M01.Berechnung.Sr60Druck.R_axkGL_Druck / 1.3
                M01.Berechnung.CurSrBem(Yi).R_axdSp_Druck = M01.Berechnung.Sr60Druck.k_modSp * M01.Berechnung.Sr60Druck.R_axkSp_Druck / 1.3
                ' The compression resistance also takes R_kid from the compression record as a
                ' third limit.
                M01.Berechnung.CurSrBem(Yi).R_axd_Druck = Min(M01.Berechnung.CurSrBem(Yi).R_axdGL_Druck, M01.Berechnung.CurSrBem(Yi).R_axdSp_Druck, M01.Berechnung.Sr60Druck.R_kid)

                If M01.Eingabe.DaeDruckfest = True Then
                    M01.Berechnung.Sr90.k_modGL = Statik_DIN_AnhangF_Obj.get_kMod(M01.Berechnung.Sr90.MatGrpIndexGL, 2, M01.Berechnung.CurSrBem(Yi).LED)
                    M01.Berechnung.Sr90.k_modSp = Statik_DIN_AnhangF_Obj.get_kMod(M01.Berechnung.Sr90.MatGrpIndexSp, 1, M01.Berechnung.CurSrBem(Yi).LED)

                    M01.Berechnung.CurSrBem(Yi).R_axdGL90 = M01.Berechnung.Sr90.k_modGL * M01.Berechnung.Sr90.R_axkGL_Zug / 1.3
                    M01.Berechnung.CurSrBem(Yi).R_axdSp90 = M01.Berechnung.Sr90.k_modSp * M01.Berechnung.Sr90.R_axkSp_Zug / 1.3
                    M01.Berechnung.CurSrBem(Yi).R_axd90 = Min(M01.Berechnung.CurSrBem(Yi).R_axdGL90, M01.Berechnung.CurSrBem(Yi).R_axdSp90)
                End If
            End If


            ' Repeats for one combination until the spacing passes, or it falls below u, which
            ' ends the check with False.
            Do
                '############### Bemessung der Extremen Lastfälle ###########################################
                If M01.Eingabe.DaeDruckfest = True Then
                    If Not UeberSteuerFlag Then

                        'Schraubenabstand ermitteln:

                        M01.Berechnung.CurSrBem(Yi).eSr = M01.Berechnung.CurSrBem(Yi).R_axd_Zug * Math.Cos(eDruck) / M01.Berechnung.CurSrBem(Yi).q.p

                        ' The spacing comes from the slope component of the screw force: 700 *
                        ' cos(70°) / 2.0 ≈ 119.7 for R_axd_Zug 700 and q.p 2.0, and is capped at
                        ' 175.
                        If M01.Berechnung.CurSrBem(Yi).eSr > a_12 Then M01.Berechnung.CurSrBem(Yi).eSr = a_12

                        ' Once a minimum exists, a larger spacing is clamped to it; otherwise this
                        ' combination governs and the cause becomes the screw text.
                        If M01.Berechnung.Min_eSr > 0 And M01.Berechnung.CurSrBem(Yi).eSr > M01.Berechnung.Min_eSr Then
                            M01.Berechnung.CurSrBem(Yi).eSr = M01.Berechnung.Min_eSr
                        Else
                            M01.Berechnung.VersagensUrsache = URSACHE_SCHRAUBE
                        End If

                    End If

                    'Streckenlast senkrecht zur Schraubenrichtung:
                    q1d = M01.Berechnung.CurSrBem(Yi).q.s * eDachlatten
                    'Streckenlast parallel zur Schraubenrichtung:
                    q2d = M01.Berechnung.CurSrBem(Yi).q.p * M01.Berechnung.CurSrBem(Yi).eSr * Math.Tan(eDruck)


                    ' The bedded beam is computed with the current spacing, so each lowered pass
                    ' gives new moments and a new insulation stress.
                    Zhi.eSr = M01.Berechnung.CurSrBem(Yi).eSr
                    ' Combinations 6 to 8 skip the beam; their MFe, Mst and SigDae are set to zero
                    ' further down before any check uses them.
                    If Not (Yi = 6 Or Yi = 7 Or Yi = 8) Then
                        ' One firm and table mode use the infinite beam; all other runs use the
                        ' finite one.
                        If FIRM = "SOLLAVO" Or TYPENSTATIK_RECHNEN Then
                            Call UnEndlich_elastisch_gebetteter_Balken(q1d, q2d, Zhi)
                        Else
                            'Endlich:
                            Call Endlich_elastisch_gebetteter_Balken(q1d, q2d, Zhi)
                        End If
                    End If

                    M01.Berechnung.MFe = Zhi.minM
                    M01.Berechnung.Mst = Zhi.maxM
                    M01.Berechnung.SigDae = Zhi.SigmaD

                    ' A negative normal load means suction: combination 6 sets e2Sr, 7 sets e3Sr
                    ' and 8 sets e1Sr.
                    If M01.Berechnung.CurSrBem(Yi).q.s < 0 Then
                        Select Case Yi
                            Case 6
                                If M01.Berechnung.e2Sr = 0 Or M01.Berechnung.CurSrBem(Yi).R_axd90 / M01.Berechnung.CurSrBem(Yi).q.s > M01.Berechnung.e2Sr Then
                                    ' The spacing is R_axd90 over the suction load, capped at 300;
                                    ' R_axd90 600 and q.s -4 give 150.
                                    M01.Berechnung.e2Sr = M01.Berechnung.CurSrBem(Yi).R_axd90 / Math.Abs(M01.Berechnung.CurSrBem(Yi).q.s)
                                    If M01.Berechnung.e2Sr > 300 Then M01.Berechnung.e2Sr = 300
                                End If
                            Case 7
                                If M01.Berechnung.e3Sr = 0 Or M01.Berechnung.CurSrBem(Yi).R_axd90 / M01.Berechnung.CurSrBem(Yi).q.s > M01.Berechnung.e3Sr Then
                                    M01.Berechnung.e3Sr = M01.Berechnung.CurSrBem(Yi).R_axd90 / Math.Abs(M01.Berechnung.CurSrBem(Yi).q.s)
                                    If M01.Berechnung.e3Sr > 300 Then M01.Berechnung.e3Sr = 300
                                End If
                            Case 8
                                If M01.Berechnung.e1Sr = 0 Or M01.Berechnung.CurSrBem(Yi).R_axd90 / M01.Berechnung.CurSrBem(Yi).q.s > M01.Berechnung.e1Sr Then
                                    M01.Berechnung.e1Sr = M01.Berechnung.CurSrBem(Yi).R_axd90 / Math.Abs(M01.Berechnung.CurSrBem(Yi).q.s)
                                    If M01.Berechnung.e1Sr > 300 Then M01.Berechnung.e1Sr = 300
                                End If
                        End Select
                    End If
                    ' With a single screw per pitch the rib span equals the spacing.
                    aSr3 = M01.Berechnung.CurSrBem(Yi).eSr
                Else
                    ' Crossed screws need a positive compression resistance; a zero value, as
                    ' table mode gives, ends the check.
                    If M01.Berechnung.CurSrBem(Yi).R_axd_Druck <= 0 Then
                        M01.Berechnung.VersagensUrsache = URSACHE_SCHRAUBE
                        Return False
                    End If

                    If Not UeberSteuerFlag Then

                        ' Splits the load pair into forces along the two crossed screws: q1d
                        ' equals -(q.s + q2d * sin eDruck) / sin eZog. A negative value is
                        ' compression and takes the compression resistance.
                        q1d = -(M01.Berechnung.CurSrBem(Yi).q.s / Math.Sin(eZog) + (M01.Berechnung.CurSrBem(Yi).q.p * Math.Tan(eZog) - M01.Berechnung.CurSrBem(Yi).q.s) / (Math.Cos(eDruck) * Math.Tan(eZog) + Math.Sin(eDruck)) * Math.Sin(eDruck) / Math.Sin(eZog))

                        If q1d < 0 Then
                            ' Each quotient is the spacing at which that screw reaches its
                            ' resistance: 500 / 5 gives 100. A zero force gives an infinite
                            ' quotient, so the other limits govern.
                            R11 = M01.Berechnung.CurSrBem(Yi).R_axd_Druck / Math.Abs(q1d)
                        Else
                            R11 = M01.Berechnung.CurSrBem(Yi).R_axd_Zug / q1d
                        End If

                        q2d = (M01.Berechnung.CurSrBem(Yi).q.p * Math.Tan(eZog) - M01.Berechnung.CurSrBem(Yi).q.s) / (Math.Cos(eDruck) * Math.Tan(eZog) + Math.Sin(eDruck))

                        If q2d < 0 Then
                            R12 = M01.Berechnung.CurSrBem(Yi).R_axd_Druck / Math.Abs(q2d)
                        Else
                            R12 = M01.Berechnung.CurSrBem(Yi).R_axd_Zug / q2d
                        End If

                        ' The smaller of the two screw limits and the 175 cap wins.
                        M01.Berechnung.CurSrBem(Yi).eSr = Min(R11, R12, a_12)

                        If M01.Berechnung.CurSrBem(Yi).eSr > a_12 Then M01.Berechnung.CurSrBem(Yi).eSr = a_12

                        If M01.Berechnung.Min_eSr > 0 And M01.Berechnung.CurSrBem(Yi).eSr > M01.Berechnung.Min_eSr Then
                            M01.Berechnung.CurSrBem(Yi).eSr = M01.Berechnung.Min_eSr
                        Else
                            M01.Berechnung.VersagensUrsache = URSACHE_SCHRAUBE
                        End If
                    End If

                    ' Layout 1 splits the pitch into two equal halves; otherwise the rib span is
                    ' the pitch minus the fixed part aSr4 of 5.
                    If M01.Berechnung.V_Div = 1 Then
                        aSr3 = M01.Berechnung.CurSrBem(Yi).eSr / 2
                        aSr4 = M01.Berechnung.CurSrBem(Yi).eSr / 2
                    Else
                        aSr3 = M01.Berechnung.CurSrBem(Yi).eSr - aSr4
                    End If
                    ' Crossed screws have no insulation pressure check, so SigDae is set to zero.
                    M01.Berechnung.SigDae = 0

                End If

                'Allgemein 5-er Schritte für die Schraubenabstände:
                M01.Berechnung.CurSrBem(Yi).eSr = Fix(M01.Berechnung.CurSrBem(Yi).eSr / SrSchritt) * SrSchritt

                ' The spacing is first rounded down to a multiple of 5 (119.7 becomes 115); a
                ' spacing or rib span below u fails. On a lowered pass the rib or insulation cause
                ' is kept.
                If M01.Berechnung.CurSrBem(Yi).eSr < u Or aSr3 < u Then
                    If Not UeberSteuerFlag Then
                        M01.Berechnung.VersagensUrsache = URSACHE_SCHRAUBE
                    End If

                    Return False  'Schraube kann nicht angeordnet werden

                End If

                If M01.Eingabe.DaeDruckfest = False Then
                    Q3 = M01.Berechnung.CurSrBem(Yi).q.p * (aSr3 + aSr4) / (1 / Math.Tan(eZog) + 1 / Math.Tan(eDruck)) - M01.Berechnung.CurSrBem(Yi).q.s * (aSr3 + aSr4) * Math.Sin(Math.PI - eZog) * Math.Sin(eDruck) / Math.Sin(eZog + eDruck)
                    ' Q3 combines both load components over the pitch aSr3 + aSr4; the moments add
                    ' a uniform-load term with aSr3²/12 and aSr3²/8 to a share of Q3 weighted by
                    ' aSr4 / (aSr3 + aSr4).
                    M01.Berechnung.MFe = Math.Abs(M01.Berechnung.CurSrBem(Yi).q.s * aSr3 ^ 2 / 12 + aSr4 / (aSr3 + aSr4) * Q3 * aSr3 / 2)
                    M01.Berechnung.Mst = Math.Abs(M01.Berechnung.CurSrBem(Yi).q.s * aSr3 ^ 2 / 8 + aSr4 / (aSr3 + aSr4) * Q3 * aSr3)

                End If

                ' The suction combinations carry no rib or insulation check, so they always leave
                ' the loop after one pass.
                If Yi = 6 Or Yi = 7 Or Yi = 8 Then
                    M01.Berechnung.nueFe = 0
                    M01.Berechnung.nueStZ = 0
                    M01.Berechnung.nueStD = 0
                    M01.Berechnung.SigDae = 0

                Else
                    'Nachweis der Rippe
                    M01.Berechnung.cNW.lamda = aSr3 / (M01.Eingabe.hGL / Math.Sqrt(12))
                    ' Slenderness uses the radius of gyration hGL / √12: aSr3 60 and hGL 4 give
                    ' about 52; the routine returns k_c for it.
                    Call get_ParaDIN1052Abs10_3_1(M01.Berechnung.charWerteGL, M01.Berechnung.cNW, DBCom)

                    ' Axial stress plus bending over the strengths, turned into design
                    ' utilizations by dividing by k_modGL and multiplying by 1.3: nueFe uses the
                    ' gross section and k_c.
                    M01.Berechnung.nueFe = (Math.Abs(M01.Berechnung.CurSrBem(Yi).q.p) * aSr3 / 3 / M01.Berechnung.A / (M01.Berechnung.cNW.k_c * M01.Berechnung.charWerteGL.f_c0k) + Math.Abs(M01.Berechnung.MFe) / M01.Berechnung.W_y / M01.Berechnung.charWerteGL.f_mk) / M01.Berechnung.Sr60Zug.k_modGL * 1.3
                    ' nueStZ and nueStD use half the axial load, the net moment of resistance and
                    ' the tensile or compressive strength.
                    M01.Berechnung.nueStZ = (Math.Abs(M01.Berechnung.CurSrBem(Yi).q.p) * aSr3 / 2 / M01.Berechnung.A_n / M01.Berechnung.charWerteGL.f_t0k + Math.Abs(M01.Berechnung.Mst) / M01.Berechnung.W_yn / M01.Berechnung.charWerteGL.f_mk) / M01.Berechnung.Sr60Zug.k_modGL * 1.3
                    M01.Berechnung.nueStD = (Math.Abs(M01.Berechnung.CurSrBem(Yi).q.p) * aSr3 / 2 / M01.Berechnung.A / M01.Berechnung.charWerteGL.f_c0k + Math.Abs(M01.Berechnung.Mst) / M01.Berechnung.W_yn / M01.Berechnung.charWerteGL.f_mk) / M01.Berechnung.Sr60Zug.k_modGL * 1.3


                End If


                ' Any utilization above 1, or SigDae above 1.1 * Sima10 (0.11 for Sima10 0.1),
                ' lowers the spacing by one step and repeats.
                If M01.Berechnung.nueFe > (1) Or M01.Berechnung.nueStD > (1) Or M01.Berechnung.nueStZ > (1) Or M01.Berechnung.SigDae > (M01.Berechnung.nueMaxSigDae * M01.Eingabe.Sima10) Then

                    M01.Berechnung.CurSrBem(Yi).eSr = M01.Berechnung.CurSrBem(Yi).eSr - SrSchritt

                    ' The rib cause wins when a rib utilization fails; otherwise the insulation
                    ' pressure is named.
                    If M01.Berechnung.nueFe > (1) Or M01.Berechnung.nueStD > (1) Or M01.Berechnung.nueStZ > (1) Then
                        M01.Berechnung.VersagensUrsache = URSACHE_GL
                    Else
                        M01.Berechnung.VersagensUrsache = URSACHE_DAEM_PRESSUNG
                    End If

                    If M01.Berechnung.CurSrBem(Yi).eSr < u Then
                        Return False
                    End If
                    UeberSteuerFlag = True
                Else
                    UeberSteuerFlag = False
                End If
            Loop While UeberSteuerFlag

            ' A final guard, after the loop, that the spacing of this combination is not below u.
            If M01.Berechnung.CurSrBem(Yi).eSr < u Then
                'Es gibt keine Lösung bei der Berechnung von e
                Return False
            End If

            ' Combination 0 sets the minimum; the clamping above keeps every later spacing at or
            ' below it.
            If Yi = 0 Or M01.Berechnung.CurSrBem(Yi).eSr < M01.Berechnung.Min_eSr Then
                M01.Berechnung.Min_eSr = M01.Berechnung.CurSrBem(Yi).eSr
            End If
        Next Yi


        ' Begrenzung der Anordnungen erst NACH der Schleife für alle Lastfälle
        M01.Berechnung.e1Sr = Fix(M01.Berechnung.e1Sr / SrSchritt) * SrSchritt
        ' The suction spacings are rounded down to multiples of 5 only after all combinations have
        ' run.
        M01.Berechnung.e2Sr = Fix(M01.Berechnung.e2Sr / SrSchritt) * SrSchritt
        M01.Berechnung.e3Sr = Fix(M01.Berechnung.e3Sr / SrSchritt) * SrSchritt


        ' As soon as one suction spacing exists, a missing one becomes 300, the same value as the
        ' cap.
        If M01.Berechnung.e1Sr > 0 Or Not (M01.Berechnung.e2Sr = 0 And M01.Berechnung.e3Sr = 0) Then
            If M01.Berechnung.e2Sr = 0 Then M01.Berechnung.e2Sr = 300
            If M01.Berechnung.e3Sr = 0 Then M01.Berechnung.e3Sr = 300
        End If
        ' Begrenzung der Anordnungen
        If M01.Berechnung.e1Sr > 0 And M01.Berechnung.e2Sr > M01.Berechnung.e1Sr Then M01.Berechnung.e2Sr = M01.Berechnung.e1Sr
        ' Edge and corner spacings never exceed the normal one, and the corner never exceeds the
        ' edge. Example: e1 150, e2 0, e3 95 give e2 300, then 150, and e3 95.
        If M01.Berechnung.e1Sr > 0 And M01.Berechnung.e3Sr > M01.Berechnung.e1Sr Then M01.Berechnung.e3Sr = M01.Berechnung.e1Sr
        If M01.Berechnung.e2Sr < M01.Berechnung.e3Sr Then M01.Berechnung.e3Sr = M01.Berechnung.e2Sr

        ' D2 is 0 for a gable roof and 1 for a mono-pitch roof.
        If M01.Eingabe.SattelDach = True Then
            'D2=Satteldach
            D2 = 0
        Else
            D2 = 1
        End If

        If D2 = 0 Then 'Satteldach:

            ' The firm selects the rib length L_GL, the rafter length L_Sp and the areas A_1 and
            ' A_2 used for counting.
            Select Case FIRM
                Case "GALDETRA"
                    L_GL = M01.Eingabe.L_Sp
                    L_Sp = 2 * M01.Eingabe.L_Sp
                    A_1 = M01.Eingabe.A_Dach
                    A_2 = 2 * M01.Eingabe.A_Dach
                Case "MELLENIA", "BERNER"
                    L_GL = M01.Eingabe.L_Sp
                    L_Sp = 2 * M01.Eingabe.L_Sp
                    A_1 = 0.5 * M01.Eingabe.A_Dach
                    A_2 = M01.Eingabe.A_Dach
                Case Else
                    L_GL = 0.5 * M01.Eingabe.L_Sp
                    L_Sp = M01.Eingabe.L_Sp
                    A_1 = 0.5 * M01.Eingabe.A_Dach
                    A_2 = M01.Eingabe.A_Dach
            End Select


        ElseIf D2 = 1 Then 'Pultdach
            ' On a mono-pitch roof all four values are the input lengths and the input area.
            L_GL = M01.Eingabe.L_Sp
            L_Sp = M01.Eingabe.L_Sp
            A_1 = M01.Eingabe.A_Dach
            A_2 = M01.Eingabe.A_Dach

        End If

        ' With no rib or rafter length, Yi is 0, which removes the rafter-based term from the
        ' count.
        If M01.Eingabe.L_Gl = 0 Or M01.Eingabe.L_Sp = 0 Then
            Yi = 0
        Else

            ' Yi becomes the number of full rib lengths in L_GL and A_3 the rest: 500 and 400 give
            ' 1 and 100.
            Yi = Fix(L_GL / M01.Eingabe.L_Gl)
            A_3 = L_GL - Yi * M01.Eingabe.L_Gl

            ' Screws along one rib: L_Gl 400 and Min_eSr 60 give ceil(360 / 60) + 1 = 7; layout 1
            ' uses half the spacing with at least 3, giving 13; other layouts double the count,
            ' giving 14.
            If M01.Eingabe.DaeDruckfest = True Then
                AnzDachsparren = CInt(Max(2, Math.Ceiling(Max(0, M01.Eingabe.L_Gl - 40) / M01.Berechnung.Min_eSr) + 1))
            ElseIf M01.Berechnung.V_Div = 1 Then
                AnzDachsparren = CInt(Max(3, Math.Ceiling(Max(0, M01.Eingabe.L_Gl - 40) / (M01.Berechnung.Min_eSr / 2)) + 1))
            Else
                AnzDachsparren = CInt(2 * Max(2, Math.Ceiling(Max(0, M01.Eingabe.L_Gl - 40) / M01.Berechnung.Min_eSr) + 1))
            End If


            ' A rest piece of 40 or less needs no extra row.
            If A_3 - 40 <= 0 Then
                'Keine weitere Reihe notwendig, da weniger als 40 cm vom Dachfirst entfernt.
                AnzDachsparrenKD = 0
            ElseIf M01.Eingabe.DaeDruckfest = True Then
                AnzDachsparrenKD = CInt(Max(2, Math.Ceiling(Max(0, A_3 - 40) / M01.Berechnung.Min_eSr) + 1))
            ElseIf M01.Berechnung.V_Div = 1 Then
                AnzDachsparrenKD = CInt(Max(3, Math.Ceiling(Max(0, A_3 - 40) / (M01.Berechnung.Min_eSr / 2)) + 1))
            Else
                AnzDachsparrenKD = CInt(2 * Max(2, Math.Ceiling(Max(0, A_3 - 40) / M01.Berechnung.Min_eSr) + 1))
            End If

            ' Number of rib runs: the roof area over A_1, times the rafter count across A_1 plus
            ' one.
            If A_1 <> 0 Then AnzDachSparrenVerlesen = CInt(CInt(M01.Eingabe.A_Dach / A_1) * (Math.Ceiling(A_1 / L_GL / M01.Eingabe.e_Sp) + 1))

        End If

        ' Counting needs a positive roof area and rafter length; otherwise all counts and L_GLn
        ' are 0.
        If M01.Eingabe.A_Dach > 0 And M01.Eingabe.L_Sp > 0 Then

            'Für alle Dachformen:
            M01.Berechnung.L_GLn = M01.Eingabe.A_Dach / M01.Eingabe.e_Sp + L_Sp

            ' LTraufe is A_1 / L_GL for both roof forms.
            Select Case D2
                Case 0, 1 'Satteldach, Pultdach
                    M01.Berechnung.LTraufe = A_1 / L_GL
                Case 2 'WDVS Mode

            End Select

            ' hFirst is scaled by 100; at 10 this gives 2000, so the eave length and the slope
            ' projection usually decide.
            M01.Berechnung.eL = Min((2 * M01.Eingabe.hFirst * 100), M01.Berechnung.LTraufe)
            M01.Berechnung.eB = Min((2 * M01.Eingabe.hFirst * 100), L_Sp * Math.Cos(gamma))

            'Abstände der Schrauben:
            M01.Berechnung.a1 = M01.Berechnung.eL / (10 * Math.Cos(gamma))
            ' The zone widths a1 to a4 come from eL and eB and are then capped at fractions of the
            ' roof dimensions.
            M01.Berechnung.a2 = Max((M01.Berechnung.eL / 10), M01.Berechnung.eB / 4) / Math.Cos(gamma)
            M01.Berechnung.a3 = M01.Berechnung.eB / 10
            M01.Berechnung.a4 = Max((M01.Berechnung.eL / 4), (M01.Berechnung.eB / 10))

            Select Case D2
                Case 0 'Satteldach:
                    If M01.Berechnung.a1 > L_Sp / 4 Then M01.Berechnung.a1 = L_Sp / 4
                    If M01.Berechnung.a2 > L_Sp / 2 Then M01.Berechnung.a2 = L_Sp / 2

                    If M01.Berechnung.a3 > M01.Berechnung.LTraufe / 2 Then M01.Berechnung.a3 = M01.Berechnung.LTraufe / 2
                    If M01.Berechnung.a4 > M01.Berechnung.LTraufe / 2 Then M01.Berechnung.a4 = M01.Berechnung.LTraufe / 2

                    ' A_3 is the edge-zone area and A_4 the corner-zone area; A_6, the rest, is
                    ' the normal zone.
                    A_3 = (2 * M01.Berechnung.LTraufe - 2 * M01.Berechnung.a4) * M01.Berechnung.a1 + 2 * (L_Sp - M01.Berechnung.a1 - M01.Berechnung.a2) * M01.Berechnung.a3

                    ' One firm keeps A_3 single and A_4 at twice a2 * a4; the default case doubles
                    ' A_3 and uses four corner areas.
                    Select Case FIRM
                        Case "GALDETRA"
                            A_4 = 2 * (M01.Berechnung.a2 * M01.Berechnung.a4)
                            A_6 = M01.Eingabe.A_Dach - A_3 - A_4

                        ' This firm sizes the zones directly from eL and eB and keeps A_3 at most
                        ' A_Dach - A_4 and A_6 at least 0.
                        Case "SOLLAVO"
                            A_4 = 2 * M01.Berechnung.eL * M01.Berechnung.eB / 8
                            A_3 = 2 * Min(Max(0, M01.Berechnung.LTraufe - M01.Berechnung.eL / 2) * Min(L_Sp / 2, M01.Berechnung.eL / 10) + M01.Berechnung.LTraufe * Min(L_Sp / 2, M01.Berechnung.eL / 10) + Max(0, L_Sp - M01.Berechnung.eB / 4 - M01.Berechnung.eL / 10) * M01.Berechnung.eB / 10, M01.Eingabe.A_Dach - A_4)
                            A_6 = Max(0, A_2 - (A_4 + A_3))

                        Case Else
                            A_4 = 4 * (M01.Berechnung.a2 * M01.Berechnung.a4)
                            A_3 = 2 * A_3
                            A_6 = M01.Eingabe.A_Dach - A_3 - A_4

                    End Select

                Case 1 'Pultdach:
                    ' Mono-pitch roofs cap a1 and a2 at half the rafter length, where a gable roof
                    ' uses a quarter for a1.
                    If M01.Berechnung.a1 > M01.Eingabe.L_Sp / 2 Then M01.Berechnung.a1 = M01.Eingabe.L_Sp / 2
                    If M01.Berechnung.a2 > M01.Eingabe.L_Sp / 2 Then M01.Berechnung.a2 = M01.Eingabe.L_Sp / 2

                    If M01.Berechnung.a3 > M01.Berechnung.LTraufe / 2 Then M01.Berechnung.a3 = M01.Berechnung.LTraufe / 2
                    If M01.Berechnung.a4 > M01.Berechnung.LTraufe / 2 Then M01.Berechnung.a4 = M01.Berechnung.LTraufe / 2

                    Select Case FIRM
                        Case "SOLLAVO"
                            A_4 = M01.Berechnung.eL * M01.Berechnung.eB / 4
                            A_3 = Min(2 * Max(0, M01.Berechnung.LTraufe - M01.Berechnung.eL / 2) * M01.Berechnung.eL / 10 + Max(0, M01.Eingabe.L_Sp - M01.Berechnung.eB / 2) * M01.Berechnung.eB / 5, M01.Eingabe.A_Dach - A_4)
                            A_6 = Max(0, M01.Berechnung.LTraufe * M01.Eingabe.L_Sp - (A_4 + A_3))
                        Case Else
                            A_3 = 2 * (M01.Berechnung.LTraufe - 2 * M01.Berechnung.a4) * M01.Berechnung.a1 + 2 * (M01.Eingabe.L_Sp - 2 * M01.Berechnung.a2) * M01.Berechnung.a3
                            A_4 = 4 * (M01.Berechnung.a2 * M01.Berechnung.a4)
                            A_6 = M01.Eingabe.A_Dach - A_3 - A_4
                    End Select


                Case 2 'WDVS-Anordnung
                    If M01.Eingabe.L_Sp - M01.Eingabe.LOrtgang = 0 Or M01.Berechnung.LTraufe - M01.Eingabe.LFirst = 0 Then
                        A_4 = 0
                        A_3 = 0
                        A_6 = M01.Eingabe.A_Dach
                    Else

                        ALfa_s2 = Math.Atan(2 * (M01.Eingabe.L_Sp - M01.Eingabe.LOrtgang) / (M01.Berechnung.LTraufe - M01.Eingabe.LFirst))

                        If ((M01.Berechnung.eL / 10) - M01.Eingabe.LOrtgang) / Math.Tan(ALfa_s2) < M01.Berechnung.eL / 4 Then
                            A_4 = M01.Berechnung.eL ^ 2 / 20 - ((M01.Berechnung.eL / 10) - M01.Eingabe.LOrtgang) ^ 2 / (2 * Math.Tan(ALfa_s2))
                        Else
                            A_4 = M01.Berechnung.eL ^ 2 / 20 - (M01.Berechnung.eL / 4) ^ 2 * Math.Tan(ALfa_s2) / 2
                        End If

                        A_3 = Max((0), (M01.Berechnung.LTraufe - M01.Berechnung.eL / 2)) * M01.Berechnung.eL / 4 + Max((0), (M01.Eingabe.LFirst - M01.Berechnung.eL / (10 + Math.Tan(ALfa_s2)))) * M01.Berechnung.eL / 20 + 2 * (Max((0), (M01.Eingabe.L_Sp - M01.Berechnung.eL / 4 - M01.Berechnung.eL / 20)) * M01.Berechnung.eL / 10 + Max((0), (M01.Eingabe.LOrtgang - M01.Berechnung.eL / 4)) * M01.Berechnung.eL / 10)

                        A_6 = Max((0), (M01.Berechnung.LTraufe * M01.Eingabe.LOrtgang + ((M01.Eingabe.L_Sp - M01.Eingabe.LOrtgang) * (M01.Berechnung.LTraufe + M01.Eingabe.LFirst) / 2) - (A_4 + A_3)))
                    End If

            End Select

            ' For each zone, the rib length falling on it over that zone's spacing, rounded up; a
            ' zero spacing adds nothing. L_GLn 1200, a normal-zone share of 0.7 and e1Sr 150 give
            ' ceil(5.6) = 6.
            M01.Berechnung.AnzSrSog = IIf(M01.Berechnung.e1Sr = 0, 0, Math.Ceiling(M01.Berechnung.L_GLn * A_6 / (M01.Eingabe.A_Dach * M01.Berechnung.e1Sr))) + IIf(M01.Berechnung.e2Sr = 0, 0, Math.Ceiling(M01.Berechnung.L_GLn * A_3 / (M01.Eingabe.A_Dach * M01.Berechnung.e2Sr))) + IIf(M01.Berechnung.e3Sr = 0, 0, Math.Ceiling(M01.Berechnung.L_GLn * A_4 / (M01.Eingabe.A_Dach * M01.Berechnung.e3Sr)))


            ' Without a rib length the shear count is the whole rib length over the minimum
            ' spacing, doubled for crossed screws.
            If M01.Eingabe.L_Gl = 0 Then
                If M01.Berechnung.Min_eSr <> 0 Then
                    M01.Berechnung.AnzSrSchub = Math.Ceiling(M01.Berechnung.L_GLn / M01.Berechnung.Min_eSr) * IIf(M01.Eingabe.DaeDruckfest, 1, 2)
                Else
                    M01.Berechnung.AnzSrSchub = 0
                End If
                M01.Berechnung.AnzSrSchub = Math.Ceiling(M01.Berechnung.L_GLn / M01.Berechnung.Min_eSr) * IIf(M01.Eingabe.DaeDruckfest, 1, 2)
            Else
                ' Otherwise each rib run holds Yi full ribs plus the rest piece.
                M01.Berechnung.AnzSrSchub = AnzDachSparrenVerlesen * (Yi * AnzDachsparren + AnzDachsparrenKD)

            End If
            M01.Berechnung.AnzSr = M01.Berechnung.AnzSrSchub + M01.Berechnung.AnzSrSog


            ' The reported spacing is adjusted only after counting, so the counts use the full
            ' pitch: 120 becomes 60 in layout 1 and 115 in layout 2.
            Select Case M01.Berechnung.V_Div
                Case 0
                Case 1
                    M01.Berechnung.Min_eSr = M01.Berechnung.Min_eSr / 2
                Case 2
                    M01.Berechnung.Min_eSr = M01.Berechnung.Min_eSr - aSr4
            End Select

        Else
            M01.Berechnung.AnzSrSchub = 0
            M01.Berechnung.AnzSrSog = 0
            M01.Berechnung.AnzSr = 0
            M01.Berechnung.L_GLn = 0
        End If

        Return True
    End Function

    ''' <summary>
    ''' Fills one screw record for one angle: it checks the screw length against the crossed depth
    ''' plus a firm-specific embedment, sets the effective embedment lengths in rib and rafter, and
    ''' hands the record to the resistance routine for the screw type. Returns False only when the
    ''' screw is too short; types outside the listed groups leave the resistance values as they
    ''' were.
    ''' </summary>
    Private Function get_SchraubenBemessungswerte(M01 As StatikEingabeM01, d_ges As Single, SchraubWinkel_Rad As Single, CurSr As PrivateVM_Parameter, ByRef SrBem As StatikSchraubenParameterBerechnung, ByRef k1 As Single, ByRef k2 As Single) As Boolean
        Dim gamma As Single = Math.PI / 2 - SchraubWinkel_Rad      'Neigung der Schrauben
        ' At angle 0 the cosine is 1, so freeL equals the insulation thickness.
        SrBem.freeL = M01.d_Dae / Math.Cos(SchraubWinkel_Rad)
        ' The required length adds a fixed 6, at least 4, or Min_lad_ZU_d * d_1, depending on the
        ' firm.
        Select Case FIRM
            Case "GALDETRA"
                SrBem.min_LSr = d_ges / Math.Cos(SchraubWinkel_Rad) + 6
            Case "MELLENIA", "BERNER"
                SrBem.min_LSr = d_ges / Math.Cos(SchraubWinkel_Rad) + Math.Max(4, CurSr.Min_lad_ZU_d * CurSr.d_1)
            Case Else
                SrBem.min_LSr = d_ges / Math.Cos(SchraubWinkel_Rad) + CurSr.Min_lad_ZU_d * CurSr.d_1
        End Select

        'Die verwendete Schraubenlänge reicht nicht aus.
        If SrBem.min_LSr > CurSr.l_s Then Return False
        ' Example: hGL 4 at 20° gives 4.26, capped at the head length bKopf.
        SrBem.sGL = M01.hGL / Math.Cos(SchraubWinkel_Rad)

        'maximal einzuschraubende Länge
        If SrBem.sGL > CurSr.bKopf Then
            SrBem.l_efGL = CurSr.bKopf
        Else
            SrBem.l_efGL = SrBem.sGL
        End If

        ' When MatGLisNH is not set, k is taken off the rib embedment.
        If M01.MatGLisNH = False Then SrBem.l_efGL = SrBem.l_efGL - CurSr.k

        'maximal einzuschraubende Länge
        SrBem.sSp = CurSr.l_s - d_ges / Math.Cos(SchraubWinkel_Rad)
        ' The rafter gets what is left after the crossing: 22 - 14.9 = 7.1, capped at the thread
        ' length b of 7.
        If SrBem.sSp > CurSr.b Then
            SrBem.l_efSp = CurSr.b
        Else
            SrBem.l_efSp = SrBem.sSp
        End If

        ' k1 and k2 come back from these routines through ByRef.
        Select Case CurSr.VM_Typ
            Case "TWIN UD", "WT-T"
                Call get_AxialSchraubenBemessungsWerteSOLLAVO(CurSr, SrBem, M01.DaeDruckfest, M01.MatGLisNH, M01.d_Dae, M01.Sima10, k1, k2)
            Case "ASSY VG", "ASSY ISOTOP", "Ecofast ASSY II vz.", "ASSY 3.0", "ASSY 3.0 SK"
                Call get_AxialSchraubenBemessungsWerteTordetro(CurSr, SrBem, M01.DaeDruckfest, M01.MatGLisNH, M01.d_Dae, M01.Sima10, k1, k2)
            Case "DoTec/MZS", "EASYfast Ø 8-10 mm", "DoTec MZS Duo"
                Call get_AxialSchraubenBemessungsWerteMELLENIA_Zul611(CurSr, SrBem, M01.DaeDruckfest, M01.MatGLisNH, M01.d_Dae, M01.Sima10, k1, k2)
            Case "Star Drive Vollgewinde", "Star Drive 2 Gewinde", "Rapid Komprex", "Star Drive"
                Call get_AxialSchraubenBemessungsWerteM01_GALDETRA(CurSr, SrBem, M01.DaeDruckfest, M01.MatGLisNH, M01.d_Dae, M01.Sima10, k1, k2)
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Runs the core check in table mode over a fixed grid and writes four semicolon files: the
    ''' minimum spacing and e1, e2 and e3, each capped at 300. Each row holds the six grid values
    ''' followed by one field for each of the ten pitches; a failed check leaves its field empty.
    ''' This changes the instance's mode and the global norm key for good.
    ''' </summary>
    Public Sub M01_TabellenErstellen()
        TYPENSTATIK_RECHNEN = True
        ' Forces the DIN 1052 branches for loads and combinations in every check of the grid.
        CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12"

        Dim YI_2, YI_1, Yi, Yi_4, YI_5, YI_6, YI_3 As Integer
        ' Grid values are divided by 1000 when assigned: g_k 550 becomes g 0.55; snow s0 also sets
        ' sk divided by 10^7.
        Dim g_k() As Single = {300, 550, 850}   '  g_k [N/m²]

        Dim s0() As Single = {650, 850, 1100, 2000}
        Dim qWind() As Single = {500, 650, 850}
        Dim D2_Winkel() As Single = {15, 20, 25, 30, 35, 40, 45, 50, 55, 60}
        Dim M01 As New StatikM01

        Dim eSr1, eSr2, eSr3, eSr0 As String

        ' Fixed site and roof data: gable roof with pressure-resistant insulation, so every check
        ' uses layout 0 and the bedded beam.
        M01.Eingabe.hFirst = 10
        M01.Eingabe.hID = 1
        M01.Eingabe.HuNN1000 = False
        M01.Eingabe.NorddtTiefebene = False
        M01.Eingabe.SattelDach = True
        M01.Eingabe.E_Dae = 3.5

        Dim SigmaSys() As Single = {0.05, 0.06, 0.07, 0.08, 0.09, 0.1, 0.12, 0.15, 0.2}       ' Sigma_10_sys [-]
        Dim d_Dae() As Single = {8, 10, 12}    ' d_Daemmstoff [cm]

        M01.Eingabe.DaeDruckfest = True

        'Brettschichtholzbalken:
        M01.Eingabe.bGL = 10
        M01.Eingabe.hGL = 4
        M01.Eingabe.MatGLisNH = True
        M01.Eingabe.tUK1 = 0
        Dim e_Sp() As Single = {65, 75, 85, 100}    ' e_Sp [cm]
        M01.Eingabe.MatIndexSp = 5
        ' With this angle and the screw below, the length check gives 18.4 against l_s 22, and A_x
        ' of 10 equals bGL 10, so both pass.
        M01.Eingabe.EinSchraubWinkel_GRAD = 70

        Dim CurSr As PrivateVM_Parameter

        ' Table mode takes its resistances from R_axk; bKopf is not needed because the layout is
        ' 0.
        CurSr.R_axk = 1.037
        CurSr.d_1 = 0.5
        CurSr.l_s = 22
        CurSr.b = 7
        CurSr.a2c = 10

        CurSr.Min_lad_ZU_d = 7


        Dim Status As New Form_Status.frm_StatusAnzeige()
        Status.DBCom = DBCom
        Status.Sprache = Sprache
        Status.lab_SubStatus.Visible = False
        Status.probar_SubStatus.Visible = False
        ' The product of all array lengths: 9 * 3 * 10 * 4 * 3 * 4 * 3 = 38,880 checks.
        Status.probar_MainStatus.Maximum = (1 + UBound(SigmaSys)) * (1 + UBound(d_Dae)) * (1 + UBound(D2_Winkel)) * (1 + UBound(e_Sp)) * (1 + UBound(g_k)) * (1 + UBound(s0)) * (1 + UBound(qWind))
        Status.probar_MainStatus.Value = 0

        Status.Show()

        ' Files are named with the current day, so a second run on the same day writes over the
        ' first.
        Dim sw As New System.IO.StreamWriter("d:\DATEN_ERGEBNISSE\ERGEBISSE_ex_" & Now.ToString("dd-MM-yy") & ".txt")
        sw.WriteLine("SIGMA10%" & ";" & "d_Dae" & ";" & "e_Sp" & ";" & "g_k" & ";" & "s_k" & ";" & "q" & ";" & "15" & ";" & "20" & ";" & "25" & ";" & "30" & ";" & "35" & ";" & "40" & ";" & "45" & ";" & "50" & ";" & "55" & ";" & "60")

        Dim sw1 As New System.IO.StreamWriter("d:\DATEN_ERGEBNISSE\ERGEBISSE_e1_" & Now.ToString("dd-MM-yy") & ".txt")
        sw1.WriteLine("SIGMA10%" & ";" & "d_Dae" & ";" & "e_Sp" & ";" & "g_k" & ";" & "s_k" & ";" & "q" & ";" & "15" & ";" & "20" & ";" & "25" & ";" & "30" & ";" & "35" & ";" & "40" & ";" & "45" & ";" & "50" & ";" & "55" & ";" & "60")

        Dim sw2 As New System.IO.StreamWriter("d:\DATEN_ERGEBNISSE\ERGEBISSE_e2_" & Now.ToString("dd-MM-yy") & ".txt")
        sw2.WriteLine("SIGMA10%" & ";" & "d_Dae" & ";" & "e_Sp" & ";" & "g_k" & ";" & "s_k" & ";" & "q" & ";" & "15" & ";" & "20" & ";" & "25" & ";" & "30" & ";" & "35" & ";" & "40" & ";" & "45" & ";" & "50" & ";" & "55" & ";" & "60")


        Dim sw3 As New System.IO.StreamWriter("d:\DATEN_ERGEBNISSE\ERGEBISSE_e3_" & Now.ToString("dd-MM-yy") & ".txt")
        sw3.WriteLine("SIGMA10%" & ";" & "d_Dae" & ";" & "e_Sp" & ";" & "g_k" & ";" & "s_k" & ";" & "q" & ";" & "15" & ";" & "20" & ";" & "25" & ";" & "30" & ";" & "35" & ";" & "40" & ";" & "45" & ";" & "50" & ";" & "55" & ";" & "60")

        For YI_2 = 0 To UBound(SigmaSys)
            M01.Eingabe.Sima10 = SigmaSys(YI_2)
            For YI_1 = 0 To UBound(d_Dae)
                M01.Eingabe.d_Dae = d_Dae(YI_1)
                For Yi = 0 To UBound(e_Sp)
                    M01.Eingabe.e_Sp = e_Sp(Yi)
                    For Yi_4 = 0 To UBound(g_k)
                        ' The three innermost loops vary snow, wind and pitch; the four strings
                        ' collect one row across the ten pitches.
                        M01.Eingabe.g = g_k(Yi_4) / 1000

                        For YI_5 = 0 To UBound(s0)
                            For YI_6 = 0 To UBound(qWind)
                                ' A nonzero override makes the check skip the site-based wind
                                ' pressure.
                                M01.Eingabe.qWindDef = qWind(YI_6) / 1000

                                eSr0 = ""
                                eSr1 = ""
                                eSr2 = ""
                                eSr3 = ""

                                For YI_3 = 0 To UBound(D2_Winkel)
                                    M01.Eingabe.DN_Grad = D2_Winkel(YI_3)
                                    M01.Berechnung.Schnee.DF_1.ALFA_Grad = D2_Winkel(YI_3)
                                    M01.Berechnung.Schnee.DF_1.Schneefanggitter = False

                                    ' The snow routine gives mue1 for the current pitch; sk is
                                    ' then set straight from the grid value for the check.
                                    Call StatikDIN1055.Statik_DIN1055_T5.get_Schneelast_DIN1055T5_2005(M01.Berechnung.Schnee)

                                    M01.Eingabe.s_0 = s0(YI_5) / 1000
                                    M01.Berechnung.Schnee.sk = s0(YI_5) / 10000000

                                    Status.probar_MainStatus.Value = Status.probar_MainStatus.Value + 1
                                    Status.lab_MainStatus.Text = CStr(SigmaSys(YI_2)) & " / " & CStr(d_Dae(YI_1)) & " / " & CStr(e_Sp(Yi)) & " / " & CStr(g_k(Yi_4)) & " / " & CStr(s0(YI_5)) & " / " & CStr(qWind(YI_6)) & " / " & CStr(D2_Winkel(YI_3))
                                    Status.Update()
                                    Status.Refresh()

                                    ' Layout 0 is passed directly, without NachweisM01Steuern, so
                                    ' no second layout is tried.
                                    If NachweisBefestigungAufsparrenDaemmungOK(M01, CurSr, 0) = True Then
                                        eSr0 = eSr0 & ";" & CStr(Math.Min(300, M01.Berechnung.Min_eSr))
                                        eSr1 = eSr1 & ";" & CStr(Math.Min(300, M01.Berechnung.e1Sr))
                                        eSr2 = eSr2 & ";" & CStr(Math.Min(300, M01.Berechnung.e2Sr))
                                        eSr3 = eSr3 & ";" & CStr(Math.Min(300, M01.Berechnung.e3Sr))
                                    Else
                                        ' A failed check adds an empty field to keep the columns
                                        ' aligned with the pitch headers.
                                        eSr0 = eSr0 & ";"
                                        eSr1 = eSr1 & ";"
                                        eSr2 = eSr2 & ";"
                                        eSr3 = eSr3 & ";"
                                    End If

                                Next YI_3
                                sw.WriteLine(SigmaSys(YI_2).ToString("0.00") & ";" & d_Dae(YI_1).ToString("0") & ";" & e_Sp(Yi).ToString("0") & ";" & g_k(Yi_4).ToString("0") & ";" & s0(YI_5).ToString("0") & ";" & qWind(YI_6).ToString("0") & eSr0)
                                sw1.WriteLine(SigmaSys(YI_2).ToString("0.00") & ";" & d_Dae(YI_1).ToString("0") & ";" & e_Sp(Yi).ToString("0") & ";" & g_k(Yi_4).ToString("0") & ";" & s0(YI_5).ToString("0") & ";" & qWind(YI_6).ToString("0") & eSr1)
                                sw2.WriteLine(SigmaSys(YI_2).ToString("0.00") & ";" & d_Dae(YI_1).ToString("0") & ";" & e_Sp(Yi).ToString("0") & ";" & g_k(Yi_4).ToString("0") & ";" & s0(YI_5).ToString("0") & ";" & qWind(YI_6).ToString("0") & eSr2)
                                sw3.WriteLine(SigmaSys(YI_2).ToString("0.00") & ";" & d_Dae(YI_1).ToString("0") & ";" & e_Sp(Yi).ToString("0") & ";" & g_k(Yi_4).ToString("0") & ";" & s0(YI_5).ToString("0") & ";" & qWind(YI_6).ToString("0") & eSr3)
                            Next YI_6
                        Next YI_5

                    Next Yi_4
                Next Yi
            Next YI_1
        Next YI_2
        ' The writers are closed only here, after the whole grid has been written.
        sw3.Close()
        sw2.Close()
        sw1.Close()
        sw.Close()
        Status.Close()
        Status.Dispose()

    End Sub

End Class
