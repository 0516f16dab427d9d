' Checks each screw type from the connector catalog as a shear connector between two timber
' members and, for each screw that works, finds how many screws are needed across the width and
' their spacing along the span. Nachweis_M13_ForAllScrews sets up materials and load effects, then
' loops over the connectors and calls check_FasternerM13. That function calls DivideFastener,
' set_FastenerSpacing and the two load-combination routines in a fixed order, because they share
' state through fields: CurConnector, CurFastenerCompositeSection, CurFastenerLoadCapicity,
' b_ef_Fasteners, eFasteners and n90. Each helper reads values that the step before it wrote.
Imports Lastenmanagement
Imports MyDBCom
Imports MaterialVerwalten
Imports StatikElemente
Imports StatikEC5
Imports StatikVerbindungsmittelAllgemein
Imports FiniteElementeMethode

Public Class StatikM13_BerechnungIso


#Region "Deklarationen"

#Region "Module Variables"

    ''' <summary>
    ''' Database connection built in the constructor. It is handed to every material, connector,
    ''' load and output object, so they all share the same settings for firm, language, catalog and
    ''' codes.
    ''' </summary>
    Private CurDBConnect As MyDBCom.DBManagement

    ''' <summary>
    ''' Service class, counted from 1. It is passed to capacity calculations and to each combined
    ''' internal force, and it is shifted to zero-based before the composite section uses it.
    ''' </summary>
    Public NKL_ID As Integer
    Public NKL_Text As String
    Public LED_Text As String

    Public MatKeyTimberElementSub As String
    Public FKLKeyTimberElementSub As String
    Public TimberElementSub As New TimberElement
    Public MatKeyTimberElementTop As String
    Public FKLKeyTimberElementTop As String
    Public TimberElementTop As New TimberElement

    'Durchlaufender Stab
    Public MatKeyTimberElementLayer As String
    Public FKLKeyTimberElementLayer As String
    Public TimberElementLayer As New TimberElement

    'Einwirkende Lasten
    Private M13ListOfLoadEffects As Lastenmanagement.ListOfStandardLoadEffects
    ''' <summary>
    ''' Positions in M13ListOfLoadEffects chosen for the three load slots 0..2. The same slot index
    ''' is used in StandardLoadEffectsList, ExternalLoads and the load dictionaries built for the
    ''' load manager.
    ''' </summary>
    Public StandardLoadEffectsIndexList(2) As Integer
    Public StandardLoadEffectsList(2) As StandardLoadEffect
    ''' <summary>
    ''' Load magnitude for each of the three slots. Each one is multiplied by that slot's row of the
    ''' load-factor matrix to form a combined line load.
    ''' </summary>
    Public ExternalLoads(2) As Single

    ''' <summary>
    ''' Filled by InternalForcesStressAnalysisCombination, with one entry per column of the
    ''' load-factor matrix. Both lists are cleared at the start of each run.
    ''' </summary>
    Public CombinatedLoads As New List(Of Single)
    Public CombinatedForces As New List(Of InternalForce)

    'Lage und Geometrie der Verbindungsmittel
    Public sFastener As Single

    ''' <summary>
    ''' Negative when the member width cannot hold twice the edge distance. check_FasternerM13
    ''' rejects the connector in that case.
    ''' </summary>
    Private b_ef_Fasteners As Single 'Effective width of the cross-section which contains the fasteners
    ''' <summary>
    ''' Spacing of fastener rows along the span. It is changed on each pass of the search loop in
    ''' check_FasternerM13 and reported in the tooltip.
    ''' </summary>
    Private eFasteners As Single
    ''' <summary>
    ''' Spacing array passed to the composite section: index 0 stays 0 and index 1 holds the spacing
    ''' along the span divided by the number across.
    ''' </summary>
    Private e_ef_Fastener(1) As Single
    ''' <summary>
    ''' Step by which the spacing along the span is reduced in each pass of the search loop. It is
    ''' also the grid that the spacing is rounded up to when one more fastener is added across.
    ''' </summary>
    Private DELTA_eVM As Single = 2.5 'Spalteabstand
    ''' <summary>
    ''' User-given starting spacing. Zero means the search starts at a quarter of the span.
    ''' </summary>
    Public e0_VM As Single

    ''' <summary>
    ''' Slip modulus of one fastener. It is taken as the lateral value for a 90° screw, otherwise
    ''' from the two axial values. It is given to the top member when the composite section is
    ''' built.
    ''' </summary>
    Public K_ser As Single

    'Lage des Verbindungsmittels
    Public FastenerPosition As Integer
    Public FastenerKLED As Integer
    Public AngleRAD_Fasterner As Single
    Public AngleGRAD_Fasterner As Single

    Public MyConnectorList As ConnectorListManagement
    Private CurConnector As TypeConnector

    ''' <summary>
    ''' One composite section and one capacity list per catalog connector, created in the
    ''' constructor in catalog order. They are looked up by CurConnector.ID, so each ID must equal
    ''' the connector's position in ConnectorList.
    ''' </summary>
    Public FastenerCompositeSection As New List(Of Statik_EC5_Abs9_1_3)
    Private CurFastenerCompositeSection As Statik_EC5_Abs9_1_3

    'Kapazität der Verbindungsmittel
    Public FastenerLoadCapicities As New List(Of TypeConnectorCapacityList)
    Private CurFastenerLoadCapicity As TypeConnectorCapacityList
    Private a1 As Single 'Kleinster Randabstand (Deck- und Mittelholz min10)
    Private a1t As Single 'Kleinster Randabstand Hirnholz (Deck- und Mittelholz min 7)
    Private a2 As Single 'Kleinster Randabstand rechtwinklig zur Faserrichtung (Deck- und Mittelholz_4d)
    ''' <summary>
    ''' Smallest allowed spacing across the grain.
    ''' </summary>
    Private Min_a2 As Single
    ''' <summary>
    ''' Smallest allowed product of the spacing along and the spacing across. Dividing it by the
    ''' current spacing along gives the spacing across that is required.
    ''' </summary>
    Private MinSum_a1a2 As Single

    'Ausgabe
    Public OutputObj As StatikM13_AusgabeIso

    Public ModulKennung As String = "Modul13"

    'Erweiterungsmodul2011-03
    Public ETA_friction As Single = 0
    ''' <summary>
    ''' System span. It sets the bending moment, shear, deflection limits and the default starting
    ''' spacing.
    ''' </summary>
    Public L_Sys As Single
    Public Var_sVM, Var_Bem, Var_AlfaVM As Integer
    Public TopToBottom As Boolean

    ''' <summary>
    ''' Number of fasteners across the width, found by check_FasternerM13 for the connector being
    ''' checked.
    ''' </summary>
    Public n90 As Integer

    Public SachbearbeiterName As String = ""
    Public SachbearbeiterTel As String = ""
    Public SachbearbeiterFax As String = ""

    ''' <summary>
    ''' Load-factor matrix from the last stress-analysis run. Rows 0..2 are the three load slots,
    ''' and its last row is read as the load-duration class of each combination column.
    ''' </summary>
    Public LoadFactorMatrixStressAnalysis(,) As Single

