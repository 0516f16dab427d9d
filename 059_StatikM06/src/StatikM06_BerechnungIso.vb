Imports System.Math
Imports StatikElemente
Imports StatikVerbindungsmittelAllgemein
Imports MatrixVektorAlgebra
Imports MyDBCom
Imports StatikM10
Imports MaterialVerwalten

''' <summary>
''' Checks inclined screw joints between main and secondary beam for every catalogue screw.
''' Geometry is built once per run, then each screw is tested with growing group counts and
''' scanned penetration positions.
''' </summary>
Public Class StatikM06_BerechnungIso


    Dim CurDBConnect As DBManagement
    '****************************************************************
    'This Class contains all public available properties, which are required to calculate fasteners for
    'interlayers. The calculation is divided into two main groups: Functions which are used for
    'calculation and functions, which are used to set up the user interface.
    'Depending on the principal loading situation of the design the applied load relative to the grain orientation of both timber elements is not equal for both fasteners near
    'the surface to surface connection. In the following the fastener next to timber 1 is called "Fastener Head" and that located near timber2 is called "fastener Point".
    '****************************************************************

    '****************************************************************
    'Attributes to represent a common part for a set of fasteners under consideration
    '****************************************************************
    Public NKL_ID As Integer                 'ID of design situation (SLS, ULS, Fatique)
    Public KLED_ID As Integer                'ID of service class and load duration (KLED, KLAS) for DIN1052-2004 or Creeping factor (psi_2i)for EC05
    Public NKL_Text As String                'Text of design situation
    Public LED_Text As String                'Text of load duration
    Public CenteringFastener As Boolean      'Switch to activate consideration of special product range (centering screw)
    Public QuerZugNW As Boolean              'Sitch to activate perpendicular tensile stress verification
    Public SrPaare As Boolean                'Switch to activate the arrangement of fastener groups
    Public Torsionssteif As Boolean          'Switch to consider spatial rigidity of timber orientation
    Public HtRiegel As Boolean               'Switch to define the timber oriented as main beam (HT is main beam) or as secondary beam (HT is secondary beam)
    Public FixDepth As Boolean = False      'Switch to define if the inclination of fasterners is constant (DIN1125) or depends on surface dimensions (generalization rule)
    Public PredrilledDepth As Boolean = False  'Switch to define if the fastener type must be predrilled
    Public Min_sSchrOK As Single = 0
    Public Min_sSchrUK As Single = 0
    Public SachbearbeiterName As String = ""
    Public SachbearbeiterTel As String = ""
    Public SachbearbeiterFax As String = ""

    '****************************************************************
    'Attributes and properties to represent timber elements under consideration
    '****************************************************************
    'First timber element
    Public MatKeyTimberElementHT As String      'ID from DB table material (ID field) defining material of first element
    Public FKLKeyTimberElementHT As String      'Slope of grain of first element (ID from DB table slope of grain)
    Public TimberElementHT As New StatikElemente.TimberElement  'Object of timber parameters for first (top) element
    Private bHT As Single                       'Width of first timber element
    Private hHT As Single                       'Height of first timber element

    Public MatKeyTimberElementNT As String      'ID from DB table material (ID field) defining material of second element
    Public FKLKeyTimberElementNT As String      'Slope of grain of second element (ID from DB table slope of grain)
    Public TimberElementNT As New StatikElemente.TimberElement  'Object of timber parameters for second element
    Private bNT As Single                       'Width of second timber element
    Private hNT As Single                       'Height of second timber element

    Public ALFA_Vertical_GRAD As Single                      'Slope between the interlayer surfaces from first to second element (vertical plain)
    Public ALFA_Horizontal_GRAD As Single                    'Slope between the interlayer surfaces from first to second element (horizontal plain)
    Public ALFA_Vertical_RAD As Single                       'Slope between the interlayer surfaces from first to second element (vertical plain)
    Public ALFA_Horizontal_RAD As Single                     'Slope between the interlayer surfaces from first to second element (horizontal plain)
    Public ALFAglobal_SchrHTNT_GRAD As Single = 45      'Slope between fastener and the interlayer surface 1. If the option of generalization of fastener orientation is activated, it depends on the state of "FixDepth"
    Public ALFAglobal_SchrNTHT_GRAD As Single = 45      'Slope between fastener and the interlayer surface 2. If the option of generalization of fastener orientation is activated, it depends on the state of "FixDepth"
    Public ALFA_Vertical_projectedNT As Single          'Projected inclination angle between the interlayer surfaces from first to second element (vertical plain)


    '****************************************************************
    'Geometry definitions
    '****************************************************************
    Dim vX(2) As Single                                 'Global coordinate system
    Public vSchr1(2) As Single                          'Direction vector of first fastener parallel to main beam surface
    Public vSchr2(2) As Single                          'Direction vector of second fastener orthogonal to main beam surface
    Dim vFaserRichtungHT(2) As Single                   'Direction vector of fiber direction of main beam
    Dim vFaserRichtungNT(2) As Single                   'Direction vector of fiber direction of secondary beam
    Dim vNormaleHT(2) As Single                         'Normal vector of main beam surface
    Dim vNormaleNT(2) As Single                         'normal vector of secondary beam surface
    Dim TopLayerHT As VektorenRechnung.VektorFlaeche        'Face with direction vectors of top surface of main beam
    Dim BottomLayerHT As VektorenRechnung.VektorFlaeche     'Face with direction vectors of bottom surface of main beam
    Dim SideLayerHT As VektorenRechnung.VektorFlaeche       'Face with direction vectors of right surface of main beam
    Dim TopLayerNT As VektorenRechnung.VektorFlaeche        'Face with direction vectors of top surface of secondary beam
    Dim BottomLayerNT As VektorenRechnung.VektorFlaeche     'Face with direction vectors of Bottom surface of secondary beam
    Dim SideLayerNT As VektorenRechnung.VektorFlaeche       'Face with direction vectors of right surface of secondary beam
    Dim SectionLayer As VektorenRechnung.VektorFlaeche      'Face with direction vectors of crosssection with Y = 1;
    Public V_d As Single                                'Design force to be transfered by the joint considered
    Public SrVar As Integer                             'Switch for variant with members to be aligned
    Public Max_nSrGrp As Integer                        'Maximum number of fastener groups in supporting direction
    Public AddText As String                            'String of text to provide administrative informations in output file
    Public nSrSpalten As Integer                        'Number of fastener rows orthogonally to the supporting direction


    'Angles and distances defining relative location of fasteners to timber element and fiber direction
    Public ALFA_RAD_Schr As Single                      'Auxiliary angle between main fastener direction and interlayer (vertical plain)
    Public DELTA_ALFA_Schr As Single                    'Auxiliary angle between the projection of fastener directions and plain defined between fastener directions and interlayer surface normal (vertical plain)
    Public ALFA_GRAD_Schr As Single                     'Projected inclination of fasteners against one surface of interlayer (vertical plain)
    Public n_ef As Single                               'Variable to take effect from the number of connectors
    Public N_Schr As Single                             'Force transfered by one fastener
    Public gm1 As Single                                'Auxiliary angle for application in EN16634
    Public gm2 As Single                                'Auxiliary angle for application in EN16634
    Public gm3 As Single                                'Auxiliary angle for application in EN16634
    Public gm4 As Single                                'Auxiliary angle for application in EN16634
    Public AngleFastenerGrain_HTNT_HT As Single         'Angle between fastener and fiber of main beam (for fasteners pointing from Main to Secondary Beam)
    Public AngleFastenerGrain_HTNT_NT As Single         'Angle between fastener and fiber of secondary beam (for fasteners pointing from Main to Secondary Beam)
    Public AngleFastenerGrain_NTHT_HT As Single         'Angle between fastener and fiber of main beam (for fasteners pointing from Secondary to Main Beam)
    Public AngleFastenerGrain_NTHT_NT As Single         'Angle between fastener and fiber of secondary beam (for fasteners pointing from Secondary to Main Beam)
    Public FastenerHTNT_HT_ANGLE_RAD_Vertikal          'Inclination angle of fastener between main beam and interlayer surface (for fasteners pointing from Main to Secondary Beam)
    Public FastenerHTNT_NT_ANGLE_RAD_Vertikal          'Inclination angle of fastener between secondary beam and interlayer surface (for fasteners pointing from Main to Secondary Beam)
    Public FastenerNTHT_HT_ANGLE_RAD_Vertikal          'Inclination angle of fastener between secondary beam and interlayer surface (for fasteners pointing from Secondary to Main Beam)
    Public FastenerNTHT_NT_ANGLE_RAD_Vertikal          'Inclination angle of fastener between main beam and interlayer surface (for fasteners pointing from Secondary to Main Beam)
    Public ALFASchr_Horizontal_HT As Single             'Projected inclination of fasteners on web of element containing fiber
    Public ALFASchr_Horizontal_NT As Single             'Projected inclination of fasteners on web of element orthogonal to the fiber

    'Objects declared for evaluation of material and geometric properties of all connectors
    Dim CurConnectorHTNT As TypeConnector                       'Current connector to be considered (Pointing from Main Beam to Secondary Beam)
    Dim CurConnectorNTHT As TypeConnector                       'Current connector to be considered (Pointing from Secondary Beam to Main Beam)
    Public MyConnectorListHTNT As ConnectorListManagement       'Current list of connectors to be considered (Pointing from Main Beam to Secondary Beam)
    Public MyConnectorListNTHT As ConnectorListManagement       'Current List of connectors to be considered (Pointing from Secondary Beam to Main Beam)

    'Objects declared from evaluation of interaction between connector and timber group
    Public FastenerParameterList As New List(Of StatikM06_FastenerCalculationParameters)    'List of fasteners and the respective interaction between connector and timber group
    Private CurFastenerPara As StatikM06_FastenerCalculationParameters                  'Current calculation parameters of fastener-timber combination to be considered

    Public OutputObj As StatikM06_AusgabeIso                    'Object used to output calculation details
    Private ID_VersagensUrsache As Integer                      'Variable used to declare reason of failure

    ''' <summary>
    ''' Each catalogue screw gets one parameter object holding two tension-perpendicular
    ''' calculators, one for HT and one for NT. Two connector lists are built so each screw
    ''' direction has its own connector state.
    ''' </summary>
    Sub New(ByVal MyFirm As String, ByVal MyKennungSpracheInput As String, ByVal MyKennungSpracheOutput As String, ByVal MyKennungKatalog As String, ByVal MyKennungTimberCode As String, ByVal MyKennungTimberNA As String, ByVal MyKennungLoadsCode As String, ByVal MyKennungLoadsNA As String)
        CurDBConnect = New DBManagement(MyFirm, MyKennungSpracheInput, MyKennungSpracheOutput, MyKennungKatalog, MyKennungTimberCode, MyKennungTimberNA, MyKennungLoadsCode, MyKennungLoadsNA)
        TimberElementHT.MaterialProperties = New MaterialManagement(CurDBConnect)
        TimberElementNT.MaterialProperties = New MaterialManagement(CurDBConnect)

        MyConnectorListHTNT = New ConnectorListManagement(CurDBConnect, "Modul06")
        MyConnectorListNTHT = New ConnectorListManagement(CurDBConnect, "Modul06")

        Dim CurFastenerType As TypeConnector
        Dim CurFastenerParameters As StatikM06_FastenerCalculationParameters
        For Each CurFastenerType In MyConnectorListHTNT.ConnectorList
            CurFastenerParameters = New StatikM06_FastenerCalculationParameters(CurFastenerType.ID)
            CurFastenerParameters.QuerZugHt = New StatikM10.StatikM10_BerechnungIso(MyFirm, MyKennungSpracheInput, MyKennungSpracheOutput, MyKennungKatalog, MyKennungTimberCode, MyKennungTimberNA, MyKennungLoadsCode, MyKennungLoadsNA)
            CurFastenerParameters.QuerZugNT = New StatikM10.StatikM10_BerechnungIso(MyFirm, MyKennungSpracheInput, MyKennungSpracheOutput, MyKennungKatalog, MyKennungTimberCode, MyKennungTimberNA, MyKennungLoadsCode, MyKennungLoadsNA)
            FastenerParameterList.Add(CurFastenerParameters)
        Next

        OutputObj = New StatikM06_AusgabeIso(CurDBConnect)

    End Sub

    ''' <summary>
    ''' Runs the full check for every catalogue screw and sets VM_Okay and the tool tip on each.
    ''' It needs the material keys, angles, switches and V_d set beforehand.
    ''' </summary>
    Sub Nachweis_M06_ForAllScrews()

        Dim sngSchrCouterColumn As Integer          'Counts the fasteners in each row of fasteners under consideration
        Dim iVM_I As Integer                        'Index of loop used to run through all fastener types from the list
        Dim iVM_J As Integer                        'Index of loop used to run through all fastener types from the list
        Dim nVM_I As Integer                        'Maximum number of fastener from list of fasteners fitting into supporting direction of one connection
        Dim HtNtArray() As TypeConnector            'Array used to define horizontal rows of fasteners after transformation of fasteners from secondary beam to main beam geometry
        Dim Fehlertext(3) As String                 'Error text for debugging and output tool tip

        Fehlertext(1) = CurDBConnect.TextByTextID("M06-P-0060", CurDBConnect.KennungSpracheInput)
        Fehlertext(2) = CurDBConnect.TextByTextID("M06-P-0061", CurDBConnect.KennungSpracheInput)
        Fehlertext(3) = CurDBConnect.TextByTextID("M06-P-0062", CurDBConnect.KennungSpracheInput)


        'The common parameters of fasteners are imported from the DB with the ROH_k values of both timber elements in class Common.
        TimberElementHT.set_MaterialProperties(MatKeyTimberElementHT, FKLKeyTimberElementHT)             'Declaration of first timber element
        TimberElementNT.set_MaterialProperties(MatKeyTimberElementNT, FKLKeyTimberElementNT)             'Declaration of second timber element

        'The maximum number of connectors (screws) to be verified depend on the manufacturer
        Select Case CurDBConnect.KennungFirma
            ' The firm key sets how many passing lengths per screw family stay marked. A key
            ' not listed here leaves nVM_I at 0, so no passing screw is unmarked.
            Case "SOLLAVO"
                nVM_I = 2
            Case "TORDETRO", "MELLENIA", "BERNER"
                nVM_I = 0
        End Select
        ' With nVM_I = 0 this gives an empty array. That is fine because the array is only
        ' touched inside the nVM_I > 0 branch.
        ReDim HtNtArray(nVM_I - 1)
        'The standard rules required for provide the geometry are activated. 
        M06GeometrieRechnen()
        'All fasteners to be verified are collected in a list and the material combination between fastener and timber material is extracted from DB
        'Then the principal verification is performed for all screws in the list and in a loop it is checked whether the verification must be considered in final result.
        For iVM_J = 0 To MyConnectorListHTNT.ConnectorList.Count - 1
            'The parameters from current fastener together with the parameters of both timber parameters are stored in a current fastener-parameter object
            CurConnectorHTNT = MyConnectorListHTNT.ConnectorList(iVM_J)
            ' One index reads both lists. Both must hold the same connectors in the same
            ' order, which holds while both are built the same way in New.
            CurConnectorNTHT = MyConnectorListNTHT.ConnectorList(iVM_J)

            ' The list is read by position using the connector ID. Each ID must therefore
            ' equal the index at which New added its entry, or the wrong parameter object is
            ' used.
            CurFastenerPara = FastenerParameterList.Item(CurConnectorHTNT.ID)
            'The orientation of current fastener is defined in relation to both X and Y-axis to provide geometric informations about the relative orientation of fastener to timber elements
            With CurFastenerPara
                .FastenerHTNT_HT.ALFA_RAD_Vertikal = FastenerHTNT_HT_ANGLE_RAD_Vertikal
                .FastenerHTNT_NT.ALFA_RAD_Vertikal = FastenerHTNT_NT_ANGLE_RAD_Vertikal
                .FastenerNTHT_HT.ALFA_RAD_Vertikal = FastenerNTHT_HT_ANGLE_RAD_Vertikal
                .FastenerNTHT_NT.ALFA_RAD_Vertikal = FastenerNTHT_NT_ANGLE_RAD_Vertikal
            End With
            'Here the verification resulting in the utilization ratios of the current fastener for all relevant limit states is done.
            'If the minimum length defining the lenght for a horizontal fiber only connection must be considered, then two options can be activated
            'A Fastener shorter than the minimum penetration depth can not be drilled
            'All fasteners must be used from the list of fasteners, just the length is varying from the minimum penetration depth up to the geometric possible length
            'Therfore a message is provided if this function is activated (Min_sSchrOK > 0 AND PredrilledDepth is false). 
            'If the fastener is predrilled, then this is independent from the option (Min_sSchrOK > 0 AND PredrilledDepth is false) and the current calculation can be performed
            If Min_sSchrOK > 0 And PredrilledDepth = False And Not CurConnectorHTNT.KopfformID = "Zylinderkopf" Then
                CurConnectorHTNT.VM_Okay = False
                ID_VersagensUrsache = 1
            Else
                CurConnectorHTNT.VM_Okay = AnschlussRechnen()    'Hauptfunktion zur Berechnung Einschraubtiefe und Grenzlochformel
            End If

            'If the current calculation is verified successfully then the fastener information is used to set up the tool tip information for the fastener list
            'The next step is to define the rows of fasteners to be verified (fastener dimension and spacing selected from list). Just these fasteners build
            'a hinge and must be considered in deformation analysis of the structure.
            If CurConnectorHTNT.VM_Okay = True Then
                ' The tool tip reads "nGrp x [2 ]type d x l". d_1 and l_s are scaled by 10, so
                ' d_1 = 0.8 and l_s = 16 print as "8.0x160".
                CurConnectorHTNT.ToolTipText = (FastenerParameterList(CurConnectorHTNT.ID).nGrp & " x ") _
                                                                 & IIf(SrPaare, "2 ", "") _
                                                                 & CurConnectorHTNT.VM_Typ & " " _
                                                                 & (CurConnectorHTNT.d_1 * 10).ToString("0.0") _
                                                                 & "x" & (CurConnectorHTNT.l_s * 10).ToString("0")
                ' Keeps a sliding window of the last nVM_I consecutive passing screws that
                ' share VM_Typ, KopfformID and d_1. A passing screw of another family resets
                ' the count. Once the window is full, the oldest entry loses its pass flag and
                ' tool tip. Example with nVM_I = 2 and three passing lengths of one family in
                ' a row: the first length is unmarked again and only the last two stay marked.
                ' With nVM_I = 0 every passing screw stays marked.
                If nVM_I > 0 Then
                    If sngSchrCouterColumn > 0 Then
                        If (Not IsNothing(HtNtArray(sngSchrCouterColumn - 1)) And Not (HtNtArray(sngSchrCouterColumn - 1).VM_Typ = CurConnectorHTNT.VM_Typ And HtNtArray(sngSchrCouterColumn - 1).KopfformID = CurConnectorHTNT.KopfformID And HtNtArray(sngSchrCouterColumn - 1).d_1 = CurConnectorHTNT.d_1)) Then
                            sngSchrCouterColumn = 0
                        End If
                    End If
                    sngSchrCouterColumn = sngSchrCouterColumn + 1
                    If sngSchrCouterColumn > nVM_I Then
                        HtNtArray(0).ToolTipText = ""
                        HtNtArray(0).VM_Okay = False
                        For iVM_I = 0 To nVM_I - 2
                            HtNtArray(iVM_I) = HtNtArray(iVM_I + 1)
                        Next
                        sngSchrCouterColumn = nVM_I
                    End If

                    HtNtArray(sngSchrCouterColumn - 1) = CurConnectorHTNT     'Connector aufnehmen
                End If
            Else
                ' ID_VersagensUrsache picks the failure text: 1 for a geometric or penetration
                ' failure, 2 for tension perpendicular to grain. AnschlussRechnen sets it
                ' before returning False.
                CurConnectorHTNT.ToolTipText = Fehlertext(ID_VersagensUrsache)
            End If
        Next

    End Sub


    ''' <summary>
    ''' Builds every direction vector, face and screw angle from the two beam angles and
    ''' ALFAglobal_SchrHTNT_GRAD. It must run before AnschlussRechnen, which reads all the angle
    ''' fields set here.
    ''' </summary>
    Sub M06GeometrieRechnen()

        ' Only the HT->NT angle drives the geometry. The NT->HT angle enters only the paired
        ' spacing rule in AnschlussRechnen.
        ALFA_RAD_Schr = ALFAglobal_SchrHTNT_GRAD * PI / 180


        DefFlaeche3D(TopLayerHT)
        DefFlaeche3D(BottomLayerHT)
        DefFlaeche3D(SideLayerHT)

        DefFlaeche3D(TopLayerNT)
        DefFlaeche3D(BottomLayerNT)
        DefFlaeche3D(SideLayerNT)

        DefFlaeche3D(SectionLayer)

        ALFA_Horizontal_RAD = ALFA_Horizontal_GRAD * PI / 180
        ALFA_Vertical_RAD = ALFA_Vertical_GRAD * PI / 180

        'Define direction vectors parallel to grain in ht and nt and the normal vector to the interlayer surfaces
        'For the main beam the grain must be parallel to x either parallel to the main beam or
        'vertical to it. If it is oriented parallel to x then more fasteners can be oriented orthogonally to support direction
        If HtRiegel Then
            ' HT grain runs along x when HtRiegel is set and along z otherwise. Both
            ' components are written here.
            vFaserRichtungHT(0) = 1
            vFaserRichtungHT(2) = 0
        Else
            vFaserRichtungHT(0) = 0
            vFaserRichtungHT(2) = 1
        End If
        ' NT grain as a unit vector. The horizontal angle is measured from x, and the vertical
        ' angle tilts the remainder in y-z. Example: horizontal 90° and vertical 30° give (0,
        ' 0.866, 0.5). Horizontal 90° and vertical 0° give (0, 1, 0).
        vFaserRichtungNT(0) = Cos(ALFA_Horizontal_RAD)
        vFaserRichtungNT(1) = Sin(ALFA_Horizontal_RAD) * Cos(ALFA_Vertical_RAD)
        vFaserRichtungNT(2) = Sin(ALFA_Horizontal_RAD) * Sin(ALFA_Vertical_RAD)
        VektorErstelleEinheitsVektor(vFaserRichtungNT)

        'Define direction vectors parallel to normal vector of interlayer surface(NT), only defined in respect of orientation of secondary beam
        'because this vector represents the fastener orientation to be verified if a horizontal alignment is always defined in plane between
        'x and y and parallel to grain orientation of main beam
        vNormaleNT(0) = 0
        ' NT face normal in the y-z plane. At vertical 0° it is (0, 0, -1). vFaserRichtungNT
        ' is orthogonal to this vector for every pair of angles.
        vNormaleNT(1) = Sin(ALFA_Vertical_RAD)
        vNormaleNT(2) = -Cos(ALFA_Vertical_RAD)
        VektorErstelleEinheitsVektor(vNormaleNT)

        'Define all surfaces which define the connection
        'Top layer of first beam

        TopLayerHT.SV(0) = 0
        TopLayerHT.SV(1) = 0
        TopLayerHT.SV(2) = 0
        TopLayerHT.RV1(0) = 1
        TopLayerHT.RV1(1) = 0
        TopLayerHT.RV1(2) = 0
        TopLayerHT.RV2(0) = 0
        TopLayerHT.RV2(1) = 1
        TopLayerHT.RV2(2) = 0
        VektorenNormalenVektorAufEbene(TopLayerHT)

        BottomLayerHT.SV(0) = 0
        BottomLayerHT.SV(1) = 0
        If HtRiegel Then
            BottomLayerHT.SV(2) = TimberElementHT.Querschnittswerte.h
        Else
            BottomLayerHT.SV(2) = 100
        End If
        BottomLayerHT.RV1(0) = 1
        BottomLayerHT.RV1(1) = 0
        BottomLayerHT.RV1(2) = 0
        BottomLayerHT.RV2(0) = 0
        BottomLayerHT.RV2(1) = 1
        BottomLayerHT.RV2(2) = 0
        VektorenNormalenVektorAufEbene(BottomLayerHT)

        SideLayerHT.SV(0) = 0
        SideLayerHT.SV(1) = -TimberElementHT.Querschnittswerte.b
        SideLayerHT.SV(2) = 0
        SideLayerHT.RV1(0) = 1
        SideLayerHT.RV1(1) = 0
        SideLayerHT.RV1(2) = 0
        SideLayerHT.RV2(0) = 0
        SideLayerHT.RV2(1) = 0
        SideLayerHT.RV2(2) = 1
        VektorenNormalenVektorAufEbene(SideLayerHT)


        TopLayerNT.SV(0) = 0
        TopLayerNT.SV(1) = 0
        TopLayerNT.SV(2) = 0
        ' RV1 is given the grain array itself, which was already normalised above. The same
        ' array is shared by the three NT faces and by VektorGerade.SV below.
        TopLayerNT.RV1 = vFaserRichtungNT
        TopLayerNT.RV2(0) = 1
        TopLayerNT.RV2(1) = 0
        TopLayerNT.RV2(2) = 0
        VektorenNormalenVektorAufEbene(TopLayerNT)

        BottomLayerNT.SV(0) = 0
        BottomLayerNT.SV(1) = 0
        ' The NT bottom face lies at h / Cos(vertical) on the z axis because the section is
        ' tilted. Example: h = 24 and vertical 30° give 27.71.
        BottomLayerNT.SV(2) = TimberElementNT.Querschnittswerte.h / Math.Cos(ALFA_Vertical_RAD)
        BottomLayerNT.RV1 = vFaserRichtungNT
        BottomLayerNT.RV2(0) = 1
        BottomLayerNT.RV2(1) = 0
        BottomLayerNT.RV2(2) = 0
        VektorenNormalenVektorAufEbene(BottomLayerNT)

        SideLayerNT.SV(0) = 0
        SideLayerNT.SV(1) = 0
        SideLayerNT.SV(2) = 0
        SideLayerNT.RV1 = vFaserRichtungNT
        SideLayerNT.RV2(0) = 0
        SideLayerNT.RV2(1) = 0
        SideLayerNT.RV2(2) = 1
        VektorenNormalenVektorAufEbene(SideLayerNT)

        'Define direction vectors to elements under consideration with X =0
        SectionLayer.SV(0) = 0
        SectionLayer.SV(1) = 0
        SectionLayer.SV(2) = 0
        SectionLayer.RV1(0) = 1
        SectionLayer.RV1(1) = 0
        SectionLayer.RV1(2) = 0
        SectionLayer.RV2(0) = 0
        SectionLayer.RV2(1) = 0
        SectionLayer.RV2(2) = 1
        VektorenNormalenVektorAufEbene(SectionLayer)

        'Define direction vector of line, which orientation determines the normal to the plane with Fiber-vector and VektorNormale(NT)
        'Vektorschnittpunkt Gerade-Ebene wird genutzt, um den Winkel zwischen dem Faservektor im Stab 2 und der Projektion des Normalenvektors 
        'aus Ebene 1 auf die Ebene 2 (Ebene 2 enthält die Fasern und ist senkrecht zur verbindungsmittel- bzw. Flächen-Ebene) zu ermitteln
        Dim VektorEbene As VektorenRechnung.VektorFlaeche
        Dim VektorGerade As VektorenRechnung.VektorGerade

        ReDim VektorGerade.SV(2)
        ReDim VektorGerade.RV(2)

        ReDim VektorEbene.SV(2)
        ReDim VektorEbene.RV1(2)
        ReDim VektorEbene.RV2(2)

        Dim SchnittpunktXZEbene(2) As Single

        VektorGerade.SV = vFaserRichtungNT
        VektorGerade.RV = vNormaleNT

        VektorEbene.RV1(0) = 1
        VektorEbene.RV2(1) = 1

        VektorSchnittpunktGeradeDurchEbene(VektorGerade, VektorEbene, SchnittpunktXZEbene)
        ' A line from the NT grain tip along the NT face normal is cut with the plane spanned
        ' by x and y through the origin, which is z = 0. The distance from the grain tip to
        ' that point, taken through Atan, gives DELTA_ALFA_Schr. The distance has no sign, so
        ' DELTA_ALFA_Schr is never negative. With ALFA_Vertical_GRAD = 0 the grain vector
        ' already lies in z = 0, so the distance and DELTA_ALFA_Schr are both 0.
        DELTA_ALFA_Schr = Atan(VektorenAbstandPunkte(vFaserRichtungNT, SchnittpunktXZEbene))

        'Projected fiber orientation in the interlayer surface defined by the angle for the secondary beam and the horizontal plane defined as X-Y direction with Z = 0

        vNormaleHT(1) = 1    'Auxiliary direction vector of HT (alle Spaltenanschlüsse verbinden zwei Facer mit Z =0) und Fiber parallel to x direction

        'Define Height of HT if screws are oriented to NT                                                   
        If HtRiegel Then
            hHT = TimberElementHT.Querschnittswerte.h
        Else
            hHT = TimberElementNT.Querschnittswerte.h
        End If
        bHT = TimberElementHT.Querschnittswerte.b
        bNT = TimberElementNT.Querschnittswerte.b
        hNT = TimberElementNT.Querschnittswerte.h
        'Define HandNTt connection variant if vS is parallel to grain of secondary beam


        If SrVar = 1 Then
            ALFASchr_Horizontal_HT = PI / 2 - ALFA_Horizontal_RAD     'First fastener group defined by HT is parallel to the upper surface
            ALFASchr_Horizontal_NT = 0                                          'Second fastener group projected to secondary beam appears as point 
            ALFA_Vertical_projectedNT = DELTA_ALFA_Schr                        'Projected inclination angle of the secondary beam seen by HT
            ' bHT is divided by Cos(PI/2 - horizontal), which equals Sin(horizontal). Example:
            ' b = 12 and a horizontal angle of 60° give 13.86.
            bHT = bHT / Cos(ALFASchr_Horizontal_HT)                             'Projected width of face defined by main and secondary beam
            ' Define normal vectors for each group of screws
            vSchr1(0) = vFaserRichtungNT(0) * Cos(ALFA_RAD_Schr + DELTA_ALFA_Schr) _
                                              + vNormaleNT(0) * Sin(ALFA_RAD_Schr + DELTA_ALFA_Schr)
            vSchr1(1) = vFaserRichtungNT(1) * Cos(ALFA_RAD_Schr + DELTA_ALFA_Schr) _
                      + vNormaleNT(1) * Sin(ALFA_RAD_Schr + DELTA_ALFA_Schr)
            vSchr1(2) = vFaserRichtungNT(2) * Cos(ALFA_RAD_Schr + DELTA_ALFA_Schr) _
                                              + vNormaleNT(2) * Sin(ALFA_RAD_Schr + DELTA_ALFA_Schr)
            'Second fastener group is oriented to handle transverse tension provided by the Second element
            vSchr2(0) = vFaserRichtungNT(0) * Cos(ALFA_RAD_Schr - DELTA_ALFA_Schr) _
                                              - vNormaleNT(0) * Sin(ALFA_RAD_Schr - DELTA_ALFA_Schr)
            vSchr2(1) = vFaserRichtungNT(1) * Cos(ALFA_RAD_Schr - DELTA_ALFA_Schr) _
                                              - vNormaleNT(1) * Sin(ALFA_RAD_Schr - DELTA_ALFA_Schr)
            vSchr2(2) = vFaserRichtungNT(2) * Cos(ALFA_RAD_Schr - DELTA_ALFA_Schr) _
                                              - vNormaleNT(2) * Sin(ALFA_RAD_Schr - DELTA_ALFA_Schr)


            'Calculate angle part between fastener direction and vertical plain, which is orthogonal to timber face
            'First group for fastener from HT to NT
            SchnittpunktXZEbene(0) = vSchr2(0)
            SchnittpunktXZEbene(1) = vSchr2(1)
            SchnittpunktXZEbene(2) = 0

            FastenerHTNT_HT_ANGLE_RAD_Vertikal = VektorenEinschlussWinkel(vSchr2, SchnittpunktXZEbene)
            FastenerHTNT_NT_ANGLE_RAD_Vertikal = ALFA_RAD_Schr - DELTA_ALFA_Schr
            'Second group for fastener from NT to HT
            SchnittpunktXZEbene(0) = vSchr1(0)
            SchnittpunktXZEbene(1) = vSchr1(1)
            SchnittpunktXZEbene(2) = 0
            FastenerNTHT_HT_ANGLE_RAD_Vertikal = VektorenEinschlussWinkel(vSchr1, SchnittpunktXZEbene)
            FastenerNTHT_NT_ANGLE_RAD_Vertikal = ALFA_RAD_Schr + DELTA_ALFA_Schr

        Else                                                                     'If first timber element contains fiber parallel to the interlayer surface
            ' The screws lie in the y-z plane here. ALFA_Vertical_projectedNT =
            ' Atan(Tan(vertical) / Cos(horizontal)), because Cos(PI/2 -
            ' ALFASchr_Horizontal_NT) reduces to Cos(ALFA_Horizontal_RAD). Example: vertical
            ' 10° and horizontal 60° give Atan(0.1763 / 0.5), about 19.4°.
            ALFASchr_Horizontal_HT = PI / 2                                       'Position of screw in x-y direction otherwise vector normal to Schr is usable
            ALFASchr_Horizontal_NT = PI / 2 - ALFA_Horizontal_RAD                 'Projected position of screw otherwise vector normal to Schr is usable
            ALFA_Vertical_projectedNT = Atan(Tan(ALFA_Vertical_RAD) / Cos(PI / 2 - ALFASchr_Horizontal_NT))
            'Screw inclination for the simple case of orientation parallel to the main beam grain

            vSchr1(0) = 0
            vSchr1(1) = 1
            vSchr2(0) = 0
            vSchr2(1) = 1

            ' Opposite z signs make the two screw groups cross. For α = 45° both become (0,
            ' 0.707, ∓0.707) after normalising.
            vSchr1(2) = -Tan(ALFA_RAD_Schr)
            vSchr2(2) = Tan(ALFA_RAD_Schr)

            'Winkel zwischen Faser 1 und Faser 2 am Schraubenstab
            FastenerHTNT_HT_ANGLE_RAD_Vertikal = ALFA_RAD_Schr
            ' The NT-side angles are the screw angle minus or plus the projected NT tilt,
            ' taken as absolute values. Example: α = 45° and a projected tilt of 19.4° give
            ' 25.6° and 64.4°.
            FastenerHTNT_NT_ANGLE_RAD_Vertikal = Abs(ALFA_RAD_Schr - ALFA_Vertical_projectedNT)

            FastenerNTHT_HT_ANGLE_RAD_Vertikal = ALFA_RAD_Schr
            FastenerNTHT_NT_ANGLE_RAD_Vertikal = Abs(ALFA_RAD_Schr + ALFA_Vertical_projectedNT)


        End If

        'Berechnen von Einheitsvektoren zur Normierung
        VektorErstelleEinheitsVektor(vSchr1)
        VektorErstelleEinheitsVektor(vSchr2)

        'Winkel zwischen Normale Schraube zur Normale Faser & Normale Fuge
        gm1 = PI / 2 - ALFA_RAD_Schr
        gm2 = ALFA_Vertical_projectedNT + PI / 2
        gm3 = PI / 2 - ALFA_Vertical_projectedNT
        gm4 = FastenerHTNT_NT_ANGLE_RAD_Vertikal
        'Angle between main fastener direction and longitudinal fiber direction in HT and NT
        'For fastener from HT to NT
        AngleFastenerGrain_HTNT_HT = VektorenEinschlussWinkel(vSchr1, vFaserRichtungHT)
        If AngleFastenerGrain_HTNT_HT > PI / 2 Then
            AngleFastenerGrain_HTNT_HT = PI - AngleFastenerGrain_HTNT_HT
        End If
        AngleFastenerGrain_HTNT_NT = VektorenEinschlussWinkel(vSchr2, vFaserRichtungNT)
        If AngleFastenerGrain_HTNT_NT > PI / 2 Then
            AngleFastenerGrain_HTNT_NT = PI - AngleFastenerGrain_HTNT_NT
        End If
        'For fastener from NT to HT
        AngleFastenerGrain_NTHT_NT = VektorenEinschlussWinkel(vSchr1, vFaserRichtungNT)
        If AngleFastenerGrain_NTHT_NT > PI / 2 Then
            AngleFastenerGrain_NTHT_NT = PI - AngleFastenerGrain_NTHT_NT
        End If
        AngleFastenerGrain_NTHT_HT = VektorenEinschlussWinkel(vSchr2, vFaserRichtungHT)
        If AngleFastenerGrain_NTHT_HT > PI / 2 Then
            AngleFastenerGrain_NTHT_HT = PI - AngleFastenerGrain_NTHT_HT
        End If

    End Sub
    ''' <summary>
    ''' Tries the spacing variants in order and, within each, the group count nInt from 1
    ''' upward. For each it scans the penetration positions. It returns True at the first
    ''' position that passes every check, so the result is the smallest group count that works
    ''' and its fields in CurFastenerPara describe that layout. On False, the fields hold the
    ''' last attempt.
    ''' </summary>
    Private Function AnschlussRechnen() As Boolean


        Dim a90x, L_InnIberg_Nt, x_ist As Single
        Dim abstand, nInt As Integer
        Dim VorNachweisOK As Boolean = False       'Definiert, ob ein Spalt zwischen den Elementen vorhanden ist
        Dim sngAbstZeiger As Single                'Abstand der aktuellen Schraubengruppe in Tragrichtung
        Dim VorNachweisOKLoop As Boolean           'Definiert Voranahme zu Geometrischer Berechenbarkeit
        Dim sngAbstandHT, sngAbstandNT As Single   'Randabstände der Schraubenachse in HT und NT
        Dim gm4_1 As Single                        'Auxiliary angle for application in EN16634
        Dim sngxEnde, sngxStart, sngaEnd, sngxSchritt As Single   'Grenzen und Schrittweite der Durchdringungsposition
        Dim ZSchr As Single                        'Z-Koordinate des Schraubenansatzpunktes
        Dim StnR As Integer
        Dim t As Single
        Dim NachweisOK As Boolean
        Dim StegBreite As Single
        Dim L_Spalt, L_Verfuegbar, L_Erforderlich, L_Rest As Single   'Hilfsvariable zur Ermittlung der erforderlichen Einschraubtiefe

        'Exponent in equation for axial load capacity (different for EC-odes and DIN1052:2008-12
        If CurDBConnect.TimberCode = "DIN1052:2008-12" Then
            t = 2
        Else
            t = 0.8
        End If
        'Number of spacing variants to be checked (edge spacing first, then regular spacing)
        If CurDBConnect.KennungFirma = "TORDETRO" Then
            StnR = 2
        Else
            StnR = 1
        End If

        CurFastenerPara.FastenerHTNT_HT.TimberElement = TimberElementHT
        CurFastenerPara.FastenerHTNT_NT.TimberElement = TimberElementNT
        CurFastenerPara.FastenerNTHT_NT.TimberElement = TimberElementNT
        CurFastenerPara.FastenerNTHT_HT.TimberElement = TimberElementHT
        'Definiton der Anschlussparameter für die Schraube von OKT -> UKN (OKT = ProjBrett2 UKN = ProjBrett3)
        CurConnectorHTNT.MY_KLED_ID = KLED_ID               'Übergabe der Kennung der Lastdauerklasse
        CurConnectorHTNT.MY_NKL_ID = NKL_ID                 'Übergabe der Kennung des Nachweiskonzeptes
        CurConnectorHTNT.ShearConnection.ConnectionTyp = "HH"   '(Querkraftanschluss)
        CurConnectorHTNT.HeadElement = CurFastenerPara.FastenerHTNT_HT.TimberElement       'Übergabe des Brettes für den Kopfeinschlussdurchdringungspunktes der Verbindungsmittelachse
        CurConnectorHTNT.HeadElement.ALFA_RAD_FastenerGrain = AngleFastenerGrain_HTNT_HT
        CurConnectorHTNT.PointElement = CurFastenerPara.FastenerHTNT_NT.TimberElement      'Übergabe des Brettes, in welches die Spitze eindringt
        CurConnectorHTNT.PointElement.ALFA_RAD_FastenerGrain = AngleFastenerGrain_HTNT_NT
        ' k_ax is stored as a number right after the element's angle is set. It keeps that
        ' angle even if the same element object gets an angle again for the other screw
        ' direction.
        CurFastenerPara.FastenerHTNT_HT.k_ax = CurConnectorHTNT.get_My_kax(CurConnectorHTNT.HeadElement.ALFA_RAD_FastenerGrain) 'Übergabe der Verbundsicherheit für die Schraube
        CurFastenerPara.FastenerHTNT_NT.k_ax = CurConnectorHTNT.get_My_kax(CurConnectorHTNT.PointElement.ALFA_RAD_FastenerGrain) 'Übergabe der Verbundsicherheit für die Schraube
        ' The spacings read from HeadElementSpacing and PointElementSpacing further down are
        ' taken only after this call, with the elements and angles set above.
        CurConnectorHTNT.get_MyFastenerSpacing()

        'Definiton der Anschlußparamenter Schraube NT -> HT (NT = ProjBrett3 HT = ProjBrett2)
        CurConnectorNTHT.MY_KLED_ID = KLED_ID           'Übergabe der Kennung der Lastdauerklasse
        CurConnectorNTHT.MY_NKL_ID = NKL_ID             'Übergabe der Kennung des Nachweiskonzeptes
        CurConnectorNTHT.ShearConnection.ConnectionTyp = "HH"   '(Querkraftanschluss)
        CurConnectorNTHT.HeadElement = CurFastenerPara.FastenerNTHT_NT.TimberElement          'Übergabe des Brettes für den Kopfeinschlussdurchdringungspunktes der Verbindungsmittelachse
        CurConnectorNTHT.HeadElement.ALFA_RAD_FastenerGrain = AngleFastenerGrain_NTHT_NT
        CurConnectorNTHT.PointElement = CurFastenerPara.FastenerNTHT_HT.TimberElement         'Übergabe des Brettes, in welches die Spitze eindringt
        CurConnectorNTHT.PointElement.ALFA_RAD_FastenerGrain = AngleFastenerGrain_NTHT_HT
        CurFastenerPara.FastenerNTHT_NT.k_ax = CurConnectorNTHT.get_My_kax(CurConnectorNTHT.HeadElement.ALFA_RAD_FastenerGrain) 'Übergabe der Verbundsicherheit für die Schraube
        CurFastenerPara.FastenerNTHT_HT.k_ax = CurConnectorNTHT.get_My_kax(CurConnectorNTHT.PointElement.ALFA_RAD_FastenerGrain) 'Übergabe der Verbundsicherheit für die Schraube
        CurConnectorNTHT.get_MyFastenerSpacing()

        Dim d1 As Single = 0
        Dim SrLengthMax As Single = 0

        'Definition of maximum length of fastener depending on the estimated distance between the fastener points and the fastener with 
        If SrPaare Then
            SrLengthMax = hNT / (System.Math.Sin(CurFastenerPara.FastenerHTNT_NT.ALFA_RAD_Vertikal)) + Math.Min(d1 / System.Math.Sin(CurFastenerPara.FastenerHTNT_HT.ALFA_RAD_Vertikal), bHT / System.Math.Cos(CurFastenerPara.FastenerHTNT_HT.ALFA_RAD_Vertikal))
            SrLengthMax = Math.Min(SrLengthMax, hNT / (System.Math.Sin(CurFastenerPara.FastenerNTHT_NT.ALFA_RAD_Vertikal)) + System.Math.Min((hHT - (hNT + d1)) / System.Math.Sin(CurFastenerPara.FastenerNTHT_HT.ALFA_RAD_Vertikal), bHT / System.Math.Cos(CurFastenerPara.FastenerNTHT_HT.ALFA_RAD_Vertikal)))
        Else
            SrLengthMax = hNT / (System.Math.Sin(CurFastenerPara.FastenerHTNT_NT.ALFA_RAD_Vertikal)) + Math.Min(d1 / System.Math.Sin(CurFastenerPara.FastenerHTNT_HT.ALFA_RAD_Vertikal), bHT / System.Math.Cos(CurFastenerPara.FastenerHTNT_HT.ALFA_RAD_Vertikal))
        End If
        ' A screw longer than the geometric cap is rejected before any spacing or capacity
        ' work.
        If CurConnectorHTNT.l_s > SrLengthMax Then
            ID_VersagensUrsache = 1
            Return False
        End If

        '***************************************************************************************************************
        'BEGIN Durchführung der schrittweisen Auswertung***********************************************
        '***************************************************************************************************************

        For abstand = 1 To StnR
            ' These output dimensions are cleared at the start of each spacing pass, so a
            ' failed pass leaves no values from the previous one.
            CurFastenerPara.mMassHtV = 0
            CurFastenerPara.mMassHtH = 0
            CurFastenerPara.mMassNt = 0

            ' The NT width is measured along the skewed joint. Example: bNT = 12 at a
            ' horizontal angle of 60° gives 13.86.
            L_InnIberg_Nt = bNT / (Sin(ALFA_Horizontal_RAD))
            'The spacing of fasteners to the timber elements must be improved if more than 1 fastener are used
            'Here the distance orthogonal to the supporting direction and overhead distance in supporting direction must be improved
            'In supporting direction the number of groups can be improved which result in different row spacing and the column spacing
            'Row spacing depends on width of elements and number of groups
            'column spacing depends of application in supporting direction or orthogonal to the supporting direction and the number of fasteners in groups

            'First case deals with the principal arrangement of fasteners in relation to the geometry of both timber elements
            If abstand = 1 Then
                CurFastenerPara.FastenerHTNT_HT.a1c = CurConnectorHTNT.HeadElementSpacing.a_1cG 'Longitudinaler Abstand Schraubenachse von Aufgehängst Kante Brett 2
                CurFastenerPara.FastenerHTNT_HT.a2c = CurConnectorHTNT.HeadElementSpacing.a_2cG 'Querabstand Schraubenachse von Aufgehängst Kante Brett 2
                CurFastenerPara.FastenerHTNT_HT.aShearPlane = CurConnectorHTNT.HeadElementSpacing.a_2cG / Cos(ALFASchr_Horizontal_HT) 'Querabstand Schraubenachse von Aufgehängst Kante Brett 2
                CurFastenerPara.FastenerNTHT_NT.a1c = CurConnectorHTNT.PointElementSpacing.a_1cG    'Longitudinaler Abstand Schraubenachse von Aufgehängst Kante Brett 3
                CurFastenerPara.FastenerNTHT_NT.a2c = CurConnectorHTNT.PointElementSpacing.a_2cG   'Querabstans SchraubenAchse von Aufghängst Kante Brett 3
                CurFastenerPara.FastenerNTHT_NT.aShearPlane = CurConnectorHTNT.PointElementSpacing.a_1cG * Math.Cos(ALFASchr_Horizontal_NT)

                ' Row spacing starts from the larger minimum spacing of head and point member.
                a90x = System.Math.Max(CurConnectorHTNT.HeadElementSpacing.a_2G_Min, CurConnectorHTNT.PointElementSpacing.a_2G_Min)
                'A modification of querabstand a2c is done for a provision of a factor 1/2 for a back to back arrangement of fasteners
                If SrPaare Then
                    Select Case CurConnectorHTNT.VM_ID
                        Case 472
                            ' For this connector ID, the paired spacing is scaled by 1 −
                            ' min(180 − s, s) / 180, where s is the sum of both screw angles,
                            ' and kept at least a_2G_X. Example: the default 45° + 45° gives s
                            ' = 90 and a factor of 0.5, so half of a90x.
                            CurFastenerPara.a90x = Math.Max(CurConnectorHTNT.HeadElementSpacing.a_2G_X, (1 - Math.Min(180 - (ALFAglobal_SchrHTNT_GRAD + ALFAglobal_SchrNTHT_GRAD), (ALFAglobal_SchrHTNT_GRAD + ALFAglobal_SchrNTHT_GRAD)) / 180) * a90x)
                        Case Else
                            CurFastenerPara.a90x = CurConnectorHTNT.HeadElementSpacing.a_2G_X
                    End Select
                    ' a90xx, the spacing between pairs, is never below half the single-screw
                    ' spacing.
                    CurFastenerPara.a90xx = Math.Max(CurFastenerPara.a90x, a90x / 2)
                Else
                    CurFastenerPara.a90x = a90x
                    CurFastenerPara.a90xx = a90x
                End If
                If SrVar = 1 Then
                    'a2G=a1  in this case no non-perpendicular fastener can be applied on web, which is oriented orthogonal to the main beam axis

                    If ALFA_Horizontal_GRAD = 90 Then 'General situation that use just one fastener in beam, which is aligned
                        sngAbstandNT = CurConnectorHTNT.PointElementSpacing.a_1cG
                    Else
                        ' Example: a_2cG = 4 at 60° gives 4 / 1.732 = 2.31, which is compared
                        ' with a_1cG.
                        sngAbstandNT = System.Math.Max(CurConnectorHTNT.PointElementSpacing.a_1cG, CurConnectorHTNT.HeadElementSpacing.a_2cG / Math.Tan(ALFA_Horizontal_RAD))
                    End If
                    sngAbstandHT = CurConnectorHTNT.HeadElementSpacing.a_2cG / Math.Sin(ALFA_Horizontal_RAD)
                Else
                    ' Without SrVar = 1, the NT edge distance is the larger of a_1cG ·
                    ' Sin(horizontal) and a_2cG.
                    sngAbstandNT = System.Math.Max(CurConnectorHTNT.PointElementSpacing.a_1cG * System.Math.Sin(ALFA_Horizontal_RAD), CurConnectorHTNT.HeadElementSpacing.a_2cG)
                    sngAbstandHT = CurConnectorHTNT.HeadElementSpacing.a_2cG
                End If
            Else 'Provide column spacing in the case that the number of column must be modified n90 > 1
                CurFastenerPara.FastenerHTNT_HT.a1c = CurConnectorHTNT.HeadElementSpacing.a_1c 'Longitudinaler Abstand Schraubenachse von Aufgehängst Kante Brett 2
                CurFastenerPara.FastenerHTNT_HT.a2c = CurConnectorHTNT.HeadElementSpacing.a_2c 'Querabstand Schraubenachse von Aufgehängst Kante Brett 2
                CurFastenerPara.FastenerHTNT_HT.aShearPlane = CurConnectorHTNT.HeadElementSpacing.a_2c / Cos(ALFASchr_Horizontal_HT) 'Longitudinaler Abstand Schraubenachse von Aufgehängter Kante Brett 2
                CurFastenerPara.FastenerNTHT_NT.a1c = CurConnectorHTNT.PointElementSpacing.a_1c 'Longitudinaler Abstand Schraubenachse von Aufgehängist Kante Brett 3
                CurFastenerPara.FastenerNTHT_NT.a2c = CurConnectorHTNT.PointElementSpacing.a_2c  'Querabstand Schraubenachse von Aufgehängist Kante Brett 2
                CurFastenerPara.FastenerNTHT_NT.aShearPlane = CurConnectorHTNT.PointElementSpacing.a_1c * Math.Cos(ALFASchr_Horizontal_NT)
                a90x = System.Math.Max(CurConnectorHTNT.HeadElementSpacing.a_2, CurConnectorHTNT.PointElementSpacing.a_2)

                If SrPaare Then
                    Select Case CurConnectorHTNT.VM_ID
                        Case 472
                            CurFastenerPara.a90x = System.Math.Max(a90x / 2, (1 - System.Math.Min(180 - (ALFAglobal_SchrHTNT_GRAD + ALFAglobal_SchrNTHT_GRAD), (ALFAglobal_SchrHTNT_GRAD + ALFAglobal_SchrNTHT_GRAD)) / 180) * a90x)
                        Case Else
                            CurFastenerPara.a90x = CurConnectorHTNT.HeadElementSpacing.a_2 / 2
                    End Select
                    CurFastenerPara.a90xx = Math.Max(CurFastenerPara.a90x, a90x / 2)
                Else
                    CurFastenerPara.a90x = a90x
                    CurFastenerPara.a90xx = a90x
                End If

                If SrVar = 1 Then
                    If ALFA_Horizontal_GRAD = 90 Then 'General situation that use just one fastener in beam, which is aligned before the first timber element
                        sngAbstandNT = CurConnectorHTNT.PointElementSpacing.a_1c
                    Else
                        sngAbstandNT = System.Math.Max(CurConnectorHTNT.PointElementSpacing.a_1c, CurConnectorHTNT.HeadElementSpacing.a_2c / Math.Tan(ALFA_Horizontal_RAD))
                    End If
                    sngAbstandHT = CurConnectorHTNT.HeadElementSpacing.a_2c / Math.Sin(ALFA_Horizontal_RAD)
                Else
                    sngAbstandNT = System.Math.Max(CurConnectorHTNT.PointElementSpacing.a_1c * Math.Sin(ALFA_Horizontal_RAD), CurConnectorHTNT.HeadElementSpacing.a_2c)
                    sngAbstandHT = CurConnectorHTNT.HeadElementSpacing.a_2c
                End If
            End If

            ' StegBreite is the part of l_s beyond the two threaded lengths b and bKopf,
            ' floored at 0. Example: l_s = 30, b = 10 and bKopf = 8 give 12. A positive value
            ' marks a gap between the members and switches on the half-length rules below.
            StegBreite = Math.Max(0, CurConnectorHTNT.l_s - (CurConnectorHTNT.b + CurConnectorHTNT.bKopf))  'StegBreite descripes situation if timber elements have a gap or not

            'Dimensionierung der erforderlichen Einschraubtiefe
            If StegBreite > 0 Then
                VorNachweisOK = True
                sngaEnd = Math.Max(13, (Math.Max((StegBreite / 2) + CurConnectorHTNT.b / 2, sngAbstandNT / Math.Cos(CurFastenerPara.FastenerHTNT_NT.ALFA_RAD_Vertikal)) _
                                               + Math.Max(CurConnectorHTNT.b / 2, sngAbstandNT / Math.Cos(gm2)) _
                                               + Math.Max((StegBreite / 2) + CurConnectorHTNT.b / 2, sngAbstandHT / Math.Cos(CurFastenerPara.FastenerHTNT_HT.ALFA_RAD_Vertikal)) _
                                               + Math.Max(CurConnectorHTNT.b / 2, sngAbstandHT / Math.Cos(CurFastenerPara.FastenerHTNT_HT.ALFA_RAD_Vertikal))))
            Else        'Bei Anschluss der Brettelemente ohne Spalt
                VorNachweisOK = False
                sngaEnd = 2 * (sngAbstandNT / Math.Cos(CurFastenerPara.FastenerHTNT_NT.ALFA_RAD_Vertikal) + sngAbstandHT / Math.Cos(CurFastenerPara.FastenerHTNT_HT.ALFA_RAD_Vertikal))
            End If

            'Bestimmung der maximalen Anzahl der Schraubengruppen in Tragrichtung
            If SrVar = 1 Then
                If HtRiegel Then
                    If SrPaare Then
                        ' Rows that fit the width are (width − 2 · a2c) / spacing + 1, halved
                        ' for pairs. Rounding to 0.01 before the floor keeps a value like
                        ' 2.99999 counting as 3. Example: b = 20, a2c = 4 and a90xx = 5 give
                        ' 3.4, so 3 rows, or 1 pair.
                        Max_nSrGrp = Math.Floor(Math.Floor(Math.Round(100 * (TimberElementNT.Querschnittswerte.b - (2 * CurFastenerPara.FastenerNTHT_NT.a2c)) / CurFastenerPara.a90xx) / 100 + 1) / 2)
                        ' If not even one pair fits with the pair spacing, the count is
                        ' retried with the tighter a90x.
                        If Max_nSrGrp = 0 Then
                            Max_nSrGrp = Math.Floor(Math.Floor(Math.Round(100 * (TimberElementNT.Querschnittswerte.b - (2 * CurFastenerPara.FastenerNTHT_NT.a2c)) / CurFastenerPara.a90x) / 100 + 1) / 2)
                        End If
                    Else
                        Max_nSrGrp = Math.Floor(Math.Floor(TimberElementNT.Querschnittswerte.b - (2 * CurFastenerPara.FastenerNTHT_NT.a2c)) / CurFastenerPara.a90xx + 1)
                    End If
                Else
                    If SrPaare Then

                        Max_nSrGrp = Math.Floor(Math.Floor((Min(TimberElementNT.Querschnittswerte.b, TimberElementHT.Querschnittswerte.h) - (2 * CurFastenerPara.FastenerNTHT_NT.a2c)) / CurFastenerPara.a90xx + 1) / 2)
                        If Max_nSrGrp = 0 Then
                            Max_nSrGrp = Math.Floor(Math.Floor((Min(TimberElementNT.Querschnittswerte.b, TimberElementHT.Querschnittswerte.h) - (2 * CurFastenerPara.FastenerNTHT_NT.a2c)) / CurFastenerPara.a90x + 1) / 2)
                        End If
                    Else
                        Max_nSrGrp = Math.Floor(Math.Floor(Min(TimberElementNT.Querschnittswerte.b, TimberElementHT.Querschnittswerte.h) - (2 * CurFastenerPara.FastenerNTHT_NT.a2c)) / CurFastenerPara.a90xx + 1)
                    End If
                End If
            Else
                If SrPaare Then
                    Max_nSrGrp = Math.Floor(Math.Floor((L_InnIberg_Nt - (2 * CurFastenerPara.FastenerNTHT_NT.a2c)) / CurFastenerPara.a90xx + 1) / 2)
                Else
                    Max_nSrGrp = Math.Floor((L_InnIberg_Nt - (2 * CurFastenerPara.FastenerNTHT_NT.a2c)) / CurFastenerPara.a90xx + 1)
                End If
            End If

            With CurFastenerPara.FastenerHTNT_HT
                ' The threaded length is the penetration limit per member: bKopf on the head
                ' side and b on the point side.
                .L_GeWi = CurConnectorHTNT.bKopf
                .f_axk = CurConnectorHTNT.f_axk
                .ROH_k = TimberElementHT.MaterialProperties.ROH
            End With
            With CurFastenerPara.FastenerHTNT_NT
                .L_GeWi = CurConnectorHTNT.b
                .f_axk = CurConnectorHTNT.f_axk
                .ROH_k = TimberElementNT.MaterialProperties.ROH
            End With
            With CurFastenerPara.FastenerNTHT_NT
                .L_GeWi = CurConnectorNTHT.bKopf
                .f_axk = CurConnectorNTHT.f_axk
                .ROH_k = TimberElementNT.MaterialProperties.ROH
            End With
            With CurFastenerPara.FastenerNTHT_HT
                .L_GeWi = CurConnectorNTHT.b
                .f_axk = CurConnectorNTHT.f_axk
                .ROH_k = TimberElementHT.MaterialProperties.ROH
            End With

            'Loop to count the number of fasteners in supporting direction
            'Max_nSrGrp:  is the number of fasteners in supporting direction
            For nInt = 1 To Max_nSrGrp
                'Preset the switch for geo&statik verification ok = true and set it false immediatelly if the verification is harmed.
                VorNachweisOKLoop = True
                'The effect of number of fastener on the axial load capacity of connector is considered by an exponent (not for DIN1052:2008-12)
                If CurDBConnect.TimberCode = "DIN1052:2008-12" Then
                    n_ef = nInt
                Else
                    ' Group effect: n^0.9. Example: 4 groups act as 3.48.
                    n_ef = nInt ^ 0.9
                End If


                'Summe der Schraubenkräfte in oberer und unterer Gruppe
                If SrPaare Then
                    ' The paired axial force per screw is V_d / (2 · n_ef · sin α). Example:
                    ' V_d = 20, n_ef = 1 and α = 45° give 14.14.
                    N_Schr = V_d / (2 * n_ef * Math.Sin(CurFastenerPara.FastenerHTNT_HT.ALFA_RAD_Vertikal))
                Else
                    'Single screw arrangement
                    N_Schr = V_d / (n_ef * (Math.Sin(CurFastenerPara.FastenerHTNT_HT.ALFA_RAD_Vertikal) + 0.25 * Math.Cos(CurFastenerPara.FastenerHTNT_HT.ALFA_RAD_Vertikal)))
                End If

                'Definition of distance of fastener group in supporting direction

                If SrVar = 1 Then
                    If SrPaare Then
                        If nInt = 1 Then        'In supporting direction, the distance of first fastener and second fastener can be lower or equal to Screw distance
                            sngAbstZeiger = (((nInt - 1) + 0.5) * CurFastenerPara.a90x)
                        Else
                            sngAbstZeiger = (((nInt - 1) + 0.5) * CurFastenerPara.a90xx)
                        End If
                    Else
                        sngAbstZeiger = ((nInt / 2 - 0.5) * CurFastenerPara.a90xx)
                    End If
                Else
                    If SrPaare Then
                        If nInt = 1 Then
                            sngAbstZeiger = (-(0.5 * (L_InnIberg_Nt) - CurFastenerPara.FastenerNTHT_NT.a2c - (2 * nInt - 1) * CurFastenerPara.a90x))
                        Else
                            sngAbstZeiger = (-(0.5 * (L_InnIberg_Nt) - CurFastenerPara.FastenerNTHT_NT.a2c - (2 * nInt - 1) * CurFastenerPara.a90xx))
                        End If
                    Else
                        sngAbstZeiger = (-(0.5 * (L_InnIberg_Nt) - CurFastenerPara.FastenerNTHT_NT.a2c - (nInt - 1) * (CurFastenerPara.a90xx)))
                    End If
                End If

                If ALFA_Horizontal_GRAD <> 90 Then
                    gm4_1 = ((0.5 * (L_InnIberg_Nt)) - sngAbstZeiger) * Math.Tan(ALFA_Horizontal_RAD)
                Else
                    gm4_1 = 0
                End If

                'Calculation of depth of penetration for HT_HT
                With CurFastenerPara.FastenerHTNT_HT
                    ' Required depth = γM / k_mod · N / (k_ax · f_axk · (ρ / ρref)^t · d_1).
                    ' Example: γM 1.3, k_mod 0.9, N 14.14, k_ax 1, f_axk 1.1, ratio 1 and d_1
                    ' 0.8 give about 23.2. The load class index is passed as NKL_ID − 1.
                    .erf_L_Ef = .TimberElement.MaterialProperties.GAMMA_M / .TimberElement.MaterialProperties.k_mod(KLED_ID, (NKL_ID - 1)) _
                                                         * N_Schr / (.k_ax * .f_axk _
                                                         * (.TimberElement.MaterialProperties.ROH / CurConnectorNTHT.ref_ROH_ax) ^ t * CurConnectorHTNT.d_1)
                    ' A depth beyond the threaded length fails only this group count. The next
                    ' nInt lowers N_Schr and may pass.
                    If .erf_L_Ef > .L_GeWi Then
                        VorNachweisOKLoop = False
                    End If
                    'If a gap is in the connection, the required penetration depth is at least half the fastener length
                    If StegBreite > 0 And (.erf_L_Ef < (CurConnectorHTNT.l_s / 2)) Then
                        .erf_L_Ef = CurConnectorHTNT.l_s / 2
                    End If

                    If HtRiegel Then
                        .aTop = CurFastenerPara.FastenerHTNT_HT.a2c
                        .aBottom = CurFastenerPara.FastenerHTNT_HT.a2c
                        .aSide = CurFastenerPara.FastenerHTNT_HT.a2c
                        .aEnd = 0
                    Else
                        .aTop = CurFastenerPara.FastenerHTNT_HT.a1c
                        .aBottom = CurFastenerPara.FastenerHTNT_HT.a2c
                        .aSide = CurFastenerPara.FastenerHTNT_HT.a2c
                        .aEnd = 0
                    End If

                End With

                'Calculation of depth of penetration for NT_NT
                With CurFastenerPara.FastenerHTNT_NT
                    .erf_L_Ef = .TimberElement.MaterialProperties.GAMMA_M / .TimberElement.MaterialProperties.k_mod(KLED_ID, (NKL_ID - 1)) _
                                                             * N_Schr / (.k_ax * .f_axk _
                                                             * (.TimberElement.MaterialProperties.ROH / CurConnectorNTHT.ref_ROH_ax) ^ t _
                                                             * CurConnectorHTNT.d_1)
                    If .erf_L_Ef > .L_GeWi Then
                        VorNachweisOKLoop = False
                    End If
                    If StegBreite > 0 And (.erf_L_Ef < (CurConnectorHTNT.l_s / 2)) Then
                        .erf_L_Ef = CurConnectorHTNT.l_s / 2
                    End If

                    .aTop = CurFastenerPara.FastenerNTHT_NT.a1c
                    .aBottom = CurFastenerPara.FastenerNTHT_NT.a2c
                    .aSide = CurFastenerPara.FastenerNTHT_NT.a2c
                    .aEnd = CurFastenerPara.FastenerNTHT_NT.a2c
                End With

                'Here the verificaiton of HT_NT amd HT_HT must be done, which is necessary for both cases (SrPaare = True or False)
                If (CurFastenerPara.FastenerHTNT_HT.erf_L_Ef + CurFastenerPara.FastenerHTNT_NT.erf_L_Ef) > CurConnectorHTNT.l_s Then
                    VorNachweisOKLoop = False
                End If
                If SrPaare Then
                    With CurFastenerPara.FastenerNTHT_NT
                        .erf_L_Ef = .TimberElement.MaterialProperties.GAMMA_M / .TimberElement.MaterialProperties.k_mod(KLED_ID, (NKL_ID - 1)) _
                                                                 * N_Schr / ((.k_ax * .f_axk) _
                                                                 * (.TimberElement.MaterialProperties.ROH / CurConnectorNTHT.ref_ROH_ax) ^ t _
                                                                 * CurConnectorNTHT.d_1) + CurConnectorNTHT.k
                        If .erf_L_Ef > .L_GeWi Then
                            VorNachweisOKLoop = False
                        End If
                        If StegBreite > 0 And (.erf_L_Ef < (CurConnectorNTHT.l_s / 2)) Then
                            .erf_L_Ef = CurConnectorNTHT.l_s / 2
                        End If

                        .aTop = CurFastenerPara.FastenerNTHT_NT.a2c
                        .aBottom = CurFastenerPara.FastenerNTHT_NT.a2c
                        .aSide = CurFastenerPara.FastenerNTHT_NT.a2c
                        .aEnd = CurFastenerPara.FastenerNTHT_NT.a1c
                    End With

                    With CurFastenerPara.FastenerNTHT_HT
                        .erf_L_Ef = .TimberElement.MaterialProperties.GAMMA_M / .TimberElement.MaterialProperties.k_mod(KLED_ID, (NKL_ID - 1)) _
                                                                 * N_Schr / ((.k_ax * .f_axk) _
                                                                 * (.TimberElement.MaterialProperties.ROH / CurConnectorNTHT.ref_ROH_ax) ^ t _
                                                                 * CurConnectorNTHT.d_1)

                        If .erf_L_Ef > .L_GeWi Then
                            VorNachweisOKLoop = False
                        End If

                        If StegBreite > 0 And (.erf_L_Ef < (CurConnectorNTHT.l_s / 2)) Then
                            .erf_L_Ef = CurConnectorNTHT.l_s / 2
                        End If


                        If HtRiegel Then
                            .aTop = CurFastenerPara.FastenerHTNT_HT.a2c
                            .aBottom = CurFastenerPara.FastenerHTNT_HT.a2c
                            .aSide = CurFastenerPara.FastenerHTNT_HT.a2c
                            .aEnd = 0
                        Else
                            .aTop = CurFastenerPara.FastenerHTNT_HT.a1c
                            .aBottom = CurFastenerPara.FastenerHTNT_HT.a2c
                            .aSide = CurFastenerPara.FastenerHTNT_HT.a2c
                            .aEnd = 0
                        End If

                    End With

                    If (CurFastenerPara.FastenerNTHT_NT.erf_L_Ef + CurFastenerPara.FastenerNTHT_HT.erf_L_Ef) > CurConnectorNTHT.l_s Then
                        VorNachweisOKLoop = False
                    End If
                End If


                ' Positions are scanned only when all depth checks above passed.
                If VorNachweisOKLoop Then
                    'Grenzen der Durchdringungsposition im HT bestimmen
                    If HtRiegel Then
                        sngxEnde = Math.Min(TimberElementHT.Querschnittswerte.b, TimberElementHT.Querschnittswerte.h / 2) + TimberElementNT.Querschnittswerte.h / 2
                    Else
                        sngxEnde = Math.Min(TimberElementHT.Querschnittswerte.b, TimberElementNT.Querschnittswerte.h / 2) + TimberElementNT.Querschnittswerte.h / 2
                    End If
                    If SrVar = 1 Then
                        ' The start position is rounded up to the next multiple of 0.5 through
                        ' 0.5 · Ceiling(v / 0.5). Example: v = 7.3 gives 7.5. Steps of 0.5 are
                        ' exact in binary, so the loop variable does not drift.
                        sngxStart = 0.5 * Math.Ceiling(1 / Tan(CurFastenerPara.FastenerHTNT_HT.ALFA_RAD_Vertikal) * ((CurConnectorHTNT.l_s / 2 + Min_sSchrOK) * Cos(CurFastenerPara.FastenerHTNT_HT.ALFA_RAD_Vertikal)) * (Tan(DELTA_ALFA_Schr) + Tan(CurFastenerPara.FastenerHTNT_HT.ALFA_RAD_Vertikal)) / 0.5)
                    Else
                        sngxStart = 0.5 * Math.Ceiling(1 / Tan(CurFastenerPara.FastenerHTNT_HT.ALFA_RAD_Vertikal) * ((CurConnectorHTNT.l_s / 2 + Min_sSchrOK) * Cos(CurFastenerPara.FastenerHTNT_HT.ALFA_RAD_Vertikal)) * (Tan(ALFA_Vertical_RAD) + Tan(CurFastenerPara.FastenerHTNT_HT.ALFA_RAD_Vertikal)) / 0.5)
                    End If
                    ' The start is kept within the HT width and the scan end.
                    sngxStart = Math.Min(Math.Min(sngxStart, TimberElementHT.Querschnittswerte.b), sngxEnde)
                    ' If HT needs less depth than NT, the scan runs downward from the start to
                    ' a recomputed end. With step −0.5 the loop runs only while x_ist stays at
                    ' or above that end, so a start below it tries no position.
                    If CurFastenerPara.FastenerHTNT_HT.erf_L_Ef < CurFastenerPara.FastenerHTNT_NT.erf_L_Ef Then
                        sngxSchritt = -0.5
                        If SrVar = 1 Then
                            sngxEnde = 0.5 * Math.Ceiling(1 / Tan(ALFA_RAD_Schr) * ((Math.Max(CurFastenerPara.FastenerHTNT_HT.erf_L_Ef, CurFastenerPara.FastenerNTHT_NT.erf_L_Ef) + Min_sSchrOK) * Cos(ALFA_RAD_Schr)) * (Tan(DELTA_ALFA_Schr) + Tan(ALFA_RAD_Schr)) / 0.5)
                        Else
                            sngxEnde = 0.5 * Math.Ceiling(1 / Tan(ALFA_RAD_Schr) * ((Math.Max(CurFastenerPara.FastenerHTNT_HT.erf_L_Ef, CurFastenerPara.FastenerNTHT_NT.erf_L_Ef) + Min_sSchrOK) * Cos(ALFA_RAD_Schr)) * (Tan(ALFA_Vertical_RAD) + Tan(ALFA_RAD_Schr)) / 0.5)
                        End If
                    Else
                        sngxSchritt = 0.5
                    End If

                    For x_ist = sngxStart To sngxEnde Step sngxSchritt
                        If SrVar = 1 Then
                            ZSchr = x_ist * Tan(ALFA_RAD_Schr)
                        Else
                            ZSchr = x_ist * Tan(ALFA_RAD_Schr)
                        End If
                        NachweisOK = True
                        If x_ist > bHT Then
                            CurFastenerPara.mMassHtH = bHT
                            CurFastenerPara.mMassHtV = (x_ist - bHT) * Tan(CurFastenerPara.FastenerHTNT_HT.ALFA_RAD_Vertikal)
                        Else
                            CurFastenerPara.mMassHtH = x_ist
                            CurFastenerPara.mMassHtV = 0
                        End If

                        'Ansatzpunkte der Schrauben festlegen
                        If SrVar = 1 Then
                            CurFastenerPara.FastenerHTNT_HT.BasePnt(0) = CurFastenerPara.FastenerNTHT_NT.a2c / Sin(ALFA_Horizontal_RAD)
                            CurFastenerPara.FastenerNTHT_NT.BasePnt(0) = CurFastenerPara.FastenerNTHT_NT.a2c / Sin(ALFA_Horizontal_RAD)
                        ElseIf SrPaare Then
                            ' Base point along the joint for the current row: L_InnIberg_Nt −
                            ' (a2c + (nInt − 1) · a90xx), with one extra a90x for pairs.
                            ' Example: 13.86 − (4 + 5) = 4.86 for nInt = 2 without pairs.
                            CurFastenerPara.FastenerHTNT_HT.BasePnt(0) = L_InnIberg_Nt - (CurFastenerPara.FastenerNTHT_NT.a2c + 2 * (nInt - 1) * CurFastenerPara.a90xx + CurFastenerPara.a90x)
                            CurFastenerPara.FastenerNTHT_NT.BasePnt(0) = L_InnIberg_Nt - (CurFastenerPara.FastenerNTHT_NT.a2c + 2 * (nInt - 1) * CurFastenerPara.a90xx + CurFastenerPara.a90x)
                        Else
                            CurFastenerPara.FastenerHTNT_HT.BasePnt(0) = L_InnIberg_Nt - (CurFastenerPara.FastenerNTHT_NT.a2c + (nInt - 1) * CurFastenerPara.a90xx)
                            CurFastenerPara.FastenerNTHT_NT.BasePnt(0) = L_InnIberg_Nt - (CurFastenerPara.FastenerNTHT_NT.a2c + (nInt - 1) * CurFastenerPara.a90xx)
                        End If
                        CurFastenerPara.FastenerHTNT_HT.BasePnt(1) = 0
                        CurFastenerPara.FastenerHTNT_HT.BasePnt(2) = ZSchr
                        CurFastenerPara.FastenerNTHT_NT.BasePnt(1) = 0
                        CurFastenerPara.FastenerNTHT_NT.BasePnt(2) = ZSchr
                        ' Must follow the base points just set. It fills L_Schacht, L1, L2 and
                        ' the face intersection points used below.
                        get_vorhSchachtlaengen()
                        NachweisOK = True
                        If VorNachweisOK Then
                            ' With a gap, the gap share is half the screw length minus the
                            ' point thread b.
                            L_Spalt = CurConnectorHTNT.l_s / 2 - CurConnectorHTNT.b
                        Else
                            L_Spalt = 0
                        End If

                        'Einschraubtiefe HTNT_HT
                        If FixDepth Or Not CurConnectorHTNT.KopfformID = "Zylinderkopf" Then
                            L_Erforderlich = Math.Max(CurFastenerPara.FastenerHTNT_HT.L_Schacht - Min_sSchrOK, 2 * (CurFastenerPara.FastenerHTNT_HT.L1 - L_Spalt) + L_Spalt)
                        Else
                            L_Erforderlich = 2 * (CurFastenerPara.FastenerHTNT_HT.L1 - L_Spalt) + L_Spalt
                        End If
                        L_Verfuegbar = CurFastenerPara.FastenerHTNT_HT.L_Schacht - Min_sSchrOK
                        If L_Erforderlich > L_Verfuegbar Then
                            NachweisOK = False
                        End If
                        If CurFastenerPara.FastenerHTNT_HT.erf_L_Ef < L_Erforderlich Then
                            CurFastenerPara.FastenerHTNT_HT.erf_L_Ef = L_Erforderlich
                        End If
                        If CurFastenerPara.FastenerHTNT_HT.erf_L_Ef > L_Verfuegbar Then
                            NachweisOK = False
                            CurFastenerPara.FastenerHTNT_HT.L_Frei = 0
                        Else
                            ' L_Frei is the free shaft left after the required depth, and 0
                            ' when the depth does not fit.
                            CurFastenerPara.FastenerHTNT_HT.L_Frei = L_Verfuegbar - CurFastenerPara.FastenerHTNT_HT.erf_L_Ef
                        End If

                        'Einschraubtiefe HTNT_NT
                        L_Erforderlich = 2 * (CurFastenerPara.FastenerHTNT_NT.L1 - L_Spalt) + L_Spalt
                        L_Verfuegbar = CurFastenerPara.FastenerHTNT_NT.L_Schacht - Min_sSchrUK
                        If L_Erforderlich > L_Verfuegbar Then
                            NachweisOK = False
                        End If
                        If CurFastenerPara.FastenerHTNT_NT.erf_L_Ef < L_Erforderlich Then
                            CurFastenerPara.FastenerHTNT_NT.erf_L_Ef = L_Erforderlich
                        End If
                        If CurFastenerPara.FastenerHTNT_NT.erf_L_Ef > L_Verfuegbar Then
                            NachweisOK = False
                            CurFastenerPara.FastenerHTNT_NT.L_Frei = 0
                        Else
                            CurFastenerPara.FastenerHTNT_NT.L_Frei = L_Verfuegbar - CurFastenerPara.FastenerHTNT_NT.erf_L_Ef
                        End If
                        If CurFastenerPara.FastenerHTNT_HT.erf_L_Ef + CurFastenerPara.FastenerHTNT_NT.erf_L_Ef > CurConnectorHTNT.l_s Then
                            NachweisOK = False
                        End If
                        ' The screw must fit within both required depths plus both free
                        ' lengths.
                        If CurConnectorHTNT.l_s > CurFastenerPara.FastenerHTNT_HT.erf_L_Ef + CurFastenerPara.FastenerHTNT_HT.L_Frei + CurFastenerPara.FastenerHTNT_NT.erf_L_Ef + CurFastenerPara.FastenerHTNT_NT.L_Frei Then
                            NachweisOK = False
                        End If
                        'Verteilung der Restlänge auf HT und NT
                        L_Rest = CurConnectorHTNT.l_s - (CurFastenerPara.FastenerHTNT_HT.erf_L_Ef + CurFastenerPara.FastenerHTNT_NT.erf_L_Ef)
                        If CurFastenerPara.FastenerHTNT_HT.L_Frei > L_Rest Then
                            CurFastenerPara.FastenerHTNT_HT.L_ef = CurFastenerPara.FastenerHTNT_HT.erf_L_Ef + L_Rest
                            CurFastenerPara.FastenerHTNT_HT.L_Frei = CurFastenerPara.FastenerHTNT_HT.L_Frei - L_Rest
                            CurFastenerPara.FastenerHTNT_NT.L_ef = CurFastenerPara.FastenerHTNT_NT.erf_L_Ef
                        Else
                            CurFastenerPara.FastenerHTNT_HT.L_ef = CurFastenerPara.FastenerHTNT_HT.erf_L_Ef + CurFastenerPara.FastenerHTNT_HT.L_Frei
                            CurFastenerPara.FastenerHTNT_NT.L_ef = CurFastenerPara.FastenerHTNT_NT.erf_L_Ef + L_Rest - CurFastenerPara.FastenerHTNT_HT.L_Frei
                            CurFastenerPara.FastenerHTNT_NT.L_Frei = CurFastenerPara.FastenerHTNT_NT.L_Frei - (L_Rest - CurFastenerPara.FastenerHTNT_HT.L_Frei)
                            CurFastenerPara.FastenerHTNT_HT.L_Frei = 0
                        End If

                        If SrPaare And NachweisOK Then
                            'Einschraubtiefe NTHT_NT
                            If FixDepth Or Not CurConnectorNTHT.KopfformID = "Zylinderkopf" Then
                                L_Erforderlich = Math.Max(CurFastenerPara.FastenerNTHT_NT.L_Schacht - Min_sSchrOK, 2 * (CurFastenerPara.FastenerNTHT_NT.L1 - L_Spalt) + L_Spalt)
                            Else
                                L_Erforderlich = 2 * (CurFastenerPara.FastenerNTHT_NT.L1 - L_Spalt) + L_Spalt
                            End If
                            L_Verfuegbar = CurFastenerPara.FastenerNTHT_NT.L_Schacht - Min_sSchrOK
                            If L_Erforderlich > L_Verfuegbar Then
                                NachweisOK = False
                            End If
                            If CurFastenerPara.FastenerNTHT_NT.erf_L_Ef < L_Erforderlich Then
                                CurFastenerPara.FastenerNTHT_NT.erf_L_Ef = L_Erforderlich
                            End If
                            If CurFastenerPara.FastenerNTHT_NT.erf_L_Ef > L_Verfuegbar Then
                                NachweisOK = False
                                CurFastenerPara.FastenerNTHT_NT.L_Frei = 0
                            Else
                                CurFastenerPara.FastenerNTHT_NT.L_Frei = L_Verfuegbar - CurFastenerPara.FastenerNTHT_NT.erf_L_Ef
                            End If

                            'Einschraubtiefe NTHT_HT
                            L_Erforderlich = 2 * (CurFastenerPara.FastenerNTHT_HT.L1 - L_Spalt) + L_Spalt
                            L_Verfuegbar = CurFastenerPara.FastenerNTHT_HT.L_Schacht - Min_sSchrUK
                            If L_Erforderlich > L_Verfuegbar Then
                                NachweisOK = False
                            End If
                            If CurFastenerPara.FastenerNTHT_HT.erf_L_Ef < L_Erforderlich Then
                                CurFastenerPara.FastenerNTHT_HT.erf_L_Ef = L_Erforderlich
                            End If
                            If CurFastenerPara.FastenerNTHT_HT.erf_L_Ef > L_Verfuegbar Then
                                NachweisOK = False
                                CurFastenerPara.FastenerNTHT_HT.L_Frei = 0
                            Else
                                CurFastenerPara.FastenerNTHT_HT.L_Frei = L_Verfuegbar - CurFastenerPara.FastenerNTHT_HT.erf_L_Ef
                            End If
                            If CurFastenerPara.FastenerNTHT_NT.erf_L_Ef + CurFastenerPara.FastenerNTHT_HT.erf_L_Ef > CurConnectorNTHT.l_s Then
                                NachweisOK = False
                            End If
                            If CurConnectorNTHT.l_s > CurFastenerPara.FastenerNTHT_NT.erf_L_Ef + CurFastenerPara.FastenerNTHT_NT.L_Frei + CurFastenerPara.FastenerNTHT_HT.erf_L_Ef + CurFastenerPara.FastenerNTHT_HT.L_Frei Then
                                NachweisOK = False
                            End If
                            L_Rest = CurConnectorNTHT.l_s - (CurFastenerPara.FastenerNTHT_NT.erf_L_Ef + CurFastenerPara.FastenerNTHT_HT.erf_L_Ef)
                            If CurFastenerPara.FastenerNTHT_NT.L_Frei > L_Rest Then
                                CurFastenerPara.FastenerNTHT_NT.L_ef = CurFastenerPara.FastenerNTHT_NT.erf_L_Ef + L_Rest
                                CurFastenerPara.FastenerNTHT_NT.L_Frei = CurFastenerPara.FastenerNTHT_NT.L_Frei - L_Rest
                                CurFastenerPara.FastenerNTHT_HT.L_ef = CurFastenerPara.FastenerNTHT_HT.erf_L_Ef
                            Else
                                CurFastenerPara.FastenerNTHT_NT.L_ef = CurFastenerPara.FastenerNTHT_NT.erf_L_Ef + CurFastenerPara.FastenerNTHT_NT.L_Frei
                                CurFastenerPara.FastenerNTHT_HT.L_ef = CurFastenerPara.FastenerNTHT_HT.erf_L_Ef + L_Rest - CurFastenerPara.FastenerNTHT_NT.L_Frei
                                CurFastenerPara.FastenerNTHT_HT.L_Frei = CurFastenerPara.FastenerNTHT_HT.L_Frei - (L_Rest - CurFastenerPara.FastenerNTHT_NT.L_Frei)
                                CurFastenerPara.FastenerNTHT_NT.L_Frei = 0
                            End If
                        End If

                        'Auszugstragfähigkeit der Schraube HTNT
                        CurConnectorHTNT.AxialLoadCapacityHead.l_Fastener = CurConnectorHTNT.l_s
                        CurConnectorHTNT.AxialLoadCapacityHead.l_ef_Fastener = Math.Min(CurFastenerPara.FastenerHTNT_HT.L_ef, CurFastenerPara.FastenerHTNT_HT.L_GeWi)
                        CurConnectorHTNT.AxialLoadCapacityPoint.l_ef_Fastener = Math.Min(CurFastenerPara.FastenerHTNT_NT.L_ef, CurFastenerPara.FastenerHTNT_NT.L_GeWi)
                        ' An effective length below 4 · d_1 counts as no anchorage. Example:
                        ' d_1 = 0.8 gives a limit of 3.2.
                        If CurConnectorHTNT.AxialLoadCapacityHead.l_ef_Fastener < 4 * CurConnectorHTNT.d_1 Then
                            CurConnectorHTNT.AxialLoadCapacityHead.l_ef_Fastener = 0
                        End If
                        If CurConnectorHTNT.AxialLoadCapacityPoint.l_ef_Fastener < 4 * CurConnectorHTNT.d_1 Then
                            CurConnectorHTNT.AxialLoadCapacityPoint.l_ef_Fastener = 0
                        End If
                        ' The head and point capacities read just below are those present
                        ' after Check_MyAnchoringDepth.
                        CurConnectorHTNT.Check_MyAnchoringDepth()
                        CurConnectorHTNT.Rax_Head = True
                        CurConnectorHTNT.Rax_Point = True
                        ' The screw capacity is the weaker of head and point side.
                        CurConnectorHTNT.AxialLoadCapacity.R_ax_tk = Math.Min(CurConnectorHTNT.AxialLoadCapacityHead.R_ax_tk, CurConnectorHTNT.AxialLoadCapacityPoint.R_ax_tk)
                        CurConnectorHTNT.AxialLoadCapacity.R_ax_td = Math.Min(CurConnectorHTNT.AxialLoadCapacityHead.R_ax_td, CurConnectorHTNT.AxialLoadCapacityPoint.R_ax_td)

                        'Auszugs- und Drucktragfähigkeit der Schraube NTHT
                        CurConnectorNTHT.AxialLoadCapacityHead.l_Fastener = CurConnectorHTNT.l_s
                        CurConnectorNTHT.AxialLoadCapacityHead.l_ef_Fastener = Math.Min(CurFastenerPara.FastenerNTHT_NT.L_ef, CurFastenerPara.FastenerNTHT_NT.L_GeWi)
                        CurConnectorNTHT.AxialLoadCapacityPoint.l_ef_Fastener = Math.Min(CurFastenerPara.FastenerNTHT_HT.L_ef, CurFastenerPara.FastenerNTHT_HT.L_GeWi)
                        If CurConnectorNTHT.AxialLoadCapacityHead.l_ef_Fastener < 4 * CurConnectorNTHT.d_1 Then
                            CurConnectorNTHT.AxialLoadCapacityHead.l_ef_Fastener = 0
                        End If
                        If CurConnectorNTHT.AxialLoadCapacityPoint.l_ef_Fastener < 4 * CurConnectorNTHT.d_1 Then
                            CurConnectorNTHT.AxialLoadCapacityPoint.l_ef_Fastener = 0
                        End If
                        CurConnectorNTHT.Check_MyAnchoringDepth()
                        CurConnectorNTHT.Rax_Head = True
                        CurConnectorNTHT.Rax_Point = True
                        CurConnectorNTHT.AxialLoadCapacity.R_ax_tk = Math.Min(CurConnectorNTHT.AxialLoadCapacityHead.R_ax_tk, CurConnectorNTHT.AxialLoadCapacityPoint.R_ax_tk)
                        CurConnectorNTHT.AxialLoadCapacity.R_ax_ck = Math.Min(CurConnectorNTHT.AxialLoadCapacityHead.R_ax_ck, CurConnectorNTHT.AxialLoadCapacityPoint.R_ax_ck)
                        CurConnectorNTHT.AxialLoadCapacity.R_ax_cd = Math.Min(CurConnectorNTHT.AxialLoadCapacityHead.R_ax_cd, CurConnectorNTHT.AxialLoadCapacityPoint.R_ax_cd)
                        ' The HT->NT screw is checked in tension. The NT->HT screw is checked
                        ' in compression, and only when screws are paired.
                        If N_Schr > CurConnectorHTNT.AxialLoadCapacity.R_ax_td Then
                            NachweisOK = False
                        End If
                        If SrPaare AndAlso N_Schr > CurConnectorNTHT.AxialLoadCapacity.R_ax_cd Then
                            NachweisOK = False
                        End If

                        Dim vBasisPunktXY(2) As Single
                        CurFastenerPara.nGrp = nInt
                        ' The HT dimensions are stored again for the accepted position:
                        ' horizontal up to bHT, then a vertical part along the screw slope
                        ' beyond it.
                        CurFastenerPara.mMassHtH = x_ist
                        If CurFastenerPara.mMassHtH > bHT Then
                            CurFastenerPara.mMassHtV = (CurFastenerPara.mMassHtH - bHT) * Tan(CurFastenerPara.FastenerHTNT_HT.ALFA_RAD_Vertikal)
                        Else
                            CurFastenerPara.mMassHtV = 0
                        End If
                        vBasisPunktXY(0) = CurFastenerPara.FastenerNTHT_NT.BasePnt(0)
                        vBasisPunktXY(1) = CurFastenerPara.FastenerNTHT_NT.BasePnt(1)
                        vBasisPunktXY(2) = 0
                        ' Distance from the NT->HT base point, dropped to z = 0, to where that
                        ' screw meets the NT top face.
                        CurFastenerPara.mMassNt = VektorenAbstandPunkte(vBasisPunktXY, CurFastenerPara.FastenerNTHT_NT.IntersectionPnt_Top)

                        If NachweisOK Then
                            'Randabstände und Schraubenabstände für die Ausgabe festlegen
                            If CurDBConnect.KennungFirma = "SOLLAVO" Then
                                ' The edge distance for output is rounded up to 0.1. Example:
                                ' 3.42 gives 3.5.
                                CurFastenerPara.a2c = Math.Ceiling(CurFastenerPara.FastenerNTHT_NT.a2c * 10) / 10
                                If SrVar = 1 Then
                                    If SrPaare Then
                                        If CurFastenerPara.nGrp = 1 Then
                                            ' The remaining width is spread over the gaps
                                            ' between screws. Example: b = 20 with a2c = 3.5 and
                                            ' one pair gives 13.
                                            CurFastenerPara.a90xx = (TimberElementNT.Querschnittswerte.b - 2 * Math.Ceiling(CurFastenerPara.FastenerNTHT_NT.a2c * 10) / 10) / (IIf(SrPaare, 2, 1) * CurFastenerPara.nGrp - 1)
                                            CurFastenerPara.a90x = CurFastenerPara.a90xx
                                        Else
                                            CurFastenerPara.a90xx = (TimberElementNT.Querschnittswerte.b - 2 * Math.Ceiling(CurFastenerPara.FastenerNTHT_NT.a2c * 10) / 10 - CurFastenerPara.a90x) / (IIf(SrPaare, 2, 1) * (CurFastenerPara.nGrp - 1))
                                        End If
                                    Else
                                        If CurFastenerPara.nGrp > 1 Then
                                            CurFastenerPara.a90xx = (TimberElementNT.Querschnittswerte.b - 2 * Math.Ceiling(CurFastenerPara.FastenerNTHT_NT.a2c * 10) / 10) / (IIf(SrPaare, 2, 1) * CurFastenerPara.nGrp - 1)
                                        End If
                                    End If
                                End If
                            ElseIf SrVar = 1 Then
                                If SrPaare Then
                                    If CurFastenerPara.nGrp = 1 Then
                                        ' Without rounding, the output edge distance centres
                                        ' the screw pattern in the NT width. Example: b = 20
                                        ' and a90x = 6 give 7 for one pair.
                                        CurFastenerPara.a2c = (TimberElementNT.Querschnittswerte.b - CurFastenerPara.a90x) / 2
                                    Else
                                        CurFastenerPara.a2c = (TimberElementNT.Querschnittswerte.b - CurFastenerPara.a90x - 2 * (CurFastenerPara.nGrp - 1) * CurFastenerPara.a90xx) / 2
                                    End If
                                Else
                                    CurFastenerPara.a2c = (TimberElementNT.Querschnittswerte.b - CurFastenerPara.a90x - (2 * CurFastenerPara.nGrp - 1) * CurFastenerPara.a90xx) / 2
                                End If
                            End If
                            ' These overwrite f_axk with the density-adjusted values. Later
                            ' group counts in the same spacing pass use them, and the next
                            ' spacing pass resets them at the top.
                            CurFastenerPara.FastenerHTNT_HT.f_axk = CurConnectorHTNT.AxialLoadCapacityHead.f_axk_ROH
                            CurFastenerPara.FastenerHTNT_NT.f_axk = CurConnectorHTNT.AxialLoadCapacityPoint.f_axk_ROH
                            CurFastenerPara.FastenerNTHT_NT.f_axk = CurConnectorNTHT.AxialLoadCapacityHead.f_axk_ROH
                            CurFastenerPara.FastenerNTHT_HT.f_axk = CurConnectorNTHT.AxialLoadCapacityPoint.f_axk_ROH

                            'Querzugnachweis NT und HT
                            If QuerZugNW Then
                                With CurFastenerPara.QuerZugNT
                                    .TimberElement = TimberElementNT
                                    .n = 1
                                    ' The loaded edge distance comes from the free NT shaft
                                    ' plus Min_sSchrUK, projected vertically. Example: a free
                                    ' length of 6 plus 2 at 45° gives 5.66, and with h = 24
                                    ' the remaining a_1 is 18.34.
                                    .h_1 = (CurFastenerPara.FastenerHTNT_NT.L_Frei + Min_sSchrUK) * Sin(CurFastenerPara.FastenerHTNT_NT.ALFA_RAD_Vertikal)
                                    .a_1 = TimberElementNT.Querschnittswerte.h - .h_1
                                    .a_r = Math.Max(CurFastenerPara.FastenerNTHT_NT.L_ef * Cos(CurFastenerPara.FastenerNTHT_NT.ALFA_RAD_Vertikal), CurFastenerPara.FastenerHTNT_NT.L_ef * Cos(CurFastenerPara.FastenerHTNT_NT.ALFA_RAD_Vertikal))
                                    .einseitig = False
                                    .l_g = 0
                                    .Kragarm = True
                                    .dConnectors = CurConnectorHTNT.d_1
                                    .tConnectors = 0
                                    .TypNrAnschluss = 4
                                    ' The NT check counts all rows that fit, doubled for
                                    ' pairs.
                                    .n90 = Max_nSrGrp * IIf(SrPaare, 2, 1)
                                    If CurDBConnect.KennungFirma = "SOLLAVO" Then
                                        If SrVar = 1 Then
                                            .a2Stange = (TimberElementNT.Querschnittswerte.b - 2 * Math.Ceiling(Math.Ceiling(CurFastenerPara.FastenerNTHT_NT.a2c * 10) / 10 * 10) / 10) / (IIf(SrPaare, 2, 1) * Max_nSrGrp - 1)
                                        Else
                                            .a2Stange = Math.Ceiling(CurFastenerPara.a90xx * 10) / 10
                                        End If
                                    Else
                                        .a2Stange = Math.Ceiling(CurFastenerPara.a90xx * 10) / 10
                                    End If
                                    .KLED_ID = KLED_ID
                                    .NKL_ID = NKL_ID
                                    .get_Statik_M10_Einwirkung()
                                    ' Failure needs both conditions: a_zu_h below 0.7 and
                                    ' F_90Rd below V_d.
                                    If .a_zu_h < 0.7 And .F_90Rd < V_d Then
                                        NachweisOK = False
                                        ID_VersagensUrsache = 2
                                    End If
                                End With
                                With CurFastenerPara.QuerZugHt
                                    .TimberElement = TimberElementHT
                                    .n = 1
                                    .h_1 = (CurFastenerPara.FastenerHTNT_HT.L_Frei + Min_sSchrOK) * Sin(CurFastenerPara.FastenerHTNT_HT.ALFA_RAD_Vertikal)
                                    .a_1 = TimberElementHT.Querschnittswerte.h - .h_1
                                    ' The loaded width spans all screws in the row. Example: 2
                                    ' pairs give 3 spacings of a90xx.
                                    .a_r = CurFastenerPara.a90xx * (CurFastenerPara.nGrp * IIf(SrPaare, 2, 1) - 1)
                                    .einseitig = True
                                    .l_g = 0
                                    .Kragarm = False
                                    .dConnectors = CurConnectorHTNT.d_1
                                    .tConnectors = CurFastenerPara.FastenerHTNT_HT.L_ef * Cos(CurFastenerPara.FastenerHTNT_HT.ALFA_RAD_Vertikal)
                                    .TypNrAnschluss = 0
                                    .KLED_ID = KLED_ID
                                    .NKL_ID = NKL_ID
                                    .get_Statik_M10_Einwirkung()
                                    If .a_zu_h < 0.7 And .F_90Rd < V_d Then
                                        NachweisOK = False
                                        ID_VersagensUrsache = 2
                                    End If
                                End With
                            End If
                        Else
                            ID_VersagensUrsache = 1
                        End If
                        ' The first fully passing position ends the search and clears the
                        ' failure reason.
                        If NachweisOK Then
                            ID_VersagensUrsache = 0
                            Return True
                        End If
                    Next
                Else
                    ID_VersagensUrsache = 1
                End If
            Next

        Next

        '***************************************************************************************************************
        'Ende Durchführung der schrittweisen Auswertung************************************************
        '***************************************************************************************************************

        Return False
    End Function
    ''' <summary>
    ''' Cuts each screw line with the faces of both members. The shaft length in a member is the
    ''' shorter of the distances to the top or bottom face and to the side face. L1 and L2 are
    ''' the edge-distance allowances along the screw, and L2 ends as the free part. It must run
    ''' after the base points of the current position are set.
    ''' </summary>
    Private Sub get_vorhSchachtlaengen()

        'Definition of the shaft length in relation to the user specified geometry definitions.
        Dim Length_dl, LSchacht2 As Single
        Dim SrNtHtVektor As VektorenRechnung.VektorGerade           'Vektor Richtung Schraubenachse

        ' SrNtHtVektor must be set up before SV and RV are assigned.
        DefGearde3D(SrNtHtVektor)

        'Abstandsdefinitionen NTHT-Brett gefordert für Biege- und Momentenwerte
        SrNtHtVektor.SV = CurFastenerPara.FastenerNTHT_NT.BasePnt
        SrNtHtVektor.RV = vSchr1

        VektorSchnittpunktGeradeDurchEbene(SrNtHtVektor, TopLayerNT, CurFastenerPara.FastenerNTHT_NT.IntersectionPnt_Top)
        Length_dl = VektorenAbstandPunkte(CurFastenerPara.FastenerNTHT_NT.BasePnt, CurFastenerPara.FastenerNTHT_NT.IntersectionPnt_Top)
        ' For SrVar = 1 the side face is not cut, and the shaft in NT runs only to the top
        ' face.
        If SrVar <> 1 Then
            VektorSchnittpunktGeradeDurchEbene(SrNtHtVektor, SideLayerNT, CurFastenerPara.FastenerNTHT_NT.IntersectionPnt_Side)
            LSchacht2 = VektorenAbstandPunkte(CurFastenerPara.FastenerNTHT_NT.BasePnt, CurFastenerPara.FastenerNTHT_NT.IntersectionPnt_Side)
            CurFastenerPara.FastenerNTHT_NT.L1 = CurFastenerPara.FastenerNTHT_NT.aEnd * Math.Sin(ALFA_Horizontal_RAD) * Math.Cos(ALFA_Vertical_RAD) / Math.Cos(CurFastenerPara.FastenerNTHT_HT.ALFA_RAD_Vertikal)    'Abstandswert bis Kopfdurchdringung
            CurFastenerPara.FastenerNTHT_NT.L2 = Math.Min(Length_dl - CurFastenerPara.FastenerNTHT_NT.aTop / System.Math.Sin(ALFA_Vertical_RAD + CurFastenerPara.FastenerNTHT_HT.ALFA_RAD_Vertikal), LSchacht2 - CurFastenerPara.FastenerNTHT_NT.aSide / System.Math.Cos(ALFA_Vertical_RAD + CurFastenerPara.FastenerNTHT_HT.ALFA_RAD_Vertikal))
        Else
            LSchacht2 = Length_dl
            CurFastenerPara.FastenerNTHT_NT.L1 = CurFastenerPara.FastenerNTHT_NT.aEnd / Math.Sin(PI / 2 + DELTA_ALFA_Schr - CurFastenerPara.FastenerNTHT_NT.ALFA_RAD_Vertikal) * Math.Sin(PI / 2 - DELTA_ALFA_Schr)
            CurFastenerPara.FastenerNTHT_NT.L2 = Length_dl - CurFastenerPara.FastenerNTHT_NT.aTop / System.Math.Sin(CurFastenerPara.FastenerNTHT_NT.ALFA_RAD_Vertikal)
        End If

        CurFastenerPara.FastenerNTHT_NT.L_Schacht = Min(Length_dl, LSchacht2)
        ' L2 is turned from the usable length into the remainder of the shaft. Example:
        ' L_Schacht 30 and usable 26 give 4.
        CurFastenerPara.FastenerNTHT_NT.L2 = CurFastenerPara.FastenerNTHT_NT.L_Schacht - CurFastenerPara.FastenerNTHT_NT.L2         'Freie Methode

        'Statische Reaktion der Reaktionskräfte auf den NTHT_HT-Teil
        VektorSchnittpunktGeradeDurchEbene(SrNtHtVektor, BottomLayerHT, CurFastenerPara.FastenerNTHT_HT.IntersectionPnt_Bottom)
        Length_dl = VektorenAbstandPunkte(CurFastenerPara.FastenerNTHT_NT.BasePnt, CurFastenerPara.FastenerNTHT_HT.IntersectionPnt_Bottom)
        VektorSchnittpunktGeradeDurchEbene(SrNtHtVektor, SideLayerHT, CurFastenerPara.FastenerNTHT_HT.IntersectionPnt_Side)
        LSchacht2 = VektorenAbstandPunkte(CurFastenerPara.FastenerNTHT_NT.BasePnt, CurFastenerPara.FastenerNTHT_HT.IntersectionPnt_Side)
        ' The NT->HT point part is limited by the HT bottom or side face, whichever the screw
        ' meets first.
        CurFastenerPara.FastenerNTHT_HT.L_Schacht = Min(Length_dl, LSchacht2)

        If SrVar <> 1 Then
            CurFastenerPara.FastenerNTHT_HT.L1 = CurFastenerPara.FastenerNTHT_HT.aSide / Math.Cos(CurFastenerPara.FastenerNTHT_HT.ALFA_RAD_Vertikal)
            CurFastenerPara.FastenerNTHT_HT.L2 = CurFastenerPara.FastenerNTHT_HT.L_Schacht - System.Math.Min(Length_dl - CurFastenerPara.FastenerNTHT_HT.aBottom / System.Math.Sin(CurFastenerPara.FastenerNTHT_HT.ALFA_RAD_Vertikal), LSchacht2 - CurFastenerPara.FastenerNTHT_HT.aSide / System.Math.Cos(CurFastenerPara.FastenerNTHT_HT.ALFA_RAD_Vertikal))
        Else
            CurFastenerPara.FastenerNTHT_HT.L1 = CurFastenerPara.FastenerNTHT_HT.aSide / (Math.Sin(ALFA_Horizontal_RAD) * Math.Cos(CurFastenerPara.FastenerNTHT_HT.ALFA_RAD_Vertikal))
            CurFastenerPara.FastenerNTHT_HT.L2 = CurFastenerPara.FastenerNTHT_HT.L_Schacht - System.Math.Min(Length_dl - CurFastenerPara.FastenerNTHT_HT.aBottom / System.Math.Sin(CurFastenerPara.FastenerNTHT_HT.ALFA_RAD_Vertikal), LSchacht2 - CurFastenerPara.FastenerNTHT_HT.aSide / (Math.Sin(ALFA_Horizontal_RAD) * Math.Cos(CurFastenerPara.FastenerNTHT_HT.ALFA_RAD_Vertikal)))
        End If

        'Abstandsdefinition HTNT Brett gefordert für Biege- und Momentenwerte
        SrNtHtVektor.SV = CurFastenerPara.FastenerHTNT_HT.BasePnt
        SrNtHtVektor.RV = vSchr2

        VektorSchnittpunktGeradeDurchEbene(SrNtHtVektor, BottomLayerNT, CurFastenerPara.FastenerHTNT_NT.IntersectionPnt_Bottom)
        Length_dl = VektorenAbstandPunkte(CurFastenerPara.FastenerHTNT_HT.BasePnt, CurFastenerPara.FastenerHTNT_NT.IntersectionPnt_Bottom)
        If SrVar <> 1 Then
            VektorSchnittpunktGeradeDurchEbene(SrNtHtVektor, SideLayerNT, CurFastenerPara.FastenerHTNT_NT.IntersectionPnt_Side)
            LSchacht2 = VektorenAbstandPunkte(CurFastenerPara.FastenerHTNT_HT.BasePnt, CurFastenerPara.FastenerHTNT_NT.IntersectionPnt_Side)
            CurFastenerPara.FastenerHTNT_NT.L1 = CurFastenerPara.FastenerHTNT_NT.aEnd * Math.Sin(ALFA_Horizontal_RAD) * Math.Cos(ALFA_Vertical_RAD) / Math.Cos(CurFastenerPara.FastenerHTNT_HT.ALFA_RAD_Vertikal)
            CurFastenerPara.FastenerHTNT_NT.L2 = Math.Min(Length_dl - CurFastenerPara.FastenerHTNT_NT.aBottom / System.Math.Sin(CurFastenerPara.FastenerHTNT_HT.ALFA_RAD_Vertikal - ALFA_Vertical_RAD), LSchacht2 - CurFastenerPara.FastenerHTNT_HT.aSide / System.Math.Cos(CurFastenerPara.FastenerHTNT_HT.ALFA_RAD_Vertikal - ALFA_Vertical_RAD))
        Else
            LSchacht2 = Length_dl
            CurFastenerPara.FastenerHTNT_NT.L1 = CurFastenerPara.FastenerHTNT_NT.aEnd / Math.Sin(PI / 2 - DELTA_ALFA_Schr - CurFastenerPara.FastenerHTNT_NT.ALFA_RAD_Vertikal) * Math.Sin(PI / 2 + DELTA_ALFA_Schr)
            CurFastenerPara.FastenerHTNT_NT.L2 = Length_dl - CurFastenerPara.FastenerHTNT_NT.aBottom / System.Math.Sin(CurFastenerPara.FastenerHTNT_NT.ALFA_RAD_Vertikal)
        End If
        CurFastenerPara.FastenerHTNT_NT.L_Schacht = Min(Length_dl, LSchacht2)
        CurFastenerPara.FastenerHTNT_NT.L2 = CurFastenerPara.FastenerHTNT_NT.L_Schacht - CurFastenerPara.FastenerHTNT_NT.L2

        'Statische Reaktion der Reaktionskräfte auf den HTNT_HT-Teil
        VektorSchnittpunktGeradeDurchEbene(SrNtHtVektor, TopLayerHT, CurFastenerPara.FastenerHTNT_HT.IntersectionPnt_Top)
        Length_dl = VektorenAbstandPunkte(CurFastenerPara.FastenerHTNT_HT.BasePnt, CurFastenerPara.FastenerHTNT_HT.IntersectionPnt_Top)

        VektorSchnittpunktGeradeDurchEbene(SrNtHtVektor, SideLayerHT, CurFastenerPara.FastenerHTNT_HT.IntersectionPnt_Side)
        LSchacht2 = VektorenAbstandPunkte(CurFastenerPara.FastenerHTNT_HT.BasePnt, CurFastenerPara.FastenerHTNT_HT.IntersectionPnt_Side)

        'Abstandsdefinition der HTNT Schraube gefordert für Biege- und Momentenwerte
        CurFastenerPara.FastenerHTNT_HT.L_Schacht = Min(Length_dl, LSchacht2)
        If SrVar <> 1 Then
            CurFastenerPara.FastenerHTNT_HT.L1 = CurFastenerPara.FastenerHTNT_HT.aSide / Math.Cos(CurFastenerPara.FastenerHTNT_HT.ALFA_RAD_Vertikal)
            CurFastenerPara.FastenerHTNT_HT.L2 = CurFastenerPara.FastenerHTNT_NT.L_Schacht - System.Math.Min(Length_dl - CurFastenerPara.FastenerHTNT_HT.aTop / System.Math.Sin(CurFastenerPara.FastenerHTNT_HT.ALFA_RAD_Vertikal), LSchacht2 - CurFastenerPara.FastenerHTNT_HT.aSide / System.Math.Cos(CurFastenerPara.FastenerHTNT_HT.ALFA_RAD_Vertikal))
        Else
            CurFastenerPara.FastenerHTNT_HT.L1 = CurFastenerPara.FastenerHTNT_NT.aSide / (Math.Sin(ALFA_Horizontal_RAD) * Math.Cos(CurFastenerPara.FastenerHTNT_HT.ALFA_RAD_Vertikal))
            CurFastenerPara.FastenerHTNT_HT.L2 = CurFastenerPara.FastenerHTNT_NT.L_Schacht - System.Math.Min(Length_dl - CurFastenerPara.FastenerHTNT_HT.aTop / System.Math.Sin(CurFastenerPara.FastenerHTNT_HT.ALFA_RAD_Vertikal), LSchacht2 - CurFastenerPara.FastenerHTNT_HT.aSide / (Math.Sin(ALFA_Horizontal_RAD) * Math.Cos(CurFastenerPara.FastenerHTNT_HT.ALFA_RAD_Vertikal)))
        End If

    End Sub


End Class
