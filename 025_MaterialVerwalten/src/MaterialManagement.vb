' Loads the design values for one timber material and its strength class from the standards
' database (or partly from the k_modDIN.xml file) into public fields. The caller passes a database
' connection to the constructor and then calls set_MaterialProperties. That call first reads the
' material group, which sets IndexTabM1 and IndexTabM2. The k_mod and k_def matrices are then
' looked up by those two indexes. Last, the strength-class row, which may depend on thickness,
' fills the characteristic strengths and moduli.
Imports MyDBCom
Imports System.Math


Public Class MaterialManagement

#Region "Variablen Membern"
    '/// Komponente zur Verwaltung von ID's und Texten von Bauteilen und Materialien

    '/// Die Datenbankanbindung soll außerhalb stattfinden und per Referenz übergeben oder per Properties gesetzt werden.

    '/// Material vom Typ Stab, Platte ...
    Public MaterialName As String

    ''' <summary>
    ''' Taken from IndexMatGrp; a value of 1000 or more makes GetPropertiesMaterial fix k_cr at 1
    ''' instead of reading it from TabEC5_k_cr.
    ''' </summary>
    Public MaterialIndex As Integer

    '/// Index der Materialklasse in unterschiedlichen Tabellen M1 (beta_w)
    Public IndexTabM1 As Integer

    '/// Index der Materialklasse in unterschiedlichen Tabellen M2 (eta_A, eta_Ma, eta_tv)
    Public IndexTabM2 As Integer

    '/// Konstruktionstyp
    Public Spaltgefahr As Boolean

    '/// Konstruktionstyp
    Public HWS As Boolean

    '/// Standard Festigkeit
    Public DefaulFKL As Integer

    '/// Spannungsumlagerungsfaktor BETA_KSL
    Public BETA_KSL As Single

    '/// Sicherheitselement Gamma_M
    Public GAMMA_M As Single

    '/// Index Festigkeitsklasse
    Public FKLIndex As Integer

    '/// Festigkeitsklasse
    Public FKLName As String

    '/// Datenbankanbindung
    Private MyDBControl As DBManagement

    '/// Aussage über die Gültigkeit des Bauteils
    Public Teil2 As Boolean

    '/// Maximal unterstützte Nutzungsklasse des Materials (Bauteil kann ggf. in der Nutzungsklasse größer als Material sein)
    Public MaxMatNKL As Integer


    Public Name As String

    Public f_mk As Single
    Public f_mzk As Single
    Public f_t0k As Single
    Public f_t90k As Single
    Public f_c0k As Single
    Public f_c90k As Single
    Public f_vk As Single
    Public f_Rk As Single
    Public E_0mean As Single
    Public E_90mean As Single
    Public E_005 As Single
    Public G_mean As Single
    Public ROH As Single

    Public k_h_My As Single
    Public k_h_Mz As Single

    Public k_cr As Single

    ''' <summary>
    ''' The first index is 0 to 5: row 0 is set to 1 and rows 1 to 5 come from columns LED_1 to
    ''' LED_5. The second index is the use-class column 0 to 2.
    ''' </summary>
    Public k_mod(5, 2) As Single
    Public k_def(2) As Single

    Public VMAbstaendeVergroessern As Boolean

    Public Min_t1 As Single

    Public Min_t2 As Single

    Private t_Bauteil As Single
