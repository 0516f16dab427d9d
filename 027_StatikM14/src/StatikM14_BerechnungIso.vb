' Sizes the fastener groups that join an existing timber beam to a timber or steel reinforcement,
' for every connector in the connector list. Nachweis_M14_ForAllScrews drives each run in a fixed
' order. It loads material and section data, then builds the factored load combinations once
' through set_Parameter. For each connector it then calls check_FastenerProperties for geometry
' and capacities, and check_Elements to grow the group until member stresses, fastener capacity
' and deflections pass. Both checks read and write the private Cur fields for the connector, its
' capacity list and its calculation parameters, so those fields must be set before either check
' runs. Results go back into each connector's VM_Okay, SingleParamterList1 and ToolTipText.
Imports System.Math
Imports StatikElemente
Imports StatikVerbindungsmittelAllgemein


''' <summary>
''' Checks the reinforcement of existing timber beams for every connector in MyConnectorList and
''' writes the result into each connector. nVM_je_Grp and SteelSpacing are shared by all
''' connectors and are set again for each connector.
''' </summary>
Public Class StatikM14_BerechnungIso

#Region "Datendeklaration"
    '===============================================
    '
    '       Deklaration der Daten des Basismoduls durchführen
    '
    '===============================================


#Region "Nachweis"
    ''' <summary>
    ''' Systemlänge
    ''' </summary>
    ''' <remarks></remarks>
    Public LSys As Single
    ''' <summary>
    ''' Anzahl der Bauteile je Fuge
    ''' </summary>
    ''' <remarks></remarks>
    Public nBauteile As Integer

    ''' <summary>
    ''' Stahl oder Holzverstärkt
    ''' </summary>
    ''' <remarks></remarks>
    Public VerstaerkungHolz As Boolean

    ''' <summary>
    ''' Winkel der Verbindungsmittel
    ''' </summary>
    ''' <remarks>0 Grad = vertikal (Passiv);  90 Grad = Active</remarks>
    Public AngleFastenerGRAD As Single
    ''' <summary>
    ''' Radian form of AngleFastenerGRAD. It is derived at the start of Nachweis_M14_ForAllScrews
    ''' and read by both checks, so it holds no valid value until that method has run. Example: 45
    ''' degrees gives about 0.785.
    ''' </summary>
    Private AngleFastenerRAD As Single
    ''' <summary>
    ''' Quarter turn in radians, PI / 2. It is the grain angle of both timber members and the base
    ''' from which the fastener angle is subtracted.
    ''' </summary>
    Private Const PI_Halbe As Single = PI / 2
    ''' <summary>
    ''' Ausführung in Doppelreihe
    ''' </summary>
    ''' <remarks></remarks>
    Public FastenerCouple As Boolean
    ''' <summary>
    ''' [cm] Holzverstärkung an den Rändern
    ''' 0, wenn durchgehende Verstärkung
    ''' </summary>
    ''' <remarks></remarks>
    Public aVerstaerkung As Single
    ''' <summary>
    ''' legt fest, ob die Holzverstärkung Verstärkung oder vorhanden ist
    ''' </summary>
    ''' <remarks></remarks>
    Public RichtungVH As Boolean
    Public check_GTN As Boolean
    Public check_Eigenfrequenz As Boolean
    ''' <summary>
    ''' Anteil am gesamten aufzunehmenden Moment des Bauteils
    ''' </summary>
    ''' <remarks> Zerrieglel I:  A_Combi.Max_M_ReI/Nbauteile / (Load_Y_ReI_Combi * L_sys / 8)
    ''' Zerrieglel II:  A_Combi.Max_M_ReI / (Load_Y_ReI_Combi * L_sys / 8)
    ''' Faktor             M_old  / (Load_Y_ReI_combi * L_sys / 8)</remarks>
    Public FaktorOld As Single
    ''' <summary>
    ''' Share of the total bending stiffness carried by the reinforcement, EI_1 / EI_ges; together
    ''' with FaktorOld it sums to 1.
    ''' </summary>
    Public FaktorReI As Single
    ''' <summary>
    ''' Trägheitsbeiwert 
    ''' </summary>
    ''' <remarks>m = (Nvm_grp - 1) / (3 - 4 / (Nvm_grp - 1)^2) ' = xi * gamma_xi + (1 - xi) * gamma_B
    '''Zerrieglel I:  2 * n / (3 - 4 / n^2) * (xi * gamma_xi + (1 - xi) * gamma_B) * Load_Y_sum_combi * L_sys ^ 2 / (8 * Steps(Siegler) * 100)</remarks>
    Public m As Single
    ''' <summary>
    ''' Steifigkeitsverältnis Holz zu Stahl
    ''' </summary>
    ''' <remarks></remarks>
    Public k As Single
    ''' <summary>
    ''' Biegesteifigkeit der Stahleinlage
    ''' </summary>
    ''' <remarks></remarks>
    Public EI_1 As Single
    ''' <summary>
    ''' Biegesteifigkeit des Holzelements
    ''' </summary>
    ''' <remarks></remarks>
    Public EI_2 As Single
    ''' <summary>
    ''' Sum EI_1 + EI_2, set in set_Parameter; it is the divisor of both stiffness shares.
    ''' </summary>
    Public EI_ges As Single
    Public l_ef1 As Single
    Public l_ef2 As Single
    ''' <summary>
    ''' Durchgehende Verbindungsmittel
    ''' </summary>
    ''' <remarks></remarks>
    Public SchraubeDurchgehend As Boolean
    ''' <summary>
    ''' Abstand der Verbindungsmittelreihen untereinander
    ''' </summary>
    ''' <remarks></remarks>
    Public eFastener As Single
    ''' <summary>
    ''' Anzahl an Verbindungsmitteln je Gruppe
    ''' </summary>
    ''' <remarks></remarks>
    Public nVM_je_Grp As Integer
    ''' <summary>
    ''' Fasteners per group across the member height (point rows); check_Elements limits this count
    ''' by Punktreihen_max.
    ''' </summary>
    Public nVM_vertikal As Integer
    ''' <summary>
    ''' Head rows per group along the span; check_Elements gives up once this exceeds
    ''' Kopfreihen_max.
    ''' </summary>
    Public nVM_horizontal As Integer
    ''' <summary>
    ''' Number of fastener groups, set by the caller and only read here. It enters as nVM_Grp - 1 in
    ''' the inertia factor m and in max_M_ReI, and as 2 * nVM_Grp - 1 in the head-row limit.
    ''' </summary>
    Public nVM_Grp As Integer
    ''' <summary>
    ''' Database link created in the constructor and handed to the material, connector, output and
    ''' load-effect objects; check_Elements also reads the steel partial factor from it.
    ''' </summary>
    Private CurDBConnect As MyDBCom.DBManagement
    ''' <summary>
    ''' Service class key. It is passed to every load record, to k_def for the creep stiffness and
    ''' to the capacity calls get_R_l and get_R_ax.
    ''' </summary>
    Public NKL_ID As Integer
    Public NKL_Text As String
    Public LED_Text As String 'Einwirkungskombination für die Leistungen
#End Region

#Region "Bauteil"
    ''' <summary>
    ''' Material and strength class keys, applied to TimberElementOld by set_MaterialProperties at
    ''' the start of each run; the ReI pair below does the same for the timber reinforcement.
    ''' </summary>
    Public MatKeyTimberElementOld, FKLKeyTimberElementOld As String
    Public TimberElementOld As New StatikElemente.TimberElement   'TimberElement
    Public MatKeyTimberElementReI, FKLKeyTimberElementReI As String
    Public TimberElementReI As New StatikElemente.TimberElement   'TimberElement
    ''' <summary>
    ''' Steel reinforcement. Its Iy and E feed EI_1, and it becomes the connector's SteelPlate when
    ''' VerstaerkungHolz is False.
    ''' </summary>
    Public SteelElement As New StatikElemente.SteelELement


#End Region

#Region "Verbindungsmittel"
    ''' <summary>
    ''' Spacing set for the steel plate. check_FastenerProperties swaps in a new object for
    ''' connector groups 4 to 6, so the connector loop sets it back to the value held on entry
    ''' before each connector.
    ''' </summary>
    Public SteelSpacing As New StatikVerbindungsmittelAllgemein.FastenerSpacings 'Abstände für das Stahlelement
#End Region

