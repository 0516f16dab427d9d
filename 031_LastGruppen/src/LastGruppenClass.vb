' Reads load groups from the program database into a shared array indexed by GrpID. It then builds
' a square integer matrix from each group's MatrixLine and labels the context-menu items with the
' group texts. DBCom, Sprache and the menu item collection must be set before
' LastGruppenInitialisieren runs. The array and matrix are Shared, so every instance sees the most
' recent load.
Imports System.Windows.Forms
Imports StatikStrukturenDefinieren.StatikStructurenDefInterface
Imports MyDBCom

Public Class LastGruppenClass
    Private _DBCom As DBCommands
    Private _Sprache As Spracheinstellungen
    Private _frmMainMDI_ContextMenuLastGrp_MenuItems As Menu.MenuItemCollection
    Public Shared LastGruppen() As StatikPropertiesLastgruppe
    Private Shared LastGruppenMatrix(,) As Integer

    Public Property DBCom() As DBCommands
        Get
            Return _DBCom
        End Get
        Set(ByVal value As DBCommands)
            _DBCom = value
        End Set
    End Property
    Public Property Sprache() As Spracheinstellungen
        Get
            Return _Sprache
        End Get
        Set(ByVal value As Spracheinstellungen)
            _Sprache = value
        End Set
    End Property
    Public Property frmMainMDI_ContextMenuLastGrp_MenuItems() As Menu.MenuItemCollection
        Get
            Return _frmMainMDI_ContextMenuLastGrp_MenuItems
        End Get
        Set(ByVal value As Menu.MenuItemCollection)
            _frmMainMDI_ContextMenuLastGrp_MenuItems = value
        End Set
    End Property


    Public Sub LastGruppenInitialisieren()
        Dim dr As DataRow
        ' Keeps only letters, digits and underscores from the language code, so "DE-1" becomes
        ' column "DE1"; a null code is treated as an empty string.
        Dim Spalte As String = System.Text.RegularExpressions.Regex.Replace(If(Sprache.LandesKennungInput, ""), "[^A-Za-z0-9_]", "")
        Dim SQL As String = "SELECT GrpID, LGrpBed, MatrixLine, " & Spalte & " FROM Tab_LoadGrp ORDER BY GrpID"
        Dim dt As DataTable = DBCommands.getDataTableFromDB(SQL, DBCom.ConProgrDB)

        ReDim LastGruppen(dt.Rows.Count - 1)

        For Each dr In dt.Rows
            ' GrpID is used directly as the array index, so IDs must run from 0 to row count minus
            ' 1 without gaps.
            Dim i As Integer = dr("GrpID")
            LastGruppen(i).ID = dr("GrpID")
            LastGruppen(i).LGrpBed = dr("LGrpBed")
            LastGruppen(i).MatrixLine = dr("MatrixLine")
            ' A null text in the language column is shown as "---".
            LastGruppen(i).Text = IIf(IsDBNull(dr(Spalte)), "---", dr(Spalte))
        Next

        set_LastGruppenMatrix()
        ContextMenuInitialisieren()
    End Sub

    Private Sub set_LastGruppenMatrix()
        ReDim LastGruppenMatrix(UBound(LastGruppen), UBound(LastGruppen))
        For i As Integer = 0 To UBound(LastGruppen)
            For j As Integer = 0 To UBound(LastGruppen)
                ' Character j of group i's MatrixLine becomes cell (i,j), so "0110" fills 0,1,1,0;
                ' each line needs at least as many characters as there are groups.
                LastGruppenMatrix(i, j) = LastGruppen(i).MatrixLine.Substring(j, 1)
            Next
        Next
    End Sub

    Private Sub ContextMenuInitialisieren()
        For i As Integer = 0 To frmMainMDI_ContextMenuLastGrp_MenuItems.Count - 1
            ' Menu items beyond the group count are hidden, and groups beyond the item count get
            ' no menu entry.
            If i > UBound(LastGruppen) Then
                frmMainMDI_ContextMenuLastGrp_MenuItems.Item(i).Visible = False
            Else
                With frmMainMDI_ContextMenuLastGrp_MenuItems.Item(i)
                    .Text = LastGruppen(i).Text
                    .Visible = True
                End With
            End If
        Next
    End Sub

End Class
