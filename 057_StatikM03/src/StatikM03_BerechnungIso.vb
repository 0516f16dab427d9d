' Checks dowel-type fasteners from a catalogue against a design shear force and a design axial
' force in a timber connection. It checks nails and staples (groups 4 and 6) and screws (group 5),
' and can turn the result into a PDF report. Each constructor builds one database connection,
' which the three timber elements, the connector list and the output object all share. Callers
' fill in the material keys, the service-class and load-duration IDs, the loads and
' ShearConnection, then call Nachweis_M03_ForAllScrews. That method sets the angles and materials
' and runs every connector through the edge-distance check and Nachweis_M03_SCHRAUBEN. The private
' CurConnector field carries the connector under test between these methods, so they need it set
' before they run.
Imports StatikElemente
Imports StatikVerbindungsmittelAllgemein
Imports MyDBCom
Imports MaterialVerwalten
Imports AllgemeineRoutinen.AllgemeineRoutinenClass

Public Class StatikM03_BerechnungIso
    ''' <summary>
    ''' IDs handed to every get_R_ax and get_R_l call. My_KLED_ID above 3 (or above 2 for one nail
    ''' type) changes whether an axial capacity is computed at all.
    ''' </summary>
    Public My_NKL_ID As Integer
    Public My_KLED_ID As Integer
    Public ALFA_Elements_RAD As Single
    Public ALFA_Force_RAD As Single
    Public FastenerDepth As Single
    ''' <summary>
    ''' When True, a connector in the loop of Nachweis_M03_ForAllScrews can only succeed if the
    ''' third character of its AllowedNKL string is "1".
    ''' </summary>
    Public CorrosionResistanceNecessary As Boolean

    ''' <summary>
    ''' Each key pair is read by MaterialparameterM03 to load properties into the matching element.
    ''' The element objects are created once per instance and reused for every connector checked.
    ''' </summary>
    Public MatKeyTimberElement1 As String
    Public FKLKeyTimberElement1 As String
    Public TimberElement1 As TimberElement = New TimberElement()
    Public MatKeyTimberElement2 As String
    Public FKLKeyTimberElement2 As String
    Public TimberElement2 As TimberElement = New TimberElement()
    Public MatKeyInterlayer As String
    Public FKLKeyInterlayer As String
    Public InterlayerElement As TimberElement = New TimberElement()

    ''' <summary>
    ''' Handed to each connector in Nachweis_M03_SCHRAUBEN before its spacing is computed.
    ''' </summary>
    Public SteelPlate As SteelELement = New SteelELement()
    ''' <summary>
    ''' Design axial (N_Ed) and shear (V_Ed) actions, compared with each connector's R_ax_td and
    ''' R_l_0 in the final interaction check of Nachweis_M03_SCHRAUBEN.
    ''' </summary>
    Public N_Ed As Single
    Public V_Ed As Single
    ''' <summary>
    ''' Assigned to each connector in the loop of Nachweis_M03_ForAllScrews. Its ConnectionTyp
    ''' decides which timber element takes the head, body and point roles.
    ''' </summary>
    Public ShearConnection As LoadCapacityDowelTypeFasteners = New LoadCapacityDowelTypeFasteners()

    'Beinhaltet eine Verbindung hergestellt aus Verbindungsmitteln welche für die Berechnung benötigt werden
    Private CurConnector As TypeConnector
    ''' <summary>
    ''' Supplies ConnectorList, which Nachweis_M03_ForAllScrews iterates. MyConnectorList2 is an
    ''' array copy of that list, taken at the end of each full run.
    ''' </summary>
    Public MyConnectorList As ConnectorListManagement
    Public MyConnectorList2() As TypeConnector

    Public CaptionHolz1 As String, CaptionHolz2 As String, CaptionStahl As String
    Public NKL_Text As String, LED_Text As String

    ''' <summary>
    ''' Created in each constructor and passed to all material managers, the connector list and the
    ''' output object, so they all read the same database, language and norm settings.
    ''' </summary>
    Private CurDBConnect As DBManagement

    Public OutputObj As StatikM03_AusgabeIso
    Public pdfOutputPathAndName As String

    ''' <summary>
    ''' Set only by the longest constructor and then handed to the PDF generator. The other
    ''' overloads leave these fields unset.
    ''' </summary>
    Private pathXML As String
    Private NameXML As String
    Private AusgabeDatenPath As String
    Private PROGRAMM_NAME As String = "", PROGRAMM_VERSION As String = ""

    Public Sub New(ByVal MyFirm As String,
                   ByVal MyKennungSpracheInput As String,
                   ByVal MyKennungSpracheOutput As String,
                   ByVal MyKennungKatalog As String,
                   ByVal MyKennungTimberCode As String,
                   ByVal MyKennungTimberNA As String,
                   ByVal MyKennungLoadsCode As String,
                   ByVal MyKennungLoadsNA As String)
        ' CurDBConnect must exist before the material managers, connector list and output object
        ' below are built, because each of them receives it.
        CurDBConnect = New DBManagement(MyFirm,
                                        MyKennungSpracheInput,
                                        MyKennungSpracheOutput,
                                        MyKennungKatalog,
                                        MyKennungTimberCode,
                                        MyKennungTimberNA,
                                        MyKennungLoadsCode,
                                        MyKennungLoadsNA)
        ' Each element gets its own MaterialManagement bound to the shared connection, ahead of
        ' any set_MaterialProperties call in MaterialparameterM03.
        TimberElement1.MaterialProperties = New MaterialManagement(CurDBConnect)
        TimberElement2.MaterialProperties = New MaterialManagement(CurDBConnect)
        InterlayerElement.MaterialProperties = New MaterialManagement(CurDBConnect)
        MyConnectorList = New ConnectorListManagement(CurDBConnect, "Modul03")
        OutputObj = New StatikM03_AusgabeIso(CurDBConnect)
    End Sub

    ''' <summary>
    ''' Same sequence as the first overload, but the connection is opened with an explicit database
    ''' path.
    ''' </summary>
    Public Sub New(ByVal DBPath As String,
                   ByVal MyFirm As String,
                   ByVal MyKennungSpracheInput As String,
                   ByVal MyKennungSpracheOutput As String,
                   ByVal MyKennungKatalog As String,
                   ByVal MyKennungTimberCode As String,
                   ByVal MyKennungTimberNA As String,
                   ByVal MyKennungLoadsCode As String,
                   ByVal MyKennungLoadsNA As String)
        CurDBConnect = New DBManagement(DBPath,
                                        MyFirm,
                                        MyKennungSpracheInput,
                                        MyKennungSpracheOutput,
                                        MyKennungKatalog,
                                        MyKennungTimberCode,
                                        MyKennungTimberNA,
                                        MyKennungLoadsCode,
                                        MyKennungLoadsNA)
        TimberElement1.MaterialProperties = New MaterialManagement(CurDBConnect)
        TimberElement2.MaterialProperties = New MaterialManagement(CurDBConnect)
        InterlayerElement.MaterialProperties = New MaterialManagement(CurDBConnect)
        MyConnectorList = New ConnectorListManagement(CurDBConnect, "Modul03")
        OutputObj = New StatikM03_AusgabeIso(CurDBConnect)

    End Sub

    ''' <summary>
    ''' Also passes ArtNr to the connector list and stores the XML, output and program data the PDF
    ''' report needs. Nachweis_M03_ForSingleScrew_WithPDF relies on these fields, so it should be
    ''' used after this overload.
    ''' </summary>
    Public Sub New(ByVal DBPath As String,
                   ByVal MyFirm As String,
                   ByVal MyKennungSpracheInput As String,
                   ByVal MyKennungSpracheOutput As String,
                   ByVal MyKennungKatalog As String,
                   ByVal MyKennungTimberCode As String,
                   ByVal MyKennungTimberNA As String,
                   ByVal MyKennungLoadsCode As String,
                   ByVal MyKennungLoadsNA As String,
                   ByVal ArtNr As String,
                   ByVal pathXml As String,
                   ByVal ausgabeDatenPath As String,
                   ByVal programmName As String,
                   ByVal programmVersion As String)
        CurDBConnect = New DBManagement(DBPath,
                                        MyFirm,
                                        MyKennungSpracheInput,
                                        MyKennungSpracheOutput,
                                        MyKennungKatalog,
                                        MyKennungTimberCode,
                                        MyKennungTimberNA,
                                        MyKennungLoadsCode,
                                        MyKennungLoadsNA)
        TimberElement1.MaterialProperties = New MaterialManagement(CurDBConnect)
        TimberElement2.MaterialProperties = New MaterialManagement(CurDBConnect)
        InterlayerElement.MaterialProperties = New MaterialManagement(CurDBConnect)
        MyConnectorList = New ConnectorListManagement(CurDBConnect, "Modul03", ArtNr)
        OutputObj = New StatikM03_AusgabeIso(CurDBConnect)

        Me.pathXML = pathXml
        ' The XML file name is the printer-key file name the database returns for "Modul03", with
        ' ".xml" appended.
        NameXML = CurDBConnect.KennungPrinterKeyFileName("Modul03") & ".xml"

        Me.AusgabeDatenPath = ausgabeDatenPath
        PROGRAMM_NAME = programmName
        PROGRAMM_VERSION = programmVersion

    End Sub

    ''' <summary>
    ''' CurSr is not read. The check works on whatever CurConnector holds, so a connector must
    ''' already be set; after a completed loop in Nachweis_M03_ForAllScrews that is the last list
    ''' entry. The Boolean result is discarded, and the outcome stays only in the connector's
    ''' capacity fields.
    ''' </summary>
    Public Sub Nachweis_M03_ForSelectedScrew(ByRef CurSr As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateVM_Parameter)
        WinkelEinstellungenM03()
        MaterialparameterM03()
        Nachweis_M03_SCHRAUBEN()
    End Sub

    ''' <summary>
    ''' Same as the method above but without MaterialparameterM03, so element materials from the
    ''' last load remain in force and only angles and capacities are recomputed.
    ''' </summary>
    Public Sub ScherkraftBerechnungM03_ForSelectedScrew(ByRef CurSr As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateVM_Parameter)
        WinkelEinstellungenM03()
        Nachweis_M03_SCHRAUBEN()
    End Sub

    ''' <summary>
    ''' Sets SolutionFound, VM_Okay and a tooltip on each connector in the list. Angles and
    ''' materials are set once before the loop because every connector is checked against the same
    ''' elements.
    ''' </summary>
    Public Sub Nachweis_M03_ForAllScrews()
        Dim CheckOK As Boolean

        WinkelEinstellungenM03()
        MaterialparameterM03()

        ' The loop variable is the CurConnector field itself. That is how Nachweis_M03_SCHRAUBEN
        ' and check_RandbdingungenSchraubeOK, which both read CurConnector, see the connector of
        ' the current pass.
        For Each CurConnector In MyConnectorList.ConnectorList
            CurConnector.ShearConnection = ShearConnection

            ' In connection types "SH" and "SHS", connectors with a "Zylinderkopf" head are
            ' rejected before any calculation.
            If ((CurConnector.ShearConnection.ConnectionTyp = "SH" Or CurConnector.ShearConnection.ConnectionTyp = "SHS") And
                CurConnector.KopfformID = "Zylinderkopf") Then
                CheckOK = False
            Else
                CheckOK = True
            End If
            'Konstruktion mit Setztiefe: SOLLAVO nicht berücksichtigen
            If (CurConnector.VM_Grp = 5 And CurDBConnect.KennungFirma <> "SOLLAVO" And
                CurConnector.Setztiefe <> 0 And CurConnector.KopfformID <> "Zylinderkopf") Then
                CheckOK = False
            End If

            ' Edge conditions are always checked on element 1, and on element 2 only for "HH" and
            ' "HHH". Once CheckOK is False, these checks are skipped.
            If CheckOK = True Then
                CheckOK = check_RandbdingungenSchraubeOK(TimberElement1)
            End If
            If CheckOK = True And (CurConnector.ShearConnection.ConnectionTyp = "HH" Or CurConnector.ShearConnection.ConnectionTyp = "HHH") Then
                CheckOK = check_RandbdingungenSchraubeOK(TimberElement2)
            End If

            ' The count is fixed to one fastener before the check, so results are for a single
            ' fastener.
            CurConnector.Anzahl = 1

            ' Character NKL_ID+1 of AllowedNKL must be "1": NKL_ID 0 reads the first character, 2
            ' reads the third. VB's And does not short-circuit, so Nachweis_M03_SCHRAUBEN runs and
            ' fills the capacities even when an earlier condition has already failed.
            If Mid(CurConnector.AllowedNKL, CurConnector.NKL_ID + 1, 1) = 1 _
            And (CorrosionResistanceNecessary = False Or (Mid(CurConnector.AllowedNKL, 3, 1) = 1)) _
            And CheckOK = True _
            And Nachweis_M03_SCHRAUBEN() = True Then
                CurConnector.SolutionFound = True
                CurConnector.VM_Okay = True

                ' Both capacities are multiplied by 1000 and rounded to whole numbers for display.
                ' For example, a shear result of 0.8523 shows as "R_ld=852 N".
                CurConnector.ToolTipText = "R_ld=" &
                                           (1000 * CurConnector.ShearLoadCapacityResult).ToString("0") &
                                           " N, R_axd=" &
                                           (1000 * CurConnector.AxialLoadCapacity.R_ax_td).ToString("0") &
                                           " N"
            Else
                CurConnector.SolutionFound = False
                CurConnector.VM_Okay = False
                CurConnector.ToolTipText = ""
            End If
        Next

        ' An empty list gives ReDim(-1), which is a zero-length array, so CopyTo still succeeds.
        ReDim MyConnectorList2(MyConnectorList.ConnectorList.Count - 1)
        MyConnectorList.ConnectorList.CopyTo(MyConnectorList2)

    End Sub

    ''' <summary>
    ''' Runs the full list check, then collects report variables for index 0 and hands them, with
    ''' the stored paths and program data, to the PDF generator. pdfOutputPathAndName receives what
    ''' erzeugeAusgabePDF returns.
    ''' </summary>
    Public Sub Nachweis_M03_ForSingleScrew_WithPDF()
        Nachweis_M03_ForAllScrews()

        Dim MyOutputVariables As System.Collections.Specialized.StringDictionary = New System.Collections.Specialized.StringDictionary()

        'Ausgabevariablen sammeln
        MyOutputVariables = OutputObj.OutputVariablesM03(Me, 0)
        OutputObj.set_OutputVariablesM03_Norm(MyOutputVariables)

        Dim MyPDF_Output As PdfAusgabe.PdfAusgabeClass = New PdfAusgabe.PdfAusgabeClass()
        MyPDF_Output.CurDBConnect = CurDBConnect
        MyPDF_Output.OutputVariables = MyOutputVariables

        MyPDF_Output.MyPath = CurDBConnect.MyCurPath
        MyPDF_Output.PathXml = Me.pathXML
        MyPDF_Output.NameXml = Me.NameXML
        MyPDF_Output.AusgabeDatenPath = Me.AusgabeDatenPath

        MyPDF_Output.PROGRAMM_NAME = Me.PROGRAMM_NAME
        MyPDF_Output.PROGRAMM_VERSION = Me.PROGRAMM_VERSION

        pdfOutputPathAndName = MyPDF_Output.erzeugeAusgabePDF

    End Sub


    ''' <summary>
    ''' Sets the fastener-to-grain angle of both timber elements to π/2 (90°) on every call.
    ''' ALFA_Elements_RAD and ALFA_Force_RAD are not read here.
    ''' </summary>
    Public Sub WinkelEinstellungenM03()
        TimberElement1.ALFA_RAD_FastenerGrain = Math.PI / 2
        TimberElement2.ALFA_RAD_FastenerGrain = Math.PI / 2
    End Sub

    Public Sub MaterialparameterM03()
        TimberElement1.set_MaterialProperties(MatKeyTimberElement1, FKLKeyTimberElement1)
        TimberElement2.set_MaterialProperties(MatKeyTimberElement2, FKLKeyTimberElement2)
        ' An empty or Nothing FKL key skips the interlayer, because VB compares Nothing as equal
        ' to "".
        If FKLKeyInterlayer <> "" Then
            InterlayerElement.set_MaterialProperties(MatKeyInterlayer, FKLKeyInterlayer)
        End If
    End Sub

    ''' <summary>
    ''' Returns True when CurConnector carries V_Ed and N_Ed. It assigns element roles, applies
    ''' norm- and firm-specific exclusions and a splitting check, computes group-specific
    ''' capacities, then runs the interaction check. Each failed rule returns False at once, leaving
    ''' any capacities computed so far on the connector.
    ''' </summary>
    Public Function Nachweis_M03_SCHRAUBEN() As Boolean
        Dim NAD_Zulaessig As Boolean
        Dim IsSct As Boolean

        If (InStr(CurConnector.ShearConnection.ConnectionTyp, "S")) = 0 Then
            IsSct = False
        Else
            IsSct = True
        End If

        With ShearConnection
            ' Roles not listed for a type are left untouched; for "SH", for example, HeadElement
            ' and BodyElement keep what the connector held before. For "HH", von1zu2 decides which
            ' element is head and which is point.
            Select Case .ConnectionTyp
                Case "HH"
                    If .von1zu2 Then
                        CurConnector.HeadElement = TimberElement1
                        CurConnector.PointElement = TimberElement2
                    Else
                        CurConnector.HeadElement = TimberElement2
                        CurConnector.PointElement = TimberElement1
                    End If
                Case "SH"
                    CurConnector.PointElement = TimberElement1
                Case "HHH"
                    CurConnector.HeadElement = TimberElement1
                    CurConnector.BodyElement = TimberElement2
                    CurConnector.PointElement = TimberElement1
                Case "HSH"
                    CurConnector.HeadElement = TimberElement1
                    CurConnector.PointElement = TimberElement1
                Case "SHS"
                    CurConnector.BodyElement = TimberElement1
            End Select
        End With
        ' The steel plate and spacing are set only after the element roles are assigned.
        CurConnector.SteelPlate = SteelPlate
        CurConnector.get_MyFastenerSpacing()
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            ' e)	Beanspruchung zugfester Verbindungsmittel durch Eigenlast 
            If CurDBConnect.KennungFirma = "PRIROTO" Then
                If CurConnector.HeadElement.MaterialProperties.MaterialIndex = HolzFeuchteKlassen.Stahlblech Or CurConnector.HeadElement.MaterialProperties.MaterialIndex = HolzFeuchteKlassen.Stahlmaterial Then
                    If (CurConnector.VM_Grp = 4 And CurConnector.TFKSchaft = "0") Or (CurConnector.VM_Grp = 6) Then
                        If (CurConnector.AxialLoadCapacityPoint.s_Fastener < 12 * CurConnector.d_1) Then
                            Return False
                        End If
                    End If
                End If
            End If
            ' g)	Stahleinwirkung
            '     Bei Stahleinwirkung ist auf eine Beschichtungsdicke von mindestens 35 μ zu achten(siehe 
            ' Eurocode 3).Bei Stahldicken größer 3 mm sind unbeschichtete Stähle und Stähle mit sehr 
            ' dünnen Schichten oder Anstrichen nicht geeignet, da die Stahlkorrosion zu Spaltenkorrosion 
            ' unter dem Anstrich führt.
            If CurConnector.HeadElement.MaterialProperties.MaterialIndex = HolzFeuchteKlassen.Stahlblech Or CurConnector.HeadElement.MaterialProperties.MaterialIndex = HolzFeuchteKlassen.Stahlmaterial Then
                ' With a steel head element, a connector whose third AllowedNKL character is "0"
                ' needs Beschichtung of at least 35. A value of 34 fails and 35 passes.
                If Mid(CurConnector.AllowedNKL, 3, 1) = "0" And CurConnector.Beschichtung < 35 Then
                    Return False
                End If
            End If
            ' Group 6 under this norm needs s_Fastener ≥ 8·d_1 whatever the head material; with
            ' d_1 = 0.3 the limit is 2.4.
            If CurConnector.VM_Grp = 6 And CurConnector.AxialLoadCapacityPoint.s_Fastener < 8 * CurConnector.d_1 Then
                Return False
            End If
        Else
            ' Under other norms except SIA265, the firm penetration rule and the 35 coating rule
            ' are repeated only when the national annex key is "D". The 8·d_1 rule does not apply
            ' here.
            If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "SIA265" Then
                If NormEinstellungen.NormEinstellungenClass.CurrentNorm.KennungNAD_EC5 = "D" Then
                    ' e)	Beanspruchung zugfester Verbindungsmittel durch Eigenlast 
                    If CurDBConnect.KennungFirma = "PRIROTO" Then
                        If CurConnector.HeadElement.MaterialProperties.MaterialIndex = HolzFeuchteKlassen.Stahlblech Or CurConnector.HeadElement.MaterialProperties.MaterialIndex = HolzFeuchteKlassen.Stahlmaterial Then
                            If (CurConnector.VM_Grp = 4 And CurConnector.TFKSchaft = "0") Or (CurConnector.VM_Grp = 6) Then
                                If (CurConnector.AxialLoadCapacityPoint.s_Fastener < 12 * CurConnector.d_1) Then
                                    Return False
                                End If
                            End If
                        End If
                    End If
                    ' g)	Stahleinwirkung: Beschichtungsdicke von mindestens 35 μ
                    If CurConnector.HeadElement.MaterialProperties.MaterialIndex = HolzFeuchteKlassen.Stahlblech Or CurConnector.HeadElement.MaterialProperties.MaterialIndex = HolzFeuchteKlassen.Stahlmaterial Then
                        If Mid(CurConnector.AllowedNKL, 3, 1) = "0" And CurConnector.Beschichtung < 35 Then
                            Return False
                        End If
                    End If
                End If
            End If
        End If

        NAD_Zulaessig = True
        If CurDBConnect.KennungFirma = "PRIROTO" And (NormEinstellungen.NormEinstellungenClass.CurrentNorm.KennungNAD_EC5 = "FIN" Or NormEinstellungen.NormEinstellungenClass.CurrentNorm.KennungNAD_EC5 = "GB") Then
            NAD_Zulaessig = False
        End If

        ' A True result from check_Spaltgefahr means the connector is rejected.
        If CurConnector.check_Spaltgefahr() Then
            Return False
        End If

        ' Each group computes its own capacities and sets the exponent Power used in the final
        ' check. Groups other than 4, 5 and 6 compute nothing here and keep their earlier values.
        Select Case CurConnector.VM_Grp
            Case 4
                If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                    ' A steel element 1 must pass the DIN 18182 fastener check for group 4, using
                    ' d_1, d_k, l_s and b.
                    If (TimberElement1.MaterialProperties.MaterialIndex = HolzFeuchteKlassen.Stahlblech Or TimberElement1.MaterialProperties.MaterialIndex = HolzFeuchteKlassen.Stahlmaterial) Then
                        If StatikDIN18182.Statik_DIN18182.check_VM18182_okay(4, CurConnector.d_1, CurConnector.d_k, CurConnector.l_s, CurConnector.b) = False Then
                            Return False
                        End If
                    End If
                    If (CurConnector.ShearConnection.ConnectionTyp = "SH") Or (CurConnector.ShearConnection.ConnectionTyp = "SHS") Then
                        ' For "SH" and "SHS", Beschichtung must be at least 50 when the third
                        ' AllowedNKL character is "0".
                        If (CurConnector.Beschichtung < 50) And (Mid(CurConnector.AllowedNKL, 3, 1) = "0") Then
                            Return False
                        End If
                    End If
                    ' The axial capacity is recomputed only when TFKSchaft, read as a number, is
                    ' at most 1 and My_KLED_ID is at most 3. Otherwise R_ax_td keeps its prior
                    ' value. Val of a non-numeric TFKSchaft gives 0.
                    If (Val(CurConnector.TFKSchaft) > 1) Or (My_KLED_ID > 3) Then
                    Else
                        CurConnector.get_R_ax(My_NKL_ID, My_KLED_ID)
                    End If
                    CurConnector.get_R_l(My_NKL_ID, My_KLED_ID)
                    ' Power 1 makes the interaction a linear sum V/R_l + N/R_ax, and Power 2 makes
                    ' it quadratic. Here, TFKSchaft ≤ 1 selects the linear form.
                    If Val(CurConnector.TFKSchaft) <= 1 Then
                        CurConnector.ShearConnection.Power = 1
                    Else
                        CurConnector.ShearConnection.Power = 2
                    End If
                ElseIf NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "SIA265" Then
                    'keine Zusatzbedingungen
                Else
                    If (TimberElement1.MaterialProperties.MaterialIndex = HolzFeuchteKlassen.Stahlblech Or TimberElement1.MaterialProperties.MaterialIndex = HolzFeuchteKlassen.Stahlmaterial) Then
                        If StatikDIN18182.Statik_DIN18182.check_VM18182_okay(4, CurConnector.d_1, CurConnector.d_k, CurConnector.l_s, CurConnector.b) = False Then
                            Return False
                        End If
                    End If
                    ' R_ax is computed unless the type is "1glattNagel" with My_KLED_ID ≤ 2. It is
                    ' never computed when element 1 is steel.
                    If (CurConnector.VM_Typ <> "1glattNagel" Or My_KLED_ID > 2) And (TimberElement1.MaterialProperties.MaterialIndex <> HolzFeuchteKlassen.Stahlblech And TimberElement1.MaterialProperties.MaterialIndex <> HolzFeuchteKlassen.Stahlmaterial) Then
                        CurConnector.get_R_ax(My_NKL_ID, My_KLED_ID)
                    End If
                    CurConnector.get_R_l(My_NKL_ID, My_KLED_ID)
                    If (CurConnector.VM_Typ = "1glattNagel") Then
                        CurConnector.ShearConnection.Power = 1
                    Else
                        CurConnector.ShearConnection.Power = 2
                    End If
                End If

            ' Screws on any of the three steel material indexes of element 1 are rejected. Only
            ' the shear capacity is recomputed, and Power 2 applies.
            Case 5
                If (TimberElement1.MaterialProperties.MaterialIndex = HolzFeuchteKlassen.Stahlundichtung Or TimberElement1.MaterialProperties.MaterialIndex = HolzFeuchteKlassen.Stahlblech Or TimberElement1.MaterialProperties.MaterialIndex = HolzFeuchteKlassen.Stahlmaterial) Then
                    Return False
                End If

                If Not (TimberElement1.MaterialProperties.MaterialIndex = HolzFeuchteKlassen.Stahlblech Or
                    TimberElement1.MaterialProperties.MaterialIndex = HolzFeuchteKlassen.Stahlmaterial) Then
                    CurConnector.get_R_l(My_NKL_ID, My_KLED_ID)
                End If
                CurConnector.ShearConnection.Power = 2
            Case 6
                ' Connection types "SH", "SHS" and "HSH" are not allowed for group 6.
                If (CurConnector.ShearConnection.ConnectionTyp = "SH") Or (CurConnector.ShearConnection.ConnectionTyp = "SHS") Or (CurConnector.ShearConnection.ConnectionTyp = "HSH") Then
                    Return False
                End If

                If (TimberElement1.MaterialProperties.MaterialIndex = HolzFeuchteKlassen.Stahlblech Or TimberElement1.MaterialProperties.MaterialIndex = HolzFeuchteKlassen.Stahlmaterial) Then
                    If StatikDIN18182.Statik_DIN18182.check_VM18182_okay(6, CurConnector.d_1, CurConnector.d_k, CurConnector.l_s, CurConnector.b) = False Then
                        Return False
                    End If
                End If
                If (CurConnector.ShearConnection.ConnectionTyp = "SH") Or (CurConnector.ShearConnection.ConnectionTyp = "SHS") Then
                    If (CurConnector.Beschichtung < 50) And (Mid(CurConnector.AllowedNKL, 3, 1) = "0") Then
                        Return False
                    End If
                End If

                ' When R_axd_DEF is 0 or My_KLED_ID exceeds 3, the axial capacity is computed. At
                ' My_KLED_ID ≥ 4 with Klammer30 set, a computed nonzero R_ax_td that is smaller
                ' than R_axd_DEF is replaced by R_axd_DEF.
                If CurConnector.R_axd_DEF = 0 Or My_KLED_ID > 3 Then 'R_axd_DEF: für Korrosionschutz muss 2.4 N/mm2 statt 2.3N/mm2 berücksichtigt werden.
                    CurConnector.get_R_ax(My_NKL_ID, My_KLED_ID)
                    'Klammern: max. 30% Tragkraft der Nägel anrechnen
                    If My_KLED_ID >= 4 Then
                        If CurConnector.AxialLoadCapacity.R_ax_td <> 0 And CurConnector.R_axd_DEF > CurConnector.AxialLoadCapacity.R_ax_td And CurConnector.ShearConnection.Klammer30 = True Then
                            CurConnector.AxialLoadCapacity.R_ax_td = 0
                            CurConnector.AxialLoadCapacity.R_ax_td = CurConnector.R_axd_DEF
                        End If
                    End If

                Else
                    ' Otherwise half of R_axd_DEF is credited (0.6 gives 0.3), but only when
                    ' l_ef_Fastener ≥ 12·d_1, Klammer30 is True and element 1 is not steel. In
                    ' every other case the axial capacity is 0.
                    If CurConnector.AxialLoadCapacityPoint.l_ef_Fastener < 12 * CurConnector.d_1 Or CurConnector.ShearConnection.Klammer30 = False Or (TimberElement1.MaterialProperties.MaterialIndex = HolzFeuchteKlassen.Stahlblech Or TimberElement1.MaterialProperties.MaterialIndex = HolzFeuchteKlassen.Stahlmaterial) Then
                        CurConnector.AxialLoadCapacity.R_ax_td = 0
                    Else
                        CurConnector.AxialLoadCapacity.R_ax_td = CurConnector.R_axd_DEF / 2
                    End If
                End If
                ' The shear capacity is always computed for group 6, and the interaction is
                ' linear.
                CurConnector.get_R_l(My_NKL_ID, My_KLED_ID)
                CurConnector.ShearConnection.Power = 1
        End Select

        ' Fails when either capacity is below its load, when the interaction sum exceeds 1, or
        ' when both capacities are 0. Example: V_Ed = 1, R_l_0 = 2, N_Ed = 1, R_ax_td = 2. Power 2
        ' gives 0.25 + 0.25 = 0.5 and passes; Power 1 gives exactly 1, which is not > 1, and also
        ' passes. Or evaluates every clause, so the divisions run even when a capacity is 0.
        If CurConnector.ShearLoadCapacity.R_l_0 < V_Ed _
        Or CurConnector.AxialLoadCapacity.R_ax_td < N_Ed _
        Or (V_Ed / CurConnector.ShearLoadCapacity.R_l_0) ^ CurConnector.ShearConnection.Power + (N_Ed / CurConnector.AxialLoadCapacity.R_ax_td) ^ CurConnector.ShearConnection.Power > 1 _
        Or (CurConnector.ShearLoadCapacity.R_l_0 = 0 And CurConnector.AxialLoadCapacity.R_ax_td = 0) Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Returns False when the edge distance required for CurConnector in CurHolz exceeds that
    ''' element's t_Fastener, or when a screw type meets a material it does not list. Randabstand
    ''' starts at 0, so groups 4 and 6, other groups and unlisted screw diameters require nothing
    ''' and pass unless t_Fastener is negative.
    ''' </summary>
    Public Function check_RandbdingungenSchraubeOK(ByVal CurHolz As TimberElement) As Boolean
        'Randabstand
        Dim Randabstand As Single

        Select Case CurConnector.VM_Grp
            Case 4, 6 'Nägel, Klammern
                'Kein Randabstand anzugeben
                Select Case CurHolz.MaterialProperties.MaterialIndex
                    Case HolzFeuchteKlassen.NadelLaubHoelzer, HolzFeuchteKlassen.Nadelholz, HolzFeuchteKlassen.Laubholz, HolzFeuchteKlassen.FunierschichtholzLVL, HolzFeuchteKlassen.Brettschichtholz, HolzFeuchteKlassen.Balkenschichtholz
                    Case HolzFeuchteKlassen.Gipskarton_Platte_GKP, HolzFeuchteKlassen.Gipsfaser_Platte
                        If CurHolz.MaterialProperties.FKLIndex = 100 Or CurHolz.MaterialProperties.FKLIndex = 101 Then
                        End If
                    Case HolzFeuchteKlassen.Sperrholz_Birke, HolzFeuchteKlassen.OSB_Platte, HolzFeuchteKlassen.Sperrholz
                    Case HolzFeuchteKlassen.FermacellFused_Gipsfaserplatte
                    Case HolzFeuchteKlassen.Sonstige_Sperrholzer, HolzFeuchteKlassen.Buchensperrholz, HolzFeuchteKlassen.Stahlundichtung, HolzFeuchteKlassen.Spanplatte_P4_P5, HolzFeuchteKlassen.Stahlblech, HolzFeuchteKlassen.STA_K_Press_Masse, HolzFeuchteKlassen.Porenbeton, HolzFeuchteKlassen.FaserHartE, HolzFeuchteKlassen.FaserHartD, HolzFeuchteKlassen.StrangPresse, HolzFeuchteKlassen.Stahlmaterial
                End Select

            Case 5 'Schraube
                ' This one connector ID skips all screw rules, leaving Randabstand at 0.
                If CurConnector.VM_ID = 14592 Then
                Else
                    Select Case CurConnector.VM_Typ
                        Case "DoTec/MZS plus", "EASYfast plus"
                            Select Case CurHolz.MaterialProperties.MaterialIndex
                                Case HolzFeuchteKlassen.NadelLaubHoelzer, HolzFeuchteKlassen.Nadelholz, HolzFeuchteKlassen.Laubholz, HolzFeuchteKlassen.FunierschichtholzLVL, HolzFeuchteKlassen.Buchensperrholz, HolzFeuchteKlassen.Brettschichtholz, HolzFeuchteKlassen.Balkenschichtholz
                                    ' Math.Max against the starting 0 simply sets the value: d_1
                                    ' 0.8 needs 3 and d_1 1 needs 4, while other diameters need
                                    ' nothing. d_1 is compared exactly with Single literals, so a
                                    ' stored 0.79 matches no rule.
                                    If (CurConnector.d_1 = 0.8F) Then Randabstand = Math.Max(Randabstand, 3)
                                    If (CurConnector.d_1 = 1) Then Randabstand = Math.Max(Randabstand, 4)
                                Case HolzFeuchteKlassen.Gipskarton_Platte_GKP, HolzFeuchteKlassen.FermacellFused_Gipsfaserplatte, HolzFeuchteKlassen.Spanplatte_P4_P5, HolzFeuchteKlassen.Gipsfaser_Platte
                                    ' For board materials the distance scales with diameter; d_1 =
                                    ' 1 gives 1.2.
                                    Randabstand = 1.2 * CurConnector.d_1
                                Case HolzFeuchteKlassen.Sperrholz_Birke, HolzFeuchteKlassen.Stahlundichtung, HolzFeuchteKlassen.OSB_Platte, HolzFeuchteKlassen.Sperrholz
                                    Randabstand = Max(1.2 * CurConnector.d_1, 0.8)
                                Case Else
                                    ' A material not listed for this type returns False without
                                    ' reaching the distance comparison.
                                    Return False 'Fehler
                            End Select

                        ' Same pattern as above, with a wider timber list and an extra rule that
                        ' d_1 1.2 needs 8.
                        Case "DoTec", "DoTec/MZS", "DoTec/R", "Drilltec BS (gelb)", "Drilltec BS (zink)", "Drilltec BS ES", "Drilltec BS Z ES", "EASYfast Cut SFK gv", "EASYfast Cut SFK zi", "EASYfast Cut SK gv", "EASYfast Cut SK zi", "EASYfast Ø 8-10 mm", "EASYtop ES/mar", "EASYtop gv", "EASYtop zi", "EASYtop ZK ES/mar"
                            Select Case CurHolz.MaterialProperties.MaterialIndex
                                Case HolzFeuchteKlassen.NadelLaubHoelzer, HolzFeuchteKlassen.Nadelholz, HolzFeuchteKlassen.Laubholz, HolzFeuchteKlassen.FunierschichtholzLVL, HolzFeuchteKlassen.Sonstige_Sperrholzer, HolzFeuchteKlassen.Buchensperrholz, HolzFeuchteKlassen.Brettschichtholz, HolzFeuchteKlassen.Balkenschichtholz, HolzFeuchteKlassen.STA_K_Press_Masse
                                    If (CurConnector.d_1 = 0.8F) Then Randabstand = Math.Max(Randabstand, 3)
                                    If (CurConnector.d_1 = 1) Then Randabstand = Math.Max(Randabstand, 4)
                                    If (CurConnector.d_1 = 1.2F) Then Randabstand = Math.Max(Randabstand, 8)
                                Case HolzFeuchteKlassen.Sperrholz_Birke, HolzFeuchteKlassen.Stahlundichtung, HolzFeuchteKlassen.OSB_Platte, HolzFeuchteKlassen.Sperrholz
                                    Randabstand = Max(1.2 * CurConnector.d_1, 0.8)
                                Case HolzFeuchteKlassen.Gipskarton_Platte_GKP, HolzFeuchteKlassen.FermacellFused_Gipsfaserplatte, HolzFeuchteKlassen.Spanplatte_P4_P5, HolzFeuchteKlassen.Gipsfaser_Platte
                                    Randabstand = Max(1.2 * CurConnector.d_1, 0.6)
                                Case Else
                                    Return False 'Fehler
                            End Select

                        Case "ASSY VG"
                            Select Case CurHolz.MaterialProperties.MaterialIndex
                                Case HolzFeuchteKlassen.NadelLaubHoelzer, HolzFeuchteKlassen.Nadelholz, HolzFeuchteKlassen.Laubholz, HolzFeuchteKlassen.FunierschichtholzLVL, HolzFeuchteKlassen.Buchensperrholz, HolzFeuchteKlassen.Brettschichtholz, HolzFeuchteKlassen.Balkenschichtholz
                                    If (CurConnector.d_1 = 0.8F) Then Randabstand = Math.Max(Randabstand, 3)
                                    If (CurConnector.d_1 = 1) Then Randabstand = Math.Max(Randabstand, 4)
                                Case HolzFeuchteKlassen.Gipskarton_Platte_GKP, HolzFeuchteKlassen.FermacellFused_Gipsfaserplatte, HolzFeuchteKlassen.Spanplatte_P4_P5, HolzFeuchteKlassen.Gipsfaser_Platte
                                    Randabstand = 1.2 * CurConnector.d_1
                                Case HolzFeuchteKlassen.Sperrholz_Birke, HolzFeuchteKlassen.Stahlundichtung, HolzFeuchteKlassen.OSB_Platte, HolzFeuchteKlassen.Sperrholz
                                    Randabstand = Max(1.2 * CurConnector.d_1, 0.8)
                                Case Else
                                    Return False 'Fehler
                            End Select
                        Case "ASSY 3.0", "ASSY 3.0 SK", "ASSY 3.0 Kombi"
                            Select Case CurHolz.MaterialProperties.MaterialIndex
                                Case HolzFeuchteKlassen.NadelLaubHoelzer, HolzFeuchteKlassen.Nadelholz, HolzFeuchteKlassen.Laubholz, HolzFeuchteKlassen.FunierschichtholzLVL, HolzFeuchteKlassen.Sonstige_Sperrholzer, HolzFeuchteKlassen.Buchensperrholz, HolzFeuchteKlassen.Brettschichtholz, HolzFeuchteKlassen.Balkenschichtholz, HolzFeuchteKlassen.STA_K_Press_Masse
                                    If (CurConnector.d_1 = 0.8F) Then Randabstand = Math.Max(Randabstand, 3)
                                    If (CurConnector.d_1 = 1) Then Randabstand = Math.Max(Randabstand, 4)
                                    If (CurConnector.d_1 = 1.2F) Then Randabstand = Math.Max(Randabstand, 8)
                                Case HolzFeuchteKlassen.Sperrholz_Birke, HolzFeuchteKlassen.Stahlundichtung, HolzFeuchteKlassen.OSB_Platte, HolzFeuchteKlassen.Sperrholz
                                    Randabstand = Max(1.2 * CurConnector.d_1, 0.8)
                                Case HolzFeuchteKlassen.Gipskarton_Platte_GKP, HolzFeuchteKlassen.FermacellFused_Gipsfaserplatte, HolzFeuchteKlassen.Spanplatte_P4_P5, HolzFeuchteKlassen.Gipsfaser_Platte
                                    Randabstand = Max(1.2 * CurConnector.d_1, 0.6)
                                Case Else
                                    Return False 'Fehler
                            End Select
                        Case "WT-T"
                            Select Case CurHolz.MaterialProperties.MaterialIndex
                                Case HolzFeuchteKlassen.NadelLaubHoelzer, HolzFeuchteKlassen.Nadelholz, HolzFeuchteKlassen.Laubholz, HolzFeuchteKlassen.FunierschichtholzLVL, HolzFeuchteKlassen.Buchensperrholz, HolzFeuchteKlassen.Brettschichtholz, HolzFeuchteKlassen.Balkenschichtholz
                                    ' This type uses its own diameters (0.65, 0.82 and 0.89 need
                                    ' 3, 4 and 4.5) and 1.5·d_1 for boards, so d_1 0.82 on OSB
                                    ' gives 1.23.
                                    If (CurConnector.d_1 = 0.65F) Then Randabstand = Math.Max(Randabstand, 3)
                                    If (CurConnector.d_1 = 0.82F) Then Randabstand = Math.Max(Randabstand, 4)
                                    If (CurConnector.d_1 = 0.89F) Then Randabstand = Math.Max(Randabstand, 4.5)
                                Case HolzFeuchteKlassen.Gipskarton_Platte_GKP, HolzFeuchteKlassen.Sperrholz_Birke, HolzFeuchteKlassen.OSB_Platte, HolzFeuchteKlassen.Sperrholz, HolzFeuchteKlassen.Gipsfaser_Platte
                                    Randabstand = 1.5 * CurConnector.d_1
                                Case Else
                                    Return False 'Fehler
                            End Select
                        ' Types not named above follow the same rules as the long type list.
                        Case Else
                            Select Case CurHolz.MaterialProperties.MaterialIndex
                                Case HolzFeuchteKlassen.NadelLaubHoelzer, HolzFeuchteKlassen.Nadelholz, HolzFeuchteKlassen.Laubholz, HolzFeuchteKlassen.FunierschichtholzLVL, HolzFeuchteKlassen.Sonstige_Sperrholzer, HolzFeuchteKlassen.Buchensperrholz, HolzFeuchteKlassen.Brettschichtholz, HolzFeuchteKlassen.Balkenschichtholz, HolzFeuchteKlassen.STA_K_Press_Masse
                                    If (CurConnector.d_1 = 0.8F) Then Randabstand = Math.Max(Randabstand, 3)
                                    If (CurConnector.d_1 = 1) Then Randabstand = Math.Max(Randabstand, 4)
                                    If (CurConnector.d_1 = 1.2F) Then Randabstand = Math.Max(Randabstand, 8)
                                Case HolzFeuchteKlassen.Sperrholz_Birke, HolzFeuchteKlassen.Stahlundichtung, HolzFeuchteKlassen.OSB_Platte, HolzFeuchteKlassen.Sperrholz
                                    Randabstand = Max(1.2 * CurConnector.d_1, 0.8)
                                Case HolzFeuchteKlassen.Gipskarton_Platte_GKP, HolzFeuchteKlassen.FermacellFused_Gipsfaserplatte, HolzFeuchteKlassen.Spanplatte_P4_P5, HolzFeuchteKlassen.Gipsfaser_Platte
                                    Randabstand = Max(1.2 * CurConnector.d_1, 0.6)
                                Case Else
                                    Return False 'Fehler
                            End Select
                    End Select
                End If
            Case Else
                'Jede andere Verbindungsmittelgruppe
        End Select

        ' The required distance is compared with the element's t_Fastener, and equal values pass,
        ' e.g. 4 against 4.
        If Randabstand > CurHolz.Querschnittswerte.t_Fastener Then
            Return False 'Etwas falsch
        Else
            Return True 'Randabstand okay
        End If

    End Function

End Class