#Region "GroundLoad for Analysis"
    'General Loads for Fasteneranalysis
    Private M13ListOfLoadEffects As Lastenmanagement.ListOfStandardLoadEffects 'beinhaltet die Datenbank der Standardlastfälle und den Standard-Import-Assistenten
    ''' <summary>
    ''' Three keys into M13ListOfLoadEffects, set by the caller. Position j matches ExternalLoads(j)
    ''' and load key j in every load bean.
    ''' </summary>
    Public StandardLoadEffectsIndexList(2) As Integer 'Liste mit allen Eigenlastfallkennungen (Key), die für den Import verwendet werden sollen, Die erste Position steht für den Eigelelastfall
    ''' <summary>
    ''' Filled from the keys above at the start of each run. Each entry's OriginID selects the load
    ''' origin, and its Xi2 splits the load into a creep part and a short-term part in the
    ''' serviceability sums.
    ''' </summary>
    Public StandardLoadEffectsList(2) As Lastenmanagement.StandardLoadEffect  'Kopie von den entsprechenden Eigenlastfällen  (Index +1)

#End Region

#Region "Combination of GroundLoad"

    ''' <summary>
    ''' Three external loads, one per standard load effect, set by the caller. The factor matrices
    ''' weight them to form CombinatedLoads and the deflections.
    ''' </summary>
    Public ExternalLoads(2) As Single 'Einflusslinien mit Lasten multipliziert ohne Momente (Umgerechnet in Fugenkraft) und Momenten im System x-Richtung und z-Richtung nach dem Theorie I. Ordnung
    ''' <summary>
    ''' One two-element array per combination. Index 0 is the sum of factor times ExternalLoads.
    ''' Index 1 comes from the matrix's last row; it is used as KLED and, through CInt, as the index
    ''' into F_Rd_horizontal.
    ''' </summary>
    Public CombinatedLoads As New List(Of Single())  'Lastvektor mit allen Verhältnisbeiwerten -> entsteht durch Multiplikation der Permutationsmatrix mit den äußeren Lasten

#End Region

#Region "Combination of FugeForce"
    Public CombinatedForcesOld As New List(Of FiniteElementeMethode.InternalForce)
    Public CombinatedForcesReI As New List(Of FiniteElementeMethode.InternalForce)
    ''' <summary>
    ''' Index of the combination with the largest absolute load; check_Elements writes it only when
    ''' aVerstaerkung is 0.
    ''' </summary>
    Public maxETA_Combination As Integer
#End Region

    ''' <summary>
    ''' Fastener distance input. A value above 0 rejects every connector whose KopfformID is not
    ''' "Zylinderkopf". Otherwise it adds to the minimum head widths and serves as Setztiefe when
    ''' there is no free shank length.
    ''' </summary>
    Public sFastener As Single

    ''' <summary>
    ''' Friction share added to the axial capacity when forming the horizontal capacity of inclined
    ''' fasteners; with the default 0 only the cosine term remains.
    ''' </summary>
    Public ETA_friction As Single = 0.0
#Region "Nachweis der Ganzen Verbindung"


    ''' <summary>
    ''' Connector catalogue for this module; its order defines the positions in the two lists below.
    ''' </summary>
    Public MyConnectorList As StatikVerbindungsmittelAllgemein.ConnectorListManagement
    Private CurConnector As StatikVerbindungsmittelAllgemein.TypeConnector
    ''' <summary>
    ''' One capacity list per connector, added in constructor order and looked up by
    ''' CurConnector.ID, so each ID must equal that connector's position in the list.
    ''' </summary>
    Public FastenerLoadCapicities As New List(Of StatikVerbindungsmittelAllgemein.TypeConnectorCapacityList)
    Private CurFastenerLoadCapicity As StatikVerbindungsmittelAllgemein.TypeConnectorCapacityList
    ''' <summary>
    ''' One parameter set per connector, with the same order and lookup as FastenerLoadCapicities.
    ''' check_Elements and the serviceability routine write their results into the current entry.
    ''' </summary>
    Public CalculationParameters As New List(Of StatikM14_CalculationParameter)
    Private CurCalculationParameters As StatikM14_CalculationParameter

    Public OutputObj As StatikM14_AusgabeIso

#End Region

#Region "Public Constants"
    Public ModulKennung As String = "Modul14"
    Public SachbearbeiterName As String = ""
    Public SachbearbeiterTel As String = ""
    Public SachbearbeiterFax As String = ""
#End Region

#Region "Private Functions"
    ''' <summary>
    ''' Factor matrix from the stress-analysis load bean. Row j holds the factors of load j, the
    ''' last row supplies the second value of each CombinatedLoads entry, and each column is one
    ''' combination.
    ''' </summary>
    Public LoadFactorMatrixStressAnalysis(,) As Single
#End Region

#End Region


#Region "Main"
    ''' <summary>
    ''' New allows the class to provide a new instance of the class
    ''' </summary>
    ''' <remarks>Managment the data base, create the tree View, set the defaults and loads the main form for the input. 
    ''' Run the module to user request. </remarks>
    Sub New(ByVal MyFirm As String, ByVal MyKennungSpracheInput As String, ByVal MyKennungSpracheOutput As String, ByVal MyKennungKatalog As String, _
    ByVal MyKennungTimberCode As String, ByVal MyKennungTimberNA As String, _
    ByVal MyKennungLoadsCode As String, ByVal MyKennungLoadsNA As String)

        '=======================================================
        '       Initialisieren des Moduls
        '       (1) Referenz auf die Datenbank
        '       (2) Referenz auf die Ausgabedatenbank
        '       (3) Verbindungsmittelliste erstellen
        '=======================================================

        CurDBConnect = New MyDBCom.DBManagement(MyFirm, MyKennungSpracheInput, MyKennungSpracheOutput, MyKennungKatalog, _
                                                MyKennungTimberCode, MyKennungTimberNA, MyKennungLoadsCode, MyKennungLoadsNA)
        ' Each timber member gets its own material manager on the shared database link;
        ' set_MaterialProperties fills them later from the keys.
        TimberElementOld.MaterialProperties = New MaterialVerwalten.MaterialManagement(CurDBConnect)
        TimberElementReI.MaterialProperties = New MaterialVerwalten.MaterialManagement(CurDBConnect)

        ' The connector list is read once here. The loop below adds one parameter set and one
        ' capacity list per connector, which keeps the three collections aligned by position.
        MyConnectorList = New StatikVerbindungsmittelAllgemein.ConnectorListManagement(CurDBConnect, "Modul14")
        For Each CurConnector In MyConnectorList.ConnectorList
            CurCalculationParameters = New StatikM14_CalculationParameter
            CalculationParameters.Add(CurCalculationParameters)
            CurFastenerLoadCapicity = New StatikVerbindungsmittelAllgemein.TypeConnectorCapacityList
            FastenerLoadCapicities.Add(CurFastenerLoadCapicity)
        Next

        OutputObj = New StatikM14_AusgabeIso(CurDBConnect)

        ' Holds the standard load effects that Nachweis_M14_ForAllScrews picks through
        ' StandardLoadEffectsIndexList.
        M13ListOfLoadEffects = New Lastenmanagement.ListOfStandardLoadEffects(CurDBConnect)
        '=======================================================
        '       Das Modul kann nun ausgeführt werden
        '=======================================================
    End Sub


