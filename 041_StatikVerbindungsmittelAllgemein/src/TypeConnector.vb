''' <summary>
''' One fastener type in one joint: its geometry, its strength values and the timber or steel
''' elements it passes through. Rules that differ by supplier (k_ax, spacing, slip modulus,
''' anchoring, thread capacity for HWS timber) come from ConnectorInterface.
''' </summary>
Public Class TypeConnector
    Friend MyDBControl As MyDBCom.DBManagement
    ''' <summary>
    ''' Short name for the connector
    ''' </summary>
    ''' <remarks></remarks>
    Public VM_Name As String
    ''' <summary>
    ''' Number of the official Aproval
    ''' </summary>
    ''' <remarks></remarks>
    Public ZulNr As String
    ''' <summary>
    ''' ID of the connector in the DB
    ''' </summary>
    ''' <remarks></remarks>
    Public ID As Integer
    ''' <summary>
    ''' Article-number
    ''' </summary>
    ''' <remarks></remarks>
    Public ArtNr As String
    ''' <summary>
    ''' Type of the connector
    ''' </summary>
    ''' <remarks></remarks>
    Public VM_Typ As String
    ''' <summary>
    ''' Number of the type/group
    ''' </summary>
    ''' <remarks></remarks>
    Public VM_Grp As Integer
    Private My_VM_ID As Integer
    Public Kopfform As String
    Public KopfformID As String
    ''' <summary>
    ''' Sets the type/group number and performs some settings for the specific type of connector
    ''' </summary>
    ''' <value></value>
    ''' <returns>TYP/Group number</returns>
    ''' <remarks></remarks>
    Public Property VM_ID() As Integer
        Get
            Return My_VM_ID
        End Get
        Set(ByVal value As Integer)
            My_VM_ID = value
            ' Fixed IDs take precedence over the company identifier. For "GH", for an unknown
            ' company or for an unlisted ID, ConnectorInterface keeps its previous value. On a new
            ' object that value is Nothing, and get_R_ax, get_My_kax and the HWS path then throw
            ' NullReferenceException.
            Select Case My_VM_ID
                Case 279 'TWINUD
                    Me.ConnectorInterface = New TypeConnectorTwinUD(MyDBControl)
                Case 472 'SOLLAVO
                    Me.ConnectorInterface = New TypeConnectorSOLLAVO(MyDBControl)
                Case 514, 614 ' Wkit Indexfree
                    Me.ConnectorInterface = New TypeConnectorTORDETRO(MyDBControl)
                Case 632 ' Dorrinex
                    Me.ConnectorInterface = New TypeConnector632(MyDBControl)
                Case Else
                    Select Case MyDBControl.KennungFirma
                        Case "BB"
                            Me.ConnectorInterface = New TypeConnectorBB(MyDBControl)
                        Case "GH"
                        Case "TORDETRO", "DORRINEX"
                            Me.ConnectorInterface = New TypeConnectorTORDETRO(MyDBControl)
                    End Select
            End Select
        End Set
    End Property
    ''' <summary>
    ''' Load duration class
    ''' </summary>
    ''' <remarks></remarks>
    Public MY_KLED_ID As Integer
    ''' <summary>
    ''' Load duration class
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property KLED_ID() As Integer
        Get
            Return MY_KLED_ID
        End Get
    End Property
    ''' <summary>
    ''' Service class
    ''' </summary>
    ''' <remarks></remarks>
    Public MY_NKL_ID As Integer
    ''' <summary>
    ''' Service class
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property NKL_ID() As Integer
        Get
            Return MY_NKL_ID
        End Get
    End Property
    ''' <summary>
    ''' Diameter of the connector in the head/core area
    ''' </summary>
    ''' <remarks></remarks>
    Public d_1 As Single
    ''' <summary>
    ''' Thread diameter (head) 
    ''' </summary>
    ''' <remarks></remarks>
    Public d_1head As Single
    ''' <summary>
    ''' Diameter of the connector in the area of the threat/under the head
    ''' </summary>
    ''' <remarks></remarks>
    Public d_2 As Single
    ''' <summary>
    ''' Diameter of the shaft
    ''' </summary>
    ''' <remarks></remarks>
    Public d_s As Single
    ''' <summary>
    ''' Diameter/Size of the head
    ''' </summary>
    ''' <remarks></remarks>
    Public d_k As Single
    ''' <summary>
    ''' Height of the head
    ''' </summary>
    ''' <remarks></remarks>
    Public k As Single
    ''' <summary>
    ''' Pitch of the thread
    ''' </summary>
    ''' <remarks></remarks>
    Public P As Single
    ''' <summary>
    ''' Length of the thread
    ''' </summary>
    ''' <remarks></remarks>
    Public b As Single
    ''' <summary>
    ''' Length of the threat starting under the head
    ''' </summary>
    ''' <remarks></remarks>
    Public bKopf As Single
    ''' <summary>
    ''' Length of the shaft (under the head)
    ''' </summary>
    ''' <remarks></remarks>
    Public l_s As Single
    ''' <summary>
    ''' Length of the threat penetrating the core layer
    ''' </summary>
    ''' <remarks></remarks>
    Public l_ef As Single
    ''' <summary>
    ''' Min. embedding depth based on law of edge diameter (not working)
    ''' </summary>
    ''' <remarks></remarks>
    Public Min_lad_ZU_d As Single
    ''' <summary>
    ''' Min. embedding depth based on law of edge diameter
    ''' </summary>
    ''' <remarks></remarks>
    Public Min_lef As Single
    ''' <summary>
    ''' Perpendicular to the grain -> distance from point to border in a pre-drilled hole
    ''' </summary>
    ''' <remarks></remarks>
    Public a2c As Single
    ''' <summary>
    ''' Required sheet thickness for steel plate
    ''' </summary>
    ''' <remarks></remarks>
    Public t_1 As Single
    ''' <summary>
    '''  Type of the head: HB/SK
    ''' </summary>
    ''' <remarks></remarks>
    Public Antrieb As String
    ''' <summary>
    ''' Pull-out-value [N/mm]
    ''' </summary>
    ''' <remarks></remarks>
    Public f_uk As Single
    ''' <summary>
    ''' Flow value
    ''' </summary>
    ''' <remarks></remarks>
    Public f_yk As Single
    ''' <summary>
    ''' Yield moment
    ''' </summary>
    ''' <remarks></remarks>
    Public M_yk As Single
    ''' <summary>
    ''' Max. yield moment
    ''' </summary>
    ''' <remarks></remarks>
    Public M_yd As Single
    ''' <summary>
    ''' Distance between head and component under the head
    ''' </summary>
    ''' <remarks></remarks>
    Public freeL As Single
    ''' <summary>
    ''' Tension-strength of the threat [kN]
    ''' </summary>
    ''' <remarks></remarks>
    Public f_tensk As Single
    ''' <summary>
    ''' Withdrawl-strength in threat [N/mm^2]
    ''' </summary>
    ''' <remarks></remarks>
    Public f_axk As Single
    ''' <summary>
    ''' Withdrawl-strength in head [N/mm^2]
    ''' </summary>
    ''' <remarks></remarks>
    Public f_headk As Single
    ''' <summary>
    ''' Reference density for the evaluation of f_axk (for: Eglv=1)
    ''' </summary>
    ''' <remarks></remarks>
    Public ref_ROH_ax As Single
    ''' <summary>
    ''' Reference density for the evaluation of f_headk (for: Eglv=1)
    ''' </summary>
    ''' <remarks></remarks>
    Public ref_ROH_head As Single
    ''' <summary>
    ''' Design-value of the withdrawl strength under normal conditions, used as reference for the evaluation of the withdrawl strength of bars which head areawood-protect from moisture and weathering
    ''' </summary>
    ''' <remarks></remarks>
    Public R_axd_DEF As Single
    ''' <summary>
    ''' Type of threat in the shaft element
    ''' </summary>
    ''' <remarks></remarks>
    Public TFK_Schaft As Integer
    ''' <summary>
    ''' Type of threat in the head element
    ''' </summary>
    ''' <remarks></remarks>
    Public TFK_Kopf As Integer
    ''' <summary>
    ''' Type of threat in the shaft element
    ''' </summary>
    ''' <remarks></remarks>
    Public TFKSchaft As String
    ''' <summary>
    ''' Type of threat in the head element
    ''' </summary>
    ''' <remarks></remarks>
    Public TFKKopf As String
    ''' <summary>
    ''' Embedding-strength of the core layer
    ''' </summary>
    ''' <remarks></remarks>
    Public xf1k As Single
    ''' <summary>
    ''' Embedding-strength of the outer layer
    ''' </summary>
    ''' <remarks></remarks>
    Public xf2k As Single
    ''' <summary>
    ''' Correction factor for the embedding-strength of the core layer
    ''' </summary>
    ''' <remarks></remarks>
    Public f_1k As Single
    '''<summary>
    '''Correction factor for the embedding-strength of the outer layer
    '''</summary>
    '''<remarks></remarks>
    Public f_2k As Single
    Public Anzahl As Integer
    ''' <summary>
    ''' Part1 of the connectors name
    ''' </summary>
    ''' <remarks></remarks>
    Public NamePart1 As String
    ''' <summary>
    ''' Part2 of the connectors name
    ''' </summary>
    ''' <remarks></remarks>
    Public NamePart2 As String
    ''' <summary>
    '''Details of the connector-type, Aproval/Tested for: "TOOLTIPDETAILS"
    ''' </summary>
    ''' <remarks></remarks>
    Public ToolTipText As String
    ''' <summary>
    ''' Connector is round (True) or square/rectangular (False)
    ''' </summary>
    ''' <remarks></remarks>
    Public VM_Rund As Boolean
    ''' <summary>
    ''' SOL- Thickness (NOT WORKING like specified in DIN), should be replaced with '' Beschichtung = VM_Aufbau.Mechanische Eigenschaften.Korrosionsschutz.SOL-Dicke ''
    ''' </summary>
    ''' <remarks></remarks>
    Public Beschichtung As Single
    ''' <summary>
    ''' Steelgrade According to EN 1995-1-1, "VERBINDUNGSMITTEL.NKL:NATIONAL.NKL_KENN")
    ''' </summary>
    ''' <remarks></remarks>
    Public AllowedNKL As String
    ''' <summary>
    ''' Imageindex for the desired drawing in the list (not just important for drawings)
    ''' </summary>
    ''' <remarks></remarks>
    Public ImgIndex As Integer
    ''' <summary>
    ''' Connectorcheck could be done for the intendet situation
    ''' </summary>
    ''' <remarks></remarks>
    Public VM_Okay As Boolean
    Dim MySetztiefe As Single
    ''' <summary>
    ''' Setztiefe
    ''' </summary>
    ''' <value></value>
    ''' <returns>Setztiefe</returns>
    ''' <remarks></remarks>
    Public Property Setztiefe() As Single
        Get
            Return MySetztiefe
        End Get
        Set(ByVal value As Single)
            MySetztiefe = value
            ' Kept in step with the head parameters, but get_FastenerBondLength replaces
            ' s_Fastener with ShearConnection.Setztiefe on every get_R_ax call.
            Me.AxialLoadCapacityHead.s_Fastener = value
        End Set
    End Property
    Public LengthCheckError As String
    Public SolutionFound As Boolean
    Public GAMMA_Bending As Single
    Public GAMMA_Tension As Single
    ''' <summary>
    ''' Connectors head element
    ''' </summary>
    ''' <remarks></remarks>
    Public HeadElement As StatikElemente.TimberElement
    ''' <summary>
    ''' Connectors point element
    ''' </summary>
    ''' <remarks></remarks>
    Public PointElement As StatikElemente.TimberElement
    ''' <summary>
    ''' Connectors body element
    ''' </summary>
    ''' <remarks></remarks>
    Public BodyElement As StatikElemente.TimberElement
    Public HeadElementEmbeddingStrength As TypeConnectorEmbeddingStrength
    Public PointElementEmbeddingStrength As TypeConnectorEmbeddingStrength
    Public BodyElementEmbeddingStrength As TypeConnectorEmbeddingStrength
    ''' <summary>
    ''' Connectors layer element
    ''' </summary>
    ''' <remarks></remarks>
    Public LayerElement As StatikElemente.TimberElement
    Public LayerElementEmbeddingStrength As TypeConnectorEmbeddingStrength
    ''' <summary>
    ''' "SteelElement
    ''' </summary>
    ''' <remarks></remarks>
    Public SteelPlate As StatikElemente.SteelELement
    ''' <summary>
    '''  AxialLoadCapacityHead: Withdrawl-load bearing of the thread
    ''' </summary>
    ''' <remarks></remarks>
    Public AxialLoadCapacityHead As New ConnectionParamtersDowelTypeFasteners
    ''' <summary>
    ''' AxialLoadCapacityBody: Withdrawl-load bearing of the thread
    ''' </summary>
    ''' <remarks></remarks>
    Public AxialLoadCapacityBody As New ConnectionParamtersDowelTypeFasteners
    ''' <summary>
    ''' AxialLoadCapacityPoint: Withdrawl-load bearing of the thread
    ''' </summary>
    ''' <remarks></remarks>
    Public AxialLoadCapacityPoint As New ConnectionParamtersDowelTypeFasteners
    Public AxialLoadCapacity As New ConnectionParamtersDowelTypeFasteners
    ''' <summary>
    ''' Load acting parallel to the grain
    ''' </summary>
    ''' <remarks></remarks>
    Public ShearConnection As New LoadCapacityDowelTypeFasteners
    ''' <summary>
    ''' Result-value of the shear load bearing
    ''' </summary>
    ''' <remarks></remarks>
    Public ShearLoadCapacityResult As Single
    ''' <summary>
    ''' Shear load capacity
    ''' </summary>
    ''' <remarks></remarks>
    Public ShearLoadCapacity As New TypeClassLoadCapicityFasteners
    ''' <summary>
    ''' Shear load capacity per extension (perpendicular to the grain extension of the component plus forces in plane)
    ''' </summary>
    ''' <remarks></remarks>
    Public ShearLoadCapacityPerExtension() As TypeClassLoadCapicityFasteners
    ''' <summary>
    ''' Fastener spacing -> head element
    ''' </summary>
    ''' <remarks></remarks>
    Public HeadElementSpacing As New FastenerSpacings
    ''' <summary>
    ''' Fastener spacing -> body element
    ''' </summary>
    ''' <remarks></remarks>
    Public BodyElementSpacing As New FastenerSpacings
    ''' <summary>
    ''' Fastener spacing -> point element
    ''' </summary>
    ''' <remarks></remarks>
    Public PointElementSpacing As New FastenerSpacings
    ''' <summary>
    ''' Fastener spacing -> Layer element
    ''' </summary>
    ''' <remarks></remarks>
    Public InterLayerElementSpacing As New FastenerSpacings
    ''' <summary>
    ''' Interface-to DB (e.g. for direct access to DB for obaining settings for the connection which cannot be transferred trough the Class-definition)
    ''' </summary>
    ''' <remarks></remarks>
    Public ConnectorInterface As TypeConnectorInterface

    Public SingleParamterList1 As New List(Of Single)
    Public SingleDataList1 As New List(Of Single)
    Public SingleParamterList2() As Single
    Public Sub New(ByVal DBControl As MyDBCom.DBManagement)
        Me.MyDBControl = DBControl
        ' The partial factors are copied once. Later changes in MyDBControl do not reach this
        ' object.
        Me.GAMMA_Bending = MyDBControl.GAMMA_STEEL_BEND
        Me.GAMMA_Tension = MyDBControl.GAMMA_STEEL_TENSION
        ' Erstmal nur den Setzer aufrufen, hier nur Infos übergeben
        Me.HeadElementEmbeddingStrength = New TypeConnectorEmbeddingStrength(Me.MyDBControl, Me)
        ' Each embedding-strength object keeps a reference back to this connector.
        Me.PointElementEmbeddingStrength = New TypeConnectorEmbeddingStrength(Me.MyDBControl, Me)
        Me.BodyElementEmbeddingStrength = New TypeConnectorEmbeddingStrength(Me.MyDBControl, Me)
        Me.LayerElementEmbeddingStrength = New TypeConnectorEmbeddingStrength(Me.MyDBControl, Me)
    End Sub
    ''' <summary>
    ''' Checks wether the thread passes trough a steel plate
    ''' </summary>
    ''' <param name="MatTimber"></param>
    ''' <remarks></remarks>
    Public WriteOnly Property Rax_Head() As Boolean
        Set(ByVal MatTimber As Boolean)
        If MatTimber Then
            set_LoadCapicityThread(Me.HeadElement, Me.AxialLoadCapacityHead, True)
        Else
            Me.AxialLoadCapacityHead.R_threat_tk = 0
            Me.AxialLoadCapacityHead.R_threat_ck = 0
            Me.AxialLoadCapacityHead.R_threat_td = 0
            Me.AxialLoadCapacityHead.R_threat_cd = 0
        End If
        If MatTimber Then
            set_LoadCapicityHead(Me.HeadElement, Me.AxialLoadCapacityHead)
        Else
            Me.AxialLoadCapacityHead.R_headk = -1
            Me.AxialLoadCapacityHead.R_headd = -1
        End If
        set_LoadCapicityTension(Me.HeadElement, Me.AxialLoadCapacityHead)
        Me.set_R_buckling(Me.HeadElement, Me.AxialLoadCapacityHead)
        If MatTimber Then
            ' For tension, the thread can carry no more than the steel tension strength. Head
            ' pull-through is a separate path, so the larger governs. For example, thread 5,
            ' tension 8 and head 3 give max(min(5, 8), 3) = 5. A head value of -1 never wins.
            Me.AxialLoadCapacityHead.R_ax_tk = Math.Max(Math.Min(Me.AxialLoadCapacityHead.R_threat_tk, Me.AxialLoadCapacityHead.R_tensk), Me.AxialLoadCapacityHead.R_headk)
            Me.AxialLoadCapacityHead.R_ax_td = Math.Max(Math.Min(Me.AxialLoadCapacityHead.R_threat_td, Me.AxialLoadCapacityHead.R_tensd), Me.AxialLoadCapacityHead.R_headd)
            ' Compression does not count head pull-through and is also limited by buckling.
            Me.AxialLoadCapacityHead.R_ax_ck = Math.Min(Me.AxialLoadCapacityHead.R_bucklingk, Math.Min(Me.AxialLoadCapacityHead.R_threat_ck, Me.AxialLoadCapacityHead.R_tensk))
            Me.AxialLoadCapacityHead.R_ax_cd = Math.Min(Me.AxialLoadCapacityHead.R_bucklingd, Math.Min(Me.AxialLoadCapacityHead.R_threat_cd, Me.AxialLoadCapacityHead.R_tensd))
        Else '' There is a steelplate which should replace the timber element
            ' With a steel plate at the head, only the steel tension strength counts and no
            ' compression is carried.
            Me.AxialLoadCapacityHead.R_ax_tk = Me.AxialLoadCapacityHead.R_tensk
            Me.AxialLoadCapacityHead.R_ax_td = Me.AxialLoadCapacityHead.R_tensd
            Me.AxialLoadCapacityHead.R_ax_ck = 0
            Me.AxialLoadCapacityHead.R_ax_cd = 0
        End If
        End Set
    End Property
    ''' <summary>
    ''' Checks wether the thread passes trough a steel plate
    ''' </summary>
    ''' <param name="MatTimber"></param>
    ''' <remarks></remarks>
    Public Sub set_Rax_Body(ByVal MatTimber As Boolean)
        If MatTimber Then
            Me.set_LoadCapicityThread(Me.BodyElement, Me.AxialLoadCapacityBody)
        Else
            Me.AxialLoadCapacityBody.R_threat_tk = 0
            Me.AxialLoadCapacityBody.R_threat_ck = 0
            Me.AxialLoadCapacityBody.R_threat_td = 0
            Me.AxialLoadCapacityBody.R_threat_cd = 0
        End If
        ' These lines write the head parameters, not the body ones. get_R_ax sets Rax_Head
        ' first, so R_headk is already folded into the head's R_ax values; that call order has to
        ' be kept.
        Me.AxialLoadCapacityHead.R_headk = -1
        Me.AxialLoadCapacityHead.R_headd = -1
        Me.set_LoadCapicityTension(Me.BodyElement, Me.AxialLoadCapacityBody)
        Me.set_R_buckling(Me.BodyElement, Me.AxialLoadCapacityBody)
        Me.AxialLoadCapacityBody.R_ax_tk = Math.Min(Me.AxialLoadCapacityBody.R_threat_tk, Me.AxialLoadCapacityBody.R_tensk)
        Me.AxialLoadCapacityBody.R_ax_td = Math.Min(Me.AxialLoadCapacityBody.R_threat_td, Me.AxialLoadCapacityBody.R_tensd)
        ' Compression is limited by buckling and by the tension value of the same element.
        Me.AxialLoadCapacityBody.R_ax_ck = Math.Min(Me.AxialLoadCapacityBody.R_bucklingk, Me.AxialLoadCapacityBody.R_ax_tk)
        Me.AxialLoadCapacityBody.R_ax_cd = Math.Min(Me.AxialLoadCapacityBody.R_bucklingd, Me.AxialLoadCapacityBody.R_ax_td)
    End Sub
    ''' <summary>
    ''' Checks wether the thread passes trough a steel plate
    ''' </summary>
    ''' <param name="MatTimber"></param>
    ''' <remarks></remarks>
    Public WriteOnly Property Rax_Point() As Boolean
        Set(ByVal MatTimber As Boolean)
        If MatTimber Then
            Me.set_LoadCapicityThread(Me.PointElement, Me.AxialLoadCapacityPoint)
        Else
            Me.AxialLoadCapacityPoint.R_threat_tk = 0
            Me.AxialLoadCapacityPoint.R_threat_ck = 0
            Me.AxialLoadCapacityPoint.R_threat_td = 0
            Me.AxialLoadCapacityPoint.R_threat_cd = 0
        End If
        ' These lines write the head parameters; the same ordering rule as in set_Rax_Body
        ' applies.
        Me.AxialLoadCapacityHead.R_headk = -1
        Me.AxialLoadCapacityHead.R_headd = -1
        Me.set_LoadCapicityTension(Me.PointElement, Me.AxialLoadCapacityPoint)
        set_R_buckling(PointElement, AxialLoadCapacityPoint)
        Me.AxialLoadCapacityPoint.R_ax_tk = Math.Min(Me.AxialLoadCapacityPoint.R_threat_tk, Me.AxialLoadCapacityPoint.R_tensk)
        Me.AxialLoadCapacityPoint.R_ax_td = Math.Min(Me.AxialLoadCapacityPoint.R_threat_td, Me.AxialLoadCapacityPoint.R_tensd)
        Me.AxialLoadCapacityPoint.R_ax_ck = Math.Min(Me.AxialLoadCapacityPoint.R_bucklingk, Me.AxialLoadCapacityPoint.R_ax_tk)
        Me.AxialLoadCapacityPoint.R_ax_cd = Math.Min(Me.AxialLoadCapacityPoint.R_bucklingd, Me.AxialLoadCapacityPoint.R_ax_td)
        End Set
    End Property
    ''' <summary>
    ''' Ermittelt die Beanspruchbarkeit im Gewinde bzw. Gewindeteil des eingedrehten Elementes= ElementPosition (Spitze/Schaft/Kopf). Gibt sowohl k- als auch d-Werte aus (der Parameter zu roh, vmGrp) wird immer als k-Wert ermittelt, alle weiteren Angaben in d-Werten.
    ''' </summary>
    ''' <param name="CurElement">Element welches das Gewinde enthält.</param>
    ''' <param name="CurConnectionParameter">Die zu bestimmenden Kennwerte</param>
    ''' <param name="HeadElement">True -> Gewinde im Kopfelement (d_1head), False -> Schaft/Spitze (d_1)</param>
    ''' <remarks>Kopf/VB/DIN 7998: fuk=10.4N/mm², Spitze/VB/DIN 7998: fuk=6.8N/mm² (in: VOLLGEWINDESCHAUBENALLGEMEIN)</remarks>
    Public Sub set_LoadCapicityThread(ByVal CurElement As StatikElemente.TimberElement, ByVal CurConnectionParameter As ConnectionParamtersDowelTypeFasteners, Optional ByVal HeadElement As Boolean = False)
        If CurElement.MaterialProperties.HWS Then
            Me.set_My_LoadCapicityThread_HWS(CurElement, CurConnectionParameter, HeadElement)
        Else
            Dim DIN1052_Faktor_temp As Single 'gilt für NKL 1 und 2
            Dim k_mod As Single
            Dim d_temp As Single
            If HeadElement Then
                d_temp = Me.d_1head
            Else
                d_temp = Me.d_1
            End If

            'Änderung DIN Aktuell 11.2010
            If Me.KLED_ID = 0 Then
                k_mod = 1
            Else
                ' k_mod is divided by GAMMA_M here, so the d-values below already include the
                ' material factor. The index is NKL_ID - 1, so NKL_ID must be at least 1 whenever
                ' KLED_ID is not 0. KLED_ID = 0 makes d-values equal to k-values.
                k_mod = CurElement.MaterialProperties.k_mod(Me.KLED_ID, Me.NKL_ID - 1) / CurElement.MaterialProperties.GAMMA_M
            End If
            CurConnectionParameter.k_ax = Me.get_My_kax(CurElement.ALFA_RAD_FastenerGrain)

            ' Die unterschiedliche VerbindungsmittelCode-Versionen unterscheiden sich in den Berechnungen für f_axk, was zu filigranen Abweichungen führt. Daher muss beachtet werden, falls die Berechnungen nicht exakt übereinstimmen überprüfen ob das an unterschiedlichen VerbindungsmittelCode-Versionen liegt. Wenn ein neuer VerbindungsmittelCode erscheint muss geprüft werden ob das auch für die Ausziehrechnung gilt.
            If Me.MyDBControl.TimberCode = "DIN1052:2008-12" Then
                DIN1052_Faktor_temp = 2
            Else
                DIN1052_Faktor_temp = 0.8
            End If

            CurConnectionParameter.f_axk_ROH = Me.f_axk * (CurElement.MaterialProperties.ROH / Me.ref_ROH_ax) ^ DIN1052_Faktor_temp 'Darf nur im kmod-modifizierten Zweig benötigt werden...
            If CurConnectionParameter.LengthCheckError = "LEER" Then
                ' R = k_ax · f_axk · (ROH/ref)^exp · d · l_ef, with d being d_1head in the head
                ' element and d_1 elsewhere.
                CurConnectionParameter.R_threat_tk = CurConnectionParameter.k_ax * Me.f_axk * (CurElement.MaterialProperties.ROH / Me.ref_ROH_ax) ^ DIN1052_Faktor_temp * d_temp * CurConnectionParameter.l_ef_Fastener
                If HeadElement Then
                    ' In the head element the head height k is not counted for compression.
                    CurConnectionParameter.R_threat_ck = CurConnectionParameter.k_ax * Me.f_axk * (CurElement.MaterialProperties.ROH / Me.ref_ROH_ax) ^ DIN1052_Faktor_temp * d_temp * (CurConnectionParameter.l_ef_Fastener - Me.k)
                Else 'k_head dez2009
                    CurConnectionParameter.R_threat_ck = CurConnectionParameter.R_threat_tk
                End If
            Else
                ' A parameter set that failed its length check gets zero thread capacity, so every
                ' minimum built from it is 0.
                CurConnectionParameter.R_threat_tk = 0
                CurConnectionParameter.R_threat_ck = 0
            End If
            CurConnectionParameter.R_threat_td = k_mod * CurConnectionParameter.R_threat_tk
            CurConnectionParameter.R_threat_cd = k_mod * CurConnectionParameter.R_threat_ck
        End If
    End Sub
    ''' <summary>
    ''' Ermittelt die Beanspruchbarkeit im Gewinde bei eingedrehten Elementen mit Holz-Werkzeugstahl-Schrauben= ElementPosition (Spitze/Schaft/Kopf).
    ''' </summary>
    ''' <param name="CurElement">Holzelement in welchem der Kopf liegt</param>
    ''' <param name="CurConnectionParameter">Die zu bestimmenden Kennwerte</param>
    ''' <param name="HeadElement">Welches Element wird auf aus gewindeausziehparameter berechnet</param>
    ''' <remarks></remarks>
    Public Sub set_My_LoadCapicityThread_HWS(ByVal CurElement As StatikElemente.TimberElement, ByVal CurConnectionParameter As ConnectionParamtersDowelTypeFasteners, ByVal HeadElement As Boolean)
        ConnectorInterface.set_LoadCapicityThread_HWS(CurElement, Me, CurConnectionParameter, HeadElement)
    End Sub
    ''' <summary>
    ''' Loadcapicity Head
    ''' </summary>
    ''' <param name="CurElement">Element welches den Kopf enthält</param>
    ''' <param name="CurConnectionParameter">Die zu bestimmenden Kennwerte</param>
    ''' <remarks></remarks>
    Public Sub set_LoadCapicityHead(ByVal CurElement As StatikElemente.TimberElement, ByVal CurConnectionParameter As ConnectionParamtersDowelTypeFasteners)
        Dim DIN1052_Faktor_temp As Single 'gilt für NKL 1 und 2
        Dim k_mod As Single
        'Änderung DIN Aktuell 11.2010
        If KLED_ID = 0 Then
            k_mod = 1
        Else
            ' Same k_mod rule as for the thread: the material factor is included and KLED_ID = 0
            ' means d equals k.
            k_mod = CurElement.MaterialProperties.k_mod(Me.KLED_ID, Me.NKL_ID - 1) / CurElement.MaterialProperties.GAMMA_M
        End If

        If MyDBControl.TimberCode = "DIN1052:2008-12" Then
            DIN1052_Faktor_temp = 2
        Else
            DIN1052_Faktor_temp = 0.8
        End If

        CurConnectionParameter.f_headk_ROH = Me.f_headk * (CurElement.MaterialProperties.ROH / ref_ROH_head) ^ DIN1052_Faktor_temp 'Darf nur im kmod-modifizierten Zweig benötigt werden...
        ' Pull-through grows with the square of d_k. For example, f_headk 10, density ratio 1 and
        ' d_k 2 give 40.
        CurConnectionParameter.R_headk = Me.f_headk * (CurElement.MaterialProperties.ROH / ref_ROH_head) ^ DIN1052_Faktor_temp * Me.d_k ^ 2
        CurConnectionParameter.R_headd = k_mod * CurConnectionParameter.R_headk
    End Sub
    ''' <summary>
    ''' Berechnet die Zugbeanspruchbarkeit aus dem eingetragenen Nennwert und dem Teilsicherheitsbeiwert
    ''' </summary>
    ''' <param name="CurElement">Zugsbeanspruchbarkeit des Holzelements. WIRD GGW. NICHT MEHR BENÖTIGT</param>
    ''' <param name="CurConnectionParameter">Die zu bestimmenden Kennwerte</param>
    ''' <remarks></remarks>
    Public Sub set_LoadCapicityTension(ByVal CurElement As StatikElemente.TimberElement, ByVal CurConnectionParameter As ConnectionParamtersDowelTypeFasteners)
        'Änderung DIN Aktuell 11.2010
        CurConnectionParameter.R_tensk = Me.f_tensk
        ' GAMMA_Tension is copied in the constructor. Single division by 0 gives Infinity, not an
        ' exception. CurElement is not read.
        CurConnectionParameter.R_tensd = Me.f_tensk / Me.GAMMA_Tension
    End Sub
    ''' <summary>
    ''' Berechnung der Knicklast nach DIN EN 1993-1-1
    ''' </summary>
    ''' <param name="CurElement">Zulaufelement: Notwendig um die Materialeigenschaften zu berücksichtigen (Bsp. bei eingeschlitzten Elementen)</param>
    ''' <param name="CurConnectionParameter">Die zu bestimmenden Kennwerte</param>
    ''' <remarks>Eigentlich nur für Holz-Holz und BSH-Verbindung-> nur "normale Verbindungsmittel" - keine Gewindestangen,...</remarks>
    Public Sub set_R_buckling(ByVal CurElement As StatikElemente.TimberElement, ByVal CurConnectionParameter As ConnectionParamtersDowelTypeFasteners)
        ' Without an element, buckling capacity is 0, which makes every compression minimum that
        ' uses it 0.
        If IsNothing(CurElement) = True Then
            CurConnectionParameter.R_bucklingk = 0
            CurConnectionParameter.R_bucklingd = 0
        Else
            ' d_2 and f_yk are scaled by 10 to mm and N/mm². For example, d_2 = 0.6 gives 6 mm and
            ' I_s = pi·6⁴/64 ≈ 63.6 mm⁴. With f_yk = 100, N_plk = pi/4·36·1000 ≈ 28 274 N.
            CurConnectionParameter.I_s = Math.PI * (Me.d_2 * 10) ^ 4 / 64  'Flächenträgheitsmoment des Schaftes [mm^4]
            CurConnectionParameter.N_plk = Math.PI / 4 * (Me.d_2 * 10) ^ 2 * (Me.f_yk * 10) 'Knotenplastizitätskraft
            If Me.freeL > 0 Then 'Knickung wenn freie Fließlänge vorhanden (Bolzen mit Freisepielen)
                ' N_kik is set to 0 in this branch and c_h is left as it was.
                CurConnectionParameter.N_kik = 0
                ' Slenderness is 4·L/d, since the radius of gyration of a solid circle is d/4. It
                ' is related to pi·sqrt(E/f_y) with E = 210000 N/mm². With freeL 2, d_2 0.6 and
                ' f_yk 100: lambda ≈ 13.3, limit ≈ 45.5, relative ≈ 0.29.
                CurConnectionParameter.LAMDA_k = 4 * (Me.freeL * 10) / (Me.d_2 * 10) 'Schlankheitsgrad
                CurConnectionParameter.LAMDA_a = Math.PI * Math.Sqrt(210000 / (Me.f_yk * 10)) 'Grenzschlankheitsgrad
                CurConnectionParameter.LAMDA_k_STRICH = CurConnectionParameter.LAMDA_k / CurConnectionParameter.LAMDA_a
                'c_h = Schraubenhalbmesser in mm
                'N_kik = Kippknicklast
            Else 'Nnur Knickung (Schlankheitsgrad ausgehend von freier Fließlänge ist hier 0 -> lamda_k=0 lamda_a = 0)
                CurConnectionParameter.LAMDA_k = 0
                CurConnectionParameter.LAMDA_a = 0
                ' The screw is treated as elastically bedded in the timber. c_h grows with d_1 in
                ' mm, with ROH and with the angle in degrees, scaled by 0.5 at 0° and 1 at 90°.
                ' N_kik = sqrt(c_h · E · I_s).
                CurConnectionParameter.c_h = (0.19 + 0.012 * (Me.d_1 * 10)) * CurElement.MaterialProperties.ROH * ((90 + CurElement.ALFA_RAD_FastenerGrain / Math.PI * 180) / 180)
                CurConnectionParameter.N_kik = Math.Sqrt(CurConnectionParameter.c_h * 210000 * CurConnectionParameter.I_s)
                CurConnectionParameter.LAMDA_k_STRICH = Math.Sqrt(CurConnectionParameter.N_plk / CurConnectionParameter.N_kik)
            End If
            ' Reduction uses an imperfection factor of 0.49; up to a relative slenderness of 0.2
            ' it is 1. At 0.29, k ≈ 0.564 and KAPPA_c ≈ 0.954.
            CurConnectionParameter.k = 0.5 * (1 + 0.49 * (CurConnectionParameter.LAMDA_k_STRICH - 0.2) + CurConnectionParameter.LAMDA_k_STRICH ^ 2)
            If CurConnectionParameter.LAMDA_k_STRICH > 0.2 Then
                CurConnectionParameter.KAPPA_c = 1 / (CurConnectionParameter.k + Math.Sqrt(CurConnectionParameter.k ^ 2 - CurConnectionParameter.LAMDA_k_STRICH ^ 2))
            Else
                CurConnectionParameter.KAPPA_c = 1
            End If
            'Änderung DIN Aktuell 11.2010
            CurConnectionParameter.R_bucklingk = CurConnectionParameter.KAPPA_c * CurConnectionParameter.N_plk / 1000
            CurConnectionParameter.R_bucklingd = CurConnectionParameter.R_bucklingk / MyDBControl.GAMMA_STEEL_EC3
        End If
    End Sub
    ''' <summary>
    ''' Überprüft ob beim eindrehen die Spaltgefahr besteht (noch Prob mit Querkraftkomponente)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function check_Spaltgefahr()
        Return False
    End Function

    ''' <summary>
    ''' Abminderungsfaktor kax für die Beanspruchbarkeit des Gewindes zur hirnholzebene in Abhängigkeit des Winkels zwischen Faser und Faserrichtung nach DIN 1052 11.2010
    ''' </summary>
    ''' <param name="AngleFastenerGrain">alpha: Winkel zwischen Fasernrichtung und Kraftangriff in Rad (extra berechnen: 90° nehmen wenn doppelte Winkelhalbierende verwendet wurde)</param>
    ''' <remarks></remarks>
    Public Function get_My_kax(ByVal AngleFastenerGrain As Single) As Single
        Return ConnectorInterface.get_kax(AngleFastenerGrain)
    End Function
    ''' <summary>
    ''' Ermittelt die axiale Beanspruchbarkeit des Verbindungsmittels je nach Verbindungstyp
    ''' </summary>
    ''' <param name="NKL_ID">Nutzungsklasse</param>
    ''' <param name="KLED_ID">Klasse der Lasteinwirkungsdauer</param>
    ''' <remarks></remarks>
    Public Sub get_R_ax(ByVal NKL_ID As Integer, ByVal KLED_ID As Integer)

        Me.MY_NKL_ID = NKL_ID
        Me.MY_KLED_ID = KLED_ID

        ' This must run before the set_Rax_* calls. It sets LengthCheckError and the segment and
        ' effective lengths they read. NKL and KLED are stored first because k_mod is looked up
        ' from them.
        Call get_FastenerBondLength()

        ConnectorInterface.get_FastenerSpacing(Me)

        Select Case ShearConnection.ConnectionTyp
            Case "HH"
                Me.Rax_Head = True
                Me.Rax_Point = True
                If Me.LengthCheckError = "LEER" Then
                    ' If the length check fails, the combined axial capacity is 0.
                    Me.AxialLoadCapacity.R_ax_td = Math.Min(Me.AxialLoadCapacityHead.R_ax_td, Me.AxialLoadCapacityPoint.R_ax_td)
                    Me.AxialLoadCapacity.R_ax_cd = Math.Min(Me.AxialLoadCapacityHead.R_ax_cd, Me.AxialLoadCapacityPoint.R_ax_cd)
                Else
                    Me.AxialLoadCapacity.R_ax_td = 0
                    Me.AxialLoadCapacity.R_ax_cd = 0
                End If
            Case "SH"
                Me.Rax_Head = False
                Me.Rax_Point = True
                If Me.LengthCheckError = "LEER" Then
                    ' With a steel plate at the head, no compression passes through the fastener.
                    Me.AxialLoadCapacity.R_ax_td = Me.AxialLoadCapacityPoint.R_ax_td
                    Me.AxialLoadCapacity.R_ax_cd = 0
                Else
                    Me.AxialLoadCapacity.R_ax_td = 0
                    Me.AxialLoadCapacity.R_ax_cd = 0
                End If

            Case "HHH"
                Me.Rax_Head = True
                Me.set_Rax_Body(True)
                Me.Rax_Point = True
                If Me.LengthCheckError = "LEER" Then
                    Me.AxialLoadCapacity.R_ax_td = Math.Min(Me.AxialLoadCapacityHead.R_ax_td, Me.AxialLoadCapacityPoint.R_ax_td)
                    Me.AxialLoadCapacity.R_ax_cd = Math.Min(Me.AxialLoadCapacityHead.R_ax_cd, Me.AxialLoadCapacityPoint.R_ax_cd)
                Else
                    Me.AxialLoadCapacity.R_ax_td = 0
                    Me.AxialLoadCapacity.R_ax_cd = 0
                End If
                ' 2 * x / 2 equals x, so the result is capped at the body element's R_ax_td.
                If AxialLoadCapacity.R_ax_td > 2 * AxialLoadCapacityBody.R_ax_td / 2 Then
                    AxialLoadCapacity.R_ax_td = 2 * AxialLoadCapacityBody.R_ax_td / 2
                End If
            Case "SHS"
                ' Head and point sit in the steel plates, so no axial value is counted.
                Me.AxialLoadCapacity.R_ax_td = 0
                Me.AxialLoadCapacity.R_ax_cd = 0
            Case "HSH"
                Me.Rax_Head = True
                Me.set_Rax_Body(False)
                Me.Rax_Point = True
                If Me.LengthCheckError = "LEER" Then
                    Me.AxialLoadCapacity.R_ax_td = Math.Min(Me.AxialLoadCapacityHead.R_ax_td, Me.AxialLoadCapacityPoint.R_ax_td)
                    Me.AxialLoadCapacity.R_ax_cd = Math.Min(Me.AxialLoadCapacityHead.R_ax_cd, Me.AxialLoadCapacityPoint.R_ax_cd)
                Else
                    Me.AxialLoadCapacity.R_ax_td = 0
                    Me.AxialLoadCapacity.R_ax_cd = 0
                End If
            Case "HBV30"
                ' The angle is written into PointElement itself and remains after this call.
                ' 0.5235988 rad is pi/6.
                Me.PointElement.ALFA_RAD_FastenerGrain = 0.5235988
                Me.Rax_Point = True
                Me.AxialLoadCapacity.R_ax_td = Me.AxialLoadCapacityPoint.R_ax_td 'DIN 1995-1-1 9.6.2.2->Wert berücksichtigt bereits Zugkraft in Verbindungsmittelachse (Bogenkonstruktion, Hubwagen,...)
                ' The factor is cos α + α·sin α with α in radians. At 30° it is 0.866 + 0.262 ≈
                ' 1.128 times R_ax_td; at 45° it is about 1.263.
                ShearLoadCapacity.R_l_0 = (Math.Cos(PointElement.ALFA_RAD_FastenerGrain) + PointElement.ALFA_RAD_FastenerGrain * Math.Sin(PointElement.ALFA_RAD_FastenerGrain)) * AxialLoadCapacity.R_ax_td

            Case "HBV45"
                ' 0.7853982 rad is pi/4, and it is also written into PointElement.
                Me.PointElement.ALFA_RAD_FastenerGrain = 0.7853982
                Me.Rax_Point = True
                Me.AxialLoadCapacity.R_ax_td = Me.AxialLoadCapacityPoint.R_ax_td 'DIN 1995-1-1 9.6.2.2 -> Wert berücksichtigt bereits Zugkraft in Verbindungsmittelachse (Bogenkonstruktion, Hubwagen,...)
                ShearLoadCapacity.R_l_0 = (Math.Cos(PointElement.ALFA_RAD_FastenerGrain) + PointElement.ALFA_RAD_FastenerGrain * Math.Sin(PointElement.ALFA_RAD_FastenerGrain)) * AxialLoadCapacity.R_ax_td
            Case "HBV90"
                ' In der Holzbau viel vorhanden um Zusatzzugkräfte zu übertragen (Zange in Bereich des Momentennullpunktes), bzw. um Biegekräfte aus seitlichem Wind abzutragen (allerings dann auch über HH-Verbindung möglich), aktuell noch nicht berücksichtigt,  da MOment nur über Schubumlenkung mit HBv45 gut, mit HBV90 theroretisch aber auch denkbar
                ' Die Anwendung des Gewinders bei HBV90 Verbindungen ist noch nicht möglich. Die Berechnung des Schubumlenkungskonstruktion ist noch nicht möglich (Steifigkeit, Mindestabstand, ...)
        End Select
    End Sub

    ''' <summary>
    ''' Computes axial values first, then the shear capacity for the current timber code.
    ''' </summary>
    Public Sub get_R_l(ByVal NKL_ID As Integer, ByVal KLED_ID As Integer)
        Dim TempDKopf As Single
        ' TempDKopf keeps d_1 from before the call, because d_1 may be replaced for one fastener
        ' below.
        TempDKopf = d_1
        Me.get_R_ax(NKL_ID, KLED_ID)
        ' With KLED 0 the characteristic yield moment is used as the design value, like k_mod
        ' elsewhere.
        If Me.MY_KLED_ID = 0 Then
            Me.M_yd = Me.M_yk
        Else
            Me.M_yd = Me.M_yk / MyDBControl.GAMMA_STEEL_BEND
        End If
        'Anmerkung: Ermittlung der tragenden Querschnittsbreite je nach Schraubentyp (in Kopfloch bzw. Spitzenloch): Vollgewindeschrauben/Verbindungsmittel->normaler kreisrunder Querschnitt, Schrauben mit glattschaftabschnitt (nur bei VM's, da bei Vollgewinde der gesamte Bolzen zur Schwächung wird):
        '                                                                                                                                               Kopfabschnitt com Kerndurchmesser d angesetzt, vernachlässigung des Gewindeschlitzes -> somit steht bei allen Verbindungsnuteln etwas auf der sicheren Seite ander kreisrunde Abschnitt


        ShearLoadCapacity.R_l_0 = 0
        ShearLoadCapacity.R_l = 0
        ShearLoadCapacity.dR_R = 0
        Me.ShearLoadCapacityResult = 0

        If MyDBControl.TimberCode = "DIN1052:2008-12" Then
            ' Neue DIN Rechnung
            ' Hier muss nun die kopfseitge Verschraubung separat berechnet werden, später dann alle anderen
            ' Neue DIN 2010: Einbindetiefe nicht mehr nötig
            ' Setzen der Lochleibungsfestigkeit

            If Not IsNothing(Me.HeadElement) Then
                Me.HeadElementEmbeddingStrength.set_Values(Me.HeadElement)
            Else
                Me.HeadElementEmbeddingStrength.set_Values()
            End If

            If Not IsNothing(Me.BodyElement) Then
                Me.BodyElementEmbeddingStrength.set_Values(Me.BodyElement)
            Else
                Me.BodyElementEmbeddingStrength.set_Values()
            End If

            If Not IsNothing(Me.PointElement) Then
                Me.PointElementEmbeddingStrength.set_Values(Me.PointElement)
            Else
                Me.PointElementEmbeddingStrength.set_Values()
            End If

            ' Zwischenlage- einstufung als holz wird aktuell nur zu 50% unterstützt. Dünne Furniersperrholzschichten etc. sind nicht als Holz einzustufen. Innerhalb der funktion "set_EmbeddingStrength" wird bereits die umrechnung auf d und k Werte durchgeführt
            If Not IsNothing(Me.LayerElement) Then
                Me.LayerElementEmbeddingStrength.set_Values(Me.LayerElement)
            Else
                Me.LayerElementEmbeddingStrength.set_Values()
            End If

            ' neue Version hat einen Versatz bis zu 5% (eigentlich nur bodenseitig) Daher: Lochleibungsfestigkeit auch zu 95% im Schaft übertagbar und 100% im Kopf und Spitze (mit Modell 1 notwendig? vom Tragsystem her sicher)
            If Me.LengthCheckError = "LEER" Then
                ' Die Verbindungsmittel sollen später separat berechnet und aufsummeriert werden. Damit ist dann auch eine andere Konstruktion als zwischen zwei Hölzern möglich (hölzer mit steiferm auskreutzungsgrad -> deutlich mehr VM ...), für Späten ausbau vorgesehen

                ShearConnection.get_BemessungswertScherVerbindung(MyDBControl, Me, False)

            End If
            ' Group 6 counts twice. Without Klammer30 the doubled value is reduced by 0.7, giving
            ' 1.4 times in total.
            If Me.VM_Grp = 6 Then
                Me.ShearLoadCapacityResult = 2 * Me.ShearLoadCapacityResult
                If Not ShearConnection.Klammer30 Then
                    Me.ShearLoadCapacityResult = 0.7 * Me.ShearLoadCapacityResult
                End If
            End If
            'Begründung:
            '-2mal bei jeder Verbindung Überprüfen
            '   -oberer Kopf
            '   -unterer Apsitz/Kopf/Zug-Verschraubung
            '-HBV/HBH-Verbindungen:
            '   -wenn ein Verbindungsmittel oberen Kopf durchquert (notwendig für
            '    die Funktion dieser Verbindungsmittel) ist der obere Kopf in diesen
            '    Fall zu vernachlässigen
        Else

            ' For this fastener d_1 becomes 1.1·d_2 (d_2 = 0.6 gives 0.66) for the embedding
            ' calculation.
            If Me.VM_Grp = 5 And Me.VM_ID = 14592 Then
                Me.d_1 = 1.1 * d_2
            End If
            If ((VM_Grp = 4) Or (VM_Grp = 5 And VM_ID = 14592)) And (d_1 > 0.6) Then
                ' Wenn die Lochleibungsfestigkeit von dickereren möglich ist, dann wird diese übergeben, da damit auch mehr Tragkraft übertragbar wird
                If Not IsNothing(Me.HeadElement) Then
                    If Me.HeadElement.Predrilled Then
                        Me.HeadElementEmbeddingStrength.set_Values(Me.HeadElement)
                    Else
                        Me.HeadElementEmbeddingStrength.set_Values()
                    End If
                End If

                If Not IsNothing(Me.BodyElement) Then
                    ' Predrilled is read from HeadElement for body, point and layer, so
                    ' HeadElement must be set whenever point or layer is; the body falls back to its own flag.
                    If If(IsNothing(Me.HeadElement), Me.BodyElement, Me.HeadElement).Predrilled Then
                        Me.BodyElementEmbeddingStrength.set_Values(Me.BodyElement)
                    Else
                        Me.BodyElementEmbeddingStrength.set_Values()
                    End If
                End If

                If Not IsNothing(Me.PointElement) Then
                    If Me.HeadElement.Predrilled Then
                        Me.PointElementEmbeddingStrength.set_Values(Me.PointElement)
                    Else
                        Me.PointElementEmbeddingStrength.set_Values()
                    End If
                End If

                If Not IsNothing(Me.LayerElement) Then
                    If Me.HeadElement.Predrilled Then
                        Me.LayerElementEmbeddingStrength.set_Values(Me.LayerElement)
                    Else
                        Me.LayerElementEmbeddingStrength.set_Values()
                    End If
                End If

                If Me.VM_Grp = 5 And Me.VM_ID = 14592 Then
                    Me.d_1 = TempDKopf
                End If

            Else

                If Not IsNothing(Me.HeadElement) Then
                    ' On this path the embedding-strength objects are replaced by new ones built
                    ' for the element instead of being updated in place.
                    Me.HeadElementEmbeddingStrength = Me.set_EmbeddingStrength(Me.HeadElement)

                End If


                If Not IsNothing(Me.BodyElement) Then
                    Me.BodyElementEmbeddingStrength = Me.set_EmbeddingStrength(Me.BodyElement)
                End If

                If Not IsNothing(Me.PointElement) Then
                    Me.PointElementEmbeddingStrength = Me.set_EmbeddingStrength(Me.PointElement)
                End If

                If Not IsNothing(Me.LayerElement) Then
                    Me.LayerElementEmbeddingStrength = Me.set_EmbeddingStrength(Me.LayerElement)
                End If

                If Me.LengthCheckError = "LEER" Then
                    ' Die Verbindungsmittel sollen später separat berechnet und aufsummeriert werden. Damit ist dann auch eine andere Konstruktion als zwischen zwei Hölzern möglich (hölzer mit steiferm auskreutzungsgrad -> deutlich mehr VM ...), für Spätenausbau vorgesehen
                    Call ShearConnection.get_BemessungswertScherVerbindung(MyDBControl, Me, False)
                End If

                If Me.VM_Grp = 5 And Me.VM_ID = 14592 Then
                    Me.d_1 = TempDKopf ' schraube: an dieser Stelle muss mit d gerechnet werden
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Projects element thicknesses onto the fastener axis, sets l_min and l_max, runs the length
    ''' check and splits the screw into head, body and point lengths. The supplier anchoring check
    ''' runs last, on the final lengths.
    ''' </summary>
    Private Sub get_FastenerBondLength()
        Dim t_Head As Single
        Dim alpha_Head As Single
        Dim t_Shaft As Single
        Dim alpha_Shaft As Single
        Dim t_Point As Single
        Dim alpha_Point As Single
        Dim alpha_Interlayer As Single
        Dim alpha_Layer As Single
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim s6 As Single
        Dim s7 As Single
        If Me.ShearConnection.VerstaerkungVorh Then
            ' Both the reinforcement (s7) and the interlayer/formwork (s6) read LayerElement, so
            ' LayerElement must be set whenever one of these flags is True.
            s7 = Me.LayerElement.Querschnittswerte.t_Fastener
            alpha_Layer = Me.LayerElement.ALFA_RAD_FastenerElement
        Else
            s7 = 0
            alpha_Layer = 0
        End If
        If Me.ShearConnection.ZwischenSchichtVorh Or Me.ShearConnection.SchalungVorh Then
            s6 = Me.LayerElement.Querschnittswerte.t_Fastener
            alpha_Interlayer = Me.LayerElement.ALFA_RAD_FastenerElement
        Else
            s6 = 0
            alpha_Interlayer = 0
        End If
        ' For an unlisted connection type all thicknesses stay 0. For the HBV types i and j stay
        ' 0, so reinforcement layers add nothing to the lengths.
        Select Case ShearConnection.ConnectionTyp
            Case "HH"
                t_Head = Me.HeadElement.Querschnittswerte.t_Fastener
                alpha_Head = Me.HeadElement.ALFA_RAD_FastenerElement
                t_Shaft = 0
                alpha_Shaft = 0
                t_Point = Me.PointElement.Querschnittswerte.t_Fastener
                alpha_Point = Me.PointElement.ALFA_RAD_FastenerElement
                i = 2
                j = 2
            Case "HHH"
                t_Head = Me.HeadElement.Querschnittswerte.t_Fastener
                alpha_Head = Me.HeadElement.ALFA_RAD_FastenerElement
                t_Shaft = Me.BodyElement.Querschnittswerte.t_Fastener
                alpha_Shaft = Me.BodyElement.ALFA_RAD_FastenerElement
                t_Point = Me.PointElement.Querschnittswerte.t_Fastener
                alpha_Point = Me.PointElement.ALFA_RAD_FastenerElement
                i = 2
                j = 4

            Case "SH"
                t_Head = Me.SteelPlate.Querschnittswerte.t_Fastener
                alpha_Head = Me.SteelPlate.ALFA_RAD_FastenerElement
                t_Shaft = 0
                alpha_Shaft = 0
                t_Point = Me.PointElement.Querschnittswerte.t_Fastener
                alpha_Point = Me.PointElement.ALFA_RAD_FastenerElement
                i = 1
                j = 1
            Case "SHS"
                ' 2 äußere Scheren werden betrachtet (siehe skitchwork...2007)
                t_Head = Me.SteelPlate.Querschnittswerte.t_Fastener
                alpha_Head = Me.SteelPlate.ALFA_RAD_FastenerElement
                t_Shaft = Me.BodyElement.Querschnittswerte.t_Fastener
                alpha_Shaft = Me.BodyElement.ALFA_RAD_FastenerElement
                t_Point = Me.SteelPlate.Querschnittswerte.t_Fastener
                alpha_Point = Me.SteelPlate.ALFA_RAD_FastenerElement
                i = 1
                j = 2
            Case "HSH"
                t_Head = Me.HeadElement.Querschnittswerte.t_Fastener
                alpha_Head = Me.HeadElement.ALFA_RAD_FastenerElement
                t_Shaft = Me.SteelPlate.Querschnittswerte.t_Fastener
                alpha_Shaft = Me.SteelPlate.ALFA_RAD_FastenerElement
                t_Point = Me.PointElement.Querschnittswerte.t_Fastener
                alpha_Point = Me.PointElement.ALFA_RAD_FastenerElement
                i = 1
                j = 2
            Case "HBV30"
                t_Head = 4.5
                alpha_Head = 1.0471976
                t_Shaft = 0
                alpha_Shaft = 0
                t_Point = Me.PointElement.Querschnittswerte.t_Fastener
                alpha_Point = 1.0471976
            Case "HBV45"
                ' 5 / Math.Sqrt(2) ≈ 3.536, and 0.7853982 rad is pi/4.
                t_Head = 5 / Math.Sqrt(2)
                alpha_Head = 0.7853982
                t_Shaft = 0
                alpha_Shaft = 0
                t_Point = Me.PointElement.Querschnittswerte.t_Fastener
                alpha_Point = 0.7853982
            Case "HBV90"
                t_Head = 5
                alpha_Head = 0
                t_Shaft = 0
                alpha_Shaft = 0
                t_Point = Me.PointElement.Querschnittswerte.t_Fastener
                alpha_Point = 0
        End Select
        ' This overwrites whatever the Setztiefe property put into s_Fastener. The connection's
        ' setting depth is the one used for every length below.
        Me.AxialLoadCapacityHead.s_Fastener = ShearConnection.Setztiefe
        Dim hilf_d1, hilf_d2, hilf_d3, hilf_d4, hilf_d5 As Single
        ' Each thickness is projected onto the fastener axis as t / cos(alpha). For example, t =
        ' 10 at 0.5236 rad gives 10 / 0.866 ≈ 11.55. As alpha approaches pi/2 the result grows
        ' without bound. The setting depth is subtracted only from the head part.
        hilf_d1 = t_Head / Math.Cos(alpha_Head) - Me.AxialLoadCapacityHead.s_Fastener
        hilf_d2 = t_Shaft / Math.Cos(alpha_Shaft)
        hilf_d4 = t_Point / Math.Cos(alpha_Point)
        hilf_d3 = s6 / Math.Cos(alpha_Interlayer)
        hilf_d5 = s7 / Math.Cos(alpha_Layer)
        ' Minimum length: head, interlayer, j reinforcement layers and shaft, plus 4·d_1 into the
        ' point. With t_Head = 8 at 0 rad, setting depth 0, no layers, no shaft and d_1 = 0.6,
        ' l_min = 8 + 2.4 = 10.4.
        ShearConnection.l_min = hilf_d1 + hilf_d3 + j * hilf_d5 + hilf_d2 + 4 * d_1
        ' Mindestverschraubungslänge (Annahme: 2d Spaltgefahr, 2d Zukunftssicherheit) Darf überschritten werden (siehe skitchwork2008)
        ' Fall 1: Untere Sicherheit möglich: Mindesteinbindlänge garantieren (ShearLoadCapacity.l_min2 (Verbindungsmittelabstand, Spitzenabstand, Rand..)) und 2cm Zukunftssicherheit
        ' Fall 2: Die untere Mindestsicherheit nicht garantierbar, teilnehmen, die obere Druchdringtiefe muss immer garantierbar sein
        Select Case ShearConnection.ConnectionTyp
            Case "HH", "SH"
                Select Case Me.MyDBControl.TimberCode
                    Case "DIN1052:2008-12"
                        ' With two shear planes and a predrilled point element, half the point
                        ' thickness is allowed. Otherwise the screw must stop 4·d_1 short of the
                        ' far face.
                        If ShearConnection.ShearPlaneMultiplicator = 2 Then
                            If Me.PointElement.Predrilled = True Then
                                ShearConnection.l_max = hilf_d1 + hilf_d3 + j * hilf_d5 + hilf_d4 / 2
                            Else
                                ShearConnection.l_max = hilf_d1 + hilf_d3 + j * hilf_d5 + hilf_d4 - 4 * d_1
                            End If
                        Else
                            ShearConnection.l_max = hilf_d1 + hilf_d3 + j * hilf_d5 + hilf_d2 + hilf_d4
                        End If
                    Case "SIA265"
                    Case Else
                        'HH Verbindung ShearPlaneMultiplicator ist immer 2, falls Spitze nicht voll durchbohrt werden kann (weil die dicke der Aufhaltevorrichtung > d) wird die untere Schrauben um d1 verkürzt
                        If ShearConnection.ShearPlaneMultiplicator = 2 Then
                            ShearConnection.l_max = hilf_d1 + hilf_d3 + j * hilf_d5 + hilf_d4 - 4 * d_1
                        Else
                            ShearConnection.l_max = hilf_d1 + hilf_d3 + j * hilf_d5 + hilf_d2 + hilf_d4
                        End If
                End Select
            Case "HHH", "SHS", "HSH"
                ShearConnection.l_max = hilf_d1 + hilf_d3 + j * hilf_d5 + hilf_d2 + hilf_d4
            Case Else
                ' l_max wird bei anderen Verbindungen über die Eingabe getätigt - andere Beispiele nicht machbar,...
        End Select

        ' leider die sicherheit von 2d geht bei einfachem Überdrehen verloren

        Me.LengthCheckError = "LEER"
        If Me.l_s < ShearConnection.l_min Then
            Me.LengthCheckError = "ToShort"
        End If
        ' This test runs after the short test. If l_min exceeds l_max, a fastener failing both is
        ' reported as "ToLong". "LEER" means both tests passed, and it is the value the capacity
        ' routines check for.
        If Me.l_s > ShearConnection.l_max Then
            Me.LengthCheckError = "ToLong"
        End If

        ' Schraubenabschnitt
        Me.AxialLoadCapacityHead.l_Fastener = Math.Min(Me.l_s, hilf_d1)
        Me.AxialLoadCapacityBody.l_Fastener = Math.Max(0, Math.Min(hilf_d2, Me.l_s - (hilf_d1 + hilf_d3 + i * hilf_d5)))
        Me.AxialLoadCapacityPoint.l_Fastener = Math.Max(0, Math.Min(hilf_d4, Me.l_s - (hilf_d1 + hilf_d3 + j * hilf_d5 + hilf_d2)))


        Dim st As Single
        ' st is how far the screw runs past l_max. It is taken off the thread measured from the
        ' tip.
        st = Math.Max(0, Me.l_s - ShearConnection.l_max)
        ' The effective thread length per element is the larger of the thread counted from under
        ' the head (bKopf) and the thread counted from the tip (b), each limited to the part lying
        ' in that element.
        Me.AxialLoadCapacityHead.l_ef_Fastener = Math.Max(Math.Min(Me.bKopf, Me.AxialLoadCapacityHead.l_Fastener), Me.b - (Me.AxialLoadCapacityBody.l_Fastener + Me.AxialLoadCapacityPoint.l_Fastener + st))
        Me.AxialLoadCapacityBody.l_ef_Fastener = Math.Max(Math.Min(Me.bKopf - (Me.AxialLoadCapacityHead.l_Fastener + hilf_d3 + i * hilf_d5), Me.AxialLoadCapacityBody.l_Fastener), Math.Min(Me.b - (i * hilf_d5 + Me.AxialLoadCapacityPoint.l_Fastener + st), Me.AxialLoadCapacityBody.l_Fastener))
        Me.AxialLoadCapacityPoint.l_ef_Fastener = Math.Max(Math.Min(Me.b - st, Me.AxialLoadCapacityPoint.l_Fastener), Math.Min(hilf_d4, Me.bKopf - (Me.AxialLoadCapacityHead.l_Fastener + hilf_d3 + i * hilf_d5 + Me.AxialLoadCapacityBody.l_Fastener)))

        ' Neue Version 2010
        '   Einbindetiefe nicht mehr relevant für die Lochleibungsfestigkeit
        ' Einbindlänge wird so berechnet, dass die volle Tragfähigkeit der festigkeitsbeanspruchbarkeit erreichbbar ist -> mindestmaß, welches nicht immer sinnvoll sein kann

        Me.Check_MyAnchoringDepth()

    End Sub
    ''' <summary>
    ''' Set minimum anchoring for the specific type of connector
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Check_MyAnchoringDepth()
        ConnectorInterface.Check_AnchoringDepth(Me)
    End Sub
    Public Sub get_MyFastenerSpacing()
        ConnectorInterface.get_FastenerSpacing(Me)
    End Sub
    Public Sub get_MySlipModulus()
        ConnectorInterface.get_SlipModulus(Me)
    End Sub

    Private Function set_EmbeddingStrength(ByRef CurTimberElement As StatikElemente.TimberElement) As TypeConnectorEmbeddingStrength
        Dim CurEmbeddingStrengthInfo As New TypeConnectorEmbeddingStrength(MyDBControl, Me, CurTimberElement)
        Return CurEmbeddingStrengthInfo
    End Function

End Class
