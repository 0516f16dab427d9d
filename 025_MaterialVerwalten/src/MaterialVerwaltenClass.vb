' Loads material groups and strength classes from the norm and program databases and fills Windows
' Forms combo boxes and radio buttons from them. GlobaleMateriallisteEinlesen fills the shared
' MaterialListe first. get_MatListe and ListeMaterialItialisieren then turn a module key's allowed
' material numbers into names from that list, and get_MaterialListIndex maps a chosen name back to
' its record. That record drives listeFKLInitialisieren or getFKLListe, which store the group's
' classes in one of three arrays chosen by list number. Table names take a suffix from the current
' norm and name columns are picked by the input language code, so DBCom and Sprache must be set
' before any loading call.
Imports System.Windows.Forms
Imports MyMsgBox
Imports NormEinstellungen.NormEinstellungenClass
Imports StatikStrukturenDefinieren.StatikStructurenDefInterface

Public Class MaterialVerwaltenClass

    Private _DBCom As MyDBCom.DBCommands
    Private _sprache As MyDBCom.Spracheinstellungen
    ''' <summary>
    ''' Shared across instances, so reloading in any instance replaces the list for all of them; the
    ''' name lookups in the other methods read it and depend on it having been loaded.
    ''' </summary>
    Public Shared MaterialListe() As PrivateDatensatzMaterial
    ''' <summary>
    ''' Each of the three arrays mirrors the items of the combo box filled for that list number
    ''' position by position, so a combo's SelectedIndex addresses the same entry here.
    ''' </summary>
    Public Liste1FKL() As PrivateListeFKLn
    Public Liste2FKL() As PrivateListeFKLn
    Public Liste3FKL() As PrivateListeFKLn


#Region "Get/Set Eigenschaften"
    Public Property DBCom() As MyDBCom.DBCommands
        Get
            Return _DBCom
        End Get
        Set(ByVal value As MyDBCom.DBCommands)
            _DBCom = value
        End Set
    End Property

    Public Property Sprache() As MyDBCom.Spracheinstellungen
        Get
            Return _sprache
        End Get
        Set(ByVal value As MyDBCom.Spracheinstellungen)
            _sprache = value
        End Set
    End Property
