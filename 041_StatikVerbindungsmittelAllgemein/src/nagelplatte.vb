''' <summary>
''' Fills an array of fastener parameter records from a fastener catalogue database, for one module
''' code and the currently selected timber design norm. A DBCommands instance supplies the
''' connection and a company code (FIRM), and a Spracheinstellungen instance supplies the column
''' names for the language-dependent texts; both must be set before VM_ListeInitialisieren runs,
''' because the empty constructor leaves them Nothing. That method reads module matrix rows and runs
''' one catalogue query per matrix row. It then converts each catalogue row into an array element.
''' The interface below declares the per-fastener calculations (slip moduli, anchoring depth,
''' spacing, thread capacity) that connector types must provide.
''' </summary>
Public Class VerbindungsmittelInitialisieren

    Private _DBCom As MyDBCom.DBCommands

    ''' <summary>
    ''' Communicator for the Datenbase
    ''' </summary>
    Public Property DBCom() As MyDBCom.DBCommands
        Get
            Return Me._DBCom
        End Get
        Set(ByVal value As MyDBCom.DBCommands)
            Me._DBCom = value
            ' FIRM is refreshed only here and in the two-argument constructor, so it always
            ' follows the DBCom most recently assigned.
            _FIRM = Me.DBCom.FIRM
        End Set
    End Property

    Private _Sprache As MyDBCom.Spracheinstellungen


    ''' <summary>
    ''' language to be used
    ''' </summary>
    ''' <remarks>Language Accesfunction </remarks>
    Public Property Sprache() As MyDBCom.Spracheinstellungen
        Get
            Return _Sprache
        End Get
        Set(ByVal value As MyDBCom.Spracheinstellungen)
            Me._Sprache = value
        End Set
    End Property

    Private _FIRM As String

    Public ReadOnly Property FIRM() As String
        Get
            Return _FIRM
        End Get
    End Property

    ''' <summary>
    ''' Empty Class Constructor
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Class Constructor
    ''' </summary>
    ''' <param name="DBCom">Datenbank Communicator</param>
    ''' <param name="Sprache">Sprach Definition</param>
    Public Sub New(ByVal DBCom As MyDBCom.DBCommands, ByVal Sprache As MyDBCom.Spracheinstellungen)

        ' The constructor copies FIRM from DBCom, so passing Nothing for DBCom fails on that read.
        _DBCom = DBCom
        _Sprache = Sprache
        _FIRM = _DBCom.FIRM

    End Sub

    Public Shared VM_KopfMatrix(,) As String


    ''' <summary>
    ''' Datenbankinitialisierung der Verbindungsmittelparameter anhand des Verbindungsmittelkennungsstring
    ''' </summary>
    ''' <param name="InitVMCode">VM_Code</param>
    ''' <param name="VMListe">Liste der Verbindungsmittelparameter</param>
    Public Sub VM_ListeInitialisieren(ByVal InitVMCode As String, ByRef VMListe() As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateVM_Parameter)

        Dim idx As Integer = 0
        Dim Normname As String = ""
        Dim CMD1 As String
        Dim CMD3 As String = ""
        ' The catalogue availability column used in the WHERE clauses below is fixed to "D" on
        ' every call, replacing any value set earlier on the shared Sprache object.
        Sprache.LandesKennungVMKatalog = "D"

        ' The array is reset to a single default element, so a caller gets one element with
        ' default values when no catalogue row matches, not an empty array.
        ReDim VMListe(0)

        ' Normname is used as a column name in both queries. "DIN1052:2008-12" maps to DIN1052 and
        ' "SIA265" maps to SIA265. Every other norm identifier falls back to EC5.
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            Normname = "DIN1052"
        ElseIf NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "SIA265" Then
            Normname = "SIA265"
        Else
            Normname = "EC5"
        End If


        ' Selects the matrix rows for the module code that are enabled for the norm in both
        ' Tab_ModulMatrix and Tab_Lev1. The sort on Lev1, Lev2 and d_1 sets the order of the outer
        ' loop and therefore the order of the result array.
        CMD1 = "SELECT Tab_ModulMatrix.*, Tab_Lev1.VM_Typ, Tab_Lev1.VM_Grp, Tab_Lev1.VM_ID, Tab_Lev1.ZulNr, Tab_Lev1." & Normname & ", Tab_Lev1." & Sprache.LandesKennungInput & ", Tab_Lev2." & Sprache.LandesKennungInput & _
               " FROM (Tab_ModulMatrix INNER JOIN Tab_Lev2 ON Tab_ModulMatrix.Lev2 = Tab_Lev2.Lev2) INNER JOIN Tab_Lev1 ON Tab_ModulMatrix.Lev1 = Tab_Lev1.VM_Typ" & _
               " WHERE ((Tab_ModulMatrix.ModulID='" & Replace(InitVMCode, "'", "''") & "') AND (Tab_ModulMatrix." & Normname & "=TRUE) AND " & _
               "(Tab_Lev1." & Normname & "=TRUE))" & _
               " ORDER BY Tab_ModulMatrix.Lev1, Tab_ModulMatrix.Lev2, Tab_ModulMatrix.d_1;"

        ' Each matrix row supplies the Lev1, Lev2 and d_1 key for one catalogue query. It also
        ' supplies VM_ID and VM_Grp for every record that query returns.
        For Each ZeileParameter As DataRow In MyDBCom.DBCommands.getDataTableFromDB(CMD1, Me.DBCom.ConVM_DB).Rows

            ' Only the listed company codes build a catalogue query. PRIROTO also joins the head
            ' and shank strength tables and the four name tables.
            Select Case Me.FIRM
                Case "PRIROTO"
                    CMD3 = "SELECT Tab_VM.*, Tab_TFK_Schaft.f_1k, Tab_TFK_Kopf.f_2k, Tab_Statik.*, Tab_Lev1.*, Tab_Lev2." & Sprache.LandesKennungInput & ", Tab_VMBez1." & Sprache.LandesKennungInput & ", Tab_VMBez2." & Sprache.LandesKennungInput & ", Tab_VMBez3." & Sprache.LandesKennungInput & ", Tab_VMBez4." & Sprache.LandesKennungInput & " " & _
                           "FROM ((((((((Tab_VM INNER JOIN Tab_TFK_Kopf ON Tab_VM.TFK_Kopf = Tab_TFK_Kopf.TFK_Kopf) " & _
                           "INNER JOIN Tab_TFK_Schaft ON Tab_VM.TFK_Schaft = Tab_TFK_Schaft.TFK_Schaft) " & _
                           "INNER JOIN Tab_Lev1 ON Tab_VM.Lev1 = Tab_Lev1.VM_Typ) " & _
                           "INNER JOIN Tab_Lev2 ON Tab_VM.Lev2 = Tab_Lev2.Lev2) " & _
                           "INNER JOIN Tab_VMBez1 ON Tab_VM.VMBez1 = Tab_VMBez1.VMBez1) " & _
                           "INNER JOIN Tab_VMBez2 ON Tab_VM.VMBez2 = Tab_VMBez2.VMBez2) " & _
                           "INNER JOIN Tab_VMBez3 ON Tab_VM.VMBez3 = Tab_VMBez3.VMBez3) " & _
                           "INNER JOIN Tab_VMBez4 ON Tab_VM.VMBez4 = Tab_VMBez4.VMBez4) " & _
                           "INNER JOIN Tab_Statik ON Tab_VM.StatikID = Tab_Statik.StatikID " & _
                           "WHERE (((Tab_VM.Lev1)='" & ZeileParameter("Lev1") & "') AND " & _
                           "((Tab_VM.Lev2)='" & ZeileParameter("Lev2") & "') AND " & _
                           "((Tab_VM.d_1)=" & AllgemeineRoutinen.AllgemeineRoutinenClass.TextWithDecimalPoint(CStr(ZeileParameter("d_1"))) & ") AND " & _
                           "((Tab_VM." & Sprache.LandesKennungVMKatalog & ")=TRUE) AND " & _
                           "((Tab_VM." & Normname & ")=TRUE))" & _
                           "ORDER BY l_s;"
                ' These company codes share a shorter query without the head and shank strength
                ' tables and the name tables. Their records therefore come only from Tab_VM,
                ' Tab_Statik, Tab_Lev1 and one Tab_Lev2 language column.
                Case "TORDETRO", "ALDENIA", "ELBETIA", "ELBETIAMERK", "MELLENIA", "VELRETIX", "GALDETRA", "BELVARIA"
                    CMD3 = "SELECT Tab_VM.*, Tab_Statik.*, Tab_Lev1.*, Tab_Lev2." & Sprache.LandesKennungInput & " " & _
                           "FROM ((Tab_VM INNER JOIN Tab_Lev1 ON Tab_VM.Lev1 = Tab_Lev1.VM_Typ) " & _
                           "INNER JOIN Tab_Lev2 ON Tab_VM.Lev2 = Tab_Lev2.Lev2) " & _
                           "INNER JOIN Tab_Statik ON Tab_VM.StatikID = Tab_Statik.StatikID " & _
                           "WHERE (((Tab_VM.Lev1)='" & ZeileParameter("Lev1") & "') AND " & _
                           "((Tab_VM.Lev2)='" & ZeileParameter("Lev2") & "') AND " & _
                           "((Tab_VM.d_1)=" & AllgemeineRoutinen.AllgemeineRoutinenClass.TextWithDecimalPoint(CStr(ZeileParameter("d_1"))) & ") AND " & _
                           "((Tab_VM." & Sprache.LandesKennungVMKatalog & ")=TRUE) AND " & _
                           "((Tab_VM." & Normname & ")=TRUE))" & _
                           "ORDER BY l_s;"
            End Select

            ' Results are sorted by l_s, so records from one matrix row appear in ascending l_s
            ' within the order of the matrix rows.
            For Each ZeileVM As DataRow In MyDBCom.DBCommands.getDataTableFromDB(CMD3, Me.DBCom.ConVM_DB).Rows

                ' idx equals the count of records already written. ReDim Preserve grows the array
                ' to idx+1, and UBound then points at the new slot. The first record reuses slot 0
                ' from the earlier reset, and the third record grows the array to three elements
                ' and writes index 2.
                ReDim Preserve VMListe(idx)
                With VMListe(UBound(VMListe))

                    .VM_Typ = IIf(IsDBNull(ZeileVM("Lev1")), "", ZeileVM("Lev1"))
                    ' VM_ID and VM_Grp are copied from the matrix row without a DBNull check,
                    ' unlike the catalogue fields.
                    .VM_ID = ZeileParameter("VM_ID")
                    .VM_Grp = ZeileParameter("VM_Grp")
                    ' Catalogue dimensions are divided by 10 when stored, so a stored d_s of 80
                    ' becomes 8. A DBNull dimension becomes 0.
                    .d_s = IIf(IsDBNull(ZeileVM("d_s")), 0, ZeileVM("d_s")) / 10
                    .d_1 = IIf(IsDBNull(ZeileVM("d_1")), 0, ZeileVM("d_1")) / 10
                    .d_2 = IIf(IsDBNull(ZeileVM("d_2")), 0, ZeileVM("d_2")) / 10
                    .P = IIf(IsDBNull(ZeileVM("P")), 0, ZeileVM("P")) / 10
                    .l_s = IIf(IsDBNull(ZeileVM("l_s")), 0, ZeileVM("l_s")) / 10
                    .b = IIf(IsDBNull(ZeileVM("b")), 0, ZeileVM("b")) / 10
                    .bKopf = IIf(IsDBNull(ZeileVM("bKopf")), 0, ZeileVM("bKopf")) / 10
                    .t_1 = IIf(IsDBNull(ZeileVM("t_1")), 0, ZeileVM("t_1")) / 10
                    .Antrieb = IIf(IsDBNull(ZeileVM("Antrieb")), "", ZeileVM("Antrieb"))
                    .M_yk = IIf(IsDBNull(ZeileVM("M_yk")), 0, ZeileVM("M_yk"))
                    ' The design yield moment divides the characteristic value by the norm's steel
                    ' bending factor. For example, M_yk 23000 with a factor of 1.1 gives about
                    ' 20909.
                    .M_yd = .M_yk / NormEinstellungen.NormEinstellungenClass.GAMMA_SteelBend
                    .f_uk = IIf(IsDBNull(ZeileVM("f_uk")), 0, ZeileVM("f_uk"))
                    .f_tensk = IIf(IsDBNull(ZeileVM("f_tensk")), 0, ZeileVM("f_tensk"))
                    .f_axk = IIf(IsDBNull(ZeileVM("f_axk")), 0, ZeileVM("f_axk"))
                    .f_headk = IIf(IsDBNull(ZeileVM("f_headk")), 0, ZeileVM("f_headk"))
                    .Min_lad_ZU_d = IIf(IsDBNull(ZeileVM("Min_lad_ZU_d")), 0, ZeileVM("Min_lad_ZU_d"))
                    .a2c = IIf(IsDBNull(ZeileVM("a2c")), 0, ZeileVM("a2c"))
                    .ArtNr = IIf(IsDBNull(ZeileVM("ArtNr")), "", ZeileVM("ArtNr"))
                    .ZulNr = IIf(IsDBNull(ZeileVM("ZulNr")), "", ZeileVM("ZulNr"))
                    .ref_ROH_ax = IIf(IsDBNull(ZeileVM("ref_ROH_ax")), 0, ZeileVM("ref_ROH_ax"))
                    .ref_ROH_head = IIf(IsDBNull(ZeileVM("ref_ROH_head")), 0, ZeileVM("ref_ROH_head"))
                    ' The guard keeps a missing or zero reference density from causing a division
                    ' by zero. For example, f_axk 12 with ref_ROH_ax 350 gives 12 / 122500, about
                    ' 0.000098.
                    If .ref_ROH_ax > 0 Then
                        .xf1k = .f_axk / (.ref_ROH_ax ^ 2)
                    Else
                        .xf1k = 0
                    End If

                    ' The head value is normalised the same way as xf1k, using the head reference
                    ' density. It falls back to 0 when that density is not positive.
                    If .ref_ROH_head > 0 Then
                        .xf2k = .f_headk / (.ref_ROH_head ^ 2)
                    Else
                        .xf2k = 0
                    End If

                    ' The column is read by its table-qualified name because Tab_Lev1 and Tab_Lev2
                    ' both return a column named by the same language code.
                    .Kopfform = IIf(IsDBNull(ZeileVM("Tab_Lev2." & Sprache.LandesKennungInput)), "", ZeileVM("Tab_Lev2." & Sprache.LandesKennungInput))
                    ' The head-form key is read without a DBNull check, unlike the head-form text
                    ' above it.
                    .KopfformID = ZeileVM("Lev2")
                    .d_k = IIf(IsDBNull(ZeileVM("d_k")), 0, ZeileVM("d_k")) / 10
                    .k = IIf(IsDBNull(ZeileVM("k")), 0, ZeileVM("k")) / 10
                    .VM_Name = IIf(IsDBNull(ZeileVM("Tab_Lev1." & Sprache.LandesKennungInput)), "", ZeileVM("Tab_Lev1." & Sprache.LandesKennungInput))
                    .g_M = NormEinstellungen.NormEinstellungenClass.GAMMA_SteelBend
                    ' g_M follows the norm setting, while g_Max is the fixed value 1.3 for every
                    ' record.
                    .g_Max = 1.3
                    If Normname = "DIN1052" Then
                        ' The service class column follows the norm. A DBNull entry becomes the
                        ' text "100".
                        .NKL = IIf(IsDBNull(ZeileVM("NKL_DIN")), "100", ZeileVM("NKL_DIN"))
                    ElseIf Normname <> "SIA" Then
                        .NKL = IIf(IsDBNull(ZeileVM("NKL_EC")), "100", ZeileVM("NKL_EC"))
                    End If

                    .Beschichtung = IIf(IsDBNull(ZeileVM("Beschichtung")), 0, ZeileVM("Beschichtung"))

                    ' idx is advanced only after the record is complete, so the next ReDim
                    ' Preserve adds exactly one slot.
                    idx += 1

                End With
            Next

        Next


    End Sub
End Class

''' <summary>
''' Define TypeConnector
''' </summary>
Public Interface TypeConnectorInterface

    ''' <summary>
    ''' Function returns kax depending on nagelparameter fa und Winkel alpha to the main forces in thread 
    ''' </summary>
    ''' <param name="ALFA_RAD">Angle of hooks to direction of grain in RAD</param>
    ''' <returns>Slipmodulus kax parallel to fastener in [kN/m/mm^1.5]</returns>
    Function get_kax(ByVal ALFA_RAD As Single) As Single

    ''' <summary>
    ''' Takes the angle in radians like get_kax. The interface fixes only the Single-in, Single-out
    ''' signature.
    ''' </summary>
    Function get_kla(ByVal ALFA_RAD As Single) As Single

    ''' <summary>
    ''' Function checks the Anchoring Dpeth
    ''' </summary>
    Sub Check_AnchoringDepth(ByRef MyTypeConnector As TypeConnector)

    ''' <summary>
    ''' Set the FastenerSpacing
    ''' </summary>
    Sub get_FastenerSpacing(ByRef MyTypeConnector As TypeConnector)

    ''' <summary>
    ''' Set the SlipModulus
    ''' </summary>
    Sub get_SlipModulus(ByRef MyTypeConnector As TypeConnector)

    ''' <summary>
    ''' CurConnectionParameter is passed ByRef, so an implementation can replace the caller's
    ''' instance, whereas MyTypeConnector is passed ByVal here but ByRef in the other subs.
    ''' HeadElement lets the caller select the head-side case.
    ''' </summary>
    Sub set_LoadCapicityThread_HWS(ByVal CurElement As StatikElemente.TimberElement, ByVal MyTypeConnector As TypeConnector, ByRef CurConnectionParameter As ConnectionParamtersDowelTypeFasteners, ByVal HeadElement As Boolean)

End Interface
