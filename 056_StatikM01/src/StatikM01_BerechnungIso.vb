' Works out, for an insulated roof build-up with a base batten screwed through the insulation into
' the rafters, which connectors in a catalogue list pass the factored load combinations, and at
' what spacing and screw count. Nachweis_M01_ForAllScrews drives the run. It builds the
' combinations into qd, sizes the batten as a beam to get a spacing limit in eSchr_GL, then runs
' NachweisM01Steuern for each connector. NachweisM01Steuern checks screw capacity, batten size and
' edge distances, and fills the connector's SingleParamterList1 with spacings and counts.
' DaeDruckfest selects one of two routes: pressure-resistant insulation, or soft insulation with a
' tension and compression screw layout in variants 1 and 2. The private methods pass results
' through class fields such as CurConnector, Min_a1M01, cnt_LastKombi and eSchr_GL, so their call
' order matters.
Imports StatikVerbindungsmittelAllgemein
Imports StatikSchrauben
Imports StatikElemente


Public Class StatikM01_BerechnungIso

    ''' <summary>
    ''' When True, the driver shows a progress window while it loops over the connectors.
    ''' </summary>
    Public Offline As Boolean = False

    ''' <summary>
    ''' One connection shared by every helper object made in the constructors; it also supplies
    ''' texts in the input language, the timber code and the firm code that selects branches in
    ''' get_MassenSteildach.
    ''' </summary>
    Private CurDBConnect As MyDBCom.DBManagement

    Public NKL_ID As Integer
    Public KLED_ID As Integer

    'Projektbeschriftung
    Public NKL_Text As String
    Public LED_Text As String


    'Zulassungstexte---------------------------
    Public txt1 As String
    Public txt2 As String
    Public txt3 As String
    Public txt4 As String
    Public txt5 As String
    Public txt6 As String
    Public txt7 As String
    Public txt22 As String
    Public txt23 As String
    Public txt24 As String
    Public txt25 As String
    Public txt26 As String
    Public txt27 As String

    'Optimierung---------------------------------------------------------------------------
    Public SelectedVarId As Integer
    Public Optimierung As Boolean

    'Dachgeometrie-------------------------------------------------------------------------
    Public DN_Grad As Single
    ''' <summary>
    ''' Width over which each area load is turned into a line load in LastfallKombinationenZuweisen;
    ''' get_MassenSteildach also divides A_Dach by it.
    ''' </summary>
    Public e_Sp As Single
    Public L_Sp As Single
    Public L_Gl As Single

    Public A_Dach As Single
    Public hFirst As Single
    Public LFirst As Single
    Public LOrtgang As Single
    Public DachFormID As Integer
    Public DachformText As String
    Public d_Aufbau As Single

    Public LTraufe As Single
    Public eL As Single
    Public eB As Single
    Public EindeckungText As String

    'einwirkungen gk,sk,wk-------------------------------------------
    Public g As Single
    Public s_0 As Single
    Public v_b0 As Single
    Public qWindDef As Single 'Bei 0 wird q_wind intern berechnet, sonst gilt der vom Nutzer definierte Wert.

    Public WLZ As Integer
    Public WindLastParameter As StatikDIN1055.Statik_DIN1055_T4Iso
    Public SchneeLastParameter As StatikDIN1055.Statik_DIN1055_T5Iso

    Public StandortID As Integer
    Public NorddtTiefebene As Boolean

    Public HuNN1000 As Boolean
    Public ExponierteLage As Boolean
    Public StandortText As String

    ''' <summary>
    ''' Both angles are in radians and are assigned to ALFA_RAD_FastenerGrain. Their sine, cosine
    ''' and tangent enter the length checks, the batten forces and the screw forces.
    ''' </summary>
    Public Winkel_ZugSchraube_RAD As Single
    Public Winkel_DruckSchraube_RAD As Single
    ''' <summary>
    ''' In variant 2 the batten spacing is split into e - MassB and MassB, and MassB replaces the
    ''' head a_1 distance in the minimum-spacing check.
    ''' </summary>
    Public MassB As Single

    ''' <summary>
    ''' Index 0 serves the pressure-resistant route and soft variant 1, index 1 serves soft variant
    ''' 2. Each holds the largest spacing, stepped down by 5, that the batten beam check passes, or
    ''' 0 if none does.
    ''' </summary>
    Public eSchr_GL As Single() = New Single(1) {}
    ''' <summary>
    ''' Spacing allowed by the screw's axial capacity. It restarts at 350 on every shear check, is
    ''' cut to multiples of 5 and becomes SingleParamterList1(0).
    ''' </summary>
    Public eSchr_Fastener As Single
    ''' <summary>
    ''' Written by MindestAbmessungenGrundlatte as a side effect and read straight afterwards by
    ''' NachweisM01Steuern as the lower bound of Min_a1.
    ''' </summary>
    Private Min_a1M01 As Single
    ''' <summary>
    ''' Total batten length used for screw counts; get_MassenSteildach sets it and resets it to 0
    ''' when the roof area or rafter length is not positive.
    ''' </summary>
    Public L_GLn As Single
    ''' <summary>
    ''' Empty means every connector type is checked; otherwise only connectors whose VM_Typ equals
    ''' this text are checked, and the rest are marked as failing.
    ''' </summary>
    Public PreSelectedTyp As String = ""

    ''' <summary>
    ''' Combination factor for snow in qd(4): 0.5 when HuNN1000 is set, otherwise 0.7.
    ''' </summary>
    Public psi2Schnee As Single

    Public gk As New StatikM01_LasFallKombination
    Public sk As New StatikM01_LasFallKombination
    Public MannLast As New StatikM01_LasFallKombination
    ''' <summary>
    ''' Five wind line loads normal to the roof, in the order of the cpe values assigned in
    ''' LastfallKombinationenZuweisen. The qd combinations refer to them by index, so the order must
    ''' not change.
    ''' </summary>
    Public wk As StatikM01_LasFallKombination() = New StatikM01_LasFallKombination(4) {}
    ''' <summary>
    ''' Twelve design combinations with a parallel part p, a normal part s and an LED class id.
    ''' Indices 6 to 8 are the 0.9-times-dead-load wind cases that the batten and screw checks treat
    ''' apart. Only indices 0 to cnt_LastKombi are evaluated.
    ''' </summary>
    Public qd As StatikM01_LasFallKombination() = New StatikM01_LasFallKombination(11) {}
    ''' <summary>
    ''' Insulation pressure per combination. Only the pressure-resistant batten check fills it; the
    ''' soft check sets it to 0.
    ''' </summary>
    Public SIGMA_Dae As Single() = New Single(11) {}


    Public SachbearbeiterName As String = ""
    Public SachbearbeiterTel As String = ""
    Public SachbearbeiterFax As String = ""

    Public AnzSrSchub As Integer  'Anz SrSchub Hauptdachseite
    Public AnzSrSog As Integer 'Anz. Schrauben im Sogbereich der Hauptdachseite

    ''' <summary>
    ''' Sum of AnzSrSchub and AnzSrSog, written by get_MassenSteildach.
    ''' </summary>
    Public AnzSr As Integer 'Anz. Schrauben
    Public nPakete As Integer

    ''' <summary>
    ''' Zone widths derived from eL and eB in get_MassenSteildach and then capped by the roof
    ''' dimensions of the chosen roof form.
    ''' </summary>
    Public a1 As Single
    Public a2 As Single
    Public a3 As Single
    Public a4 As Single
    ''' <summary>
    ''' Reduction factors of the pressure-resistant shear check: k1 from the insulation thickness,
    ''' k2 from Sima10, both capped at 1.
    ''' </summary>
    Public k1 As Single
    Public k2 As Single

    ''' <summary>
    ''' Set to one of the URSACHE texts when a check fails; appended in brackets to tooltips when
    ''' M01_INTERN is True.
    ''' </summary>
    Public VersagensUrsache As String


    '###########################################################################################################
    '#####################################Dämmstoff-Daten#######################################################
    '###########################################################################################################

    Public DaeDruckfest As Boolean
    Public NameDae As String
    Public d_Dae As Single
    Public E_Dae As Single
    ''' <summary>
    ''' Insulation strength: SIGMA_Dae fails above 1.1 times this value, and it sets k2 in the shear
    ''' check.
    ''' </summary>
    Public Sima10 As Single
    Public tUK1 As Single


    '###########################################################################################################
    '#####################################Holz-Daten############################################################
    '###########################################################################################################

    Public MatKeyTimberElementSp As String
    Public FKLKeyTimberElementSp As String
    Public TimberElementSp As New TimberElement

    Public MatKeyTimberElementGl As String
    Public FKLKeyTimberElementGl As String
    Public TimberElementGl As New TimberElement

    '##########################################################################################################
    '##################################Schrauben###############################################################
    '##########################################################################################################

    Private CurConnector As TypeConnector
    Public MyConnectorList As ConnectorListManagement
    ''' <summary>
    ''' Array copy of the connector list, taken at the end of each full run.
    ''' </summary>
    Public MyConnectorList2() As TypeConnector

    Public OutputObj As StatikM01_AusgabeIso

    '################################################################################################################
    '###############################NACHWEIS M01 FÜR ALLE SCHRAUBEN##################################################
    '################################################################################################################

    Public SoluPossible As Boolean = False
    ''' <summary>
    ''' When True, tooltips carry VersagensUrsache, including for connectors that fail because both
    ''' batten checks failed.
    ''' </summary>
    Public M01_INTERN As Boolean = False
    ''' <summary>
    ''' When greater than 0, the normal load times this value gives M_Dae in the pressure-resistant
    ''' batten check.
    ''' </summary>
    Public eDachlatten As Single

    Private VarText1 As String
    Private VarText2 As String

    ''' <summary>
    ''' Failure texts, loaded in the input language at the start of each run.
    ''' </summary>
    Private URSACHE_DAEM_DICKE As String
    Private URSACHE_DAEM_PRESSUNG As String
    Private URSACHE_SCHRAUBE As String
    Private URSACHE_SCHRAUBE_GEO As String
    Private URSACHE_GL As String
    Private TYPENSTATIK_RECHNEN As Boolean = False

    ''' <summary>
    ''' Last qd index that the batten and screw loops evaluate. Only LastfallKombinationenZuweisen
    ''' sets it, so it must run before those checks.
    ''' </summary>
    Private cnt_LastKombi As Integer
    Public pdfOutputPathAndName As String
    Private PfadXML As String 'Daten für binden des logos in PDF
    Private NameXML As String
    Private AusgabeDatenPfad As String
    Private PROGRAMM_NAME As String = ""
    Private PROGRAMM_VERSION As String = ""

    'Neu 02.2011------------------------------------------------------------------------
    Private Cur_eSchr1 As Single
    Private Cur_eSchr2 As Single

    Public Sub New(ByVal MyFirm As String, ByVal MyKennungSpracheInput As String, ByVal MyKennungSpracheOutput As String, ByVal MyKennungKatalog As String, ByVal MyKennungTimberCode As String, ByVal MyKennungTimberNA As String, ByVal MyKennungLoadsCode As String, ByVal MyKennungLoadsNA As String)


        ' Every overload builds one DBManagement and hands that same instance to both timber
        ' elements, the connector list, the wind load object and the output object.
        CurDBConnect = New MyDBCom.DBManagement(MyFirm, MyKennungSpracheInput, MyKennungSpracheOutput, MyKennungKatalog, MyKennungTimberCode, MyKennungTimberNA, MyKennungLoadsCode, MyKennungLoadsNA)
        TimberElementSp.MaterialProperties = New MaterialVerwalten.MaterialManagement(CurDBConnect)
        TimberElementGl.MaterialProperties = New MaterialVerwalten.MaterialManagement(CurDBConnect)
        MyConnectorList = New StatikVerbindungsmittelAllgemein.ConnectorListManagement(CurDBConnect, "Modul01")
        WindLastParameter = New StatikDIN1055.Statik_DIN1055_T4Iso(CurDBConnect)
        SchneeLastParameter = New StatikDIN1055.Statik_DIN1055_T5Iso()
        OutputObj = New StatikM01_AusgabeIso(CurDBConnect)


    End Sub

    Public Sub New(ByVal DBPath As String, ByVal MyFirm As String, ByVal MyKennungSpracheInput As String, ByVal MyKennungSpracheOutput As String, ByVal MyKennungKatalog As String, ByVal MyKennungTimberCode As String, ByVal MyKennungTimberNA As String, ByVal MyKennungLoadsCode As String, ByVal MyKennungLoadsNA As String)

        ' Same setup as the first overload, but the database is opened from the given path.
        CurDBConnect = New MyDBCom.DBManagement(DBPath, MyFirm, MyKennungSpracheInput, MyKennungSpracheOutput, MyKennungKatalog, MyKennungTimberCode, MyKennungTimberNA, MyKennungLoadsCode, MyKennungLoadsNA)
        TimberElementSp.MaterialProperties = New MaterialVerwalten.MaterialManagement(CurDBConnect)
        TimberElementGl.MaterialProperties = New MaterialVerwalten.MaterialManagement(CurDBConnect)
        MyConnectorList = New StatikVerbindungsmittelAllgemein.ConnectorListManagement(CurDBConnect, "Modul01")
        WindLastParameter = New StatikDIN1055.Statik_DIN1055_T4Iso(CurDBConnect)
        SchneeLastParameter = New StatikDIN1055.Statik_DIN1055_T5Iso()
        OutputObj = New StatikM01_AusgabeIso(CurDBConnect)


    End Sub

    ''' <summary>
    ''' Only this overload sets PfadXML, NameXML, AusgabeDatenPfad and the program name and version
    ''' used by the PDF output. With the other overloads these stay Nothing or empty.
    ''' </summary>
    Public Sub New(ByVal DBPath As String, ByVal MyFirm As String, ByVal MyKennungSpracheInput As String, ByVal MyKennungSpracheOutput As String, ByVal MyKennungKatalog As String, ByVal MyKennungTimberCode As String, ByVal MyKennungTimberNA As String, ByVal MyKennungLoadsCode As String, ByVal MyKennungLoadsNA As String, ByVal ArtNr As String, ByVal pathXml As String, ByVal ausgabeDatenPath As String, ByVal programmName As String, ByVal programmVersion As String)

        CurDBConnect = New MyDBCom.DBManagement(DBPath, MyFirm, MyKennungSpracheInput, MyKennungSpracheOutput, MyKennungKatalog, MyKennungTimberCode, MyKennungTimberNA, MyKennungLoadsCode, MyKennungLoadsNA)
        TimberElementSp.MaterialProperties = New MaterialVerwalten.MaterialManagement(CurDBConnect)
        TimberElementGl.MaterialProperties = New MaterialVerwalten.MaterialManagement(CurDBConnect)
        MyConnectorList = New StatikVerbindungsmittelAllgemein.ConnectorListManagement(CurDBConnect, "Modul01")
        WindLastParameter = New StatikDIN1055.Statik_DIN1055_T4Iso(CurDBConnect)
        SchneeLastParameter = New StatikDIN1055.Statik_DIN1055_T5Iso()
        OutputObj = New StatikM01_AusgabeIso(CurDBConnect)
        PfadXML = pathXml
        NameXML = CurDBConnect.KennungPrinterKeyFileName("Modul01") & ".xml"
        AusgabeDatenPfad = ausgabeDatenPath
        PROGRAMM_NAME = programmName
        PROGRAMM_VERSION = programmVersion

    End Sub

    '################################################################################################################
    '###############################NACHWEIS M01 FÜR ALLE SCHRAUBEN##################################################
    '################################################################################################################

    Public Sub Nachweis_M01_ForAllScrews()


        Dim Cal1Ok As Boolean
        Dim Cal2Ok As Boolean
        Dim CurIndex As Integer
        Dim cur_Typ As String = ""
        Dim cur_eSchraube1 As Boolean = True

        Cal1Ok = False
        Cal2Ok = False
        Dim StatusAnzeige1 As Form_Status.frm_StatusAnzeige
        Dim Max_eSchr1 As Single
        Dim Max_eSchr2 As Single
        Dim lsMin As Single = 0


        ' Cleared first so the flag reflects only this run; NachweisM01Steuern sets it again for
        ' any passing connector.
        SoluPossible = False

        ' Material properties must be loaded from the keys before any batten or rafter section or
        ' material value is read below.
        TimberElementSp.set_MaterialProperties(MatKeyTimberElementSp, FKLKeyTimberElementSp)
        TimberElementGl.set_MaterialProperties(MatKeyTimberElementGl, FKLKeyTimberElementGl)

        StatusAnzeige1 = Nothing
        If Offline = True Then
            StatusAnzeige1 = New Form_Status.frm_StatusAnzeige(CurDBConnect.TextByTextID("state_header", CurDBConnect.KennungSpracheInput))
            StatusAnzeige1.lab_SubStatus.Visible = False
            StatusAnzeige1.probar_SubStatus.Visible = False
            ' One progress step per connector in the list.
            StatusAnzeige1.probar_MainStatus.Maximum = MyConnectorList.ConnectorList.Count
            StatusAnzeige1.probar_MainStatus.Value = 1
            StatusAnzeige1.Show()
        End If

        VarText1 = CurDBConnect.TextByTextID("01glob0001", CurDBConnect.KennungSpracheInput)
        VarText2 = CurDBConnect.TextByTextID("01glob0002", CurDBConnect.KennungSpracheInput)

        URSACHE_DAEM_DICKE = CurDBConnect.TextByTextID("01URSACHE1", CurDBConnect.KennungSpracheInput)
        URSACHE_DAEM_PRESSUNG = CurDBConnect.TextByTextID("01URSACHE2", CurDBConnect.KennungSpracheInput)
        URSACHE_SCHRAUBE_GEO = CurDBConnect.TextByTextID("01URSACHE5", CurDBConnect.KennungSpracheInput)
        URSACHE_SCHRAUBE = CurDBConnect.TextByTextID("01URSACHE4", CurDBConnect.KennungSpracheInput)
        URSACHE_GL = CurDBConnect.TextByTextID("01URSACHE3", CurDBConnect.KennungSpracheInput)

        ' The combinations must exist, and cnt_LastKombi must be set, before the batten checks
        ' read qd.
        LastfallKombinationenZuweisen()

        ' The batten is sized once per run, independently of the connector. On the soft route both
        ' variants are tried, and a connector can pass if either one passes.
        If DaeDruckfest Then
            Cal1Ok = CalculateM01_NachweisGrundlatteAufDruckFestemDaemmstoff()
        Else
            Cal1Ok = CalculateM01_NachweisGrundlatteAufDruckWeichemDaemmstoff(1)
            Cal2Ok = CalculateM01_NachweisGrundlatteAufDruckWeichemDaemmstoff(2)
        End If
        For Each CurConnector In MyConnectorList.ConnectorList

            ' Each connector's result list is rebuilt from scratch, because later steps find their
            ' values by fixed index.
            CurConnector.SingleParamterList1.Clear()
            If Cal1Ok Or Cal2Ok Then
                CurIndex = CurIndex + 1
                If Not StatusAnzeige1 Is Nothing Then
                    StatusAnzeige1.probar_MainStatus.Value = CurIndex
                    StatusAnzeige1.lab_MainStatus.Text = CurConnector.VM_Name & " " & (CurConnector.d_1 * 10).ToString("0") & "x" & (CurConnector.l_s * 10).ToString("0")
                    StatusAnzeige1.Update()
                    StatusAnzeige1.Refresh()
                End If

                ' A new type, or a screw shorter than the last one that improved the spacing,
                ' restarts the tracking. For example, type A with l_s 16 gives 60 cm, A with l_s
                ' 20 gives 70 cm, A with l_s 24 also gives 70 cm: from that point on, A screws of
                ' 24 or more are skipped.
                If Not CurConnector.VM_Typ = cur_Typ Or CurConnector.l_s < lsMin Then
                    cur_eSchraube1 = True
                    Max_eSchr1 = 0
                    Max_eSchr2 = 0
                End If

                ' A connector is checked only while tracking still allows it and its type matches
                ' the preselection.
                If cur_eSchraube1 And (PreSelectedTyp = "" Or CurConnector.VM_Typ = PreSelectedTyp) Then

                    NachweisM01Steuern(Cal1Ok, Cal2Ok)

                    CurConnector.SolutionFound = CurConnector.VM_Okay

                    If CurConnector.VM_Okay Then
                        ' A passing connector counts as an improvement if either layout spacing
                        ' beats the best so far; that connector's type and length become the new
                        ' reference.
                        If Cur_eSchr1 > Max_eSchr1 Or Cur_eSchr2 > Max_eSchr2 Then
                            cur_eSchraube1 = True
                            Max_eSchr1 = Cur_eSchr1
                            Max_eSchr2 = Cur_eSchr2
                            cur_Typ = CurConnector.VM_Typ
                            lsMin = CurConnector.l_s
                        Else
                            ' No improvement, so later connectors of this type that are not
                            ' shorter than lsMin are no longer checked.
                            cur_eSchraube1 = False
                        End If
                    End If

                Else
                    ' Skipped connectors are marked as failing with an empty tooltip.
                    CurConnector.VM_Okay = False
                    CurConnector.SolutionFound = False
                    CurConnector.ToolTipText = ""

                End If

            ElseIf M01_INTERN Then
                CurConnector.VM_Okay = False
                CurConnector.SolutionFound = False
                CurConnector.ToolTipText = "(" & VersagensUrsache & ")"
            Else
                CurConnector.VM_Okay = False
                CurConnector.SolutionFound = False
                CurConnector.ToolTipText = ""
            End If

            ' Copies the result list into the array field. An empty list gives a zero-length
            ' array.
            ReDim CurConnector.SingleParamterList2(CurConnector.SingleParamterList1.Count - 1)
            CurConnector.SingleParamterList1.CopyTo(CurConnector.SingleParamterList2)

        Next

        If Not StatusAnzeige1 Is Nothing Then

            StatusAnzeige1.Close()
            StatusAnzeige1.Dispose()

        End If

        ' Snapshot of all connectors with their flags and tooltips after the run.
        ReDim MyConnectorList2(MyConnectorList.ConnectorList.Count - 1)
        MyConnectorList.ConnectorList.CopyTo(MyConnectorList2)

    End Sub

    Public Sub Nachweis_M01_ForSingleScrew_WithPDF()

        ' Runs the full check over all connectors first, then builds a PDF from the output
        ' variables of list entry 0.
        Nachweis_M01_ForAllScrews()

        Dim outVariables As New Collections.Specialized.StringDictionary
        ' The newly created dictionary is replaced by the one OutputVariablesM01 returns.
        outVariables = OutputObj.OutputVariablesM01(Me, 0)

        Dim pdfAusgabeObj As New PdfAusgabe.PdfAusgabeClass()
        pdfAusgabeObj.CurDBConnect = CurDBConnect
        pdfAusgabeObj.OutputVariables = outVariables
        pdfAusgabeObj.MyPath = CurDBConnect.MyCurPath
        pdfAusgabeObj.PathXml = PfadXML
        pdfAusgabeObj.NameXml = NameXML
        pdfAusgabeObj.AusgabeDatenPath = AusgabeDatenPfad
        pdfAusgabeObj.PROGRAMM_NAME = PROGRAMM_NAME
        pdfAusgabeObj.PROGRAMM_VERSION = PROGRAMM_VERSION
        ' The returned path and file name of the generated PDF are kept in a public field for the
        ' caller.
        pdfOutputPathAndName = pdfAusgabeObj.erzeugeAusgabePDF()


    End Sub

    Private Sub NachweisM01Steuern(ByVal Cal1Ok As Boolean, ByVal Cal2Ok As Boolean)

        Dim SchraubeSchub_Okay As Boolean
        Dim Min_a1 As Single
        Dim Cal1_Warning As Boolean = False
        Dim Cal2_Warning As Boolean = False
        ' These locals hide the class fields of the same names; the tooltips below use the locals.
        Dim VarText1 As String = CurDBConnect.TextByTextID("01glob0001", CurDBConnect.KennungSpracheInput)
        Dim VarText2 As String = CurDBConnect.TextByTextID("01glob0002", CurDBConnect.KennungSpracheInput)

        Dim eMinF1 As Integer

        ' Starts every connector as failing with zero spacings. Any early Exit Sub leaves it that
        ' way, with only the list entries added so far.
        CurConnector.VM_Okay = False
        Cur_eSchr1 = 0
        Cur_eSchr2 = 0


        If DaeDruckfest = True Then

            ' The shear check runs first. It appends the screw spacing as list entry 0 and calls
            ' get_MyFastenerSpacing on the connector before MindestAbmessungenGrundlatte reads
            ' HeadElementSpacing.
            SchraubeSchub_Okay = CalculateM01_NachweisSchubsicherungsSchraube(0)

            If MindestAbmessungenGrundlatte() = False Then
                Exit Sub
            End If

            If SchraubeSchub_Okay = False Then
                Exit Sub
            End If

            '## Perform M01_Schraubenauslegung/gemäß Bautechn. DIN1052:2008-12 [2.7.10.2] für M-01-Variante a (fest) ##########################

            CalculateM01_NachweisLagesicherungsSchraube()
            ' Minimum spacing is the larger of the batten-size limit and the screw's projected
            ' length plus head and body a_1. For example, l_s 20 and a 60° angle give 20 × 0.5 =
            ' 10 plus the two a_1 values.
            Min_a1 = CSng(Math.Max(Min_a1M01, CurConnector.l_s * Math.Cos(Winkel_ZugSchraube_RAD) + CurConnector.HeadElementSpacing.a_1 + CurConnector.BodyElementSpacing.a_1))

            ' Takes the smaller of the batten limit and the screw limit. CInt rounds to the
            ' nearest integer, so 87.5 becomes 88 and 86.5 becomes 86.
            eMinF1 = CInt(Math.Min(eSchr_GL(0), CurConnector.SingleParamterList1(0)))

            If Not eMinF1 < Min_a1 Then

                'Berechnung der Anzahl der Schrauben und Pakete

                get_MassenSteildach(eMinF1, 0)
                ' The reported spacing is capped at 175, as is Cur_eSchr1.
                CurConnector.ToolTipText = "e_Sr=" & Math.Min(175, eMinF1) & "cm, n_Sr=" & CInt(CurConnector.SingleParamterList1(6))

                If M01_INTERN = True Then CurConnector.ToolTipText = CurConnector.ToolTipText & "(" & VersagensUrsache & ")"

                CurConnector.VM_Okay = True
                SoluPossible = True

                Cur_eSchr1 = Math.Min(175, eMinF1)


            End If

        Else
            '## Perform M01_Schraubenauslegung/gemäß Bautechn. DIN1052:2008-12 [2.7.10.2] für M-01-Variante b (weich) ###################
            '## Schub- und Lagesicherung für Merkblatt Dachdämmung nach M-01-Nachweis kombiniert
            SchraubeSchub_Okay = CalculateM01_NachweisSchubsicherungsSchraube(1)

            If MindestAbmessungenGrundlatte() = False Then Exit Sub

            If SchraubeSchub_Okay = False Then Exit Sub

            'Schraubenanzahl auf Grundlatte ermitteln -> Grundlatte 1, auf Grundlatte näher zur Firstpfette ->Grundlatte 2, 
            'Abstand zwischen zwei Grundlatten wird auch berechnet

            Min_a1 = CSng(Math.Max(Min_a1M01, CurConnector.l_s * Math.Min(Math.Sin(Winkel_ZugSchraube_RAD), Math.Sin(Winkel_DruckSchraube_RAD)) * (1 / (Math.Tan(Winkel_DruckSchraube_RAD)) + 1 / Math.Tan(Winkel_ZugSchraube_RAD)) + CurConnector.HeadElementSpacing.a_1 + CurConnector.BodyElementSpacing.a_1))

            ' Variant 1 uses batten limit eSchr_GL(0); its reported spacing is half of eMinF1, for
            ' example 140 becomes 70.0 cm.
            If Cal1Ok = True Then
                eMinF1 = CInt(Math.Min(eSchr_GL(0), CurConnector.SingleParamterList1(0)))
                If Not eMinF1 < Min_a1 Then
                    'Berechnung der Anzahl der Schrauben und Pakete
                    get_MassenSteildach(eMinF1, 1)
                    ' Entries 1 to 3 come from get_MassenSteildach here, so entry 3 is the screw
                    ' total of variant 1.
                    CurConnector.ToolTipText = VarText1 & "e_Sr=" & Math.Min(175, eMinF1 / 2).ToString("0.0") & "cm, n_Sr=" & CInt(CurConnector.SingleParamterList1(3))
                    Cal1_Warning = True
                    Cur_eSchr1 = CSng(Math.Min(175, eMinF1 / 2))
                End If
            End If

            ' Three zero placeholders keep variant 2's counts at entries 4 to 6 when variant 1
            ' fails.
            If Cal1_Warning = False Then
                CurConnector.SingleParamterList1.Add(0)
                CurConnector.SingleParamterList1.Add(0)
                CurConnector.SingleParamterList1.Add(0)
            End If

            ' For variant 2, MassB replaces the head a_1 term in the minimum spacing.
            Min_a1 = CSng(Math.Max(Min_a1M01, CurConnector.l_s * Math.Min(Math.Sin(Winkel_ZugSchraube_RAD), Math.Sin(Winkel_DruckSchraube_RAD)) * (1 / (Math.Tan(Winkel_DruckSchraube_RAD)) + 1 / Math.Tan(Winkel_ZugSchraube_RAD)) + MassB + CurConnector.BodyElementSpacing.a_1))

            If Cal2Ok = True Then
                ' Variant 2 uses batten limit eSchr_GL(1); the reported spacing is eMinF1 minus
                ' MassB, capped at 175.
                eMinF1 = CInt(Math.Min(eSchr_GL(1), CurConnector.SingleParamterList1(0)))
                If Not eMinF1 < Min_a1 Then
                    '###################### Anz. Schrauben in Bereichen festlegen
                    get_MassenSteildach(eMinF1, 2)

                    ' Appends variant 2's text after variant 1's, separated by a comma when
                    ' variant 1 also passed; entry 6 is variant 2's screw total.
                    CurConnector.ToolTipText = CurConnector.ToolTipText & IIf(Cal1_Warning = True, ", ", "") & VarText2 & "e_Sr=" & Math.Min(175, eMinF1 - MassB).ToString("0.0") & "cm, n_Sr=" & CInt(CurConnector.SingleParamterList1(6))

                    Cal2_Warning = True

                    Cur_eSchr2 = Math.Min(175, eMinF1 - MassB)
                End If
            End If

            ' Placeholders keep the list length the same whether or not variant 2 passes.
            If Cal2_Warning = False Then
                CurConnector.SingleParamterList1.Add(0)
                CurConnector.SingleParamterList1.Add(0)
                CurConnector.SingleParamterList1.Add(0)
            End If


            If M01_INTERN = True Then CurConnector.ToolTipText = CurConnector.ToolTipText & "(" & VersagensUrsache & ")"

            ' The connector passes if at least one variant fits.
            If Cal1_Warning = True Or Cal2_Warning = True Then
                CurConnector.VM_Okay = True
                SoluPossible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Checks that the batten section is large enough for the current connector and sets Min_a1M01
    ''' from the matching spacing rule; on False the caller abandons the connector.
    ''' </summary>
    Private Function MindestAbmessungenGrundlatte() As Boolean

        'Der Schraubenabstand wird hier maßgebend geregelt.


        If TimberElementGl.MaterialProperties.HWS Then
            ' For materials flagged HWS, a fixed minimum height of 2.2 applies instead of the
            ' connector's min_tM01.
            If TimberElementGl.Querschnittswerte.h < 2.2 Then
                Return False
            End If
        Else
            If TimberElementGl.Querschnittswerte.h < CurConnector.HeadElementSpacing.min_tM01 Then
                Return False
            End If
        End If

        ' If the batten is narrower than twice a_2c, a reduced spacing rule is used when the
        ' section allows one; otherwise the plain a_1 applies.
        If TimberElementGl.Querschnittswerte.b < 2 * CurConnector.HeadElementSpacing.a_2c Then
            ' A batten deep enough for min_t_Axial that is also narrower than twice a_2cG takes
            ' a_1G projected by the tension-screw angle.
            If TimberElementGl.Querschnittswerte.h >= CurConnector.HeadElementSpacing.min_t_Axial And TimberElementGl.Querschnittswerte.b < 2 * CurConnector.HeadElementSpacing.a_2cG Then
                Min_a1M01 = CSng(CurConnector.HeadElementSpacing.a_1G / Math.Sin(Winkel_ZugSchraube_RAD))
            Else
                ' Otherwise the width must reach twice a_2cM01, and a_1M01 applies.
                If TimberElementGl.Querschnittswerte.b < 2 * CurConnector.HeadElementSpacing.a_2cM01 Then
                    Return False
                Else
                    Min_a1M01 = CurConnector.HeadElementSpacing.a_1M01
                End If
            End If

        Else
            Min_a1M01 = CurConnector.HeadElementSpacing.a_1
        End If

        Return True

    End Function

    Public Sub LastfallKombinationenZuweisen()

        Dim Lasti As Integer
        Dim cDN As Single  'in rad
        Dim eSp As Single
        Dim gEind As Single
        Dim sDach As Single
        Dim q_wind As Single
        Dim s_k As Single


        ' Total build-up depth from batten height, insulation and tUK1. The screw length checks
        ' measure against this value.
        d_Aufbau = TimberElementGl.Querschnittswerte.h + d_Dae + tUK1

        ' Converts the roof pitch from degrees to radians for the sine and cosine below.
        cDN = CSng(DN_Grad / 180 * Math.PI)

        eSp = e_Sp
        ' Dead load of the roofing plus a fixed extra amount; snow starts from s_0.
        gEind = CSng(g + 0.03)
        sDach = s_0   'Dachschneelast


        If HuNN1000 = True Then
            psi2Schnee = 0.5
        Else
            psi2Schnee = 0.7
        End If


        ' s_k is scaled by 10000 here and divided by 10000 again in sk.
        s_k = SchneeLastParameter.sk * SchneeLastParameter.DF_1.mue1 * 10000

        ' The cpe values must be set for pitch and roof form before wk reads them.
        WindLastParameter.set_cpe_Werte(DN_Grad, DachFormID)

        ' A user value in qWindDef replaces the computed velocity pressure. Both are divided by
        ' 10000, as are all area loads in this method.
        If qWindDef = 0 Then
            q_wind = WindLastParameter.q(WLZ, StandortID, hFirst) / 10000
        Else
            q_wind = qWindDef / 10000
        End If


        '############################# Eigenlast #########################################

        gk.s = (gEind * eSp * Math.Cos(cDN) / 10000)
        ' Dead load split into a part p parallel to the roof (sine) and a part s normal to it
        ' (cosine). For example, 0.5 × 80 at 30° gives s = 0.003464 and p = 0.002 after dividing
        ' by 10000.
        gk.p = (gEind * eSp * Math.Sin(cDN) / 10000)

        '############################## Schneelast ######################################



        sk.s = (s_k * eSp * Math.Pow(Math.Cos(cDN), 2) / 10000)
        ' Snow is taken per plan area, so the normal part gets cos² and the parallel part cos ×
        ' sin.
        sk.p = (s_k * eSp * Math.Cos(cDN) * Math.Sin(cDN) / 10000)

        '################################# Windlast #################################
        For Lasti = 0 To 4
            ' Fresh objects are created on every call, so old results never carry over between
            ' runs.
            wk(Lasti) = New StatikM01_LasFallKombination
        Next

        ' Wind acts only normal to the roof; each entry is its cpe times q_wind times the load
        ' width.
        wk(0).s = WindLastParameter.cpe_Druck * q_wind * eSp     'normal zur Dachfläche
        wk(1).s = WindLastParameter.cpe_Sog * q_wind * eSp     'normal zur Dachfläche
        wk(2).s = WindLastParameter.cpe_Rand * q_wind * eSp    'normal zur Dachfläche
        wk(3).s = WindLastParameter.cpe_Eck * q_wind * eSp     'normal zur Dachfläche
        wk(4).s = WindLastParameter.cpe_Normal * q_wind * eSp     'normal zur Dachfläche

        '################################# GltMannlast #################################



        MannLast.p = CSng(1 * eSp * Math.Sin(cDN) / 10000)
        ' Man load of 1 per unit area, split like dead load.
        MannLast.s = CSng(1 * eSp * Math.Cos(cDN) / 10000)
        'Vertikale Belastung

        '##########################Dachfläche #########################################

        For Lasti = 0 To 11
            ' All twelve combinations are recreated, so entries that a timber code leaves unset
            ' hold the default object.
            qd(Lasti) = New StatikM01_LasFallKombination
        Next

        ' Combinations 0 to 4 and 9 factor dead load by 1.35 and variable loads by 1.5; 5 to 8 use
        ' 0.9 on dead load together with the wind cases.
        qd(0).LED = 1
        qd(0).p = CSng(1.35 * gk.p)
        qd(0).s = CSng(1.35 * gk.s)

        ' The LED id of the snow combination depends on HuNN1000; it goes to the stress analysis
        ' and to MY_KLED_ID.
        qd(1).LED = IIf(HuNN1000 = True, 4, 3)
        qd(1).p = CSng(1.35 * gk.p + 1.5 * sk.p)
        qd(1).s = CSng(1.35 * gk.s + 1.5 * sk.s)

        qd(2).LED = 4
        qd(2).p = CSng(1.35 * gk.p)
        qd(2).s = CSng(1.35 * gk.s + 1.5 * wk(0).s)

        qd(3).LED = 4
        qd(3).p = CSng(1.35 * gk.p + 1.5 * sk.p)
        ' Snow as leading action with wind at 0.6.
        qd(3).s = CSng(1.35 * gk.s + 1.5 * sk.s + 1.5 * 0.6 * wk(0).s)

        qd(4).LED = 4
        qd(4).p = CSng(1.35 * gk.p + 1.5 * psi2Schnee * sk.p)
        ' Wind as leading action with snow scaled by psi2Schnee.
        qd(4).s = CSng(1.35 * gk.s + 1.5 * wk(0).s + 1.5 * psi2Schnee * sk.s)

        qd(5).LED = 4
        qd(5).p = CSng(0.9 * gk.p)
        ' Combinations 5 to 8 pair 0.9 times dead load with wk(1) to wk(4). The checks treat 6 to
        ' 8 as uplift cases.
        qd(5).s = CSng(0.9 * gk.s + 1.5 * wk(1).s)

        qd(6).LED = 4
        qd(6).p = CSng(0.9 * gk.p)
        qd(6).s = CSng(0.9 * gk.s + 1.5 * wk(2).s)


        qd(7).LED = 4
        qd(7).p = CSng(0.9 * gk.p)
        qd(7).s = CSng(0.9 * gk.s + 1.5 * wk(3).s)

        qd(8).LED = 4
        qd(8).p = CSng(0.9 * gk.p)
        qd(8).s = CSng(0.9 * gk.s + 1.5 * wk(4).s)

        qd(9).LED = 5
        qd(9).p = CSng(1.35 * gk.p + 1.5 * MannLast.p)
        qd(9).s = CSng(1.35 * gk.s + 1.5 * MannLast.s)

        ' The branch is chosen by the timber-code text of the database connection. It sets qd(10),
        ' qd(11) and the number of combinations evaluated.
        If CurDBConnect.TimberCode = "DIN1052:2008-12" Then

            qd(10).LED = IIf(HuNN1000 = True, 4, 3)
            ' Unfactored dead load plus 2.3 times snow, with 0.5 wind added in qd(11).
            qd(10).p = gk.p + 2.3 * sk.p
            qd(10).s = gk.s + 2.3 * sk.s

            qd(11).LED = 4
            qd(11).p = gk.p + 2.3 * sk.p
            qd(11).s = gk.s + 2.3 * sk.s + 0.5 * wk(0).s

            ' Without NorddtTiefebene only combinations 0 to 9 are evaluated, so qd(10) and qd(11)
            ' are ignored.
            If NorddtTiefebene = True Then
                cnt_LastKombi = 11
            Else
                cnt_LastKombi = 9
            End If

        ElseIf CurDBConnect.TimberCode = "SIA265" Then

        Else


            ' For all other codes, snow is scaled by the ratio s_Ad / sk, and all twelve
            ' combinations are evaluated. The SIA265 branch assigns nothing, which leaves qd(10),
            ' qd(11) and cnt_LastKombi as they were.
            qd(10).LED = IIf(HuNN1000 = True, 4, 3) 'statt 4
            qd(10).p = gk.p + SchneeLastParameter.s_Ad / SchneeLastParameter.sk * sk.p
            qd(10).s = gk.s + SchneeLastParameter.s_Ad / SchneeLastParameter.sk * sk.s

            qd(11).LED = 4
            qd(11).p = gk.p + SchneeLastParameter.s_Ad / SchneeLastParameter.sk * sk.p
            qd(11).s = gk.s + SchneeLastParameter.s_Ad / SchneeLastParameter.sk * sk.s + 0.5 * wk(0).s

            cnt_LastKombi = 11
        End If


    End Sub


    Private Function CalculateM01_NachweisGrundlatteAufDruckWeichemDaemmstoff(ByVal CurVarId As Integer) As Boolean

        'Die Berechnung erfolgt als Durchlaufträger mit drei Feldern.

        'Gleichlast der Grundlatte
        Dim b_Gl1 As Single
        Dim b_GL2 As Single

        Dim Lasti As Integer


        ' Starting spacing: 350 for variant 1, 175 + MassB for variant 2. It only shrinks during
        ' the loop, and the reduced value carries into later combinations.
        If CurVarId = 1 Then
            eSchr_GL(CurVarId - 1) = 350
        Else
            eSchr_GL(CurVarId - 1) = 175 + MassB
        End If


        '###########################Grundlatte#########################################

        For Lasti = 0 To cnt_LastKombi

            'qDachseite wird durch qGrundlatte ersetzt

            qd(Lasti).SchnittkraefteFeld(CurVarId - 1).MyTimberCode = CurDBConnect.TimberCode
            ' Each section-force object gets the current timber code before its stress analysis
            ' runs.
            qd(Lasti).SchnittkraefteStützeDruck(CurVarId - 1).MyTimberCode = CurDBConnect.TimberCode
            qd(Lasti).SchnittkraefteStützeZug(CurVarId - 1).MyTimberCode = CurDBConnect.TimberCode

' Retry point: after a failed check the spacing is cut by 5 and only the current combination is
' recomputed.
NeueGrundlatteT1000:

            ' Variant 1 splits the spacing into two equal spans, so 350 gives 175 and 175. Variant
            ' 2 uses e - MassB and MassB.
            If CurVarId = 1 Then
                b_Gl1 = eSchr_GL(CurVarId - 1) / 2
                b_GL2 = eSchr_GL(CurVarId - 1) / 2
            Else
                b_Gl1 = eSchr_GL(CurVarId - 1) - MassB
                b_GL2 = MassB
            End If

            SIGMA_Dae(Lasti) = 0

            ' Combinations 6 to 8 get no bending or axial load on the batten, so only the
            ' remaining checks apply to them.
            If Lasti <> 6 And Lasti <> 7 And Lasti <> 8 Then

                ' FV_Dach is the resulting force across the screw pair over the tributary length
                ' b_Gl1 + b_GL2. It comes from p through both cotangents, minus s scaled by the
                ' sine of the triangle formed by the two screw angles.
                Dim FV_Dach As Single = qd(Lasti).p * (b_Gl1 + b_GL2) / (1 / Math.Tan(Winkel_DruckSchraube_RAD) + 1 / Math.Tan(Winkel_ZugSchraube_RAD)) - qd(Lasti).s * (b_Gl1 + b_GL2) * Math.Sin(Math.PI - Winkel_DruckSchraube_RAD) * Math.Sin(Winkel_ZugSchraube_RAD) / Math.Sin(Winkel_DruckSchraube_RAD + Winkel_ZugSchraube_RAD)

                ' Field moment s·b1²/12 and support moment s·b1²/8 of a continuous beam, each plus
                ' the share b2/(b1+b2) of FV_Dach over b1. In variant 1 that share is 0.5.
                qd(Lasti).SchnittkraefteFeld(CurVarId - 1).Loads.M_y = CSng(Math.Abs(qd(Lasti).s * b_Gl1 ^ 2 / 12 + (b_GL2 / (b_Gl1 + b_GL2)) * FV_Dach * b_Gl1 / 2))
                qd(Lasti).SchnittkraefteStützeDruck(CurVarId - 1).Loads.M_y = CSng(Math.Abs(qd(Lasti).s * b_Gl1 ^ 2 / 8 + (b_GL2 / (b_Gl1 + b_GL2)) * FV_Dach * b_Gl1))
                qd(Lasti).SchnittkraefteStützeZug(CurVarId - 1).Loads.M_y = qd(Lasti).SchnittkraefteStützeDruck(CurVarId - 1).Loads.M_y

                ' The parallel load gives axial force: one third of p·b1 in the field and one half
                ' at the supports.
                qd(Lasti).SchnittkraefteFeld(CurVarId - 1).Loads.N_x = Math.Abs(qd(Lasti).p) * b_Gl1 / 3
                qd(Lasti).SchnittkraefteStützeZug(CurVarId - 1).Loads.N_x = Math.Abs(qd(Lasti).p) * b_Gl1 / 2
                qd(Lasti).SchnittkraefteStützeDruck(CurVarId - 1).Loads.N_x = Math.Abs(qd(Lasti).p) * b_Gl1 / 2

                qd(Lasti).SchnittkraefteStützeZug(CurVarId - 1).Loads.V_z = Math.Abs(qd(Lasti).s) * b_Gl1 / 2
            Else
                qd(Lasti).SchnittkraefteFeld(CurVarId - 1).Loads.M_y = 0
                qd(Lasti).SchnittkraefteStützeDruck(CurVarId - 1).Loads.M_y = 0
                qd(Lasti).SchnittkraefteStützeZug(CurVarId - 1).Loads.M_y = 0

                qd(Lasti).SchnittkraefteFeld(CurVarId - 1).Loads.N_x = 0
                qd(Lasti).SchnittkraefteStützeZug(CurVarId - 1).Loads.N_x = 0
                qd(Lasti).SchnittkraefteStützeDruck(CurVarId - 1).Loads.N_x = 0

            End If

            ' The stress analysis fills the ETA utilisation values read below; the field check
            ' also gets eL and the span b_Gl1.
            qd(Lasti).SchnittkraefteFeld(CurVarId - 1).StressAnalysisOkay(2, qd(Lasti).LED, TimberElementGl, eL, b_Gl1, 0)
            qd(Lasti).SchnittkraefteStützeDruck(CurVarId - 1).StressAnalysisOkay(2, qd(Lasti).LED, TimberElementGl, 0, 0, 0)
            qd(Lasti).SchnittkraefteStützeZug(CurVarId - 1).StressAnalysisOkay(2, qd(Lasti).LED, TimberElementGl, 0, 0, 0)

            ' und Querschnittsschwächung für M_y 

            If qd(Lasti).SchnittkraefteFeld(CurVarId - 1).ETA_Biegeknicken > 1 Or qd(Lasti).SchnittkraefteStützeDruck(CurVarId - 1).ETA_BiegeDruck > 1 Or qd(Lasti).SchnittkraefteStützeZug(CurVarId - 1).ETA_BiegeZug > 1 Or qd(Lasti).SchnittkraefteStützeZug(CurVarId - 1).ETA_vz > 1 Then

                ' Any utilisation above 1 shortens the spacing by 5 and repeats this combination;
                ' spacing reaching 0 ends the check as a batten failure.
                eSchr_GL(CurVarId - 1) = eSchr_GL(CurVarId - 1) - 5

                If eSchr_GL(CurVarId - 1) > 0 Then
                    GoTo NeueGrundlatteT1000
                Else
                    eSchr_GL(CurVarId - 1) = 0
                    VersagensUrsache = URSACHE_GL
                    Return False
                End If
            End If

        Next

        Return True

    End Function

    Private Function CalculateM01_NachweisGrundlatteAufDruckFestemDaemmstoff() As Boolean

        Dim Lasti As Integer
        Dim M_Dae As Single
        Dim M_Dae_Biegebeanspruchung As Single
        Dim M_Dae_axi90 As Single


        ' Bedding modulus of the insulation, E over thickness.
        Dim c_Dae As Single = E_Dae / d_Dae
        Dim l_ef_Dae As Single = TimberElementGl.Querschnittswerte.b + d_Dae / 2
        ' Characteristic length of a beam on elastic bedding, (4EI / (bearing width × bedding
        ' modulus))^(1/4), with bearing width b + d_Dae/2.
        Dim l_ef_Steif As Single = CSng(Math.Pow(4 * TimberElementGl.MaterialProperties.E_0mean * TimberElementGl.Querschnittswerte.Iy / (l_ef_Dae * c_Dae), 0.25))

        ' Starts at 175 and, as in the soft check, only shrinks across combinations.
        eSchr_GL(0) = 175  'Grundsätzlich wird der Schraubenabstand der gemäß Globalerlass berechnet wurde übernommen

        For Lasti = 0 To cnt_LastKombi

            'qDachseite wird durch qGrundlatte ersetzt

            qd(Lasti).SchnittkraefteFeld(0).MyTimberCode = CurDBConnect.TimberCode
            qd(Lasti).SchnittkraefteStützeDruck(0).MyTimberCode = CurDBConnect.TimberCode
            qd(Lasti).SchnittkraefteStützeZug(0).MyTimberCode = CurDBConnect.TimberCode

NeueGrundlatteT1000F:

            ' The axial screw force of the tension screw, p times spacing over tan of its angle,
            ' is applied as a load on the insulation.
            M_Dae_axi90 = eSchr_GL(0) * qd(Lasti).p / Math.Tan(Winkel_ZugSchraube_RAD)
            ' Normal load times the roof-batten spacing; 0 when eDachlatten is 0.
            M_Dae = qd(Lasti).s * eDachlatten

            If eDachlatten > 0 Then
                M_Dae_Biegebeanspruchung = 0
            Else
                M_Dae_Biegebeanspruchung = qd(Lasti).s / TimberElementGl.Querschnittswerte.b  'lineare Vergrößerung sichert FV_90_dae_k_h ab  FV_90_dae_k_h wird vernachlässigt

            End If


            '##################################################################################################


            qd(Lasti).SchnittkraefteStützeZug(0).Loads.M_y = Math.Abs(M_Dae + M_Dae_axi90) * l_ef_Steif / 4
            ' Support moment is the total load times l_ef_Steif / 4, shear is half the total load;
            ' the field gets no moment or shear.
            qd(Lasti).SchnittkraefteStützeZug(0).Loads.V_z = Math.Abs(M_Dae + M_Dae_axi90) / 2
            qd(Lasti).SchnittkraefteStützeDruck(0).Loads.M_y = Math.Abs(M_Dae + M_Dae_axi90) * l_ef_Steif / 4
            qd(Lasti).SchnittkraefteStützeDruck(0).Loads.V_z = Math.Abs(M_Dae + M_Dae_axi90) / 2

            qd(Lasti).SchnittkraefteFeld(0).Loads.M_y = 0
            qd(Lasti).SchnittkraefteFeld(0).Loads.V_z = 0

            ' Insulation pressure spreads the load, with 1.5 on M_Dae, over 2·l_ef_Steif times the
            ' batten width.
            SIGMA_Dae(Lasti) = CSng(Math.Abs(1.5 * M_Dae + M_Dae_axi90) / (2 * l_ef_Steif * TimberElementGl.Querschnittswerte.b))

            ' The uplift combinations 6 to 8 carry no axial force in the batten.
            If Lasti <> 6 And Lasti <> 7 And Lasti <> 8 Then

                qd(Lasti).SchnittkraefteFeld(0).Loads.N_x = Math.Abs(qd(Lasti).p) * eSchr_GL(0) / 3
                qd(Lasti).SchnittkraefteStützeZug(0).Loads.N_x = Math.Abs(qd(Lasti).p) * eSchr_GL(0) / 2
                qd(Lasti).SchnittkraefteStützeDruck(0).Loads.N_x = Math.Abs(qd(Lasti).p) * eSchr_GL(0) / 2

            Else
                qd(Lasti).SchnittkraefteFeld(0).Loads.N_x = 0
                qd(Lasti).SchnittkraefteStützeZug(0).Loads.N_x = 0
                qd(Lasti).SchnittkraefteStützeDruck(0).Loads.N_x = 0

            End If

            ' The field check gets eL and the spacing as lengths; the support checks get none.
            qd(Lasti).SchnittkraefteFeld(0).StressAnalysisOkay(2, qd(Lasti).LED, TimberElementGl, eL, eSchr_GL(0), 0)
            qd(Lasti).SchnittkraefteStützeDruck(0).StressAnalysisOkay(2, qd(Lasti).LED, TimberElementGl, 0, 0, 0)
            qd(Lasti).SchnittkraefteStützeZug(0).StressAnalysisOkay(2, qd(Lasti).LED, TimberElementGl, 0, 0, 0)

            ' und Querschnittsschwächung für M_y 

            If qd(Lasti).SchnittkraefteFeld(0).ETA_Biegeknicken > 1 Or qd(Lasti).SchnittkraefteStützeDruck(0).ETA_BiegeDruck > 1 Or qd(Lasti).SchnittkraefteStützeZug(0).ETA_BiegeZug > 1 Or qd(Lasti).SchnittkraefteStützeZug(0).ETA_vz > 1 Or SIGMA_Dae(Lasti) / (1.1 * Sima10) > 1 Then

                ' A failure in the batten or in insulation pressure above 1.1·Sima10 cuts the
                ' spacing by 5 and retries this combination.
                eSchr_GL(0) = eSchr_GL(0) - 5

                If eSchr_GL(0) > 0 Then
                    GoTo NeueGrundlatteT1000F
                Else
                    eSchr_GL(0) = 0

                    ' At zero spacing the failure reason is pressing if the insulation pressure
                    ' still fails, otherwise the batten.
                    If SIGMA_Dae(Lasti) / (1.1 * Sima10) > 1 Then
                        VersagensUrsache = URSACHE_DAEM_PRESSUNG
                    Else
                        VersagensUrsache = URSACHE_GL
                    End If
                    Return False

                End If
            End If

        Next

        Return True

    End Function

    '############################################################################
    '#############################SCHRAUBENNACHWEIS##############################
    '############################################################################

    Private Function CalculateM01_NachweisSchubsicherungsSchraube(ByVal CurVarId As Integer) As Boolean

        ' Screw length and spacing check for the current connector; route 0 is pressure-resistant,
        ' route 1 is soft. On success it appends the spacing as list entry 0; an early False
        ' appends nothing.
        Dim Lasti As Integer
        Dim Rd1 As Single
        Dim Rd2 As Single
        Dim eMinF1 As Single


        '******WIRD DIE VORHANDENE STEILDACHSCHRAUBE ÜBERPRÜFT***************************************************


        If CurConnector.l_s < d_Aufbau / Math.Sin(Winkel_ZugSchraube_RAD) + CurConnector.Min_lef Then
            'kein Satz oder ArtNr. verfügbar
            CalculateM01_NachweisSchubsicherungsSchraube = False
            Exit Function

        End If

        ' The soft route needs enough length at the compression-screw angle too, for example 16 /
        ' sin 45° ≈ 22.6 plus Min_lef.
        If CurVarId > 0 And CurConnector.l_s < d_Aufbau / Math.Sin(Winkel_DruckSchraube_RAD) + CurConnector.Min_lef Then
            'kein Satz oder ArtNr. verfügbar
            CalculateM01_NachweisSchubsicherungsSchraube = False

            Exit Function

        End If


        'Hier wird geprüft ob gesetzt aufgrund der möglichen Typentscheidung die Schraube in die Zugzone gesetzt wurde

        If CurVarId > 0 And Not CurConnector.bKopf > 0 Then
            ' The soft route needs a head thread (bKopf > 0); otherwise the connector fails with
            ' the screw reason.
            VersagensUrsache = URSACHE_SCHRAUBE
            CalculateM01_NachweisSchubsicherungsSchraube = False
            Exit Function
        End If


        'Allgemeine Schraube - keine fertigungsspezifische Schraube 

        eSchr_Fastener = 350

        ' The batten is the head element and the rafter the point element, with NKL 2 and an "HH"
        ' shear connection type for every combination.
        CurConnector.HeadElement = TimberElementGl
        CurConnector.PointElement = TimberElementSp
        CurConnector.MY_NKL_ID = 2
        CurConnector.ShearConnection.ConnectionTyp = "HH"

        For Lasti = 0 To cnt_LastKombi

            ' The LED id of each combination sets the load class before the capacities are read.
            CurConnector.MY_KLED_ID = qd(Lasti).LED


            CurConnector.HeadElement.ALFA_RAD_FastenerGrain = Winkel_ZugSchraube_RAD
            CurConnector.PointElement.ALFA_RAD_FastenerGrain = Winkel_ZugSchraube_RAD


            ' Thread lengths along the screw: batten height over sin α in the head, the rest of
            ' l_s past the build-up in the point.
            CurConnector.AxialLoadCapacityHead.l_Fastener = CSng(Math.Max(0, TimberElementGl.Querschnittswerte.h / Math.Sin(CurConnector.HeadElement.ALFA_RAD_FastenerGrain)))
            CurConnector.AxialLoadCapacityPoint.l_Fastener = CSng(Math.Max(0, CurConnector.l_s - (d_Aufbau / Math.Sin(CurConnector.PointElement.ALFA_RAD_FastenerGrain))))

            ' Effective lengths are limited by the connector's thread lengths bKopf and b.
            CurConnector.AxialLoadCapacityHead.l_ef_Fastener = Math.Min(CurConnector.AxialLoadCapacityHead.l_Fastener, CurConnector.bKopf)
            CurConnector.AxialLoadCapacityPoint.l_ef_Fastener = Math.Min(CurConnector.AxialLoadCapacityPoint.l_Fastener, CurConnector.b)

            ' A point embedment below Min_lef is set to 0, so it adds no capacity.
            If CurConnector.AxialLoadCapacityPoint.l_ef_Fastener < CurConnector.Min_lef Then
                CurConnector.AxialLoadCapacityPoint.l_ef_Fastener = 0
            End If

            CurConnector.Check_MyAnchoringDepth()

            CurConnector.Rax_Head = True
            CurConnector.Rax_Point = True

            ' The design axial capacity is the weaker of the head and point capacities.
            qd(Lasti).R_axtd_GL = CurConnector.AxialLoadCapacityHead.R_ax_td
            qd(Lasti).R_axtd_SP = CurConnector.AxialLoadCapacityPoint.R_ax_td
            qd(Lasti).R_axtd = Math.Min(CurConnector.AxialLoadCapacityHead.R_ax_td, CurConnector.AxialLoadCapacityPoint.R_ax_td)

            CurConnector.get_MyFastenerSpacing()

            If CurVarId = 0 Then  'niedrigst gesetzte Schraube wird nachgewiesen
                ' Pressure-resistant route: axial force per unit length in the screw is p / cos α,
                ' with no second screw force.
                qd(Lasti).FS1 = CSng(qd(Lasti).p / Math.Cos(Winkel_ZugSchraube_RAD))
                qd(Lasti).FS2 = 0

                ' Combinations 6 to 8 do not limit this spacing here;
                ' CalculateM01_NachweisLagesicherungsSchraube handles them.
                If Lasti >= 6 And Lasti <= 8 Then

                    'Die Schraube versagt nicht, wenn sich die Grundlatte abhebt. In diesem Fall sind die Schrauben druckbeansprucht und der Dämmstoff abgehoben. Ein halber Schraubendurchmesser wird 
                    'ausgenutzt um die Pressung des Dämmstoffes zu verhindern. Diese muss aber nur zwischen Zugschrauben eingehalten werden

                Else
                    k1 = Math.Min(1, 22 / d_Dae)  'Wenn die Einbindetiefe der Schraube in der Dämmung nicht größer als 22 ist, nimmt man anstatt 22, die Dämmdicke; Deshalb wird Min genommen
                    ' k2 is Sima10 / 0.012, capped at 1.
                    k2 = CSng(Math.Min(1, Sima10 / 0.012))


                    ' A negative screw force leaves the spacing unchanged.
                    If qd(Lasti).FS1 < 0 Then
                        eMinF1 = 0
                    Else
                        ' Spacing is capacity over force per unit length. For example, 2.0 / 0.02
                        ' = 100, with k1 = 0.917 for d_Dae 24, gives 91.7, cut down to 90.
                        eMinF1 = k1 * k2 * qd(Lasti).R_axtd / qd(Lasti).FS1
                    End If

                    If eMinF1 > 0 Then
                        eSchr_Fastener = CSng(Math.Min(eSchr_Fastener, Math.Floor(eMinF1 / 5) * 5))
                    End If
                End If

            Else  'Hier wird überprüft, ob die Schraube dem Zug wirken standhält. Danach wird der Schraubenabstand, so dass der 
                '-wenn im Zug - Versagenspunkt des Dämmstoffes und der Schraube nicht überschreitet,  anhand von 
                '-wenn im Druck -  Knicken und Ausziehen der Schraube ermittelt. Resultat ist ein auf 5 ab gerundeter Schraubenabstand. 

                CurConnector.freeL = CSng(d_Dae / Math.Sin(Winkel_DruckSchraube_RAD) + 2)

                ' The second pass uses the compression-screw angle for the same length and
                ' capacity steps; freeL is the free length through the insulation plus 2.
                CurConnector.HeadElement.ALFA_RAD_FastenerGrain = Winkel_DruckSchraube_RAD
                CurConnector.PointElement.ALFA_RAD_FastenerGrain = Winkel_DruckSchraube_RAD

                CurConnector.AxialLoadCapacityHead.l_Fastener = CSng(Math.Max(0, TimberElementGl.Querschnittswerte.h / Math.Sin(CurConnector.HeadElement.ALFA_RAD_FastenerGrain)))
                CurConnector.AxialLoadCapacityPoint.l_Fastener = CSng(Math.Max(0, CurConnector.l_s - (d_Aufbau / Math.Sin(CurConnector.PointElement.ALFA_RAD_FastenerGrain))))

                CurConnector.AxialLoadCapacityHead.l_ef_Fastener = Math.Min(CurConnector.AxialLoadCapacityHead.l_Fastener, CurConnector.bKopf - CurConnector.k)  'K Reduzierung für Schwächung durch Biegung
                CurConnector.AxialLoadCapacityPoint.l_ef_Fastener = Math.Min(CurConnector.AxialLoadCapacityPoint.l_Fastener, CurConnector.b)

                If CurConnector.AxialLoadCapacityPoint.l_ef_Fastener < CurConnector.Min_lef Then
                    CurConnector.AxialLoadCapacityPoint.l_ef_Fastener = 0
                End If
                CurConnector.Check_MyAnchoringDepth()


                CurConnector.Rax_Head = True
                CurConnector.Rax_Point = True

                ' R_axtd keeps the value found at the tension angle earlier in this pass.
                qd(Lasti).R_axcd_GL = CurConnector.AxialLoadCapacityHead.R_ax_td
                qd(Lasti).R_kid = CurConnector.AxialLoadCapacityPoint.R_bucklingd
                qd(Lasti).R_axcd = Math.Min(CurConnector.AxialLoadCapacityHead.R_ax_cd, CurConnector.AxialLoadCapacityPoint.R_ax_cd)

                ' FS1 and FS2 split the load pair p and s into the two inclined screws by
                ' equilibrium. A negative value means compression and is checked against R_axcd, a
                ' positive one against R_axtd.
                qd(Lasti).FS1 = CSng(-(qd(Lasti).s / Math.Sin(Winkel_DruckSchraube_RAD) + (qd(Lasti).p * Math.Tan(Winkel_DruckSchraube_RAD) - qd(Lasti).s) / (Math.Cos(Winkel_ZugSchraube_RAD) * Math.Tan(Winkel_DruckSchraube_RAD) + Math.Sin(Winkel_ZugSchraube_RAD)) * Math.Sin(Winkel_ZugSchraube_RAD) / Math.Sin(Winkel_DruckSchraube_RAD)))

                If qd(Lasti).FS1 < 0 Then
                    Rd1 = qd(Lasti).R_axcd / Math.Abs(qd(Lasti).FS1)
                Else
                    Rd1 = qd(Lasti).R_axtd / qd(Lasti).FS1
                End If

                ' FS2 belongs to the screw at the tension angle; its value is also reused inside
                ' FS1.
                qd(Lasti).FS2 = CSng((qd(Lasti).p * Math.Tan(Winkel_DruckSchraube_RAD) - qd(Lasti).s) / (Math.Cos(Winkel_ZugSchraube_RAD) * Math.Tan(Winkel_DruckSchraube_RAD) + Math.Sin(Winkel_ZugSchraube_RAD)))

                If qd(Lasti).FS2 < 0 Then
                    Rd2 = qd(Lasti).R_axcd / Math.Abs(qd(Lasti).FS2)
                Else
                    Rd2 = qd(Lasti).R_axtd / qd(Lasti).FS2
                End If


                ' The smaller of the two capacity spacings, cut to a multiple of 5, lowers the
                ' spacing; combinations 6 to 8 are included on this route.
                eSchr_Fastener = CSng(Math.Min(eSchr_Fastener, Math.Floor(Math.Min(Rd1, Rd2) / 5) * 5))

            End If

        Next

        CurConnector.SingleParamterList1.Add(eSchr_Fastener)

        CalculateM01_NachweisSchubsicherungsSchraube = True

    End Function

    ''' <summary>
    ''' Uplift check for a screw set at right angles through the build-up, for the
    ''' pressure-resistant route. Combinations 6 to 8 with negative normal load set the spacings,
    ''' which are appended as list entries 1 to 3.
    ''' </summary>
    Private Function CalculateM01_NachweisLagesicherungsSchraube() As Boolean

        Dim Lasti As Integer
        Dim eMinF1 As Single = 300
        Dim eMinF2 As Single = 300
        Dim eMinF3 As Single = 300


        'Allgemeine Schraube - keine Fertigungsspezifische Schraube!


        CurConnector.HeadElement.ALFA_RAD_FastenerGrain = CSng(Math.PI / 2)
        ' At 90° the head length is the batten height and the point length is l_s minus the
        ' build-up depth.
        CurConnector.PointElement.ALFA_RAD_FastenerGrain = CSng(Math.PI / 2)

        CurConnector.AxialLoadCapacityHead.l_Fastener = CSng(Math.Max(0, TimberElementGl.Querschnittswerte.h))
        CurConnector.AxialLoadCapacityPoint.l_Fastener = CSng(Math.Max(0, CurConnector.l_s - d_Aufbau))

        CurConnector.AxialLoadCapacityHead.l_ef_Fastener = Math.Min(CurConnector.AxialLoadCapacityHead.l_Fastener, CurConnector.bKopf)
        CurConnector.AxialLoadCapacityPoint.l_ef_Fastener = Math.Min(CurConnector.AxialLoadCapacityPoint.l_Fastener, CurConnector.b)

        If CurConnector.AxialLoadCapacityPoint.l_ef_Fastener < CurConnector.Min_lef Then
            CurConnector.AxialLoadCapacityPoint.l_ef_Fastener = 0
        End If

        CurConnector.Check_MyAnchoringDepth()


        For Lasti = 6 To 8

            ' Only uplift (s < 0) limits these spacings; otherwise the start value 300 stays.
            If qd(Lasti).s < 0 Then

                CurConnector.MY_KLED_ID = qd(Lasti).LED

                CurConnector.Rax_Head = True
                CurConnector.Rax_Point = True

                qd(Lasti).R_axt90d_GL = CurConnector.AxialLoadCapacityHead.R_ax_tk
                qd(Lasti).R_axt90d_SP = CurConnector.AxialLoadCapacityPoint.R_ax_tk
                ' The GL and SP fields store characteristic values, while R_axt90d uses the design
                ' values.
                qd(Lasti).R_axt90d = Math.Min(CurConnector.AxialLoadCapacityHead.R_ax_td, CurConnector.AxialLoadCapacityPoint.R_ax_td)

                Select Case Lasti
                    Case 6
                        ' Since s is negative, R_axt90d / s is negative and always below the
                        ' current value, so the spacing becomes R / |s|, capped at 300. For
                        ' example, 1.2 / 0.008 = 150.
                        If eMinF2 = 0 Or qd(Lasti).R_axt90d / qd(Lasti).s < eMinF2 Then
                            eMinF2 = qd(Lasti).R_axt90d / Math.Abs(qd(Lasti).s)
                            If eMinF2 > 300 Then eMinF2 = 300
                        End If

                    Case 7
                        If eMinF3 = 0 Or qd(Lasti).R_axt90d / qd(Lasti).s < eMinF3 Then
                            eMinF3 = qd(Lasti).R_axt90d / Math.Abs(qd(Lasti).s)
                            If eMinF3 > 300 Then eMinF3 = 300
                        End If

                    Case 8
                        If eMinF1 = 0 Or qd(Lasti).R_axt90d / qd(Lasti).s < eMinF1 Then
                            eMinF1 = qd(Lasti).R_axt90d / Math.Abs(qd(Lasti).s)
                            If eMinF1 > 300 Then eMinF1 = 300
                        End If
                End Select

            End If

        Next

        ' Order appended: combination 8, then 6, then 7, each cut to a multiple of 5.
        ' get_MassenSteildach reads them as entries 1, 2 and 3.
        CurConnector.SingleParamterList1.Add(CSng(Math.Floor(eMinF1 / 5) * 5))
        CurConnector.SingleParamterList1.Add(CSng(Math.Floor(eMinF2 / 5) * 5))
        CurConnector.SingleParamterList1.Add(CSng(Math.Floor(eMinF3 / 5) * 5))



    End Function

    ''' <summary>
    ''' Counts screws for the current connector from the roof geometry and the spacing passed in,
    ''' and appends AnzSrSchub, AnzSrSog and AnzSr to the result list. It also overwrites the public
    ''' fields LTraufe, L_GLn, eL, eB, a1 to a4 and the counts.
    ''' </summary>
    Private Sub get_MassenSteildach(ByVal CurMin_eSchr As Single, ByVal CurVarId As Integer)

        '############################################################################
        '########################MASSEN UND SELBSTGEWICHT############################
        '############################################################################

        Dim LTraufe_Proj As Single
        Dim b_Proj As Single
        Dim M_Daemerkarton As Single
        Dim FV_Aufbau As Single
        Dim FV_Dach As Single
        Dim eTr As Single
        Dim AnzTr As Integer
        Dim eAnz As Integer
        Dim cDN As Single
        Dim b_Sr_ort As Integer
        Dim b_Sr_Sog As Integer

        Dim A_Dach_sog As Single
        Dim LTraufe_SOG As Single


        ' Roof pitch in radians for the cosine projections below.
        cDN = CSng(DN_Grad / 180 * Math.PI)

        ' Roof form 0, 1 or 2 sets the suction length and the projected eaves values; for form 0
        ' they also depend on the firm code. Form 2 sets nothing here, so those values stay 0.
        Select Case DachFormID

            Case 0
                'Bei Normalem Dach ist die Dachfläche doppelt so groß wie die Traufdachfläche.

                Select Case CurDBConnect.KennungFirma
                    Case "GALDETRA"
                        LTraufe_SOG = L_Sp
                        A_Dach_sog = 2 * L_Sp
                        LTraufe_Proj = A_Dach
                        b_Proj = 2 * A_Dach
                    Case "MELLENIA", "VELRETIX"
                        LTraufe_SOG = L_Sp
                        A_Dach_sog = 2 * L_Sp
                        LTraufe_Proj = CSng(0.5 * A_Dach)
                        b_Proj = A_Dach
                    Case Else
                        LTraufe_SOG = CSng(0.5 * L_Sp)
                        A_Dach_sog = L_Sp
                        LTraufe_Proj = CSng(0.5 * A_Dach)
                        b_Proj = A_Dach
                End Select

            Case 1
                'Bei Flachdächern ist die Dachfläche genauso groß wie die Traufdachfläche.

                LTraufe_SOG = L_Sp
                A_Dach_sog = L_Sp
                LTraufe_Proj = A_Dach
                b_Proj = A_Dach

            Case 2
                'Aus der Formel: 
                'A_Dach = L_Sp_Sd(Sog+Trauf) * LTraufe(Trauf) + L_Sp_Sd_Sog(Sog) *(LFirst(Sog)+LTraufe(Trauf))
                ' gekürzt durch zwei


        End Select

        '##### Zahl der hinter einander liegenden Grundlatten

        If L_Gl = 0 Or L_Sp = 0 Then
            AnzTr = 0
        Else
            ' Number of whole battens along LTraufe_SOG, with remainder eTr. For example, 500 over
            ' 200 gives 2 battens and 100 left.
            AnzTr = CInt(Fix(LTraufe_SOG / L_Gl))
            eTr = LTraufe_SOG - AnzTr * L_Gl
            If DaeDruckfest Then
                ' Screws per batten after a 40 allowance. For example, L_Gl 200 and spacing 60
                ' give ceiling(160 / 60) + 1 = 4; the minimum is 2.
                b_Sr_ort = CInt(Math.Max(2, Math.Ceiling(Math.Max(0, L_Gl - (1 * 40)) / CurMin_eSchr) + 1))
            Else
                If CurVarId = 1 Then
                    ' Variant 1 uses half the spacing and at least 3, so the example above gives
                    ' ceiling(160 / 30) + 1 = 7.
                    b_Sr_ort = CInt(Math.Max(3, Math.Ceiling(Math.Max(0, L_Gl - (1 * 40)) / (CurMin_eSchr / 2)) + 1))
                Else
                    ' Variant 2 doubles the count for the screw pair, so the example gives 2 × 4 =
                    ' 8.
                    b_Sr_ort = CInt(2 * Math.Max(2, Math.Ceiling(Math.Max(0, L_Gl - (1 * 40)) / (CurMin_eSchr)) + 1))
                End If


            End If

            ' A remaining piece of 40 or less gets no screws.
            If eTr - 40 <= 0 Then
                b_Sr_Sog = 0
            Else
                If DaeDruckfest Then
                    b_Sr_Sog = CInt(Math.Max(2, Math.Ceiling(Math.Max(0, eTr - (1 * 40)) / CurMin_eSchr) + 1))
                Else

                    If CurVarId = 1 Then
                        b_Sr_Sog = CInt(Math.Max(3, Math.Ceiling(Math.Max(0, eTr - (1 * 40)) / (CurMin_eSchr / 2)) + 1))
                    Else
                        b_Sr_Sog = CInt(2 * Math.Max(2, Math.Ceiling(Math.Max(0, eTr - (1 * 40)) / (CurMin_eSchr)) + 1))
                    End If


                End If
            End If

            '##### Zahl der nebeneinander liegenden Grundlatten

            If LTraufe_Proj = 0 Or LTraufe_SOG = 0 Then
                eAnz = 0
            Else
                ' Number of batten rows side by side: the whole-number ratio A_Dach / LTraufe_Proj
                ' times the rows over the eaves length plus one.
                eAnz = CInt(CInt(A_Dach / LTraufe_Proj) * (Math.Ceiling(LTraufe_Proj / LTraufe_SOG / e_Sp) + 1))
            End If
        End If


        '################################################################################################
        '############################Schraubenanzahl#####################################################
        '################################################################################################


        If A_Dach > 0 And L_Sp > 0 Then

            'L_GLn ist der zusätzliche Vorschub in Richtung Firstpfette
            L_GLn = A_Dach / e_Sp + A_Dach_sog

            ' L_GLn, computed just above, is A_Dach / e_Sp plus A_Dach_sog. For forms 0 and 1
            ' LTraufe becomes LTraufe_Proj / LTraufe_SOG.
            Select Case DachFormID
                Case 0, 1 'Sattel, Pult
                    LTraufe = LTraufe_Proj / LTraufe_SOG
                Case 2 'dreieck
            End Select


            ' eL and eB are limited to 200 × hFirst. For example, hFirst 5 and LTraufe 1200 give
            ' eL 1000.
            eL = CSng(Math.Min(2 * hFirst * 100, LTraufe))
            eB = CSng(Math.Min(2 * hFirst * 100, A_Dach_sog * Math.Cos(cDN)))

            ' With eL 1000, eB 692.8 and a 30° pitch: a1 = 115.5, a2 = 200, a3 = 69.3, a4 = 250.
            a1 = CSng(eL / (10 * Math.Cos(cDN)))
            a2 = CSng(Math.Max(eL / 10, eB / 4) / Math.Cos(cDN))
            a3 = CSng(eB / 10)
            a4 = CSng(Math.Max(eL / 4, eB / 10))

            Select Case DachFormID

                Case 0

                    'FALSCH!!!! Die Gradenlänge bzw. der m² vergleich inkl. Überstand. 

                    If a1 > A_Dach_sog / 4 Then a1 = CSng(A_Dach_sog / 4)

                    ' For form 0 the widths are capped at a quarter or half of A_Dach_sog and half
                    ' of LTraufe.
                    If a2 > A_Dach_sog / 2 Then a2 = CSng(A_Dach_sog / 2)

                    If a3 > (LTraufe) / 2 Then a3 = CSng((LTraufe) / 2)

                    If a4 > (LTraufe) / 2 Then a4 = CSng((LTraufe) / 2)

                    ' FV_Dach is the strip area paired with the combination 6 spacing;
                    ' M_Daemerkarton is paired with combination 7 and FV_Aufbau with combination
                    ' 8.
                    FV_Dach = (2 * LTraufe - 2 * a4) * a1 + 2 * (A_Dach_sog - a1 - a2) * a3  'längenanteil des Hauptdaches auf dem der sekundäre Dachanteil aufliegt. Der rest ist die Eindeckung  

                    ' How the three areas are split depends on the firm code; the default case
                    ' doubles the strips and uses four corner rectangles.
                    Select Case CurDBConnect.KennungFirma
                        Case "GALDETRA"
                            M_Daemerkarton = 2 * (a2 * a4)
                            FV_Aufbau = A_Dach - FV_Dach - M_Daemerkarton
                        Case "SOLLAVO"
                            M_Daemerkarton = 2 * eL * eB / 8
                            ' Bounded by A_Dach minus the corner area so the areas cannot exceed
                            ' the roof.
                            FV_Dach = 2 * Math.Min(Math.Max(0, LTraufe - eL / 2) * Math.Min(A_Dach_sog / 2, eL / 10) + (LTraufe) * Math.Min(A_Dach_sog / 2, eL / 10) + Math.Max(0, A_Dach_sog - eB / 4 - eL / 10) * eB / 10, A_Dach - M_Daemerkarton)    'Streifen und Schraffung aus Detailzeichnung
                            FV_Aufbau = Math.Max(0, b_Proj - (M_Daemerkarton + FV_Dach))
                        Case Else
                            M_Daemerkarton = 2 * 2 * (a2 * a4)
                            FV_Dach = 2 * FV_Dach
                            FV_Aufbau = A_Dach - FV_Dach - M_Daemerkarton
                    End Select


                Case 1
                    ' Form 1 caps a1 and a2 by half the rafter length instead of A_Dach_sog.
                    If a1 > L_Sp / 2 Then a1 = CSng(L_Sp / 2)
                    If a2 > L_Sp / 2 Then a2 = CSng(L_Sp / 2)
                    If a3 > LTraufe / 2 Then a3 = CSng(LTraufe / 2)
                    If a4 > LTraufe / 2 Then a4 = CSng(LTraufe / 2)

                    Select Case CurDBConnect.KennungFirma

                        Case "SOLLAVO"

                            'Bei Pultdächern (2_Seiten, Geneigt) ist die Dachfläche exakt der Grundriss - Berechnung wie bei Flachdach"

                            M_Daemerkarton = eL * eB / 4
                            ' Strip area, bounded by A_Dach minus the corner area; the remainder
                            ' of LTraufe × L_Sp becomes FV_Aufbau.
                            FV_Dach = CSng(Math.Min(2 * Math.Max(0, LTraufe - eL / 2) * eL / 10 + Math.Max(0, L_Sp - eB / 2) * eB / 5, A_Dach - M_Daemerkarton))   ' lineare Vergrößerung der Einflussfläche für die Grundlatte.
                            FV_Aufbau = Math.Max(0, (LTraufe) * L_Sp - (M_Daemerkarton + FV_Dach))

                        Case Else

                            FV_Dach = 2 * ((LTraufe) - 2 * a4) * a1 + 2 * (L_Sp - 2 * a2) * a3
                            M_Daemerkarton = 2 * 2 * (a2 * a4)
                            FV_Aufbau = A_Dach - FV_Dach - M_Daemerkarton
                    End Select

                Case 2
                    ' If either length difference is 0 the slope angle is undefined, so the whole
                    ' area counts as FV_Aufbau.
                    If L_Sp - LOrtgang = 0 Or LTraufe - LFirst = 0 Then

                        M_Daemerkarton = 0
                        FV_Dach = 0
                        FV_Aufbau = A_Dach

                    Else
                        ' Rad_delta is the slope of the sloping edge from the length differences.
                        Dim Rad_delta As Single = Math.Atan(2 * (L_Sp - LOrtgang) / (LTraufe - LFirst))


                        ' The corner area formula depends on whether the inclined edge cuts the eL
                        ' / 4 band.
                        If (eL / 10 - LOrtgang) / Math.Tan(Rad_delta) < eL / 4 Then
                            M_Daemerkarton = CSng((eL ^ 2) / 20 - ((eL / 10 - LOrtgang) ^ 2) / (2 * Math.Tan(Rad_delta)))
                        Else
                            M_Daemerkarton = CSng((eL ^ 2) / 20 - ((eL / 4) ^ 2) * Math.Tan(Rad_delta) / 2)
                        End If

                        FV_Dach = CSng(Math.Max(0, LTraufe - eL / 2) * eL / 4 + Math.Max(0, LFirst - eL / (10 + Math.Tan(Rad_delta))) * eL / 20 + 2 * (Math.Max(0, L_Sp - eL / 4 - eL / 20) * eL / 10 + Math.Max(0, LOrtgang - eL / 4) * eL / 10))
                        FV_Aufbau = Math.Max(0, (LTraufe * LOrtgang + (L_Sp - LOrtgang) * (LTraufe + LFirst) / 2) - (M_Daemerkarton + FV_Dach))
                    End If
            End Select


            If DaeDruckfest Then
                ' Pressure-resistant route only: each area share of L_GLn divided by its uplift
                ' spacing, rounded up. A zero spacing adds nothing.
                AnzSrSog = CInt(IIf(CurConnector.SingleParamterList1(1) = 0, 0, Math.Ceiling((L_GLn * FV_Aufbau) / (A_Dach * CurConnector.SingleParamterList1(1)))) + IIf(CurConnector.SingleParamterList1(2) = 0, 0, Math.Ceiling((L_GLn * FV_Dach) / (A_Dach * CurConnector.SingleParamterList1(2)))) + IIf(CurConnector.SingleParamterList1(3) = 0, 0, Math.Ceiling((L_GLn * M_Daemerkarton) / (A_Dach * CurConnector.SingleParamterList1(3)))))
            Else

                AnzSrSog = 0
            End If

            ' Without a batten length, screws follow the total length L_GLn at the given spacing,
            ' doubled on the soft route.
            If L_Gl = 0 Then
                If CurMin_eSchr <> 0 Then
                    AnzSrSchub = CInt(Math.Ceiling(L_GLn / CurMin_eSchr) * IIf(DaeDruckfest, 1, 2))
                Else
                    AnzSrSchub = 0
                End If


                AnzSrSchub = CInt(Math.Ceiling(L_GLn / CurMin_eSchr) * IIf(DaeDruckfest, 1, 2))

            Else
                ' Rows times (whole battens times screws per batten plus screws on the remaining
                ' piece).
                AnzSrSchub = eAnz * (AnzTr * b_Sr_ort + b_Sr_Sog)

            End If

            AnzSr = AnzSrSchub + AnzSrSog

        Else
            AnzSrSchub = 0
            AnzSrSog = 0
            AnzSr = 0
            L_GLn = 0

        End If


        ' Appended in this order, so callers find the total three places after the entries that
        ' preceded this call.
        CurConnector.SingleParamterList1.Add(AnzSrSchub)
        CurConnector.SingleParamterList1.Add(AnzSrSog)
        CurConnector.SingleParamterList1.Add(AnzSr)


    End Sub

End Class
