' Loads and stores the input and output language selections kept in Tab_ProgrammParameter and
' mirrors them onto Windows Forms menus. Each direction uses two parameter rows: one holds the
' language key (SpracheEingabe or SpracheAusgabe), the other the index of the menu item that
' stands for it (the ID row). The read functions copy the key into LandesKennungInput or
' LandesKennungOutput and return the ID row, which the read subs use to tick one menu item. The
' write subs store the current key property and the first checked item's index, all through
' DBCom.ConProgrDB.
Imports System.Data
Imports OleDb
Imports System.Windows.Forms
Imports StructurenDefinieren



Public Class Spracheinstellungen

    Private _LandesKennungInput As String
    Private _LandesKennungOutput As String
    Private _LandesKennungVMKatalog As String

    Private _DBCom As DBCommands

    Public Property LandesKennungInput() As String
        Get
            Return _LandesKennungInput
        End Get
        Set(ByVal Value As String)
            _LandesKennungInput = Value
        End Set
    End Property

    Public Property LandesKennungOutput() As String
        Get
            Return _LandesKennungOutput
        End Get
        Set(ByVal Value As String)
            _LandesKennungOutput = Value
        End Set
    End Property

    Public Property LandesKennungVMKatalog() As String
        Get
            Return _LandesKennungVMKatalog
        End Get
        Set(ByVal Value As String)
            _LandesKennungVMKatalog = Value
        End Set
    End Property


    Public Property DBCom() As DBCommands
        Get
            Return _DBCom
        End Get
        Set(ByVal Value As DBCommands)
            _DBCom = Value
        End Set
    End Property

    ''' <summary>
    ''' With this constructor the language keys stay Nothing until a read function or a setter fills
    ''' them.
    ''' </summary>
    Public Sub New(ByVal DBCom As DBCommands)
        Me.DBCom = DBCom
    End Sub

    Public Sub New(ByVal DBCom As DBCommands, ByVal LandesKennungInput As String, ByVal LandesKennungOutput As String, ByVal LandesKennungVMKatalog As String)
        Me.DBCom = DBCom
        Me.LandesKennungInput = LandesKennungInput
        Me.LandesKennungOutput = LandesKennungOutput
        Me.LandesKennungVMKatalog = LandesKennungVMKatalog
    End Sub


    Sub SpracheinstellungenLesenKennungFuerEingabe(ByVal MenuItemsVar As Menu.MenuItemCollection)

        Dim MenuIt As MenuItem
        Dim SprachDT As DataTable
        SprachDT = SpracheinstellungenLesenKennungFuerEingabe()

        For Each MenuIt In MenuItemsVar
            ' Index is the item's position in its collection. A stored Wert of "2" ticks the third
            ' item and clears all the others.
            If MenuIt.Index = CInt(SprachDT.Rows(0).Item("Wert")) Then
                MenuIt.Checked = True
            Else
                MenuIt.Checked = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Besides returning the ID row, this function overwrites LandesKennungInput with the stored
    ''' key.
    ''' </summary>
    Function SpracheinstellungenLesenKennungFuerEingabe() As DataTable

        Dim SelStr As String
        Dim SprachDT As DataTable
        SelStr = "SELECT Parameter, Wert FROM Tab_ProgrammParameter WHERE Parameter='SpracheEingabe';"
        SprachDT = DBCommands.getDataTableFromDB(SelStr, DBCom.ConProgrDB)
        Me.LandesKennungInput = SprachDT.Rows(0).Item("Wert")

        SelStr = "SELECT Parameter, Wert FROM Tab_ProgrammParameter WHERE Parameter='SpracheEingabeID';"
        SprachDT = DBCommands.getDataTableFromDB(SelStr, DBCom.ConProgrDB)

        Return SprachDT

    End Function


    Sub SpracheinstellungenLesenKennungFuerAusgabe(ByVal MenuItemsVar As Menu.MenuItemCollection)
        Dim MenuIt As MenuItem
        Dim SprachDT As DataTable
        SprachDT = SpracheinstellungenLesenKennungFuerAusgabe()

        For Each MenuIt In MenuItemsVar

            If MenuIt.Index = CInt(SprachDT.Rows(0).Item("Wert")) Then
                MenuIt.Checked = True
            Else
                MenuIt.Checked = False
            End If
        Next

    End Sub

    ''' <summary>
    ''' Besides returning the ID row, this function overwrites LandesKennungOutput with the stored
    ''' key.
    ''' </summary>
    Function SpracheinstellungenLesenKennungFuerAusgabe() As DataTable
        Dim SelStr As String
        Dim SprachDT As DataTable

        SelStr = "SELECT Parameter, Wert FROM Tab_ProgrammParameter WHERE Parameter='SpracheAusgabe';"
        SprachDT = DBCommands.getDataTableFromDB(SelStr, DBCom.ConProgrDB)
        Me.LandesKennungOutput = SprachDT.Rows(0).Item("Wert")

        SelStr = "SELECT Parameter, Wert FROM Tab_ProgrammParameter WHERE Parameter='SpracheAusgabeID';"
        SprachDT = DBCommands.getDataTableFromDB(SelStr, DBCom.ConProgrDB)

        Return SprachDT

    End Function

    Sub SpracheinstellungenSchreibenKennungFuerEingabe(ByVal MenuItemsVar As Menu.MenuItemCollection)
        Dim MenuIt As MenuItem
        Dim CheckedID As Integer

        Dim SelStr As String

        ' The key is taken from the property, not from the menu, so LandesKennungInput has to be
        ' set before this call.
        SelStr = "UPDATE Tab_ProgrammParameter SET Wert='" & Replace(Me.LandesKennungInput, "'", "''") & "' WHERE Parameter='SpracheEingabe';"
        DBCommands.Ausfuehren(SelStr, DBCom.ConProgrDB)

        '-----------------
        For Each MenuIt In MenuItemsVar
            If MenuIt.Checked = True Then
                ' Only the first checked item counts; any later checked items are ignored.
                CheckedID = MenuIt.Index
                Exit For
            End If
        Next

        ' If no item is checked, CheckedID keeps its default of 0, so index 0 is stored.
        SelStr = "UPDATE Tab_ProgrammParameter SET Wert='" & CheckedID & "' WHERE Parameter='SpracheEingabeID';"
        DBCommands.Ausfuehren(SelStr, DBCom.ConProgrDB)


    End Sub

    Sub SpracheinstellungenSchreibenKennungFuerAusgabe(ByVal MenuItemsVar As Menu.MenuItemCollection)
        Dim MenuIt As MenuItem
        Dim CheckedID As Integer


        Dim SelStr As String

        ' Writes LandesKennungOutput as it is now; the menu only supplies the index written below.
        SelStr = "UPDATE Tab_ProgrammParameter SET Wert='" & Replace(Me.LandesKennungOutput, "'", "''") & "' WHERE Parameter='SpracheAusgabe';"
        DBCommands.Ausfuehren(SelStr, DBCom.ConProgrDB)

        '-----------------
        For Each MenuIt In MenuItemsVar
            If MenuIt.Checked = True Then
                CheckedID = MenuIt.Index
                Exit For
            End If
        Next

        ' As with input, an unchecked menu stores index 0.
        SelStr = "UPDATE Tab_ProgrammParameter SET Wert='" & CheckedID & "' WHERE Parameter='SpracheAusgabeID';"
        DBCommands.Ausfuehren(SelStr, DBCom.ConProgrDB)

    End Sub

End Class