#End Region

#Region "Public Routinen"

    ''' <summary>
    ''' Creates the shared database connection and gives each of the three timber members its own
    ''' material manager. It then reads the connector catalog and adds one empty composite section
    ''' and one capacity list per connector, so that the list positions match connector IDs.
    ''' </summary>
    Sub New(ByVal MyFirm As String, ByVal MyKennungSpracheInput As String, _
    ByVal MyKennungSpracheOutput As String, ByVal MyKennungKatalog As String, _
    ByVal MyKennungTimberCode As String, ByVal MyKennungTimberNA As String, _
    ByVal MyKennungLoadsCode As String, ByVal MyKennungLoadsNA As String)

        CurDBConnect = New DBManagement(MyFirm, MyKennungSpracheInput, MyKennungSpracheOutput, MyKennungKatalog, MyKennungTimberCode, MyKennungTimberNA, MyKennungLoadsCode, MyKennungLoadsNA)

        TimberElementSub.MaterialProperties = New MaterialVerwalten.MaterialManagement(CurDBConnect)
        TimberElementTop.MaterialProperties = New MaterialVerwalten.MaterialManagement(CurDBConnect)
        TimberElementLayer.MaterialProperties = New MaterialVerwalten.MaterialManagement(CurDBConnect)

        'Liste der Verbindungsmittel
        MyConnectorList = New ConnectorListManagement(CurDBConnect, "Modul13")
        For Each CurConnector In MyConnectorList.ConnectorList
            CurFastenerCompositeSection = New Statik_EC5_Abs9_1_3(NKL_ID, CurDBConnect.TimberCode)
            FastenerCompositeSection.Add(CurFastenerCompositeSection)
            CurFastenerLoadCapicity = New TypeConnectorCapacityList
            FastenerLoadCapicities.Add(CurFastenerLoadCapicity)
        Next

        'Objekte für die Ausgabe
        OutputObj = New StatikM13_AusgabeIso(CurDBConnect)

        ' Holds the standard load effects that Nachweis_M13_ForAllScrews picks from, using
        ' StandardLoadEffectsIndexList.
        M13ListOfLoadEffects = New ListOfStandardLoadEffects(CurDBConnect)
    End Sub


    ''' <summary>
    ''' Runs the full check for every catalog connector and stores the outcome on the connector:
    ''' VM_Okay, SingleParamterList1 and ToolTipText. The user's fastener position and setting depth
    ''' are saved first, because the loop may change them for a single connector.
    ''' </summary>
    Public Sub Nachweis_M13_ForAllScrews()
        Dim nLoadEssects As Integer
        Dim sFastener_temp As Single
        Dim FastenerPosition_temp As Integer

        'Actual parameters
        sFastener_temp = sFastener
        FastenerPosition_temp = FastenerPosition

        '                                                             α    r
        'Variation des Winkels                          M13----->[z|====|z]<------|z
        '                                                            a    u 
        AngleRAD_Fasterner = AngleGRAD_Fasterner / 180 * Math.PI 'Winkel zwischen Faser und Schraubenschaft(Radianten)

        'Element querschnitt fur Befestigungen
        TimberElementTop.set_MaterialProperties(MatKeyTimberElementTop, FKLKeyTimberElementTop)
        ' Material and rectangular section values must be set before check_FasternerM13 reads h,
        ' b, A and Iy from these members.
        TimberElementTop.Querschnittswerte.Set_RechteckQuerschnitt()

        TimberElementSub.set_MaterialProperties(MatKeyTimberElementSub, FKLKeyTimberElementSub)
        TimberElementSub.Querschnittswerte.Set_RechteckQuerschnitt()

        TimberElementLayer.set_MaterialProperties(MatKeyTimberElementLayer, FKLKeyTimberElementLayer)
        TimberElementLayer.Querschnittswerte.Set_RechteckQuerschnitt()

        ' Resolves the three chosen indices into load-effect objects. The combination routines
        ' read OriginID and Xi2 from them.
        For nLoadEssects = 0 To 2
            StandardLoadEffectsList(nLoadEssects) = M13ListOfLoadEffects.StandardLoadEffects(StandardLoadEffectsIndexList(nLoadEssects))
        Next

        For Each CurConnector In MyConnectorList.ConnectorList
            CurFastenerCompositeSection = FastenerCompositeSection(CurConnector.ID)
            ' The section reads k_def by a zero-based service class, NKL_ID counts from 1.
            CurFastenerCompositeSection.MyNKL = NKL_ID - 1
            ' The capacity list and the section are both taken by connector ID, so the capacities
            ' and geometry of one connector stay together.
            CurFastenerLoadCapicity = FastenerLoadCapicities(CurConnector.ID)

            CurFastenerCompositeSection.L_ef = L_Sys

            ' Screws without a cylinder head, and screws at 90°, are always split with position 2
            ' and no setting depth. For one particular firm identifier, a cylinder-head screw is
            ' forced to position 0 instead. Both values are put back at the end of the pass.
            If CurConnector.KopfformID <> "Zylinderkopf" Or CInt(AngleGRAD_Fasterner) = 90 Then
                FastenerPosition = 2
                sFastener = 0
            Else
                If CurDBConnect.KennungFirma = "SOLLAVO" Then
                    FastenerPosition = 0
                End If
            End If
            CurConnector.VM_Okay = check_FasternerM13()

            ' Cleared so that a failed connector keeps an empty list. On success the list holds,
            ' in this order: number across, spacing along, spacing across and effective width.
            CurConnector.SingleParamterList1.Clear()
            If CurConnector.VM_Okay Then
                CurConnector.SingleParamterList1.Add(CSng(n90))
                CurConnector.SingleParamterList1.Add(eFasteners)
                'distance between each fastener in une row
                If n90 = 1 Then
                    CurConnector.SingleParamterList1.Add(0)
                Else
                    ' Spreads n90 fasteners evenly over the effective width. For example, b_ef =
                    ' 40 with 5 fasteners gives gaps of 40 / 4 = 10. A single fastener has no gap,
                    ' which also avoids dividing by zero.
                    CurConnector.SingleParamterList1.Add(b_ef_Fasteners / (n90 - 1))
                End If
                CurConnector.SingleParamterList1.Add(b_ef_Fasteners)

                ' Builds the display text from the count and type. Diameter and length are
                ' multiplied by 10 for display, and the spacing is shown in cm with one decimal.
                CurConnector.ToolTipText = CStr(n90) & " x " & CurConnector.VM_Typ & " " & (CurConnector.d_1 * 10).ToString("0.0") & "x" & (CurConnector.l_s * 10).ToString("0") & "e=" & eFasteners.ToString("0.0") & "cm"
            Else
                CurConnector.ToolTipText = ""
            End If

            FastenerPosition = FastenerPosition_temp
            sFastener = sFastener_temp
        Next

    End Sub

    ''' <summary>
    ''' Decides whether the current connector can be used, and sizes it. The checks run in this
    ''' order: screw length against the member depths, split of the embedded length, net sections,
    ''' slip modulus, composite section, spacing and minimum depths, and design capacities. A search
    ''' loop then shortens the spacing along the span, or adds a fastener across, until stresses,
    ''' deflections and fastener forces all pass. It returns False as soon as any limit can no
    ''' longer be met.
    ''' </summary>
    Private Function check_FasternerM13() As Boolean
        Dim i, iTemp As Integer
        Dim CurInternalForce As InternalForce
        Dim NettoEffect As Single
        Dim e, A, I_Fastener As Single
        Dim MoreStringentCondition, Condition_ULS_1, Condition_ULS_2, DeltaIstZulaessig As Boolean

        Condition_ULS_1 = False
        Condition_ULS_2 = False
        DeltaIstZulaessig = False
        MoreStringentCondition = False

        'Holz-Holz Beanspruchung
        If TopToBottom Then
            ' Chooses which timber member receives the screw head and which the tip. The later
            ' length split and net-section reduction use these roles.
            CurConnector.HeadElement = TimberElementTop
            CurConnector.PointElement = TimberElementSub
        Else
            CurConnector.HeadElement = TimberElementSub
            CurConnector.PointElement = TimberElementTop
        End If
        CurConnector.LayerElement = TimberElementLayer

        Dim l_headPathAvailable As Single
        'Abfrage ob Verbindungsmitteldefinition sinnvoll ist
        If ModulKennung = "Modul13" Then 'Brettstapel
            ' First kind of check: the screw must not be longer than the sloped path through both
            ' members minus the setting depth. It also needs at least 4 diameters of embedment in
            ' the head member, and at least 4 diameters beyond the head member and the interlayer.
            ' For example, with head h = 10, point h = 12, a 90° screw and no setting depth, l_s
            ' may be at most 22.
            If CurConnector.l_s > CurConnector.HeadElement.Querschnittswerte.h / Math.Sin(AngleRAD_Fasterner) + CurConnector.PointElement.Querschnittswerte.h / Math.Sin(AngleRAD_Fasterner) - sFastener _
                Or 4 * CurConnector.d_1 > CurConnector.HeadElement.Querschnittswerte.h / Math.Sin(AngleRAD_Fasterner) - sFastener _
                Or 4 * CurConnector.d_1 > CurConnector.l_s - (CurConnector.HeadElement.Querschnittswerte.h + TimberElementLayer.Querschnittswerte.t_Fastener) / Math.Sin(AngleRAD_Fasterner) + sFastener Then
                Return False
            End If
        Else 'Holz-Betonverbundkonstruktion
            ' Other kind of check: the length left for the point member after a fixed 5 and the
            ' sloped interlayer thickness must be positive. It must also fit within the sloped
            ' point depth and be at least 4 diameters.
            l_headPathAvailable = CurConnector.l_s - 5 - TimberElementLayer.Querschnittswerte.t_Fastener / Math.Sin(AngleRAD_Fasterner)
            If l_headPathAvailable < 0 Then
                Return False
            ElseIf l_headPathAvailable > CurConnector.PointElement.Querschnittswerte.h / Math.Sin(AngleRAD_Fasterner) Or 4 * CurConnector.d_1 > l_headPathAvailable Then
                Return False
            End If
        End If

        CurConnector.ShearConnection.ConnectionTyp = "HH"

        'Die charakteristichen geometrischen Größen für EIN Verbindungsmittel werden berechnet
        CurConnector.HeadElement.ALFA_RAD_FastenerGrain = AngleRAD_Fasterner
        ' The angle to the member axis is the complement of the angle to the grain, so the two
        ' always add up to π/2.
        CurConnector.HeadElement.ALFA_RAD_FastenerElement = Math.PI / 2 - AngleRAD_Fasterner
        CurConnector.PointElement.ALFA_RAD_FastenerGrain = AngleRAD_Fasterner
        CurConnector.PointElement.ALFA_RAD_FastenerElement = Math.PI / 2 - AngleRAD_Fasterner
        If Not DivideFastener() Then
            Return False
        End If

        'Netto Querschnittswerte
        e = (CurConnector.HeadElement.Querschnittswerte.h - CurConnector.AxialLoadCapacityHead.l_Fastener * Math.Sin(AngleRAD_Fasterner)) / 2 'Distance from the gravity center of the reduced cross-section to the top fiber of the timber element
        ' The hole is treated as a rectangle, d_1 wide and as deep as the vertical projection of
        ' the embedded length. Its area and its own moment of inertia, together with the
        ' parallel-axis term e²·A, are subtracted to give the net area and net second moment.
        A = CurConnector.AxialLoadCapacityHead.l_Fastener * Math.Sin(AngleRAD_Fasterner) * CurConnector.d_1
        I_Fastener = CurConnector.d_1 * (CurConnector.AxialLoadCapacityHead.l_Fastener * Math.Sin(AngleRAD_Fasterner)) ^ 3 / 12
        CurConnector.HeadElement.Querschnittswerte.A_n = CurConnector.HeadElement.Querschnittswerte.A - A
        CurConnector.HeadElement.Querschnittswerte.Iy_n = CurConnector.HeadElement.Querschnittswerte.Iy - (I_Fastener + e ^ 2 * A)

        ' Same net-section reduction for the point member, using the embedded length of the point
        ' member.
        e = (CurConnector.PointElement.Querschnittswerte.h - CurConnector.AxialLoadCapacityPoint.l_Fastener * Math.Sin(AngleRAD_Fasterner)) / 2
        A = CurConnector.AxialLoadCapacityPoint.l_Fastener * Math.Sin(AngleRAD_Fasterner) * CurConnector.d_1
        I_Fastener = CurConnector.d_1 * (CurConnector.AxialLoadCapacityPoint.l_Fastener * Math.Sin(AngleRAD_Fasterner)) ^ 3 / 12
        CurConnector.PointElement.Querschnittswerte.A_n = CurConnector.PointElement.Querschnittswerte.A - A
        CurConnector.PointElement.Querschnittswerte.Iy_n = CurConnector.PointElement.Querschnittswerte.Iy - (I_Fastener + e ^ 2 * A)

        CurConnector.get_MyFastenerSpacing()
        CurConnector.get_MySlipModulus()
        If CInt(AngleGRAD_Fasterner) = 90 Then
            K_ser = CurConnector.ShearLoadCapacity.K_ser_l
        Else
            ' The head and point axial stiffnesses act in series. Their combined value is scaled
            ' by cos²α to give a slip along the joint. For example, 1000 and 1000 at 45° give 500
            ' × 0.5 = 250.
            K_ser = CurConnector.AxialLoadCapacityHead.K_ser_ax * CurConnector.AxialLoadCapacityPoint.K_ser_ax / (CurConnector.AxialLoadCapacityHead.K_ser_ax + CurConnector.AxialLoadCapacityPoint.K_ser_ax) * (Math.Cos(AngleRAD_Fasterner) ^ 2)
        End If

        'Compound Section for deflection analysis
        CurFastenerCompositeSection.Clear()
        ' The lower member is added without slip, and the upper member is joined to it through
        ' K_ser. The section is cleared first so that values from an earlier pass do not build up.
        CurFastenerCompositeSection.ElementAdd(TimberElementSub, 0)
        CurFastenerCompositeSection.ElementAdd(TimberElementTop, K_ser)

        'Minimum spacing conditions (b_ef_Fasteners, Min_a2, MinSum_a1a2)
        set_FastenerSpacing()
        If b_ef_Fasteners < 0 Then
            Return False
        End If
        If ModulKennung = "Modul13" And CurConnector.HeadElementSpacing.min_t90 > CurConnector.HeadElement.Querschnittswerte.h _
            Or CurConnector.PointElementSpacing.min_t90 > CurConnector.PointElement.Querschnittswerte.h Then 'Brettstapel
            Return False
        End If


        'Combinated forces for the stress analysis
        InternalForcesStressAnalysisCombination()
        For Each CurInternalForce In CombinatedForces
            CurFastenerCompositeSection.Conditions(0).SectionForceAdd(CurInternalForce)
            CurFastenerCompositeSection.Conditions(1).SectionForceAdd(CurInternalForce)
        Next

        ' Computes a design capacity for each of the load-duration indices 0..5. F_Rd_horizontal
        ' is later indexed by the load-duration class of each combination. For inclined screws
        ' only the component along the joint counts, R_ax·(cosα + η·sinα). With α = 45° and η = 0
        ' that is about 0.707·R_ax.
        For i = 0 To 5
            If AngleGRAD_Fasterner = 90 Then
                CurConnector.get_R_l(NKL_ID, i)
                CurFastenerLoadCapicity.set_FastenerCapacity(i, CurConnector)
                CurFastenerLoadCapicity.F_Rd_horizontal(i) = CurConnector.ShearLoadCapacity.R_l
            Else
                CurConnector.get_R_ax(NKL_ID, i)
                CurFastenerLoadCapicity.set_FastenerCapacity(i, CurConnector)
                CurFastenerLoadCapicity.F_Rd_horizontal(i) = CurConnector.AxialLoadCapacity.R_ax_td * (Math.Cos(AngleRAD_Fasterner) + ETA_friction * Math.Sin(AngleRAD_Fasterner))
            End If
        Next

        'Einer Reihe Verbindungsmittel
        n90 = 1
        e_ef_Fastener(0) = 0

        If e0_VM = 0 Then
            ' Starting spacing. For example, with L_Sys = 500 and no user value, the search starts
            ' at 125.
            eFasteners = L_Sys / 4
        Else
            eFasteners = e0_VM
        End If

        ' Search loop. It ends only through one of the Return False checks or through Exit Do,
        ' once all four conditions hold. The spacing along the span only shrinks, apart from the
        ' jump at 381 when a fastener is added, and the number across only grows. So the first
        ' arrangement that passes uses the fewest fasteners across and the widest spacing this
        ' stepping reaches.
        Do
            ' n90 fasteners across the row need (n90-1) gaps of the larger of Min_a2 and
            ' MinSum_a1a2/e within b_ef_Fasteners. Example: b_ef=40, Min_a2=5, MinSum_a1a2=60,
            ' e=10 gives max(5,6)=6, so at most 7 fasteners fit.
            If b_ef_Fasteners - (n90 - 1) * Math.Max(Min_a2, MinSum_a1a2 / eFasteners) < 0 Then
                Return False
            End If
            ' The section sees the spacing per single fastener. For example, 2 fasteners at
            ' spacing 20 act like one fastener every 10.
            e_ef_Fastener(1) = eFasteners / n90
            If Not CurFastenerCompositeSection.Calculat(e_ef_Fastener) Then
                Return False
            End If

            Condition_ULS_1 = True
            ' First stress condition: any sub-stress with a bending-compression, bending-tension
            ' or shear ratio above 1 fails it. Both loops stop at the first failure.
            For Each CurSubElement In CurFastenerCompositeSection.Conditions(0).SubElements
                For Each crStress In CurSubElement.SubStresses
                    If crStress.ETA_BiegeDruck > 1 Or crStress.ETA_BiegeZug > 1 Or crStress.ETA_vz > 1 Then
                        Condition_ULS_1 = False
                        Exit For
                    End If
                Next
                If Not Condition_ULS_1 Then Exit For
            Next

            If Condition_ULS_1 Then
                Condition_ULS_2 = True
                ' Second stress condition, checked only when the first passes. It uses the same
                ' three ratio limits on condition 1.
                For Each CurSubElement In CurFastenerCompositeSection.Conditions(1).SubElements
                    For Each crStress In CurSubElement.SubStresses
                        If crStress.ETA_BiegeDruck > 1 Or crStress.ETA_BiegeZug > 1 Or crStress.ETA_vz > 1 Then
                            Condition_ULS_2 = False
                            Exit For
                        End If
                    Next
                    If Not Condition_ULS_2 Then Exit For
                Next
            End If

            If Condition_ULS_1 And Condition_ULS_2 Then 'Stress OK
                'Condition SLS
                MoreStringentCondition = True

                ' Writes max_wq_inst, max_w_fin1 and max_w_fin2 into the composite section for the
                ' current spacing. These are then compared with the span limits.
                InternalForcesServiceAbilityCombination()

                ' Deflection limits scale with the span. For example, L_Sys = 500 allows about
                ' 1.67 instantaneous and 2.5 final.
                If CurFastenerCompositeSection.max_wq_inst > L_Sys / 300 _
                    Or CurFastenerCompositeSection.max_w_fin1 > L_Sys / 200 _
                    Or CurFastenerCompositeSection.max_w_fin2 > L_Sys / 200 Then
                    MoreStringentCondition = False
                End If
            End If

            'Condition_Kraft
            If Condition_ULS_1 And Condition_ULS_2 And MoreStringentCondition Then
                DeltaIstZulaessig = True
                ' Compares the force along the joint for each combination with the capacity for
                ' that combination's load-duration class. Only condition 0 is checked.
                For Each CurSubElement In CurFastenerCompositeSection.Conditions(0).SubElements
                    For iTemp = 0 To CurSubElement.F_Ed_horizontal.Count - 1
                        NettoEffect = CurSubElement.F_Ed_horizontal(iTemp)
                        If NettoEffect > CurFastenerLoadCapicity.F_Rd_horizontal(CurSubElement.SubStresses(iTemp).Loads.KLED) Then
                            DeltaIstZulaessig = False
                            Exit For
                        End If
                    Next
                    If Not DeltaIstZulaessig Then Exit For
                Next
            End If

            If Condition_ULS_1 And Condition_ULS_2 And MoreStringentCondition And DeltaIstZulaessig Then
                Exit Do
            End If

            'Spacing can not be reduced anymore we place one more fastener
            If eFasteners - DELTA_eVM < a1 Then
                ' When one more step would go below a1, one fastener is added across instead. The
                ' spacing along is scaled by (n90+1)/n90 and rounded up to the step grid, so the
                ' spacing per fastener does not become smaller than before. For example, e = 10,
                ' a1 = 8 and n90 = 1 gives ceil(10·2/2.5)·2.5 = 20 with n90 = 2, which is again 10
                ' per fastener.
                eFasteners = Math.Ceiling(eFasteners * (n90 + 1) / n90 / DELTA_eVM) * DELTA_eVM
                n90 = n90 + 1
            Else
                eFasteners = eFasteners - DELTA_eVM
            End If
        Loop
        Return True
    End Function

    ''' <summary>
    ''' Splits the screw length into an embedded length in the head member and one in the point
    ''' member, based on FastenerPosition. Either part is then raised to at least 4 diameters, taken
    ''' from the other part. It fails if both cannot reach 4 diameters. On success it derives the
    ''' setting depth from what is left of the sloped head depth.
    ''' </summary>
    Private Function DivideFastener() As Boolean
        Select Case FastenerPosition
            Case 0
                ' Position 0: the head part is the smaller of the sloped head depth and half the
                ' screw. The point part is the rest after the sloped interlayer thickness. The
                ' effective lengths are limited by bKopf and b.
                CurConnector.AxialLoadCapacityHead.l_Fastener = Math.Min(CurConnector.HeadElement.Querschnittswerte.h / Math.Sin(AngleRAD_Fasterner), CurConnector.l_s / 2)
                CurConnector.AxialLoadCapacityHead.l_ef_Fastener = Math.Min(CurConnector.AxialLoadCapacityHead.l_Fastener, CurConnector.bKopf)
                CurConnector.AxialLoadCapacityPoint.l_Fastener = CurConnector.l_s - CurConnector.LayerElement.Querschnittswerte.t_Fastener / Math.Sin(AngleRAD_Fasterner) - CurConnector.AxialLoadCapacityHead.l_Fastener
                CurConnector.AxialLoadCapacityPoint.l_ef_Fastener = Math.Min(CurConnector.AxialLoadCapacityPoint.l_Fastener, CurConnector.b)
            Case 1
                Dim n As Single
                If CurDBConnect.TimberCode = "DIN1052:2008-12" Then
                    n = 2
                Else
                    n = 0.8
                End If
                ' Position 1: the screw is shared in the ratio of density^n, with the point
                ' member's density in the numerator. For example, n = 2, l_s = 20 and densities
                ' 450 (point) and 350 (head) give 20·202500/325000 ≈ 12.5 for the head part. This
                ' is limited by the sloped head depth minus the setting depth.
                CurConnector.AxialLoadCapacityHead.l_Fastener = Math.Min(CurConnector.HeadElement.Querschnittswerte.h / Math.Sin(AngleRAD_Fasterner) - sFastener, CurConnector.l_s * (CurConnector.PointElement.MaterialProperties.ROH ^ n) / ((CurConnector.PointElement.MaterialProperties.ROH ^ n) + (CurConnector.HeadElement.MaterialProperties.ROH ^ n)))
                CurConnector.AxialLoadCapacityHead.l_ef_Fastener = CurConnector.AxialLoadCapacityHead.l_Fastener
                CurConnector.AxialLoadCapacityPoint.l_Fastener = CurConnector.l_s - CurConnector.LayerElement.Querschnittswerte.t_Fastener / Math.Sin(AngleRAD_Fasterner) - CurConnector.AxialLoadCapacityHead.l_Fastener
                CurConnector.AxialLoadCapacityPoint.l_ef_Fastener = CurConnector.AxialLoadCapacityPoint.l_Fastener
            Case 2
                ' Position 2: the head part fills the sloped head depth minus the setting depth,
                ' and the point part gets the rest.
                CurConnector.AxialLoadCapacityHead.l_Fastener = CurConnector.HeadElement.Querschnittswerte.h / Math.Sin(AngleRAD_Fasterner) - sFastener
                CurConnector.AxialLoadCapacityHead.l_ef_Fastener = Math.Min(CurConnector.AxialLoadCapacityHead.l_Fastener, CurConnector.bKopf)
                CurConnector.AxialLoadCapacityPoint.l_Fastener = CurConnector.l_s - CurConnector.LayerElement.Querschnittswerte.t_Fastener / Math.Sin(AngleRAD_Fasterner) - CurConnector.AxialLoadCapacityHead.l_Fastener
                CurConnector.AxialLoadCapacityPoint.l_ef_Fastener = Math.Min(CurConnector.AxialLoadCapacityPoint.l_Fastener, CurConnector.b)
        End Select
        ' Lengthens the head part to 4 diameters at the cost of the point part. The check that
        ' follows may then take length back for the point part, so the final test below catches
        ' the case where both cannot be met.
        If 4 * CurConnector.d_1 > CurConnector.AxialLoadCapacityHead.l_Fastener Then
            CurConnector.AxialLoadCapacityHead.l_Fastener = 4 * CurConnector.d_1
            CurConnector.AxialLoadCapacityHead.l_ef_Fastener = Math.Min(CurConnector.AxialLoadCapacityHead.l_Fastener, CurConnector.bKopf)
            CurConnector.AxialLoadCapacityPoint.l_Fastener = CurConnector.l_s - CurConnector.LayerElement.Querschnittswerte.t_Fastener / Math.Sin(AngleRAD_Fasterner) - CurConnector.AxialLoadCapacityHead.l_Fastener
            CurConnector.AxialLoadCapacityPoint.l_ef_Fastener = Math.Min(CurConnector.AxialLoadCapacityPoint.l_Fastener, CurConnector.b)
        End If
        If 4 * CurConnector.d_1 > CurConnector.AxialLoadCapacityPoint.l_Fastener Then
            CurConnector.AxialLoadCapacityPoint.l_Fastener = 4 * CurConnector.d_1
            CurConnector.AxialLoadCapacityPoint.l_ef_Fastener = Math.Min(CurConnector.AxialLoadCapacityPoint.l_Fastener, CurConnector.b)
            CurConnector.AxialLoadCapacityHead.l_Fastener = CurConnector.l_s - CurConnector.LayerElement.Querschnittswerte.t_Fastener / Math.Sin(AngleRAD_Fasterner) - CurConnector.AxialLoadCapacityPoint.l_Fastener
            CurConnector.AxialLoadCapacityHead.l_ef_Fastener = Math.Min(CurConnector.AxialLoadCapacityHead.l_Fastener, CurConnector.bKopf)
        End If
        If 4 * CurConnector.d_1 > CurConnector.AxialLoadCapacityHead.l_Fastener _
        Or 4 * CurConnector.d_1 > CurConnector.AxialLoadCapacityPoint.l_Fastener Then
            Return False
        Else
            ' The setting depth is the part of the sloped head depth that the head embedment does
            ' not fill. It is also given to the shear connection.
            CurConnector.AxialLoadCapacityHead.s_Fastener = CurConnector.HeadElement.Querschnittswerte.h / Math.Sin(AngleRAD_Fasterner) - CurConnector.AxialLoadCapacityHead.l_Fastener
            CurConnector.ShearConnection.Setztiefe = CurConnector.AxialLoadCapacityHead.s_Fastener
            Return True
        End If
    End Function

    ''' <summary>
    ''' Sets the spacing values from the larger requirement of the two members. Screws at 90°, or
    ''' any member thinner than the minimum depth for axial use, use the lateral values. Otherwise
    ''' the values for inclined screws are used, with a1 divided by sinα and a1t multiplied by cosα.
    ''' The effective width is the narrower member's width minus two edge distances.
    ''' </summary>
    Private Sub set_FastenerSpacing()

        If CInt(AngleGRAD_Fasterner) = 90 Or CurConnector.HeadElement.Querschnittswerte.h < CurConnector.HeadElementSpacing.min_t_Axial _
            Or CurConnector.PointElement.Querschnittswerte.h < CurConnector.PointElementSpacing.min_t_Axial Then
            If Math.Round(AngleGRAD_Fasterner) = 90 Then
                a1t = Math.Max(CurConnector.HeadElementSpacing.a_1t, CurConnector.PointElementSpacing.a_1t)
            Else
                a1t = Math.Max(CurConnector.HeadElementSpacing.a_1t, CurConnector.PointElementSpacing.a_1t)
            End If
            a1 = Math.Max(CurConnector.HeadElementSpacing.a_1, CurConnector.PointElementSpacing.a_1)
            b_ef_Fasteners = Math.Min(CurConnector.HeadElement.Querschnittswerte.b - 2 * CurConnector.HeadElementSpacing.a_2c, CurConnector.PointElement.Querschnittswerte.b - 2 * CurConnector.PointElementSpacing.a_2c)
            a2 = Math.Max(CurConnector.HeadElementSpacing.a_2, CurConnector.PointElementSpacing.a_2)
            Min_a2 = a2
            ' In this branch the minimum product is just a1·a2, so the spacing across needed at
            ' spacing e along is a1·a2/e.
            MinSum_a1a2 = a1 * a2
        Else
            a1t = Math.Max(CurConnector.HeadElementSpacing.a_1cG, CurConnector.PointElementSpacing.a_1cG) * Math.Cos(AngleRAD_Fasterner)
            a1 = Math.Max(CurConnector.HeadElementSpacing.a_1G, CurConnector.PointElementSpacing.a_1G) / Math.Sin(AngleRAD_Fasterner)
            b_ef_Fasteners = Math.Min(CurConnector.HeadElement.Querschnittswerte.b - 2 * CurConnector.HeadElementSpacing.a_2cG, CurConnector.PointElement.Querschnittswerte.b - 2 * CurConnector.PointElementSpacing.a_2cG)
            a2 = Math.Max(CurConnector.HeadElementSpacing.a_2G, CurConnector.PointElementSpacing.a_2G)
            Min_a2 = Math.Max(CurConnector.HeadElementSpacing.a_2G_Min, CurConnector.PointElementSpacing.a_2G_Min)
            MinSum_a1a2 = Math.Max(CurConnector.HeadElementSpacing.a_1Gx2G, CurConnector.PointElementSpacing.a_1Gx2G)
        End If
    End Sub

    ''' <summary>
    ''' Builds the design combinations for the stress check. The three loads are registered with the
    ''' origins of their load effects, two combination rules are added, and the load manager is run.
    ''' The result is one combined line load per column of the factor matrix. The loads are then
    ''' turned into simple-span midspan moment and support shear.
    ''' </summary>
    Private Sub InternalForcesStressAnalysisCombination()

        Dim i As Integer
        Dim m As InternalForce
        Dim loadStateValue As Single

        'Controller Parameter
        Dim c As New Controler(0, "CtrlM13")

        'LoadBean, holds load- and rule data
        Dim myLoadBean As New LoadBean(0)

        'Helper that defines standard load factors for the different limit states
        Dim myLoadFactors As New DefineStandardLoadFactors
        myLoadFactors.set_FactorsForStressAnalysis(myLoadBean)

        'Setup load data for load bean
        '------------------------------
        'setup external loads
        Dim loads As New Dictionary(Of Integer, Lastenmanagement.Load)
        loads.Add(0, New Lastenmanagement.Load(0, 1, 1, myLoadBean.getOrigins()(StandardLoadEffectsList(0).OriginID), 0, 0, 0))
        loads.Add(1, New Lastenmanagement.Load(1, 1, 1, myLoadBean.getOrigins()(StandardLoadEffectsList(1).OriginID), 0, 0, 0))
        loads.Add(2, New Lastenmanagement.Load(2, 1, 1, myLoadBean.getOrigins()(StandardLoadEffectsList(2).OriginID), 0, 0, 0))

        'append loads to loadbean
        myLoadBean.setLoads(loads)

        'Setup rules for load bean
        '-------------------------------
        'setup rules
        Dim rules As New Dictionary(Of Integer, Lastenmanagement.Rule)
        rules.Add(0, New Lastenmanagement.Rule(0, "subset_g", True, "o_subset", New Single() {1}))
        rules.Add(1, New Lastenmanagement.Rule(1, "height15", True, "height", New Single() {1, 1.5}))

        'append rules to loadbean
        myLoadBean.setRules(rules)

        'append loadBean to controler
        c.SetLoadBean(myLoadBean)

        'start load management
        c.startLoadManager()

        LoadFactorMatrixStressAnalysis = myLoadBean.getPerm

        'Calculation of N, V and M
        CombinatedForces.Clear()
        CombinatedLoads.Clear()
        For i = 0 To LoadFactorMatrixStressAnalysis.GetUpperBound(1)

            loadStateValue = 0
            For Each item In myLoadBean.getLoads
                ' Sum of factor times load over the three slots. For example, factors 1.35, 1.5
                ' and 0 on loads 2, 3 and 1 give 7.2.
                loadStateValue = loadStateValue + (LoadFactorMatrixStressAnalysis(item.Key, i) * ExternalLoads(item.Key))
            Next item

            'Add loadstate value to list
            CombinatedLoads.Add(loadStateValue)

            m = New InternalForce(i)
            m.NKL = NKL_ID
            m.KLED = LoadFactorMatrixStressAnalysis(LoadFactorMatrixStressAnalysis.GetUpperBound(0), i)
            ' Simple-span values qL²/8 and qL/2. For example, q = 2 and L = 5 give M = 6.25 and V
            ' = 5.
            m.M_y = loadStateValue * L_Sys ^ 2 / 8
            m.V_z = loadStateValue * L_Sys / 2
            CombinatedForces.Add(m)
        Next
    End Sub


    ''' <summary>
    ''' Computes the largest instantaneous and final deflections over the characteristic
    ''' combinations and the quasi-permanent combinations. They are written into the composite
    ''' section for check_FasternerM13. C0 and C90 are the effective bending stiffnesses read from
    ''' conditions 2 and 3 of the section, and they must already be set by the section's earlier
    ''' calculation.
    ''' </summary>
    Private Sub InternalForcesServiceAbilityCombination()
        Dim i As Integer
        Dim q0_inst As Single
        Dim C0, C90 As Single
        Dim wq_prim As Single
        Dim w_fin1, w_fin2 As Single
        Dim wq0_fin1, wq0_fin2, w_fin1_Sum As Single

        '-----------------------------
        'Schlupfmoduli für EG1 und EG 2
        '-----------------------------
        '#####Eadefinieren für Querkrafteinwirkung##############
        C0 = CurFastenerCompositeSection.Conditions(2).EI_ef 'kNm2
        C90 = CurFastenerCompositeSection.Conditions(3).EI_ef 'kNm2

        'Controller Parameter
        Dim c As New Controler(0, "CtrlM13")

        'LoadBean, holds load- and rule data
        Dim myLoadBean As New LoadBean(0)

        'Helper that defines standard load factors for the different limit states
        Dim myLoadFactors As New DefineStandardLoadFactors
        myLoadFactors.set_FactorsForServiceAbilityCharacteristicSituation(myLoadBean)

        'Setup load data for load bean
        '------------------------------
        'setup external loads
        Dim loads As New Dictionary(Of Integer, Lastenmanagement.Load)
        loads.Add(0, New Lastenmanagement.Load(0, 1, 1, myLoadBean.getOrigins()(StandardLoadEffectsList(0).OriginID), 0, 0, 0))
        loads.Add(1, New Lastenmanagement.Load(1, 1, 1, myLoadBean.getOrigins()(StandardLoadEffectsList(1).OriginID), 0, 0, 0))
        loads.Add(2, New Lastenmanagement.Load(2, 1, 1, myLoadBean.getOrigins()(StandardLoadEffectsList(2).OriginID), 0, 0, 0))

        'append loads to loadbean
        myLoadBean.setLoads(loads)

        'Setup rules for load bean
        '-------------------------------
        'setup rules
        Dim rules As New Dictionary(Of Integer, Lastenmanagement.Rule)
        rules.Add(0, New Lastenmanagement.Rule(0, "height10", True, "height", New Single() {1, 1}))

        'append rules to loadbean
        myLoadBean.setRules(rules)

        'append loadBean to controler
        c.SetLoadBean(myLoadBean)

        'start load management
        c.startLoadManager()

        Dim loadFactorMatrix(,) As Single = myLoadBean.getPerm

        'Maxima Verformung Berechnen
        q0_inst = 0
        ' Maxima are reset so each call reflects only the current spacing.
        CurFastenerCompositeSection.max_wq_inst = 0
        CurFastenerCompositeSection.max_w_fin1 = 0
        CurFastenerCompositeSection.max_w_fin2 = 0

        For i = 0 To 2
            ' Only slots whose load effect has OriginID 1 count towards q0_inst.
            If StandardLoadEffectsList(i).OriginID = 1 Then 'Verkehr
                q0_inst = q0_inst + ExternalLoads(i)
            End If
        Next i

        'den maximale Verformungen zu der Normalkraft bei Permanten Einwirkungen
        wq0_fin1 = 0.013020833333333334 * q0_inst * L_Sys ^ 4 / C0
        wq0_fin2 = 0.013020833333333334 * q0_inst * L_Sys ^ 4 / C90

        For i = 0 To loadFactorMatrix.GetUpperBound(1)
            wq_prim = 0
            w_fin1 = 0
            w_fin1_Sum = 0
            For Each item In myLoadBean.getLoads
                'Fibres
                wq_prim = wq_prim + (loadFactorMatrix(item.Key, i) * 5 / 384 * ExternalLoads(item.Key) * L_Sys ^ 4 / C0)
                'Last Fall Kombination
                w_fin1_Sum = w_fin1_Sum + (0.013020833333333334 * ExternalLoads(item.Key) * L_Sys ^ 4 * (StandardLoadEffectsList(item.Key).Xi2 / C90 + (loadFactorMatrix(item.Key, i) - StandardLoadEffectsList(item.Key).Xi2) / C0))
            Next

            w_fin1 = wq0_fin2 - wq0_fin1 + w_fin1_Sum

            ' Keeps the value with the largest magnitude, and its sign, across all combinations.
            If Math.Abs(wq_prim) > Math.Abs(CurFastenerCompositeSection.max_wq_inst) Then
                CurFastenerCompositeSection.max_wq_inst = wq_prim
            End If
            If Math.Abs(w_fin1) > Math.Abs(CurFastenerCompositeSection.max_w_fin1) Then
                CurFastenerCompositeSection.max_w_fin1 = w_fin1
            End If

        Next i


        '-----------------------------
        'Final Deformation
        '-----------------
        'LoadBean, holds load- and rule data
        Dim loadBean2 As New LoadBean(0)

        'Helper that defines standard load factors for the different limit states
        Dim defineStandardLoadFactors2 As New DefineStandardLoadFactors
        ' Second run for the quasi-permanent situation. It reuses the controller and the rules
        ' from the characteristic run but has its own load bean.
        defineStandardLoadFactors2.set_FactorsForServiceAbilityQuasiPermanentSituation(loadBean2)

        'Setup load data for load bean
        '------------------------------
        'setup external loads
        Dim loads2 As New Dictionary(Of Integer, Lastenmanagement.Load)
        loads2.Add(0, New Lastenmanagement.Load(0, 1, 1, loadBean2.getOrigins()(StandardLoadEffectsList(0).OriginID), 0, 0, 0))
        loads2.Add(1, New Lastenmanagement.Load(1, 1, 1, loadBean2.getOrigins()(StandardLoadEffectsList(1).OriginID), 0, 0, 0))
        loads2.Add(2, New Lastenmanagement.Load(2, 1, 1, loadBean2.getOrigins()(StandardLoadEffectsList(2).OriginID), 0, 0, 0))

        'append loads to loadbean
        loadBean2.setLoads(loads2)

        'append rules to loadbean
        loadBean2.setRules(rules)

        'append loadBean to controler
        c.SetLoadBean(loadBean2)

        'start load management
        c.startLoadManager()

        loadFactorMatrix = loadBean2.getPerm

        For i = 0 To loadFactorMatrix.GetUpperBound(1)
            w_fin2 = 0
            For Each item In loadBean2.getLoads
                ' Final deflection per combination, using only the stiffness C90.
                w_fin2 = w_fin2 + (loadFactorMatrix(item.Key, i) * 5 / 384 * ExternalLoads(item.Key) * L_Sys ^ 4 / C90)
            Next

            If Math.Abs(w_fin2) > Math.Abs(CurFastenerCompositeSection.max_w_fin2) Then
                CurFastenerCompositeSection.max_w_fin2 = w_fin2
            End If

        Next 'loop for the different load combinations
    End Sub

#End Region

#End Region

End Class
