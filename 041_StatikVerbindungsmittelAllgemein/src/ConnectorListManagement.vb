' Loads connector data from the database into ConnectorList as TypeConnector objects. One
' constructor fills the list for every connector that a module allows under the active timber
' code. The other fills it for one article number. Both turn the configured timber code into a
' column name, build an SQL SELECT string and pass it to set_ListParameter, which runs the query
' and maps each row. The counter cntVM belongs to the instance, so IDs keep rising across every
' query an instance runs.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports MyDBCom

Public Class ConnectorListManagement
    ''' <summary>
    ''' Filled only during construction and only appended to, so its order follows the order of the
    ''' queries and of their ORDER BY clauses.
    ''' </summary>
    Public ConnectorList As New List(Of TypeConnector)
    Dim MyDBControl As MyDBCom.DBManagement
    Dim MyModulKey As String
    ''' <summary>
    ''' Running ID for new connectors. It starts at 0 and goes up by one per added row, so each
    ''' connector's ID equals its index in ConnectorList.
    ''' </summary>
    Dim cntVM As Integer = 0

    ''' <summary>
    ''' The DB control and module key must be stored before filling, because the queries read both.
    ''' </summary>
    Public Sub New(ByVal DBControl As DBManagement, ByVal ModulKey As String)
        Me.MyDBControl = DBControl
        MyModulKey = ModulKey
        FillCompleteConnectorList()
    End Sub

    Public Sub New(ByVal DBControl As DBManagement, ByVal ModulKey As String, ByVal ProductKey As String)
        Me.MyDBControl = DBControl
        MyModulKey = ModulKey
        FillSingleConnectorList(ProductKey)
    End Sub

    Private Sub FillCompleteConnectorList()
        Dim SelStrModulVM As String
        Dim ModulVMTable As DataTable
        Dim ModulVMRow As DataRow
        Dim SelStrVM As String = ""


        ' Auswahl Liste der Verbindungsmittel nach Modul:
        Dim TimberCode As String
        ' Maps the code setting to a column name: "DIN1052:2008-12" gives DIN1052, "SIA265" gives
        ' SIA265, and any other value, including empty, gives EC5. That name is used as a boolean
        ' filter column on Tab_ModulMatrix, Tab_Lev1 and Tab_VM.
        If Me.MyDBControl.TimberCode = "DIN1052:2008-12" Then
            TimberCode = "DIN1052"
        ElseIf Me.MyDBControl.TimberCode = "SIA265" Then
            TimberCode = "SIA265"
        Else
            TimberCode = "EC5"
        End If


        ' Selects the module's matrix rows whose matrix entry and level-1 type are both enabled
        ' for the timber code, ordered by Lev1, Lev2 and d_1. Single quotes in the module key are
        ' doubled so the SQL string literal stays closed. The language column name is inserted as
        ' is.
        SelStrModulVM = "SELECT Tab_ModulMatrix.*, Tab_Lev1.VM_Typ, Tab_Lev1.VM_Grp, Tab_Lev1.VM_ID, Tab_Lev1.ZulNr, Tab_Lev1." & TimberCode & ", Tab_Lev1." & Me.MyDBControl.KennungSpracheInput & ", Tab_Lev2." & Me.MyDBControl.KennungSpracheInput & " FROM (Tab_ModulMatrix INNER JOIN Tab_Lev2 ON Tab_ModulMatrix.Lev2 = Tab_Lev2.Lev2) INNER JOIN Tab_Lev1 ON Tab_ModulMatrix.Lev1 = Tab_Lev1.VM_Typ WHERE ((Tab_ModulMatrix.ModulID='" & Replace(MyModulKey, "'", "''") & "') AND (Tab_ModulMatrix." & TimberCode & "=TRUE) AND (Tab_Lev1." & TimberCode & "=TRUE)) ORDER BY Tab_ModulMatrix.Lev1, Tab_ModulMatrix.Lev2, Tab_ModulMatrix.d_1;"
        ModulVMTable = Me.MyDBControl.getDataTableFromDB(SelStrModulVM, Me.MyDBControl.DB_Connector)
        ' Each matrix row gives one Lev1/Lev2/d_1 combination, and each combination runs its own
        ' connector query, so the list is grouped in matrix order.
        For Each ModulVMRow In ModulVMTable.Rows
            ' Füllen der gefilterten Verbindungsmittel:
            Select Case Me.MyDBControl.KennungFirma
                Case "PRIROTO"
                    ' CStr(d_1) with commas replaced by dots turns a locale value such as "6,5"
                    ' into the SQL number 6.5. Rows must also be enabled in the catalogue column
                    ' KennungKatalog and the timber-code column, and are sorted by length l_s.
                    SelStrVM = "SELECT Tab_VM.*, Tab_TFK_Schaft.f_1k, Tab_TFK_Kopf.f_2k, Tab_Statik.*, Tab_Lev1.*, Tab_Lev2." & MyDBControl.KennungSpracheInput & ", Tab_VMBez1." & MyDBControl.KennungSpracheInput & ", Tab_VMBez2." & MyDBControl.KennungSpracheInput & ", Tab_VMBez3." & MyDBControl.KennungSpracheInput & ", Tab_VMBez4." & MyDBControl.KennungSpracheInput & " " & "FROM ((((((((Tab_VM INNER JOIN Tab_TFK_Kopf ON Tab_VM.TFK_Kopf = Tab_TFK_Kopf.TFK_Kopf) " & "INNER JOIN Tab_TFK_Schaft ON Tab_VM.TFK_Schaft = Tab_TFK_Schaft.TFK_Schaft) " & "INNER JOIN Tab_Lev1 ON Tab_VM.Lev1 = Tab_Lev1.VM_Typ) " & "INNER JOIN Tab_Lev2 ON Tab_VM.Lev2 = Tab_Lev2.Lev2) " & "INNER JOIN Tab_VMBez1 ON Tab_VM.VMBez1 = Tab_VMBez1.VMBez1) " & "INNER JOIN Tab_VMBez2 ON Tab_VM.VMBez2 = Tab_VMBez2.VMBez2) " & "INNER JOIN Tab_VMBez3 ON Tab_VM.VMBez3 = Tab_VMBez3.VMBez3) " & "INNER JOIN Tab_VMBez4 ON Tab_VM.VMBez4 = Tab_VMBez4.VMBez4) " & "INNER JOIN Tab_Statik ON Tab_VM.StatikID = Tab_Statik.StatikID " & "WHERE (((Tab_VM.Lev1)='" & Replace(ModulVMRow.Item("Lev1").ToString(), "'", "''") & "') AND " & "((Tab_VM.Lev2)='" & Replace(ModulVMRow.Item("Lev2").ToString(), "'", "''") & "') AND " & "((Tab_VM.d_1)=" & CStr(ModulVMRow.Item("d_1")).Replace(",", ".") & ") AND " & "((Tab_VM." & MyDBControl.KennungKatalog & ")=TRUE) AND " & "((Tab_VM." & TimberCode & ")=TRUE))" & "ORDER BY l_s;"
                Case "TORDETRO", "SOLLAVO", "FINNFOREST", "FINNFORESTMERK", "MELLENIA", "BERNER", "GALDETRA", "UNIFIX", "ALDENIA", "BAUDER"
                    SelStrVM = "SELECT Tab_VM.*, Tab_Statik.*, Tab_Lev1.*, Tab_Lev2." & MyDBControl.KennungSpracheInput & " " & "FROM ((Tab_VM INNER JOIN Tab_Lev1 ON Tab_VM.Lev1 = Tab_Lev1.VM_Typ) " & "INNER JOIN Tab_Lev2 ON Tab_VM.Lev2 = Tab_Lev2.Lev2) " & "INNER JOIN Tab_Statik ON Tab_VM.StatikID = Tab_Statik.StatikID " & "WHERE (((Tab_VM.Lev1)='" & Replace(ModulVMRow.Item("Lev1").ToString(), "'", "''") & "') AND " & "((Tab_VM.Lev2)='" & Replace(ModulVMRow.Item("Lev2").ToString(), "'", "''") & "') AND " & "((Tab_VM.d_1)=" & CStr(ModulVMRow.Item("d_1")).Replace(",", ".") & ") AND " & "((Tab_VM." & MyDBControl.KennungKatalog & ")=TRUE) AND " & "((Tab_VM." & TimberCode & ")=TRUE)) " & "ORDER BY l_s;"
                Case Else
            End Select
            Me.set_ListParameter(SelStrVM)
        Next


    End Sub

    ''' <summary>
    ''' Uses the same timber-code mapping as FillCompleteConnectorList, but filters by article
    ''' number ArtNr instead of module matrix rows.
    ''' </summary>
    Private Sub FillSingleConnectorList(ByVal ProductKey As String)
        Dim SelStrVM As String = ""
        Dim TimberCode As String
        If Me.MyDBControl.TimberCode = "DIN1052:2008-12" Then
            TimberCode = "DIN1052"
        ElseIf Me.MyDBControl.TimberCode = "SIA265" Then
            TimberCode = "SIA265"
        Else
            TimberCode = "EC5"
        End If

        SelStrVM = "SELECT Tab_VM.*, Tab_Statik.*, Tab_Lev1.*, Tab_Lev2." & Me.MyDBControl.KennungSpracheInput & " FROM ((Tab_VM INNER JOIN Tab_Lev1 ON Tab_VM.Lev1 = Tab_Lev1.VM_Typ) INNER JOIN Tab_Lev2 ON Tab_VM.Lev2 = Tab_Lev2.Lev2) INNER JOIN Tab_Statik ON Tab_VM.StatikID = Tab_Statik.StatikID WHERE (((Tab_VM.ArtNr)='" & Replace(ProductKey, "'", "''") & "') AND ((Tab_VM." & MyDBControl.KennungKatalog & ")=TRUE) AND ((Tab_VM." & TimberCode & ")=TRUE)) ORDER BY l_s;"
        Me.set_ListParameter(SelStrVM)
    End Sub

    ''' <summary>
    ''' Runs the given query and appends one TypeConnector per returned row. A null text column
    ''' becomes "" and a null numeric column becomes 0.
    ''' </summary>
    Private Sub set_ListParameter(ByVal SelStrVM As String)
        Dim VMRow As DataRow
        For Each VMRow In Me.MyDBControl.getDataTableFromDB(SelStrVM, Me.MyDBControl.DB_Connector()).Rows
            Dim objConn As TypeConnector = New TypeConnector(MyDBControl)
            With objConn
                .ID = cntVM
                .VM_Typ = IIf(IsDBNull(VMRow.Item("Lev1")), "", VMRow.Item("Lev1"))
                .VM_ID = IIf(IsDBNull(VMRow.Item("VM_ID")), "", VMRow.Item("VM_ID"))
                .VM_Grp = IIf(IsDBNull(VMRow.Item("VM_Grp")), "", VMRow.Item("VM_Grp"))
                ' Geometry columns are divided by 10. A stored d_s of 60 becomes 6, and a null
                ' becomes 0 / 10 = 0.
                .d_s = IIf(IsDBNull(VMRow.Item("d_s")), 0, VMRow.Item("d_s")) / 10
                .d_1 = IIf(IsDBNull(VMRow.Item("d_1")), 0, VMRow.Item("d_1")) / 10
                .d_1head = IIf(IsDBNull(VMRow.Item("d_1head")), 0, VMRow.Item("d_1head")) / 10
                .d_2 = IIf(IsDBNull(VMRow.Item("d_2")), 0, VMRow.Item("d_2")) / 10
                .P = IIf(IsDBNull(VMRow.Item("P")), 0, VMRow.Item("P")) / 10
                .l_s = IIf(IsDBNull(VMRow.Item("l_s")), 0, VMRow.Item("l_s")) / 10
                .b = IIf(IsDBNull(VMRow.Item("b")), 0, VMRow.Item("b")) / 10
                .bKopf = IIf(IsDBNull(VMRow.Item("bKopf")), 0, VMRow.Item("bKopf")) / 10
                .t_1 = IIf(IsDBNull(VMRow.Item("t_1")), 0, VMRow.Item("t_1")) / 10
                .Antrieb = IIf(IsDBNull(VMRow.Item("Antrieb")), "", VMRow.Item("Antrieb"))
                ' Strength and capacity values are copied without scaling, unlike the dimensions
                ' above.
                .M_yk = IIf(IsDBNull(VMRow.Item("M_yk")), 0, VMRow.Item("M_yk"))
                .f_uk = IIf(IsDBNull(VMRow.Item("f_uk")), 0, VMRow.Item("f_uk"))
                .f_yk = IIf(IsDBNull(VMRow.Item("f_yk")), 0, VMRow.Item("f_yk"))
                .f_tensk = IIf(IsDBNull(VMRow.Item("f_tensk")), 0, VMRow.Item("f_tensk"))
                .f_axk = IIf(IsDBNull(VMRow.Item("f_axk")), 0, VMRow.Item("f_axk"))
                .f_headk = IIf(IsDBNull(VMRow.Item("f_headk")), 0, VMRow.Item("f_headk"))
                .Min_lef = IIf(IsDBNull(VMRow.Item("min_lef")), 0, VMRow.Item("min_lef"))
                .Min_lad_ZU_d = IIf(IsDBNull(VMRow.Item("Min_lad_ZU_d")), 0, VMRow.Item("Min_lad_ZU_d"))
                .a2c = IIf(IsDBNull(VMRow.Item("a2c")), 0, VMRow.Item("a2c"))
                .ArtNr = IIf(IsDBNull(VMRow.Item("ArtNr")), "", VMRow.Item("ArtNr"))
                .ZulNr = IIf(IsDBNull(VMRow.Item("ZulNr")), "", VMRow.Item("ZulNr"))
                .ref_ROH_ax = IIf(IsDBNull(VMRow.Item("ref_ROH_ax")), 0, VMRow.Item("ref_ROH_ax"))
                .ref_ROH_head = IIf(IsDBNull(VMRow.Item("ref_ROH_head")), 0, VMRow.Item("ref_ROH_head"))
                ' Normalises the axial value by the square of its reference density. For example,
                ' f_axk 12 with ref_ROH_ax 350 gives 12 / 122500 ≈ 9.8E-05. A zero or negative
                ' reference gives 0 instead of dividing by zero.
                If .ref_ROH_ax > 0 Then
                    .xf1k = .f_axk / .ref_ROH_ax ^ 2
                Else
                    .xf1k = 0
                End If
                If .ref_ROH_head > 0 Then
                    .xf2k = .f_headk / .ref_ROH_head ^ 2
                Else
                    .xf2k = 0
                End If
                ' The query returns a column with the language name from both Tab_Lev1 and
                ' Tab_Lev2, so both are read by their table-qualified names.
                .Kopfform = IIf(IsDBNull(VMRow.Item("Tab_Lev2." & Me.MyDBControl.KennungSpracheInput)), "", VMRow.Item("Tab_Lev2." & Me.MyDBControl.KennungSpracheInput))
                .KopfformID = VMRow.Item("Lev2")
                .d_k = IIf(IsDBNull(VMRow.Item("d_k")), 0, VMRow.Item("d_k")) / 10
                .k = IIf(IsDBNull(VMRow.Item("k")), 0, VMRow.Item("k")) / 10
                .VM_Name = IIf(IsDBNull(VMRow.Item("Tab_Lev1." & Me.MyDBControl.KennungSpracheInput)), "", VMRow.Item("Tab_Lev1." & Me.MyDBControl.KennungSpracheInput))
                ' DIN reads NKL_DIN, and any other code reads NKL_EC; both default to "100" when
                ' null. Only an exact "SIA" leaves AllowedNKL unset. "SIA265" takes the Else
                ' branch and reads NKL_EC.
                If Me.MyDBControl.TimberCode = "DIN1052:2008-12" Then
                    .AllowedNKL = IIf(IsDBNull(VMRow.Item("NKL_DIN")), "100", VMRow.Item("NKL_DIN"))
                ElseIf Me.MyDBControl.TimberCode = "SIA" Then
                Else
                    .AllowedNKL = IIf(IsDBNull(VMRow.Item("NKL_EC")), "100", VMRow.Item("NKL_EC"))
                End If
                .Beschichtung = IIf(IsDBNull(VMRow.Item("Beschichtung")), 0, VMRow.Item("Beschichtung"))
            End With
            ' The counter is raised only after the object is fully set, keeping ID equal to the
            ' index that Add gives it next.
            cntVM = cntVM + 1
            Me.ConnectorList.Add(objConn)
        Next
    End Sub

End Class