#End Region


    Public Sub New(Optional ByVal DefGlobalList As Boolean = False)
        If DefGlobalList Then
            GlobaleMateriallisteEinlesen()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the shared list in IndexMatGrp order. With no rows, ReDim to -1 gives an empty
    ''' array, and later loops up to UBound then run zero times.
    ''' </summary>
    Public Sub GlobaleMateriallisteEinlesen()
        Dim SQl As String = "SELECT * FROM MaterialKlassen" & CurrentNorm.MatTabKennung &
                            " ORDER BY IndexMatGrp;"
        Dim RecD As DataTable

        RecD = MyDBCom.DBCommands.getDataTableFromDB(SQl, DBCom.ConNormDB)
        ReDim MaterialListe(RecD.Rows.Count - 1)

        Dim Mi As Integer
        For Each Zeile As DataRow In RecD.Rows
            With MaterialListe(Mi)
                .Index = CInt(Zeile("IndexMatGrp"))
                .Name = CStr(Zeile(Sprache.LandesKennungInput))
                .IndexTabM1 = CInt(Zeile("IndexTabM1"))
                .IndexTabM2 = CInt(Zeile("IndexTabM2"))
                .Spaltgefahr = CBool(Zeile("Spaltgefahr"))
                .HWS = CBool(Zeile("HWS"))
                ' A null default class is stored as 0, which matches no class index in the
                ' selection step of listeFKLInitialisieren.
                .DefaulFKL = CInt(IIf(IsDBNull(Zeile("Default")), 0, Zeile("Default")))
            End With
            Mi += 1
        Next
    End Sub

    Public Sub ListeMaterialItialisieren(ByVal dd_Mat As ComboBox, ByVal CurKey As String)
        Dim Mi As Integer
        Dim MatListe() As String

        MatListe = get_MatListe(CurKey)

        dd_Mat.Items.Clear()
        For Mi = 0 To UBound(MatListe)
            dd_Mat.Items.Add(MatListe(Mi))
        Next
        ' The first material is preselected. If the list is empty, nothing is selected.
        If dd_Mat.Items.Count > 0 Then dd_Mat.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Returns the names of the materials allowed for module key CurKey under the current norm, in
    ''' Nr order. Each row's MaterialNr is looked up in MaterialListe, rows without a matching Index
    ''' are skipped, and the final ReDim Preserve trims the unused tail. Example: three rows, two
    ''' matched, so the array of length 3 shrinks to 2. With no match the result is empty.
    ''' </summary>
    Public Function get_MatListe(ByVal CurKey As String) As String()
        Dim Mi As Integer
        Dim Sql As String
        Dim RecD As DataTable
        Dim MatListe() As String

        ' The combination table depends on the timber norm, and the column named by KennungNAD_EC5
        ' filters the rows. Apostrophes in the key are doubled so the key stays inside the quoted
        ' literal.
        If CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            Sql = "SELECT * FROM Tab_ModulMatKombiDIN WHERE (ModulIndex='" + Replace(CurKey, "'", "''") + "' AND " +
                  CurrentNorm.KennungNAD_EC5 + "=TRUE) ORDER BY Nr;"
        ElseIf CurrentNorm.NormKennung_TIMBER = "SIA265" Then
            Sql = ""
        Else
            Sql = "SELECT * FROM Tab_ModulMatKombiEC5 WHERE (ModulIndex='" + Replace(CurKey, "'", "''") + "' AND " +
                  CurrentNorm.KennungNAD_EC5 + "=TRUE) ORDER BY Nr;"
        End If

        RecD = MyDBCom.DBCommands.getDataTableFromDB(Sql, DBCom.ConProgrDB)
        ReDim MatListe(RecD.Rows.Count - 1)

        For Each Zeile As DataRow In RecD.Rows
            For Mf As Integer = 0 To UBound(MaterialListe)
                If Zeile("MaterialNr") = MaterialListe(Mf).Index Then
                    MatListe(Mi) = MaterialListe(Mf).Name
                    Mi += 1
                    Exit For
                End If
            Next
        Next

        ReDim Preserve MatListe(Mi - 1)
        Return MatListe
    End Function

    ''' <summary>
    ''' Linear search by exact name where the first match wins; Nothing is returned when no name
    ''' matches.
    ''' </summary>
    Public Function get_MaterialListIndex(ByVal CurMatName As String) As PrivateDatensatzMaterial
        For i As Integer = 0 To UBound(MaterialListe)
            If CurMatName = MaterialListe(i).Name Then Return MaterialListe(i)
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Fills the combo with the strength classes of the selected material group and stores them in
    ''' the array for ListenNr 1, 2 or 3; any other number only clears the combo. The class whose
    ''' Index equals the material's DefaulFKL is selected; if none matches, for example with
    ''' DefaulFKL 0, the first item is selected afterwards.
    ''' </summary>
    Public Sub listeFKLInitialisieren(ByVal dd_FKL As ComboBox, ByVal SelectedMat As PrivateDatensatzMaterial, ByVal ListenNr As Integer)
        Dim i As Integer
        Dim RecD As DataTable
        Dim Sqlstr As String
        Sqlstr = "SELECT * FROM FestigkeitenTeil1" + CurrentNorm.MatTabKennung +
                 " WHERE IndexMatGrp=" & SelectedMat.Index & " ORDER BY IndexNR;"
        RecD = MyDBCom.DBCommands.getDataTableFromDB(Sqlstr, DBCom.ConNormDB)
        dd_FKL.Items.Clear()

        ' The three branches differ only in the target array, and i counts both the array slot and
        ' the combo item position.
        If ListenNr = 1 Then
            ReDim Liste1FKL(RecD.Rows.Count - 1)
            For Each Zeile As DataRow In RecD.Rows
                With Liste1FKL(i)
                    .Index = CInt(Zeile("IndexNr"))
                    .Name = CStr(Zeile("FKL_" & Sprache.LandesKennungInput))
                    .Teil2 = CBool(Zeile("Teil2"))
                    .MaxMatNKL = CInt(Zeile("MaxNKL"))
                    dd_FKL.Items.Add(.Name)
                    If .Index = SelectedMat.DefaulFKL Then dd_FKL.SelectedIndex = i
                End With
                i += 1
            Next
        ElseIf ListenNr = 2 Then
            ReDim Liste2FKL(RecD.Rows.Count - 1)
            For Each Zeile As DataRow In RecD.Rows
                With Liste2FKL(i)
                    .Index = CInt(Zeile("IndexNr"))
                    .Name = CStr(Zeile("FKL_" & Sprache.LandesKennungInput))
                    .Teil2 = CBool(Zeile("Teil2"))
                    .MaxMatNKL = CInt(Zeile("MaxNKL"))
                    dd_FKL.Items.Add(.Name)
                    If .Index = SelectedMat.DefaulFKL Then dd_FKL.SelectedIndex = i
                End With
                i += 1
            Next
        ElseIf ListenNr = 3 Then
            ReDim Liste3FKL(RecD.Rows.Count - 1)
            For Each Zeile As DataRow In RecD.Rows
                With Liste3FKL(i)
                    .Index = CInt(Zeile("IndexNr"))
                    .Name = CStr(Zeile("FKL_" & Sprache.LandesKennungInput))
                    .Teil2 = CBool(Zeile("Teil2"))
                    .MaxMatNKL = CInt(Zeile("MaxNKL"))
                    dd_FKL.Items.Add(.Name)
                    If .Index = SelectedMat.DefaulFKL Then dd_FKL.SelectedIndex = i
                End With
                i += 1
            Next
        End If

        If dd_FKL.SelectedIndex = -1 AndAlso dd_FKL.Items.Count > 0 Then dd_FKL.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Runs the same query and array filling as listeFKLInitialisieren, but returns the names as a
    ''' list instead of filling a combo, and makes no selection. An unknown ListenNr returns an
    ''' empty list and leaves the arrays unchanged.
    ''' </summary>
    Public Function getFKLListe(ByVal SelectedMat As PrivateDatensatzMaterial, ByVal ListenNr As Integer) As List(Of String)
        Dim i As Integer
        Dim FKLListe As New List(Of String)
        Dim RecD As DataTable
        Dim Sqlstr As String
        Sqlstr = "SELECT * FROM FestigkeitenTeil1" + CurrentNorm.MatTabKennung +
                 " WHERE IndexMatGrp=" & SelectedMat.Index & " ORDER BY IndexNR;"
        RecD = MyDBCom.DBCommands.getDataTableFromDB(Sqlstr, DBCom.ConNormDB)

        If ListenNr = 1 Then
            ReDim Liste1FKL(RecD.Rows.Count - 1)
            For Each Zeile As DataRow In RecD.Rows
                With Liste1FKL(i)
                    .Index = CInt(Zeile("IndexNr"))
                    .Name = CStr(Zeile("FKL_" & Sprache.LandesKennungInput))
                    .Teil2 = CBool(Zeile("Teil2"))
                    .MaxMatNKL = CInt(Zeile("MaxNKL"))
                    FKLListe.Add(.Name)
                End With
                i += 1
            Next
        ElseIf ListenNr = 2 Then
            ReDim Liste2FKL(RecD.Rows.Count - 1)
            For Each Zeile As DataRow In RecD.Rows
                With Liste2FKL(i)
                    .Index = CInt(Zeile("IndexNr"))
                    .Name = CStr(Zeile("FKL_" & Sprache.LandesKennungInput))
                    .Teil2 = CBool(Zeile("Teil2"))
                    .MaxMatNKL = CInt(Zeile("MaxNKL"))
                    FKLListe.Add(.Name)
                End With
                i += 1
            Next
        ElseIf ListenNr = 3 Then
            ReDim Liste3FKL(RecD.Rows.Count - 1)
            For Each Zeile As DataRow In RecD.Rows
                With Liste3FKL(i)
                    .Index = CInt(Zeile("IndexNr"))
                    .Name = CStr(Zeile("FKL_" & Sprache.LandesKennungInput))
                    .Teil2 = CBool(Zeile("Teil2"))
                    .MaxMatNKL = CInt(Zeile("MaxNKL"))
                    FKLListe.Add(.Name)
                End With
                i += 1
            Next
        End If

        Return FKLListe
    End Function

    ''' <summary>
    ''' Enables or disables the radio buttons in CurGrp by the digit at the start of each Tag,
    ''' compared with the highest allowed class NKl. Returns False when a checked button lies above
    ''' NKl, after checking the button whose Tag starts with 1. Example: NKl 2 with Tag "3" checked,
    ''' so that button is disabled, the Tag-1 button becomes checked, and the result is False.
    ''' </summary>
    Public Function check_If_NKL_is_Okay(ByVal CurGrp As GroupBox, ByVal NKl As Integer) As Boolean
        Dim myRB As RadioButton
        Dim BtnStandart As RadioButton = Nothing
        Dim IsStadardNKL As Boolean = True

        For Each ctrl As Control In CurGrp.Controls
            If TypeOf ctrl Is RadioButton Then
                myRB = DirectCast(ctrl, RadioButton)

                ' Val reads the first character; a non-numeric first character gives 0, which is
                ' never above a positive NKl.
                If myRB.Checked And Val(Left(CStr(myRB.Tag), 1)) > NKl Then IsStadardNKL = False
                If Val(Left(CStr(myRB.Tag), 1)) = 1 Then BtnStandart = CType(ctrl, RadioButton)

                If Val(Left(CStr(myRB.Tag), 1)) > NKl Then
                    myRB.Enabled = False
                ElseIf Len(myRB.Tag) = 1 Then
                    myRB.Enabled = True
                End If
            End If
        Next

        If Not IsStadardNKL Then BtnStandart.Checked = True

        Return IsStadardNKL
    End Function

End Class