#End Region


    Public Sub New(ByVal DBControl As DBManagement)
        MyDBControl = DBControl
    End Sub

    ''' <summary>
    ''' The Boolean results of both loaders are discarded, so a failed lookup leaves the fields from
    ''' any earlier call unchanged. The material must be loaded before the strength class because
    ''' the loaders run in this order.
    ''' </summary>
    Public Sub set_MaterialProperties(ByVal MatKey As String, ByVal FKLKey As String, ByVal t_Mat As Single)
        t_Bauteil = t_Mat
        GetPropertiesMaterial(MatKey)
        GetCharFestigkeiten(FKLKey, t_Mat)
    End Sub

    Private Function GetPropertiesMaterial(ByVal MatKey As String) As Boolean

        Dim MatKeyValue As Integer
        ' A key that isn't numeric returns False before any query runs, so no field is touched.
        If Not Integer.TryParse(MatKey, MatKeyValue) Then Return False

        Dim SQL As String = "SELECT * FROM MaterialKlassen" & MyDBControl.KennungMaterialTab & " WHERE IndexMatGrp=" & MatKeyValue & ";"
        Dim MyDataTable As DataTable = MyDBControl.getDataTableFromDB(SQL, MyDBControl.DB_HolzbauNorm)


        If MyDataTable.Rows.Count = 0 Then Return False
        Dim MyRow As DataRow = MyDataTable.Rows(0)

        MaterialIndex = MyRow("IndexMatGrp")
        MaterialName = MyRow(MyDBControl.KennungSpracheInput)
        IndexTabM1 = MyRow("IndexTabM1")
        IndexTabM2 = MyRow("IndexTabM2")
        Spaltgefahr = MyRow("Spaltgefahr")
        HWS = MyRow("HWS")
        ' A NULL default strength class becomes 0.
        DefaulFKL = IIf(IsDBNull(MyRow("Default")), 0, MyRow("Default"))
        BETA_KSL = MyRow("BETA_KSL")
        ' GAMMA_M comes either from a database column whose suffix is the national annex
        ' identifier, or from the GAMMA_Timber element of k_modDIN.xml in MyCurPath. Val reads
        ' that element with '.' as the decimal separator.
        If MyDBControl.ReadOriginSaftyFactorsByDatabase Then
            GAMMA_M = MyRow("GAMMA_M_" & MyDBControl.KennungNAD_TIMBER)
        Else
            Dim XMLDoc As XDocument = XDocument.Load(MyDBControl.MyCurPath & "k_modDIN.xml")
            GAMMA_M = Val(XMLDoc.<DATA>.<GAMMA>.<GAMMA_Timber>.Value)
        End If

        'DIN ist immer 3 stellig!!!
        If MyDBControl.KennungMaterialTab = "DIN" Or MaterialIndex >= 1000 Then
            k_cr = 1
        Else
            SQL = "SELECT " & NormEinstellungen.NormEinstellungenClass.CurrentNorm.KennungNAD_EC5 & " FROM TabEC5_k_cr WHERE IndexMatGrp=" & MatKeyValue & ";"
            Dim MyRow_kcr As DataRow = MyDBControl.getDataTableFromDB(SQL, MyDBControl.DB_HolzbauNorm).Rows(0)
            k_cr = MyRow_kcr(NormEinstellungen.NormEinstellungenClass.CurrentNorm.KennungNAD_EC5)
        End If

        ' Both matrix loaders filter by IndexTabM1 and IndexTabM2, which are assigned above. They
        ' must therefore run after the row has been read.
        GetMatrix_kMod()
        GetMatrix_kDef()

        Return True

    End Function

    ''' <summary>
    ''' Strength values come from the part-1 table. When that row is flagged Teil2 and a positive
    ''' thickness is given, they come instead from the part-2 row whose thickness range contains
    ''' t_Mat.
    ''' </summary>
    Private Function GetCharFestigkeiten(ByVal FKLKey As String, ByVal t_Mat As Single) As Boolean

        Dim FKLKeyValue As Integer
        If Not Integer.TryParse(FKLKey, FKLKeyValue) Then Return False

        Dim FKLTable As String = ("MaterialKlassen" & MyDBControl.KennungMaterialTab)

        Dim TabName As String = ("FestigkeitenTeil1" & MyDBControl.KennungMaterialTab)
        Dim SQL As String = "SELECT " & TabName & ".* FROM " & TabName & " WHERE IndexNr=" & FKLKeyValue & ";"
        Dim MyDataTable As DataTable = MyDBControl.getDataTableFromDB(SQL, MyDBControl.DB_HolzbauNorm)

        If MyDataTable.Rows.Count = 0 Then Return False
        Dim MyRow As DataRow = MyDataTable.Rows(0)

        ' MaxNKL is always taken from the part-1 row, even when a part-2 row supplies the
        ' strengths.
        MaxMatNKL = MyRow("MaxNKL")

        If MyRow("Teil2") And t_Mat > 0 Then

            Dim TempRow As DataRow = MyRow
            TabName = ("FestigkeitenTeil2" & MyDBControl.KennungMaterialTab)
            SQL = "SELECT " & TabName & ".*, " & FKLTable & ".GAMMA_M_" & MyDBControl.KennungNAD_TIMBER & " FROM " & TabName & " INNER JOIN " & FKLTable & " ON " & TabName & ".IndexMatGrp = " & FKLTable & ".IndexMatGrp WHERE " & TabName & ".IndexNr=" & FKLKeyValue & ";"
            MyDataTable = MyDBControl.getDataTableFromDB(SQL, MyDBControl.DB_HolzbauNorm)
            For Each MyRow In MyDataTable.Rows
                ' Thickness is scaled as Round(t_Mat*1000)/100. For example, 0.0123 gives
                ' Round(12.3)=12, then 0.12. It matches when tMin < 0.12 <= tMax, and the first
                ' matching row wins.
                If MyRow("tMin") < Math.Round(t_Mat * 1000) / 100 And MyRow("tMax") >= Math.Round(t_Mat * 1000) / 100 Then Exit For
            Next
            ' After the loop, MyRow holds either the matching row or the last row, so the test is
            ' repeated. If nothing matched, message 1007 is shown and False is returned before any
            ' strength field changes.
            If Not (MyRow("tMin") < Math.Round(t_Mat * 1000) / 100 And MyRow("tMax") >= Math.Round(t_Mat * 1000) / 100) Then
                MyRow = TempRow
                Dim MessageManagement As New MyMsgBox.MessageManagement(MyDBControl)
                MessageManagement.ShowMyMessage(1007)
                Return False
            End If
        End If

        FKLName = MyRow("FKL_" & MyDBControl.KennungSpracheInput)

        ' Stored values are divided by 10 to get the units used in the fields; the density on
        ' Roh_k is taken unscaled.
        f_mk = MyRow("f_mk") / 10
        f_mzk = MyRow("f_mzk") / 10
        f_t0k = MyRow("f_t0k") / 10
        f_t90k = MyRow("f_t90k") / 10
        f_c0k = MyRow("f_c0k") / 10
        f_c90k = MyRow("f_c90k") / 10
        f_vk = MyRow("f_vk") / 10
        E_0mean = MyRow("E_0mean") / 10
        E_005 = IIf(IsDBNull(MyRow("E_005")), 0, MyRow("E_005")) / 10
        E_90mean = MyRow("E_90mean") / 10
        G_mean = MyRow("G_mean") / 10
        ROH = MyRow("Roh_k")
        FKLIndex = MyRow("IndexNr")

        ' Both height factors are reset to 1 on every successful load, which discards any value
        ' set since the last call.
        k_h_My = 1
        k_h_Mz = 1

        Return True

    End Function


    Private Sub GetMatrix_kMod()

        Dim i As Integer
        Dim nkl As Integer


        ' Both branches fill the same k_mod layout, but they place columns differently, as
        ' described below.
        If MyDBControl.ReadOriginSaftyFactorsByDatabase Then

            Dim TabIndexName As String = "MaterialKlassen" & MyDBControl.KennungMaterialTab

            Dim SQLGetFuncKey As String = "SELECT * FROM [k_mod" & MyDBControl.KennungMaterialTab & "(TabM1)] WHERE IndexTabM1=" & IndexTabM1 & " ORDER BY NKL;"

            Dim MyDataTable As DataTable = MyDBControl.getDataTableFromDB(SQLGetFuncKey, MyDBControl.DB_HolzbauNorm)
            ' The k-th row, in ascending NKL order, fills column k, so the column comes from row
            ' position and not from the NKL value. Row 0 of each filled column is set to 1.
            For Each MyRow As DataRow In MyDataTable.Rows
                k_mod(0, nkl) = 1
                For i = 1 To 5
                    k_mod(i, nkl) = MyRow("LED_" & i)
                Next
                nkl = nkl + 1
            Next
        Else

            ' Row 0 is set to 1 for all three columns up front, so every column has it even if the
            ' XML lacks an entry for that use class.
            k_mod(0, 0) = 1
            k_mod(0, 1) = 1
            k_mod(0, 2) = 1

            Dim XDoc As XDocument
            Dim NKLQuery As IOrderedEnumerable(Of XElement)

            XDoc = XDocument.Load(MyDBControl.MyCurPath & "k_modDIN.xml")

            NKLQuery = From l In XDoc.<DATA>.<k_modDIN_SOLLAVO> _
                Where CInt(l.<IndexTabM1>.Value) = IndexTabM1 _
                Order By CInt(l.<NKL>.Value)

            ' Here the column is the NKL value minus 1, so NKL 1 goes to column 0 and NKL 3 to
            ' column 2.
            For Each HoleColumn As XElement In NKLQuery
                k_mod(1, CInt(HoleColumn.<NKL>.Value) - 1) = Val(HoleColumn.<LED_1>.Value)
                k_mod(2, CInt(HoleColumn.<NKL>.Value) - 1) = Val(HoleColumn.<LED_2>.Value)
                k_mod(3, CInt(HoleColumn.<NKL>.Value) - 1) = Val(HoleColumn.<LED_3>.Value)
                k_mod(4, CInt(HoleColumn.<NKL>.Value) - 1) = Val(HoleColumn.<LED_4>.Value)
                k_mod(5, CInt(HoleColumn.<NKL>.Value) - 1) = Val(HoleColumn.<LED_5>.Value)
            Next

        End If

    End Sub

    ''' <summary>
    ''' Reads one k_def value per row, in NKL order, into k_def(0), k_def(1) and so on. It depends
    ''' on IndexTabM2 having been set by GetPropertiesMaterial.
    ''' </summary>
    Private Sub GetMatrix_kDef()
        Dim i As Integer

        Dim TabIndexName As String = "MaterialKlassen" & MyDBControl.KennungMaterialTab

        Dim SQLGetFuncKey As String = "SELECT * FROM [k_def" & MyDBControl.KennungMaterialTab & "(TabM2)] WHERE IndexTabM2=" & IndexTabM2 & " ORDER BY NKL;"
        Dim MyDataTable As DataTable = MyDBControl.getDataTableFromDB(SQLGetFuncKey, MyDBControl.DB_HolzbauNorm)
        For Each MyRow As DataRow In MyDataTable.Rows
            ' The index comes from row position, so a missing use class in the table shifts the
            ' later values down by one slot.
            k_def(i) = MyRow("k_def")
            i = i + 1
        Next
    End Sub

End Class
