' Applies database-driven settings to the controls of the current module's form.
' SteuerelementeInitialisieren reads the label table and the control table named by
' ModulInitialisierenClass.CurModul. LabelInitialisieren sets text, visibility, enabled state,
' font and tooltip from the label rows. TextBoxInitialisieren copies column values onto MyTextBox
' properties and collects those boxes in ColOfmyTextBoxes. DBCom and Sprache must be set before
' the call, and the collection is emptied on each call, so it only holds boxes from the latest
' initialisation.
Partial Public Class SteuerelementeInitialisierenClass
    Private _DBCom As MyDBCom.DBCommands
    Private _Sprache As MyDBCom.Spracheinstellungen
    Private _DecimalChar As Char
    Private _TextBoxVerwaltungObj As SteuerelementeVerwalten.TextBoxVerwaltung
    Private _ColOfmyTextBoxes As ArrayList


    Public Property DBCom() As MyDBCom.DBCommands
        Get
            DBCom = _DBCom
        End Get
        Set(ByVal Value As MyDBCom.DBCommands)
            _DBCom = Value
        End Set
    End Property


    Public Property Sprache() As MyDBCom.Spracheinstellungen
        Get
            Sprache = _Sprache
        End Get
        Set(ByVal Value As MyDBCom.Spracheinstellungen)
            _Sprache = Value
        End Set
    End Property


    Public ReadOnly Property DecimalChar() As Char
        Get
            DecimalChar = _DecimalChar
        End Get
    End Property


    Property TextBoxVerwaltungObj() As SteuerelementeVerwalten.TextBoxVerwaltung
        Set(ByVal Value As SteuerelementeVerwalten.TextBoxVerwaltung)
            _TextBoxVerwaltungObj = Value
            ' DecimalChar has no setter of its own; it is copied from the manager at assignment,
            ' so a later change on the manager is not reflected here.
            _DecimalChar = _TextBoxVerwaltungObj.DecimalChar
        End Set
        Get
            TextBoxVerwaltungObj = _TextBoxVerwaltungObj
        End Get
    End Property

    Public ReadOnly Property ColOfmyTextBoxes() As ArrayList
        Get
            ColOfmyTextBoxes = _ColOfmyTextBoxes
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        ' The collection is created once and later cleared rather than replaced, so a reference
        ' obtained through ColOfmyTextBoxes keeps seeing the current contents.
        _ColOfmyTextBoxes = New ArrayList
    End Sub

    Public Sub SteuerelementeInitialisieren(ByRef frmMainMDI As MainForms.frm_MainMDI)
        Dim DB_Table As DataTable
        DB_Table = New DataTable

        If Not ColOfmyTextBoxes Is Nothing Then
            ColOfmyTextBoxes.Clear()
        End If

        Dim SQL_String As String
        Dim TabName As String = ""

        ' Labels bearbeiten
        TabName = ModulInitialisierenClass.CurModul.TabName_Labels
        ' An empty table name means the module has no label table, and the step is skipped; the
        ' control table below is handled the same way.
        If TabName <> "" Then
            SQL_String = "SELECT " & TabName & ".*, Tab_Language." & Sprache.LandesKennungInput & _
                         ", Tab_Language_1." & Sprache.LandesKennungInput & " " & _
                         "FROM (" & TabName & " " & _
                         "INNER JOIN Tab_Language ON " & TabName & ".TextIndex = Tab_Language.TextIndex) " & _
                         "INNER JOIN Tab_Language AS Tab_Language_1 ON " & TabName & ".TextIndexToolTip = Tab_Language_1.TextIndex;"
            ' Tab_Language is joined twice: on TextIndex for the caption, and as Tab_Language_1 on
            ' TextIndexToolTip for the tooltip, both in the input language.
            DB_Table = MyDBCom.DBCommands.getDataTableFromDB(SQL_String, DBCom.ConProgrDB)

            LabelInitialisieren(DB_Table, frmMainMDI)
        End If


        ' Buttons und Textboxwewsn
        TabName = ModulInitialisierenClass.CurModul.TabName_Controls
        If TabName <> "" Then
            ' The control table is read whole, and every column except ControlName must match a
            ' settable MyTextBox property, since TextBoxInitialisieren assigns each column by
            ' name.
            SQL_String = "SELECT " & TabName & ".* FROM " & TabName & ";"
            DB_Table = MyDBCom.DBCommands.getDataTableFromDB(SQL_String, DBCom.ConProgrDB)

            TextBoxInitialisieren(DB_Table, frmMainMDI)
        End If
    End Sub


    Private Sub LabelInitialisieren(ByVal DB_Table_ControlInfo As DataTable, ByRef frmMainMDI As MainForms.frm_MainMDI)
        Dim CurControl As Control
        Dim CurFont As String
        Dim CurSize As Single
        Dim CurFontStyle As FontStyle
        Dim DB_Row_ControlInfo As DataRow

        For Each DB_Row_ControlInfo In DB_Table_ControlInfo.Rows
            ' Each row names a control on the module's current form; a DBNull translation leaves
            ' the caption as an empty string.
            CurControl = SteuerelementeIdentifizieren.SteuerelementIdentifizierenClass.Get_Control(ModulInitialisierenClass.CurModul.CurForm, DB_Row_ControlInfo("ControlName"))
            CurControl.Text = IIf(IsDBNull(DB_Row_ControlInfo("Tab_Language." & Sprache.LandesKennungInput)), "", DB_Row_ControlInfo("Tab_Language." & Sprache.LandesKennungInput))
            CurControl.Visible = DB_Row_ControlInfo("Visible")               'Label sichtbar oder nicht
            CurControl.Enabled = DB_Row_ControlInfo("Enable")

            CurFont = DB_Row_ControlInfo("Font")
            CurSize = DB_Row_ControlInfo("Size")

            ' The Bold and Italic flags combine into the style, so with both set the result is
            ' Bold Or Italic. With neither set, the font is built without a style argument, which
            ' gives regular.
            If DB_Row_ControlInfo("Bold") Or DB_Row_ControlInfo("Italic") Then
                If DB_Row_ControlInfo("Bold") Then
                    If DB_Row_ControlInfo("Italic") Then
                        CurFontStyle = FontStyle.Bold Or FontStyle.Italic
                    Else
                        CurFontStyle = FontStyle.Bold
                    End If
                Else
                    CurFontStyle = FontStyle.Italic
                End If

                CurControl.Font = New Font(CurFont, CurSize, CurFontStyle)
            Else
                CurControl.Font = New Font(CurFont, CurSize)
            End If

            ' Errors while setting the tooltip are ignored so one bad row does not stop the loop;
            ' GoTo 0 switches this off again before the next row.
            On Error Resume Next
            If Not IsDBNull(DB_Row_ControlInfo("Tab_Language_1." & Sprache.LandesKennungInput)) Then
                frmMainMDI.ToolTip.SetToolTip(CurControl, DB_Row_ControlInfo("Tab_Language_1." & Sprache.LandesKennungInput))
            End If
            On Error GoTo 0
        Next
    End Sub

    ''' <summary>
    ''' Copies each row of the module's control table onto the MyTextBox of that name on the
    ''' current module's form: every column other than ControlName sets the property of the same
    ''' name (Linked, InputTyp, DefaultValue, MinDef, MaxDef, ...); DBNull leaves it unchanged.
    ''' </summary>
    Private Sub TextBoxInitialisieren(ByVal DB_Table_ControlInfo As DataTable, ByRef frmMainMDI As MainForms.frm_MainMDI)
        For Each DB_Row_ControlInfo As DataRow In DB_Table_ControlInfo.Rows
            ' TryCast yields Nothing for controls that are not a MyTextBox, and such rows are
            ' skipped without being added to ColOfmyTextBoxes.
            Dim CurTextBox As MyControls.MyTextBox = TryCast(SteuerelementeIdentifizieren.SteuerelementIdentifizierenClass.Get_Control(ModulInitialisierenClass.CurModul.CurForm, DB_Row_ControlInfo("ControlName")), MyControls.MyTextBox)
            If CurTextBox IsNot Nothing Then
                For Each Spalte As DataColumn In DB_Table_ControlInfo.Columns
                    If Spalte.ColumnName <> "ControlName" AndAlso Not IsDBNull(DB_Row_ControlInfo(Spalte)) Then
                        ' CallByName with CallType.Let assigns through late binding, so a MinDef
                        ' column value, for example, is written to CurTextBox.MinDef and converted
                        ' to its type at run time.
                        CallByName(CurTextBox, Spalte.ColumnName, CallType.Let, DB_Row_ControlInfo(Spalte))
                    End If
                Next
                ' A box without a Linked field shows the row's DefaultValue; linked boxes get theirs
                ' from set_MyTextBoxeOnDefault or the position's data.
                If CurTextBox.Linked Is Nothing AndAlso CurTextBox.DefaultValue IsNot Nothing Then CurTextBox.Text = CurTextBox.DefaultValue
                ' Boxes are collected in the row order of the control table.
                ColOfmyTextBoxes.Add(CurTextBox)
            End If
        Next
    End Sub


End Class