#End Region
#Region "Nachweis"
    ''' <summary>
    ''' Every public input must be set first: keys, sections, LSys, nBauteile, nVM_Grp, angle,
    ''' spacings, ExternalLoads and the three load-effect keys. The order below matters: angle and
    ''' materials before set_Parameter, load effects before the combinations, and the shared
    ''' combinations before the per-connector checks.
    ''' </summary>
    Public Sub Nachweis_M14_ForAllScrews()
        Dim i As Integer
        Dim bol_Nachweis As Boolean
        Dim bolSpalte, bolZeile As Boolean

        Dim sFastenerInput As Single
        ' Holds the spacing set present on entry so each connector starts from it, because
        ' check_FastenerProperties may replace SteelSpacing.
        Dim SteelSpacingInput As StatikVerbindungsmittelAllgemein.FastenerSpacings = SteelSpacing

        '---setzen der Weiteren Parameter
        sFastenerInput = sFastener

        ' Degrees to radians. For example, 90 gives PI / 2, which makes the fastener-to-element
        ' angle below 0; an input of 0 makes that angle PI / 2.
        AngleFastenerRAD = AngleFastenerGRAD / 180 * PI

        '---Setzen der Bauteilparameter aus den Definitionen
        TimberElementOld.set_MaterialProperties(MatKeyTimberElementOld, FKLKeyTimberElementOld)
        ' Section values are recomputed here because set_Parameter reads Iy right afterwards.
        TimberElementOld.Querschnittswerte.Set_RechteckQuerschnitt()
        ' Grain and load angles are fixed at a right angle; only the fastener-to-element angle
        ' follows the input, e.g. 60 degrees gives PI / 6.
        TimberElementOld.ALFA_RAD_FastenerGrain = PI_Halbe
        TimberElementOld.ALFA_RAD_FastenerElement = PI_Halbe - AngleFastenerRAD
        TimberElementOld.ALFA_RAD_LoadGrain = PI_Halbe

        TimberElementReI.set_MaterialProperties(MatKeyTimberElementReI, FKLKeyTimberElementReI)
        TimberElementReI.Querschnittswerte.Set_RechteckQuerschnitt()
        TimberElementReI.ALFA_RAD_FastenerGrain = PI_Halbe
        TimberElementReI.ALFA_RAD_FastenerElement = PI_Halbe - AngleFastenerRAD
        TimberElementReI.ALFA_RAD_LoadGrain = PI_Halbe


        ' Copies exactly three effects; index i lines up with ExternalLoads(i) and with load keys
        ' 0 to 2 in all combination routines.
        For i = 0 To 2
            StandardLoadEffectsList(i) = M13ListOfLoadEffects.StandardLoadEffects(StandardLoadEffectsIndexList(i))
        Next

        '-- Vorberechnungen, die für alle Verbindungsmittelanzahlen verwendet werden können
        set_Parameter()

        '-- Ausgabeparameter setzen
        For Each CurConnector In MyConnectorList.ConnectorList
            Dim curAusgabeString As String
            SteelSpacing = SteelSpacingInput

            ' The lookup by ID relies on IDs matching the positions set in the constructor.
            CurFastenerLoadCapicity = FastenerLoadCapicities(CurConnector.ID)
            CurCalculationParameters = CalculationParameters(CurConnector.ID)
            ' Cleared first so that a rejected connector ends with an empty list.
            CurConnector.SingleParamterList1.Clear()
            ' A positive sFastener is allowed only with a "Zylinderkopf" head. Any other head
            ' leaves bolZeile False, and the connector is marked not okay without running either
            ' check.
            If sFastener > 0.0 And CurConnector.KopfformID <> "Zylinderkopf" Then
                bolZeile = False
            Else
                bolZeile = True
                ' The geometry and capacity check runs first. check_Elements runs only when it
                ' passes, because it reads the member assignments, spacings and capacities
                ' prepared there.
                bolSpalte = check_FastenerProperties()

                If bolSpalte = True Then
                    bol_Nachweis = check_Elements()
                End If

            End If
            ' All three flags must hold. When bolZeile is False, bolSpalte and bol_Nachweis may
            ' still hold values from an earlier connector, and the And with bolZeile masks them.
            If bolZeile = True And bolSpalte = True And bol_Nachweis = True Then
                CurConnector.VM_Okay = True

                ' Fixed order: group count, head rows, point rows, spacing, taken as
                ' check_Elements left them.
                CurConnector.SingleParamterList1.Add(nVM_Grp)
                CurConnector.SingleParamterList1.Add(nVM_horizontal)
                CurConnector.SingleParamterList1.Add(nVM_vertikal)
                CurConnector.SingleParamterList1.Add(eFastener)

                If aVerstaerkung = 0 Then
                    ' Continuous reinforcement: the type, then d_1 and l_s scaled by 10, then the
                    ' spacing. For example, d_1 0.8, l_s 16 and eFastener 12.5 give
                    ' "8.0x160e=12.5cm" after the type.
                    CurConnector.ToolTipText = CurConnector.VM_Typ & " " & (CurConnector.d_1 * 10).ToString("0.0") & "x" & (CurConnector.l_s * 10).ToString("0") & "e=" & eFastener.ToString("0.0") & "cm"
                Else
                    ' Edge reinforcement: the layout comes first, e.g. 3 groups of 2 by 2
                    ' fasteners give "3x2x2 x " before the type.
                    CurConnector.ToolTipText = nVM_Grp & "x" & nVM_horizontal & "x" & nVM_vertikal & " x " & CurConnector.VM_Typ & " " & (CurConnector.d_1 * 10).ToString("0.0") & "x" & (CurConnector.l_s * 10).ToString("0") & "e=" & eFastener.ToString("0.0") & "cm"
                End If
            Else
                CurConnector.VM_Okay = False
                CurConnector.ToolTipText = ""
            End If

            ' This resets sFastener to the value saved before the loop.
            sFastener = sFastenerInput
        Next

    End Sub
    ''' <summary>
    ''' Computes the values shared by all connectors: stiffness shares, the load combinations, and
    ''' the factors k and m. The caller ignores its result.
    ''' </summary>
    Private Function set_Parameter() As Boolean
        '==============================================================
        '       Voraussetzungen, die einmalig für alle Verbindungsmittel durchgeführt werden können
        '       - Eigenschaften für das Verstärkungselement
        '       - max. Schnittgröße
        '           - Vorbelastung durch Verstärkung

        '==============================================================

        If VerstaerkungHolz = True Then
            ' The nBauteile reinforcement parts act together, so their stiffness is multiplied;
            ' the checks later divide the reinforcement's load share by nBauteile to get the load
            ' per part.
            EI_1 = nBauteile * TimberElementReI.Querschnittswerte.Iy * TimberElementReI.MaterialProperties.E_0mean
        Else
            EI_1 = nBauteile * SteelElement.Querschnittswerte.Iy * SteelElement.E
        End If
        EI_2 = TimberElementOld.Querschnittswerte.Iy * TimberElementOld.MaterialProperties.E_0mean
        EI_ges = (EI_1 + EI_2)
        ' Stiffness shares split the full-beam load. Example: EI_1 2 and EI_2 6 give EI_ges 8,
        ' FaktorReI 0.25 and FaktorOld 0.75.
        FaktorReI = EI_1 / EI_ges
        FaktorOld = EI_2 / EI_ges

        ' The combinations depend only on ExternalLoads and the load effects, so they are built
        ' once here for all connectors.
        InternalForcesStressAnalysisCombination()

        ' Ratio of old-member to reinforcement stiffness; with the values above k is 3. It appears
        ' as 1 + k in F_90 and in GAMMA_f.
        k = EI_2 / EI_1
        ' Inertia factor from the group count. For example, nVM_Grp 3 gives 2 / (3 - 4 / 4) = 1,
        ' and nVM_Grp 4 gives 3 / (3 - 4 / 9), about 1.17.
        m = (nVM_Grp - 1) / (3.0 - 4.0 / (nVM_Grp - 1) ^ 2)

    End Function


    ''' <summary>
    ''' Raises nVM_je_Grp until the group passes all member and fastener checks for every
    ''' combination, or until the head rows run out. Returns False as soon as a geometry, member
    ''' or deflection limit cannot be met. nVM_je_Grp is reset and starts from 1 on each
    ''' call.
    ''' </summary>
    Private Function check_Elements() As Boolean
        '==============================================================
        '       Festlegen, ob eine Anzahl von Verbindungsmittel unter einer Gruppe vorhanden sein können
        '       - In Abhängigkeit zur Quertragfähigkeit und Vorbelastung
        '==============================================================

        Dim bol_ETA_old_okay As Boolean
        ' A fresh record for each combination and pass; records that pass the member checks are
        ' appended to the current parameter set.
        Dim loads_old As StatikM14_LoadsAndStresses

        ' Largest absolute combined load seen so far; as a local it starts at 0 on each call.
        Dim max_ETA_old, MinPunktreiheÜberstand As Single
        Dim nVM_PunktPressureCouple As Integer
        Dim Kopfreihen_max As Integer
        Dim Punktreihen_max As Integer
        Dim i As Integer
        Dim nPlatten As Integer


        ' The couple layout doubles the capacity counted per fastener position in both capacity
        ' checks below.
        If FastenerCouple = True Then
            nPlatten = 2
        Else
            nPlatten = 1
        End If
        '------ Geometrische Einschränkungen für die Verbindungsmittellängsrichtung in Abhängigkeit zum Verbindungsmitteltyp
        If CInt(AngleFastenerGRAD) = 90 Then
            If VerstaerkungHolz = True Then
                ' The usable height is the member height less two edge distances. If either member
                ' has nothing left, no fastener fits and the connector fails.
                If CurConnector.HeadElement.Querschnittswerte.h - 2 * CurConnector.HeadElementSpacing.a_2t < 0.0 Or CurConnector.PointElement.Querschnittswerte.h - 2 * CurConnector.PointElementSpacing.a_2t < 0.0 Then
                    Return False
                Else
                    CurCalculationParameters.h_ef_Fasteners = Min(CurConnector.HeadElement.Querschnittswerte.h - 2 * CurConnector.HeadElementSpacing.a_2t, CurConnector.PointElement.Querschnittswerte.h - 2 * CurConnector.PointElementSpacing.a_2t)
                    ' Point rows that fit in the usable height, counting both ends. Example: h_ef
                    ' 10 and a larger a_2 of 3 give Floor(3.33) + 1 = 4.
                    Punktreihen_max = Floor(CurCalculationParameters.h_ef_Fasteners / Max(CurConnector.HeadElementSpacing.a_2, CurConnector.PointElementSpacing.a_2)) + 1
                End If

            Else
                ' With steel reinforcement, the plate's h2c must also reach the head diameter d_k,
                ' and the plate's usable height joins the minimum.
                If CurConnector.SteelPlate.Querschnittswerte.h2c - CurConnector.d_k < 0.0 Or CurConnector.SteelPlate.Querschnittswerte.h - 2 * SteelSpacing.a_2t < 0.0 Or CurConnector.PointElement.Querschnittswerte.h - 2 * CurConnector.PointElementSpacing.a_2t < 0.0 Then
                    Return False
                Else
                    CurCalculationParameters.h_ef_Fasteners = Min(Min(CurConnector.SteelPlate.Querschnittswerte.h2c - CurConnector.d_k, CurConnector.SteelPlate.Querschnittswerte.h - 2 * SteelSpacing.a_2t), CurConnector.PointElement.Querschnittswerte.h - 2 * CurConnector.PointElementSpacing.a_2t)
                    Punktreihen_max = Floor(CurCalculationParameters.h_ef_Fasteners / Max(CurConnector.PointElementSpacing.a_2, SteelSpacing.a_2)) + 1
                End If
            End If
        Else
            ' Inclined fasteners get a single point row, so their groups can grow only by head
            ' rows.
            Punktreihen_max = 1
        End If
        '------ Geometrische Einschränkungen für die Verbindungsmittelquerrichtung in Abhängigkeit zum Verbindungsmitteltyp
        If CInt(AngleFastenerGRAD) = 90 Then
            If VerstaerkungHolz = True Then
                If RichtungVH = True Then
                    ' Head rows that fit in each group's share of the span: the span less the edge
                    ' strips is divided into 2 * nVM_Grp - 1 parts. Example: LSys 500,
                    ' aVerstaerkung 50, a_1c 10, nVM_Grp 3 and a_1 10 give (500 - 120) / 5 / 10 =
                    ' 7.6, which CInt rounds to 8.
                    Kopfreihen_max = CInt((LSys - 2 * (aVerstaerkung + CurConnector.HeadElementSpacing.a_1c)) / (2 * nVM_Grp - 1) / Max(CurConnector.HeadElementSpacing.a_1, CurConnector.PointElementSpacing.a_1))
                Else
                    Kopfreihen_max = CInt((LSys - 2 * (aVerstaerkung + CurConnector.PointElementSpacing.a_1c)) / (2 * nVM_Grp - 1) / Max(CurConnector.HeadElementSpacing.a_1, CurConnector.PointElementSpacing.a_1))
                End If
            Else
                ' Steel reinforcement compares the plate's spacings with the point member's, here
                ' and in the inclined branch.
                Kopfreihen_max = CInt((LSys - 2 * (aVerstaerkung + SteelSpacing.a_1c)) / (2 * nVM_Grp - 1) / Max(SteelSpacing.a_1, CurConnector.PointElementSpacing.a_1))
            End If
        Else
            If VerstaerkungHolz = True Then
                If RichtungVH = True Then
                    Kopfreihen_max = CInt((LSys - 2 * (aVerstaerkung + CurConnector.HeadElementSpacing.a_1cG)) / (2 * nVM_Grp - 1) / Max(CurConnector.HeadElementSpacing.a_1G, CurConnector.PointElementSpacing.a_1G))
                Else
                    Kopfreihen_max = CInt((LSys - 2 * (aVerstaerkung + CurConnector.PointElementSpacing.a_1cG)) / (2 * nVM_Grp - 1) / Max(CurConnector.HeadElementSpacing.a_1G, CurConnector.PointElementSpacing.a_1G))
                End If

            Else
                Kopfreihen_max = CInt((LSys - 2 * (aVerstaerkung + SteelSpacing.a_1c)) / (2 * nVM_Grp - 1) / Max(SteelSpacing.a_1, CurConnector.PointElementSpacing.a_1G))
            End If

        End If

        '--- Punktreihen
        nVM_vertikal = 1

        '------ Kopfreihen 
        nVM_horizontal = 1
        ' Each call starts from a single fastener per group, in one row and one column.
        nVM_je_Grp = 1

        ' Each pass checks all combinations for the current layout; bol_ETA_old_okay True means a
        ' check failed and the group must grow. With aVerstaerkung 0 no path sets it True, so the
        ' loop runs once and any failure returns False directly.
        Do

            '------- Geometrische Größen erstellen
            If CInt(AngleFastenerGRAD) = 90 Then
                If aVerstaerkung = 0 Then
                    If VerstaerkungHolz = True Then
                        ' Continuous reinforcement needs only the larger end distance of the two
                        ' members.
                        CurCalculationParameters.a1c = Max(CurConnector.HeadElementSpacing.a_1c, CurConnector.PointElementSpacing.a_1c)
                    Else
                        CurCalculationParameters.a1c = Max(SteelSpacing.a_1c, CurConnector.PointElementSpacing.a_1c)
                    End If
                Else
                    If VerstaerkungHolz = True Then
                        CurCalculationParameters.a1 = Max(CurConnector.HeadElementSpacing.a_1, CurConnector.PointElementSpacing.a_1)
                        If RichtungVH = True Then
                            ' Edge reinforcement moves the group centre inward by half the
                            ' head-row width, so a1c grows as rows are added. Example:
                            ' aVerstaerkung 50, a_1c 10, a1 8 and 3 head rows give 50 + 10 + 8 =
                            ' 68.
                            CurCalculationParameters.a1c = aVerstaerkung + CurConnector.HeadElementSpacing.a_1c + ((nVM_horizontal - 1) / 2 * CurCalculationParameters.a1)
                        Else
                            CurCalculationParameters.a1c = aVerstaerkung + CurConnector.PointElementSpacing.a_1c + ((nVM_horizontal - 1) / 2 * CurCalculationParameters.a1)
                        End If
                    Else
                        CurCalculationParameters.a1 = Max(SteelSpacing.a_1, CurConnector.PointElementSpacing.a_1)
                        CurCalculationParameters.a1c = aVerstaerkung + SteelSpacing.a_1c + ((nVM_horizontal - 1) / 2 * CurCalculationParameters.a1)
                    End If
                End If
            Else
                If aVerstaerkung = 0 Then
                    If VerstaerkungHolz = True Then
                        If FastenerCouple = True Then
                            ' For a couple, the spacing a1x between the pair is taken from the
                            ' larger member value and added to the end distance.
                            CurCalculationParameters.a1x = Max(CurConnector.HeadElementSpacing.a_1G_X, CurConnector.PointElementSpacing.a_1G_X)
                            CurCalculationParameters.a1c = Max(CurConnector.HeadElementSpacing.a_1cG, CurConnector.PointElementSpacing.a_1cG) + CurCalculationParameters.a1x
                        Else
                            CurCalculationParameters.a1c = Max(CurConnector.HeadElementSpacing.a_1cG, CurConnector.PointElementSpacing.a_1cG)
                        End If

                    Else
                        If FastenerCouple = True Then
                            CurCalculationParameters.a1x = (CurConnector.PointElementSpacing.a_1G_X)
                            ' With a steel plate, half the couple spacing is added instead of the
                            ' full amount.
                            CurCalculationParameters.a1c = Max(SteelSpacing.a_1c, CurConnector.PointElementSpacing.a_1c) + CurConnector.PointElementSpacing.a_1G_X / 2
                        Else
                            CurCalculationParameters.a1c = Max(SteelSpacing.a_1c, CurConnector.PointElementSpacing.a_1c)
                        End If
                    End If
                Else
                    If VerstaerkungHolz = True Then
                        CurCalculationParameters.a1x = Max(CurConnector.HeadElementSpacing.a_1G_X, CurConnector.PointElementSpacing.a_1G_X)
                        CurCalculationParameters.a1 = Max(CurConnector.HeadElementSpacing.a_1G, CurConnector.PointElementSpacing.a_1G)
                        If RichtungVH = True Then
                            ' Inclined case: the offset covers the head rows and the couple
                            ' spacing together, halved. Example: a1 6, a1x 4 and 2 head rows add
                            ' (6 + 4) / 2 = 5.
                            CurCalculationParameters.a1c = aVerstaerkung + CurConnector.HeadElementSpacing.a_1cG + ((nVM_horizontal - 1) * CurCalculationParameters.a1 + CurCalculationParameters.a1x) / 2
                        Else
                            CurCalculationParameters.a1c = aVerstaerkung + CurConnector.PointElementSpacing.a_1cG + ((nVM_horizontal - 1) * CurCalculationParameters.a1 + CurCalculationParameters.a1x) / 2
                        End If
                    Else
                        CurCalculationParameters.a1x = Max(SteelSpacing.a_1 / 2, CurConnector.PointElementSpacing.a_1G_X)
                        CurCalculationParameters.a1 = Max(SteelSpacing.a_1, CurConnector.PointElementSpacing.a_1G)
                        CurCalculationParameters.a1c = aVerstaerkung + SteelSpacing.a_1c + ((nVM_horizontal - 1) * CurCalculationParameters.a1 + CurCalculationParameters.a1x) / 2
                    End If

                End If
            End If

            '------
            If aVerstaerkung = 0 Then
                ' Continuous case: the spacing starts at a third of the span between the end
                ' distances, and the capacity check below may lower it. Example: LSys 600 and a1c
                ' 15 give 190.
                eFastener = (LSys - 2 * CurCalculationParameters.a1c) / 3
            Else
                ' Edge reinforcement uses grouped fasteners with no spacing, so eFastener stays 0.
                eFastener = 0
            End If
            ' Reset before each pass so that a failure of the previous layout does not carry over.
            bol_ETA_old_okay = False
            For i = 0 To CombinatedLoads.Count - 1

                '------- Bauteilnachweise

                loads_old = New StatikM14_LoadsAndStresses
                '--- Laden des Materials

                loads_old.SteelElementStresses.GAMMA_M = CurDBConnect.GAMMA_STEEL_EC3

                '------ Einlesen der Kräfte
                loads_old.CurForcesOld.Loads.NKL = NKL_ID
                ' Index 1 of the combination is the load duration value, given to both the record
                ' and its force object.
                loads_old.CurForcesOld.Loads.KLED = CombinatedLoads(i)(1)
                loads_old.KLED = CombinatedLoads(i)(1)
                If aVerstaerkung = 0 Then
                    ' Continuous case: simply supported span moment q L^2 / 8 and support shear q
                    ' L / 2, scaled by the old member's stiffness share. Example: q 0.02, LSys 500
                    ' and FaktorOld 0.75 give M_y 468.75 and V_z 3.75.
                    loads_old.CurForcesOld.Loads.M_y = FaktorOld * CombinatedLoads(i)(0) * LSys ^ 2 / 8
                    loads_old.CurForcesOld.Loads.V_z = FaktorOld * CombinatedLoads(i)(0) * LSys / 2

                    If Abs(CombinatedLoads(i)(0)) > Abs(max_ETA_old) Then
                        max_ETA_old = CombinatedLoads(i)(0)
                        maxETA_Combination = i
                    End If

                Else
                    ' Edge reinforcement: force transferred at each group from m, k and the end
                    ' distance. Example: m 1, q 0.01, LSys 500, a1c 50 and k 3 give 2500 * 1.35 /
                    ' (4 * 400 * 4), about 0.527.
                    loads_old.F_90 = m * CombinatedLoads(i)(0) * LSys ^ 2 * (1.25 + CurCalculationParameters.a1c / LSys) / (4 * (LSys - 2 * CurCalculationParameters.a1c) * (1 + k))
                    ' The reinforcement moment is that force times the distance between groups.
                    ' Continuing the example with nVM_Grp 3: 0.527 * 400 / 2, about 105.5, which
                    ' leaves M_old_m 312.5 - 105.5 = 207.
                    loads_old.max_M_ReI = loads_old.F_90 * (LSys - 2 * CurCalculationParameters.a1c) / (nVM_Grp - 1)
                    loads_old.M_old_m = CombinatedLoads(i)(0) * LSys ^ 2 / 8 - loads_old.max_M_ReI
                    ' Offset used to place the old member's maximum moment; in the example it is
                    ' 250 - 50 - 0.527 / 0.01, about 147.3.
                    loads_old.x = LSys / 2 - CurCalculationParameters.a1c - loads_old.F_90 / CombinatedLoads(i)(0)

                    If loads_old.x > 0 Then
                        ' For a positive offset, the larger of the moment at the group and the
                        ' moment at distance x is kept; otherwise only the moment at the group
                        ' counts.
                        loads_old.max_M_old = Max(CombinatedLoads(i)(0) * CurCalculationParameters.a1c * (LSys - CurCalculationParameters.a1c) / 2, CombinatedLoads(i)(0) * CurCalculationParameters.a1c * (LSys - CurCalculationParameters.a1c - 2 * loads_old.x + LSys * loads_old.x / CurCalculationParameters.a1c - loads_old.x ^ 2 / CurCalculationParameters.a1c) / 2 - loads_old.F_90 * loads_old.x)
                    Else
                        loads_old.max_M_old = CombinatedLoads(i)(0) * CurCalculationParameters.a1c * (LSys - CurCalculationParameters.a1c) / 2
                    End If
                    loads_old.CurForcesOld.Loads.M_y = loads_old.max_M_old
                    loads_old.CurForcesOld.Loads.V_z = CombinatedLoads(i)(0) * LSys / 2
                End If
                loads_old.CurForcesOld.StressAnalysisOkay(TimberElementOld, 0, 0, 0)

                '------- Bauteilspannungen-Nachweis
                If loads_old.CurForcesOld.ETA_BiegeZug > 1.0 Or loads_old.CurForcesOld.ETA_vz > 1.0 Then
                    If aVerstaerkung = 0 Then
                        Return False
                    Else
                        bol_ETA_old_okay = True
                        Exit For
                    End If
                Else
                    '------ Wiederholungen für die Verstärkung, wenn diese eine Holzverstärkung ist
                    If VerstaerkungHolz = True Then
                        loads_old.CurForcesReI.Loads.NKL = NKL_ID

                        loads_old.CurForcesReI.Loads.KLED = CombinatedLoads(i)(1)
                        If aVerstaerkung = 0 Then
                            ' Continuous case: the reinforcement's stiffness share of the
                            ' full-beam moment and shear, split over nBauteile parts.
                            loads_old.CurForcesReI.Loads.M_y = FaktorReI * CombinatedLoads(i)(0) * LSys ^ 2 / 8 / nBauteile
                            loads_old.CurForcesReI.Loads.V_z = FaktorReI * CombinatedLoads(i)(0) * LSys / 2 / nBauteile
                        Else
                            ' Edge case: each part carries its share of the group moment, and the
                            ' transferred force as shear.
                            loads_old.CurForcesReI.Loads.M_y = loads_old.max_M_ReI / nBauteile
                            loads_old.CurForcesReI.Loads.V_z = loads_old.F_90 / nBauteile
                        End If

                        loads_old.CurForcesReI.StressAnalysisOkay(TimberElementReI, 0, 0, 0)


                        If loads_old.CurForcesReI.ETA_BiegeZug > 1.0 Or loads_old.CurForcesReI.ETA_vz > 1.0 Then
                            If aVerstaerkung = 0 Then
                                Return False
                            Else
                                bol_ETA_old_okay = True
                                Exit For
                            End If
                        End If
                    Else

                        '----- Stahlverstärkung
                        If aVerstaerkung = 0 Then
                            loads_old.SteelElementStresses.Loads.M_y = FaktorReI * CombinatedLoads(i)(0) * LSys ^ 2 / 8 / nBauteile
                            loads_old.SteelElementStresses.Loads.V_z = FaktorReI * CombinatedLoads(i)(0) * LSys / 2 / nBauteile
                        Else
                            loads_old.SteelElementStresses.Loads.M_y = loads_old.max_M_ReI / nBauteile
                            loads_old.SteelElementStresses.Loads.V_z = loads_old.F_90 / nBauteile
                        End If
                        ' The steel check uses the same ratio limits as the timber checks.
                        loads_old.SteelElementStresses.StressAnalysis(SteelElement, 0, 0)

                        If loads_old.SteelElementStresses.ETA_BiegeZug > 1.0 Or loads_old.SteelElementStresses.ETA_Vz > 1.0 Then
                            If aVerstaerkung = 0 Then
                                Return False
                            Else
                                bol_ETA_old_okay = True
                                Exit For

                            End If
                        End If
                    End If

                End If
                ' Only combinations that passed the member checks are stored; nothing in this
                ' class clears the list between passes or calls.
                CurCalculationParameters.LoadsAndStresses.Add(loads_old)
                '--- Zulässige Querkraftausnutzung Statt die Eigenschaften der Verbindungsmittel einholen
                If aVerstaerkung = 0 Then

                    ' Continuous case: the spacing is the capacity of nPlatten fasteners divided
                    ' by the line load on one part, keeping the smallest value over all
                    ' combinations. Example: nPlatten 2, F_Rd 3, FaktorReI 0.25, q 0.02 and
                    ' nBauteile 1 give 6 / 0.005 = 1200, which does not lower a start value of
                    ' 190.
                    If eFastener = 0 Or nPlatten * CurFastenerLoadCapicity.F_Rd_horizontal(CInt(CombinatedLoads(i)(1))) / (FaktorReI * CombinatedLoads(i)(0) / nBauteile) < eFastener Then
                        eFastener = nPlatten * CurFastenerLoadCapicity.F_Rd_horizontal(CInt(CombinatedLoads(i)(1))) / (FaktorReI * CombinatedLoads(i)(0) / nBauteile)
                    End If
                Else
                    ' Edge case: the group's capacity must cover the transferred force per part;
                    ' otherwise the layout grows.
                    If nVM_je_Grp * nPlatten * CurFastenerLoadCapicity.F_Rd_horizontal(CInt(CombinatedLoads(i)(1))) < loads_old.F_90 / nBauteile Then
                        bol_ETA_old_okay = True
                        Exit For
                    End If

                End If

            Next

            ' Deflections are checked only after every combination has passed for this layout.
            If bol_ETA_old_okay = False Then
                If aVerstaerkung = 0 Then
                    ' The continuous case applies no deflection increase, so GAMMA_f is 1.
                    CurCalculationParameters.Xi = 0.0
                    CurCalculationParameters.GAMMA_f = 1.0
                Else
                    CurCalculationParameters.Xi = CurCalculationParameters.a1c / LSys
                    ' Deflection factor from the relative end distance and k. Example: a1c 50 and
                    ' LSys 500 give Xi 0.1, and with k 3, GAMMA_f = (0.02 * 2.8 + 3) / 4, about
                    ' 0.764.
                    CurCalculationParameters.GAMMA_f = (CurCalculationParameters.Xi / 5 * (18 * CurCalculationParameters.Xi + 1) + k) / (1 + k)
                End If

                ' Fills max_wq_inst, max_w_fin1 and max_w_fin2 of the current parameter set,
                ' already scaled by GAMMA_f.
                InternalForcesServiceAbilityCombination()

                '------------------------------------------------------------------
                '       Beginn der Nachweise für die Gebrauchstauglichkeit
                '       nach DIN EN 1995-1-1 NA Gebrauchstauglichkeit
                '------------------------------------------------------------------
                'unrealistischer / nicht zutreffender Grenzwert für uqinst
                'Ersatzweise mit L/300 abgedeckt
                If CurCalculationParameters.max_wq_inst > LSys / 300 Or CurCalculationParameters.max_w_fin1 > LSys / 200 Or CurCalculationParameters.max_w_fin2 > LSys / 200 Then
                    Return False
                End If
            End If

            '--- Erhöhen der Verbindungsmittel-Vorgabe, wenn die Tragfähigkeit nicht ausreicht bzw. die Gebrauchstauglichkeit überschritten wurde
            If bol_ETA_old_okay Then
                ' Grow by one and refit, filling point rows first, then spreading over head rows.
                ' Example with Punktreihen_max 3: a count of 2 gives one head row of 2; 4 gives 2
                ' head rows of 2; 5 gives 2 head rows of 3, so the count becomes 6.
                nVM_je_Grp = nVM_je_Grp + 1
                If Punktreihen_max >= nVM_je_Grp Then
                    nVM_vertikal = nVM_je_Grp
                    nVM_horizontal = 1
                Else
                    nVM_horizontal = Math.Ceiling(nVM_je_Grp / Punktreihen_max)
                    nVM_vertikal = Math.Ceiling(nVM_je_Grp / nVM_horizontal)
                End If

                'There is enough space when the maximum number of verbindungsmittel isnt crossed  
                nVM_je_Grp = nVM_horizontal * nVM_vertikal

                ' Stops with False once the head rows no longer fit in the span share computed
                ' above.
                If nVM_horizontal > Kopfreihen_max Then
                    Return False
                End If
            End If
        Loop Until bol_ETA_old_okay = False

        ' Reached only after a pass in which all combinations and deflections stayed within their
        ' limits.
        Return True
    End Function

    ''' <summary>
    ''' Assigns the members to the connector, sets the spacings, checks that the fastener geometry
    ''' and length fit, and fills the horizontal capacities for each load duration index. It returns
    ''' False at the first geometric misfit; groups outside 4 to 6 pass unchecked.
    ''' </summary>
    Private Function check_FastenerProperties() As Boolean
        '------ Sichern der Geometrischen Abmessungen
        Dim phi As Single

        '------ Winkel des Verbindungsmittels nach DIN 1052:2008-12
        phi = PI_Halbe - AngleFastenerRAD

        Dim l_zul, a1, B_min, H_min, a_2_Kopf_min, l_s_min, LStahlMin As Single
        '------ Eckdaten für den Bauteilanschluss -> Übertragung der Geometrischen Eigenschafte auf die Verbindungsmittel
        Dim l_effStahl, LStahlPlatte, l_s As Single
        Dim b_Stahlplatte, h_Stahlplatte As Single
        Dim LKopf As Single
        Dim b_kopf, h_kopf As Single
        Dim i As Integer
        ' Free shank length: l_s less bKopf and b. Negative values are clamped to 0, which later
        ' selects the branches that use sFastener as setting depth.
        l_s = CurConnector.l_s - (CurConnector.bKopf + CurConnector.b)
        If l_s < 0 Then l_s = 0


        '--- Definieren der Anschlussarten
        If VerstaerkungHolz = True Then
            '--- Holzverstärkung
            If nBauteile = 1 Then
                ' One reinforcement part gives a two-member connection; more parts give a
                ' three-member one.
                CurConnector.ShearConnection.ConnectionTyp = "HH"
            Else
                CurConnector.ShearConnection.ConnectionTyp = "HHH"
            End If
            If RichtungVH = True Then
                ' RichtungVH decides which timber member takes the fastener head.
                CurConnector.HeadElement = TimberElementReI
                CurConnector.PointElement = TimberElementOld
            Else
                CurConnector.HeadElement = TimberElementOld
                CurConnector.PointElement = TimberElementReI
            End If
        Else
            '--- Stahlverstärkung
            CurConnector.ShearConnection.ConnectionTyp = "SH"
            ' Steel reinforcement: the plate takes the head side and the old beam the point side;
            ' HeadElement is not reassigned here.
            CurConnector.SteelPlate = SteelElement
            CurConnector.PointElement = TimberElementOld
        End If

        '-------------------------------------------------------------------
        '       Geometrischen Größen + Definition der Anschlusstypen
        '-------------------------------------------------------------------
        CurConnector.get_MyFastenerSpacing()
        '-------------------------------------------------------------------
        '       Bestimmen der Mindesteinbindung nach Norm nach DIN 1052:2008-12  
        '-------------------------------------------------------------------
        Select Case CurConnector.VM_Grp
            ' These groups, and any value outside 1 to 6, skip the geometry checks and leave the
            ' capacity list unchanged.
            Case 1, 2, 3
                '--- führ alle anderen Verbindungsmittel mit Ausnahme der Stabdübelverbindung wird keine Einschränkung benötigt.
            Case 4, 5, 6
                '----- Aufweiten der Anschlussgeometrie
                SteelSpacing = New StatikVerbindungsmittelAllgemein.FastenerSpacings
                With SteelSpacing
                    ' For every connector of groups 4 to 6, SteelSpacing is replaced by
                    ' multiples of d_1. It keeps these values until the next connector's
                    ' check starts. Example: d_1 1.2 gives a_1 4.2,
                    ' a_2 3.6 and a_2t 1.8.
                    .a_1 = 3.5 * CurConnector.d_1
                    .a_1c = 3.5 * CurConnector.d_1
                    .a_1t = 3.5 * CurConnector.d_1
                    .a_2 = 3 * CurConnector.d_1
                    .a_2c = 1.5 * CurConnector.d_1
                    .a_2t = 1.5 * CurConnector.d_1
                End With

                Dim B_Stahl As Single
                ' HeadElement is set above only for timber reinforcement; when it is Nothing, the
                ' steel plate's width and height become B_min and H_min.
                If IsNothing(CurConnector.HeadElement) = False Then
                    B_min = CurConnector.HeadElement.Querschnittswerte.b
                    H_min = CurConnector.HeadElement.Querschnittswerte.h
                    If AngleFastenerGRAD = 90 Then
                        ' Perpendicular fasteners: the required depth is the minimum effective
                        ' length plus half the free shank, and the head member must be at least 2
                        ' * a_2t high.
                        l_zul = CurConnector.Min_lef + l_s / 2
                        a1 = Max(CurConnector.HeadElementSpacing.min_t90, CurConnector.Min_lef + l_s / 2)
                        a_2_Kopf_min = a1 + sFastener
                        B_Stahl = 2 * CurConnector.HeadElementSpacing.a_2t
                    Else
                        ' Inclined fasteners: the edge distance is projected with the smaller of
                        ' sine and cosine. Example: 45 degrees, a_2cG 2, Min_lef 4 and no free
                        ' shank give 4 / 0.707, about 5.66, which exceeds 4 and is kept.
                        l_zul = Max(CurConnector.Min_lef, 2 * (CurConnector.HeadElementSpacing.a_2cG) / Min(Sin(AngleFastenerRAD), Cos(AngleFastenerRAD)) - l_s / 2) + l_s / 2
                        a1 = Max(CurConnector.HeadElementSpacing.min_t_Axial, l_zul)
                        ' The width and height needed for the head member come from projecting the
                        ' depth plus sFastener onto the member axes.
                        a_2_Kopf_min = Max(CurConnector.HeadElementSpacing.min_t_Axial, (a1 + sFastener) * Sin(AngleFastenerRAD))
                        B_Stahl = Max(CurConnector.HeadElementSpacing.min_t_Axial, (2 * a1 + sFastener) * Cos(AngleFastenerRAD))
                    End If
                    If l_s > 0 Then
                        ' A free shank raises both minima to the projection of half its length
                        ' plus sFastener.
                        a_2_Kopf_min = Max(a_2_Kopf_min, (0.5 * CurConnector.l_s + sFastener) * Sin(AngleFastenerRAD))
                        B_Stahl = Max(B_Stahl, (0.5 * CurConnector.l_s + sFastener) * 2 * Cos(AngleFastenerRAD))
                    End If

                    ' Head member too narrow or too low: no fit.
                    If CurConnector.HeadElement.Querschnittswerte.b < a_2_Kopf_min Or CurConnector.HeadElement.Querschnittswerte.h < B_Stahl Then
                        Return False
                    End If
                Else
                    B_min = CurConnector.SteelPlate.Querschnittswerte.b
                    H_min = CurConnector.SteelPlate.Querschnittswerte.h

                End If


                '------ Geometrische Werte der Stahlplatte
                If AngleFastenerGRAD = 90 Then
                    ' The same minima are now formed for the point member, without sFastener.
                    l_effStahl = CurConnector.Min_lef + l_s / 2
                    LStahlPlatte = Max(CurConnector.PointElementSpacing.min_t90, CurConnector.Min_lef + l_s / 2)
                    a_2_Kopf_min = Max(CurConnector.PointElementSpacing.min_t90, CurConnector.Min_lef + l_s / 2)
                    B_Stahl = 2 * CurConnector.PointElementSpacing.a_2t
                Else
                    l_effStahl = Max(CurConnector.Min_lef, 2 * (CurConnector.PointElementSpacing.a_2cG) / Min(Sin(AngleFastenerRAD), Cos(AngleFastenerRAD)) - l_s / 2) + l_s / 2
                    LStahlPlatte = Max(CurConnector.PointElementSpacing.min_t_Axial, l_effStahl)
                    a_2_Kopf_min = Max(CurConnector.PointElementSpacing.min_t_Axial, LStahlPlatte * Sin(AngleFastenerRAD))
                    B_Stahl = Max(CurConnector.PointElementSpacing.min_t_Axial, 2 * LStahlPlatte * Cos(AngleFastenerRAD))
                End If
                If l_s > 0 Then
                    a_2_Kopf_min = Max(a_2_Kopf_min, 0.5 * CurConnector.l_s * Sin(AngleFastenerRAD))
                    B_Stahl = Max(B_Stahl, 1 * CurConnector.l_s * Cos(AngleFastenerRAD))
                End If

                ' Point member too narrow or too low: no fit.
                If CurConnector.PointElement.Querschnittswerte.b < a_2_Kopf_min Or CurConnector.PointElement.Querschnittswerte.h < B_Stahl Then
                    Return False
                End If

                If VerstaerkungHolz Then
                    '------ Verbindungsmittelgeometrie
                    If AngleFastenerGRAD = 90 Then
                        '- aussermittige Anschlussparameter
                        If l_s > 0 Then
                            ' Setting depth in the perpendicular case: the member width less half
                            ' the shank, or sFastener when there is no free shank.
                            CurConnector.ShearConnection.Setztiefe = B_min - CurConnector.l_s / 2
                        Else
                            CurConnector.ShearConnection.Setztiefe = (sFastener)
                        End If
                    Else
                        '- aussermittige Anschlussparameter
                        If l_s > 0 Then
                            ' Inclined case: the shorter path through the member, width over sine
                            ' or half height over cosine, less half the shank.
                            CurConnector.ShearConnection.Setztiefe = Min(B_min / Sin(AngleFastenerRAD), 0.5 * H_min / Cos(AngleFastenerRAD)) - CurConnector.l_s / 2
                        Else
                            '--- axialkraftparallele Verbindungsmittel
                            CurConnector.ShearConnection.Setztiefe = (sFastener)
                        End If
                    End If
                Else
                    ' With steel reinforcement, the head axial distance is set to 0 and Setztiefe
                    ' keeps the value it already has.
                    CurConnector.AxialLoadCapacityHead.s_Fastener = 0.0
                End If


                '------ Verbindungsmittellänge muss der Bauteildicke entsprechen
                If AngleFastenerGRAD = 90 Then
                    ' Length bounds: the lower bound adds the point-side length to the head-side
                    ' depth; the upper bound adds the full point member width instead.
                    LStahlMin = Max(B_min - CurConnector.ShearConnection.Setztiefe, l_effStahl) + LStahlPlatte
                    l_s_min = Max(B_min - CurConnector.ShearConnection.Setztiefe, l_effStahl) + CurConnector.PointElement.Querschnittswerte.b
                Else
                    ' The inclined case uses the path lengths through each member instead of their
                    ' widths.
                    LStahlMin = Min(B_min / Sin(AngleFastenerRAD), 0.5 * H_min / Cos(AngleFastenerRAD)) - CurConnector.ShearConnection.Setztiefe + LStahlPlatte
                    l_s_min = Min(B_min / Sin(AngleFastenerRAD), 0.5 * H_min / Cos(AngleFastenerRAD)) - CurConnector.ShearConnection.Setztiefe + Min(CurConnector.PointElement.Querschnittswerte.b / Sin(AngleFastenerRAD), 0.5 * CurConnector.PointElement.Querschnittswerte.h / Cos(AngleFastenerRAD))
                End If
                '------ Verbindungsmittelkontrollen durchführen für die Mindesteinbindungstiefe
                If CurConnector.l_s > l_s_min Or CurConnector.l_s < LStahlMin Then
                    Return False
                End If

                ' The capacities below are computed as a two-member timber connection, whatever
                ' type was set above.
                CurConnector.ShearConnection.ConnectionTyp = "HH"

                '--- Kopfdurchziehtragfähigkeit - da eine Schale der Holzverstärkung den Kraftangriff definiert
                For i = 0 To 5
                    If AngleFastenerGRAD = 90 Then
                        ' Perpendicular fasteners carry the horizontal force through their lateral
                        ' capacity R_l.
                        CurConnector.get_R_l(NKL_ID, i)
                        CurFastenerLoadCapicity.set_FastenerCapacity(i, CurConnector)
                        CurFastenerLoadCapicity.F_Rd_horizontal(i) = CurConnector.ShearLoadCapacity.R_l
                    Else
                        CurConnector.get_R_ax(NKL_ID, i)
                        CurFastenerLoadCapicity.set_FastenerCapacity(i, CurConnector)
                        ' Inclined fasteners: the axial capacity is resolved horizontally, plus
                        ' friction on the normal part. Example: 45 degrees and ETA_friction 0.25
                        ' give R_ax_td * (0.707 + 0.177), about 0.884 * R_ax_td.
                        CurFastenerLoadCapicity.F_Rd_horizontal(i) = CurConnector.AxialLoadCapacity.R_ax_td * (Cos((AngleFastenerRAD)) + ETA_friction * Sin((AngleFastenerRAD)))
                    End If

                Next
        End Select

        Return True
    End Function

    ''' <summary>
    ''' Builds CombinatedLoads for the ultimate stress checks from the three external loads. The
    ''' load bean receives the stress-analysis factors, one load per standard effect and one rule,
    ''' and the controller then fills its factor matrix.
    ''' </summary>
    Private Sub InternalForcesStressAnalysisCombination()
        '--- Variables
        Dim i As Integer
        Dim CurSum_F_maintained As Single
        '--- Objects
        Dim M020GAControler As New Lastenmanagement.Controler(0, "CtrlM14")
        Dim MyLoadBean As New Lastenmanagement.LoadBean(0)
        Dim MyDefLF As New Lastenmanagement.DefineStandardLoadFactors
        MyDefLF.set_FactorsForStressAnalysis(MyLoadBean)

        Dim Loads_ As New Dictionary(Of Integer, Lastenmanagement.Load)
        ' Load keys 0 to 2 must match the factor-matrix rows and the ExternalLoads indices, since
        ' the same key addresses both.
        Loads_.Add(0, New Lastenmanagement.Load(0, 1, 1, MyLoadBean.getOrigins(StandardLoadEffectsList(0).OriginID), 0, 0, 0))
        Loads_.Add(1, New Lastenmanagement.Load(1, 1, 1, MyLoadBean.getOrigins(StandardLoadEffectsList(1).OriginID), 0, 0, 0))
        Loads_.Add(2, New Lastenmanagement.Load(2, 1, 1, MyLoadBean.getOrigins(StandardLoadEffectsList(2).OriginID), 0, 0, 0))
        MyLoadBean.setLoads(Loads_)

        Dim TheseLastenmanagementRules As New Dictionary(Of Integer, Lastenmanagement.Rule)
        ' One rule is registered for this bean; the serviceability beans below get none.
        TheseLastenmanagementRules.Add(0, New Lastenmanagement.Rule(0, "subset_g", True, "o_subset", New Single() {1}))
        MyLoadBean.setRules(TheseLastenmanagementRules)

        M020GAControler.SetLoadBean(MyLoadBean)
        M020GAControler.startLoadManager()

        ' getPerm is read only after startLoadManager has run on this bean.
        LoadFactorMatrixStressAnalysis = MyLoadBean.getPerm

        ' Cleared so that repeated runs do not append to old combinations.
        CombinatedLoads.Clear()
        For i = 0 To LoadFactorMatrixStressAnalysis.GetUpperBound(1)
            CurSum_F_maintained = 0
            For Each myKey As KeyValuePair(Of Integer, Lastenmanagement.Load) In MyLoadBean.getLoads

                ' The combined load of column i is the factor-weighted sum. Example: factors 1.35,
                ' 1.5 and 0 with loads 2, 1 and 3 give 4.2.
                CurSum_F_maintained += LoadFactorMatrixStressAnalysis(myKey.Key, i) * ExternalLoads(myKey.Key)
            Next
            ' The second value is taken from the matrix's last row, in the same column.
            CombinatedLoads.Add(New Single() {CurSum_F_maintained, LoadFactorMatrixStressAnalysis(LoadFactorMatrixStressAnalysis.GetUpperBound(0), i)})
        Next
    End Sub

    ''' <summary>
    ''' Computes the old member's midspan deflections for the current layout: instantaneous and
    ''' final values from the characteristic combinations, and a quasi-permanent final value. Each
    ''' is kept as the largest absolute result and then scaled by GAMMA_f. Only the old member's
    ''' stiffness is used, with FaktorOld as its load share.
    ''' </summary>
    Private Sub InternalForcesServiceAbilityCombination()
        '--- Variables

        Dim i, j As Integer
        '--- Objects


        Dim CurLasten As Single
        Dim LfBean_QP_Str_vk, LfBean_QP_Str_vk_def, CurLasten_kdef As Single
        Dim CurSum_F_maintained As Single
        Dim LoadFactorMatrixServiceAbility(,) As Single

        '------- 1.Kombination für die Berechnung der Performance-Class 1
        Dim M020GAControler As New Lastenmanagement.Controler(0, "CtrlM14")
        Dim MyLoadBean As New Lastenmanagement.LoadBean(0)

        ' Short-term stiffness E_0mean * Iy. The creep stiffness below divides it by 1 + k_def for
        ' the service class, e.g. k_def 0.6 gives EI / 1.6.
        LfBean_QP_Str_vk = TimberElementOld.MaterialProperties.E_0mean * TimberElementOld.Querschnittswerte.Iy
        LfBean_QP_Str_vk_def = LfBean_QP_Str_vk / (1 + TimberElementOld.MaterialProperties.k_def(NKL_ID))

        Dim MyDefLF As New Lastenmanagement.DefineStandardLoadFactors
        MyDefLF.set_FactorsForServiceAbilityCharacteristicSituation(MyLoadBean)

        Dim Loads_ As New Dictionary(Of Integer, Lastenmanagement.Load)

        Loads_.Add(0, New Lastenmanagement.Load(0, 1, 1, MyLoadBean.getOrigins(StandardLoadEffectsList(0).OriginID), 0, 0, 0))
        Loads_.Add(1, New Lastenmanagement.Load(1, 1, 1, MyLoadBean.getOrigins(StandardLoadEffectsList(1).OriginID), 0, 0, 0))
        Loads_.Add(2, New Lastenmanagement.Load(2, 1, 1, MyLoadBean.getOrigins(StandardLoadEffectsList(2).OriginID), 0, 0, 0))
        MyLoadBean.setLoads(Loads_)


        M020GAControler.SetLoadBean(MyLoadBean)

        M020GAControler.startLoadManager()

        LoadFactorMatrixServiceAbility = MyLoadBean.getPerm

        ' The maxima are reset on each call because they are compared by absolute value.
        CurLasten = 0
        CurCalculationParameters.max_wq_inst = 0
        CurCalculationParameters.max_w_fin1 = 0

        CurCalculationParameters.max_w_fin2 = 0

        ' Sums the loads whose effect has OriginID 1; this sum is the base of w_vk and w_vk_def.
        For j = 0 To 2
            If StandardLoadEffectsList(j).OriginID = 1 Then
                CurLasten += ExternalLoads(j)
            End If
        Next

        ' Midspan deflection of a simply supported beam, 5 q L^4 / (384 EI). In Visual Basic, /
        ' always gives a floating-point result, so 5 / 384 is not truncated. Example: FaktorOld 1,
        ' q 0.01, LSys 500 and EI 1e9 give about 0.00814.
        Dim w_vk As Single = 5 / 384 * FaktorOld * CurLasten * LSys ^ 4 / LfBean_QP_Str_vk
        Dim w_vk_def As Single = 5 / 384 * FaktorOld * CurLasten * LSys ^ 4 / LfBean_QP_Str_vk_def

        '------------------------------------------------------------------
        '       Maximum Value
        '------------------------------------------------------------------

        For i = 0 To LoadFactorMatrixServiceAbility.GetUpperBound(1)
            Dim w_inst As Single = 0.0
            Dim w_fin1 As Single = 0.0
            Dim w_fin_qp As Single = 0.0

            '\\ diffrent ways for calculating the middle displacement 
            For Each myKey As KeyValuePair(Of Integer, Lastenmanagement.Load) In MyLoadBean.getLoads
                w_inst += LoadFactorMatrixServiceAbility(myKey.Key, i) * 5.0F / 384.0F * FaktorOld * ExternalLoads(myKey.Key) * LSys ^ 4 / LfBean_QP_Str_vk
                ' For each load, the Xi2 share deflects with the creep stiffness and the rest of
                ' the factor with the short-term stiffness.
                w_fin_qp += 5 / 384 * FaktorOld * ExternalLoads(myKey.Key) * LSys ^ 4 * (StandardLoadEffectsList(myKey.Key).Xi2 / LfBean_QP_Str_vk_def + (LoadFactorMatrixServiceAbility(myKey.Key, i) - StandardLoadEffectsList(myKey.Key).Xi2) / LfBean_QP_Str_vk)
            Next
            ' Adds the creep increase of the OriginID 1 loads, w_vk_def - w_vk, to the
            ' combination's final deflection.
            w_fin1 = w_vk_def - w_vk + w_fin_qp

            ' Keeps the signed value with the largest magnitude.
            If Abs(w_inst) > Abs(CurCalculationParameters.max_wq_inst) Then
                CurCalculationParameters.max_wq_inst = w_inst
            End If
            If Abs(w_fin1) > Abs(CurCalculationParameters.max_w_fin1) Then
                CurCalculationParameters.max_w_fin1 = w_fin1
            End If


        Next

        '------------------------------------------------------------------
        '      mean value
        '------------------------------------------------------------------

        Dim MyLoadBean_2 As New Lastenmanagement.LoadBean(0)

        Dim MyDefLF_2 As New Lastenmanagement.DefineStandardLoadFactors
        ' The second pass uses the quasi-permanent factors on a new bean, but the same controller.
        MyDefLF_2.set_FactorsForServiceAbilityQuasiPermanentSituation(MyLoadBean_2)

        Dim Loads2_ As New Dictionary(Of Integer, Lastenmanagement.Load)

        Loads2_.Add(0, New Lastenmanagement.Load(0, 1, 1, MyLoadBean_2.getOrigins(StandardLoadEffectsList(0).OriginID), 0, 0, 0))
        Loads2_.Add(1, New Lastenmanagement.Load(1, 1, 1, MyLoadBean_2.getOrigins(StandardLoadEffectsList(1).OriginID), 0, 0, 0))
        Loads2_.Add(2, New Lastenmanagement.Load(2, 1, 1, MyLoadBean_2.getOrigins(StandardLoadEffectsList(2).OriginID), 0, 0, 0))
        MyLoadBean_2.setLoads(Loads2_)


        M020GAControler.SetLoadBean(MyLoadBean_2)

        M020GAControler.startLoadManager()

        LoadFactorMatrixServiceAbility = MyLoadBean_2.getPerm

        For i = 0 To LoadFactorMatrixServiceAbility.GetUpperBound(1)
            CurSum_F_maintained = 0

            For Each myKey As KeyValuePair(Of Integer, Lastenmanagement.Load) In MyLoadBean_2.getLoads

                ' The quasi-permanent deflection of each combination uses the creep stiffness for
                ' the whole factor.
                CurSum_F_maintained += LoadFactorMatrixServiceAbility(myKey.Key, i) * 5.0F / 384.0F * FaktorOld * ExternalLoads(myKey.Key) * LSys ^ 4 / LfBean_QP_Str_vk_def
            Next

            If Abs(CurSum_F_maintained) > Abs(CurCalculationParameters.max_w_fin2) Then
                CurCalculationParameters.max_w_fin2 = CurSum_F_maintained
            End If
        Next

        ' All three maxima are scaled by GAMMA_f from check_Elements, which is 1 for continuous
        ' reinforcement.
        CurCalculationParameters.max_wq_inst = CurCalculationParameters.max_wq_inst * CurCalculationParameters.GAMMA_f
        CurCalculationParameters.max_w_fin1 = CurCalculationParameters.max_w_fin1 * CurCalculationParameters.GAMMA_f
        CurCalculationParameters.max_w_fin2 = CurCalculationParameters.max_w_fin2 * CurCalculationParameters.GAMMA_f

    End Sub

#End Region



End Class
