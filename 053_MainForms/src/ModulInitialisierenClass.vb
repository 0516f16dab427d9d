' Builds, shows and tracks the forms of program modules and dialogs, each looked up by a
' ModulIndex key in the module table named by DBTabModule. get_ModulProperties reads that row into
' the Shared CurModul. It chooses a form factory by ModulIndex and often by FIRM, and takes the
' title from Tab_Language. ModulInitialisieren then shows the form non-modally and stores it as
' CurCalModul, while DialogInitialisieren shows it modally and returns its DialogResult. Each
' factory creates the calculation, output and graphics objects of one module, links them through a
' matching StatikM...Initialisieren helper and hands them, with shared managers from
' frmModulePropertiesClass.frmModProp, to the new form. DBCom, Sprache, DBTabModule and
' SteuerelementeInitialisierenObj must be set before either entry point runs.
Imports MyDBCom
Imports StructurenDefinieren
Imports NormEinstellungen
Imports SteuerelementeIdentifizieren

''' <summary>
''' An instance holds the connection, language settings and module table name used to open modules.
''' The two Shared fields at the end of this region carry the current module across all instances.
''' So a module opened through one instance is also what the CurCalModul routines of any other
''' instance act on.
''' </summary>
Public Class ModulInitialisierenClass

#Region "objects"
    ''' <summary>
    ''' Connection wrapper used for both queries in get_ModulProperties; its ConProgrDB connection
    ''' is the one queried. The same object is handed on to most forms and calculation objects built
    ''' below.
    ''' </summary>
    Private _DBCom As DBCommands
    Public Property DBCom() As DBCommands
        Get
            Return _DBCom
        End Get
        Set(ByVal value As DBCommands)
            _DBCom = value
            ' The firm identifier is cached here, which is why FIRM has no setter of its own.
            ' DBCom must therefore be assigned before anything reads FIRM, and assigning Nothing
            ' fails on this read. A later change of DBCom.FIRM is not seen until DBCom is assigned
            ' again.
            _FIRM = _DBCom.FIRM
        End Set
    End Property
    ''' <summary>
    ''' Language settings. LandesKennungInput names the Tab_Language column read for the module
    ''' title. The whole object is passed to several forms and calculations, and getNewFrmMod0601
    ''' reads both its input and output codes.
    ''' </summary>
    Private _Sprache As Spracheinstellungen
    Public Property Sprache() As Spracheinstellungen
        Get
            Return _Sprache
        End Get
        Set(ByVal value As Spracheinstellungen)
            _Sprache = value
        End Set
    End Property
    ''' <summary>
    ''' Set only through the DBCom setter. It decides which form variant get_ModulProperties builds,
    ''' which window ModulInitialisieren hides, and it is copied into several calculation and output
    ''' objects.
    ''' </summary>
    Private _FIRM As String
    Public ReadOnly Property FIRM() As String
        Get
            Return _FIRM
        End Get
    End Property
    ''' <summary>
    ''' Initialises the controls of the module just loaded. Both entry points call it right after
    ''' get_ModulProperties, so it must be assigned before either of them is used.
    ''' </summary>
    Private _SteuerelementeInitialisierenObj As SteuerelementeInitialisierenClass
    Public Property SteuerelementeInitialisierenObj() As SteuerelementeInitialisierenClass
        Get
            Return _SteuerelementeInitialisierenObj
        End Get
        Set(ByVal value As SteuerelementeInitialisierenClass)
            _SteuerelementeInitialisierenObj = value
        End Set
    End Property
    ''' <summary>
    ''' Name of the module table, inserted as it stands into the FROM clause of the first query in
    ''' get_ModulProperties. It must name a table that has the columns ModulIndex, TabControls,
    ''' TabLabels, PrintKey, PrintKeyEC and TextIndex, since all of them are read from the returned
    ''' row.
    ''' </summary>
    Private _DBTabModule As String
    Public Property DBTabModule() As String
        Get
            Return _DBTabModule
        End Get
        Set(ByVal value As String)
            _DBTabModule = value
        End Set
    End Property
    ''' <summary>
    ''' InputTyp value that marks a text box as an input parameter. set_ControlOnDefault pushes the
    ''' default into the searched control only for boxes whose InputTyp equals this number.
    ''' </summary>
    Private _EINGABE_PARA As Integer
    Public Property EINGABE_PARA() As Integer
        Get
            Return _EINGABE_PARA
        End Get
        Set(ByVal value As Integer)
            _EINGABE_PARA = value
        End Set
    End Property

    ''' <summary>
    ''' Shared across instances: filled by every get_ModulProperties call, dialogs included. Its
    ''' fields are overwritten one by one, so between calls it holds the latest module read.
    ''' </summary>
    Public Shared CurModul As SructurenDefInterface.PrivateModulProperties
    ''' <summary>
    ''' Shared across instances: assigned only in ModulInitialisieren, never in
    ''' DialogInitialisieren. Every routine in the CurCalModul region reads this field rather than
    ''' CurModul.
    ''' </summary>
    Public Shared CurCalModul As SructurenDefInterface.PrivateModulProperties

#End Region

#Region "allgemeine Routinen"
    ''' <summary>
    ''' Runs the same first two steps as ModulInitialisieren: read the module row into CurModul,
    ''' then initialise its controls. It then shows the form modally instead of non-modally and
    ''' leaves CurCalModul unassigned. The call blocks until the dialog is closed, and the returned
    ''' DialogResult is whatever the dialog set when it closed.
    ''' </summary>
    Public Function DialogInitialisieren(ByVal ModulIndex As String, _
                                         ByVal frmPosVerwaltung As frm_PositionVerwaltung, _
                                         ByRef frmMainMDI As frm_MainMDI) As System.Windows.Forms.DialogResult
        'Methode zur Initialisierung der Module

        'Felder der CurrentModulProperties initialisieren
        get_ModulProperties(ModulIndex, frmMainMDI, frmPosVerwaltung)

        'Steuerelemente dieses moduls initialisieren
        SteuerelementeInitialisierenObj.SteuerelementeInitialisieren(frmMainMDI)

        'Modul anzeigen und Ergebnis weitergeben
        Return DialogAnzeigen()
    End Function
    ''' <summary>
    ''' Opens a calculation module in four steps: load its row and form into CurModul, record it as
    ''' CurCalModul, initialise its controls, and show it sized to the main window. Last, it adjusts
    ''' the surrounding windows depending on FIRM. The steps must stay in this order, because the
    ''' control initialisation and the display both work on the form that get_ModulProperties has
    ''' just placed in CurModul.
    ''' </summary>
    Public Sub ModulInitialisieren(ByVal ModulIndex As String, _
                                   ByRef frmPosVerwaltung As frm_PositionVerwaltung, _
                                   ByRef frmMainMDI As frm_MainMDI, _
                                   ByVal frmSTRUCTURE As frm_Structure)
        'Methode zur Initialisierung der Module

        'Felder der CurrentModulProperties initialisieren
        get_ModulProperties(ModulIndex, frmMainMDI, frmPosVerwaltung)
        ' Only this entry point records the module as the calculation module. The reset, close and
        ' first-panel routines below therefore act on whatever the latest call here stored.
        CurCalModul = CurModul

        'Steuerelemente dieses moduls initialisieren
        SteuerelementeInitialisierenObj.SteuerelementeInitialisieren(frmMainMDI)


        'neues Programmmodul anzeigen
        ModulAnzeigen(frmMainMDI, frmSTRUCTURE)
        ' This runs after the new module is already visible. For the one FIRM value tested here,
        ' the main window shows its first panel and hides the other two, and the position form is
        ' not touched. For every other FIRM value the position form is hidden instead, and the
        ' panels keep their state.
        If FIRM = "GALDETRA" Then
            frmMainMDI.MainMDI_Panel1.Visible = True
            frmMainMDI.MainMDI_Panel2.Visible = False
            frmMainMDI.MainMDI_Panel3.Visible = False
        Else
            frmPosVerwaltung.Hide()
        End If

    End Sub
    ''' <summary>
    ''' Fills CurModul in four steps: the module row, then the form, then the table names and print
    ''' key from that row, and last the title from Tab_Language. A row for ModulIndex must exist. On
    ''' an empty result Rows(0) raises an exception before any field of CurModul is changed.
    ''' frmMainMDI and frmPosVerwaltung are used only to build or pick the form.
    ''' </summary>
    Public Sub get_ModulProperties(ByVal ModulIndex As String, ByVal frmMainMDI As frm_MainMDI, ByVal frmPosVerwaltung As frm_PositionVerwaltung)
        'Subrutine zum Einlesen der Modultabelle in die CurrentModulProperties

        '1. alle Felder von CurrentModul lesen
        Dim DT As New DataTable
        Dim sql As String
        ' Single quotes in ModulIndex are doubled so the key stays inside one SQL string literal.
        ' For example, a key written O'X becomes the literal 'O''X'. The table name is not treated
        ' this way.
        sql = "SELECT * FROM " & DBTabModule & " WHERE ModulIndex='" & Replace(ModulIndex, "'", "''") & "';"
        DT = DBCommands.getDataTableFromDB(sql, DBCom.ConProgrDB)

        ' Key is taken from the row, not from the parameter, so it carries the value as stored in
        ' the table.
        CurModul.Key = DT.Rows(0).Item("ModulIndex")
        ' The form is chosen by exact ModulIndex and, for many modules, then by FIRM. If an inner
        ' Select matches no Case and has no Case Else, CurForm is not assigned and still holds the
        ' form of the previously loaded module. The same holds for a ModulIndex that has a row but
        ' no Case here. Every branch returns a newly built form, except PosVer01.
        Select Case ModulIndex
            Case "Dialog01"
                CurModul.CurForm = getNewFrmProjVerw01(frmMainMDI)
            Case "Dialog02"
                CurModul.CurForm = getNewFrmDialog02(frmMainMDI)
            Case "Dialog03"
                CurModul.CurForm = getNewFrmDialog03(frmMainMDI)
            ' Dialog04 builds the same form type as Dialog02, and Dialog05 the same as Dialog03.
            ' These pairs differ only in what their own rows supply: key, table names, print key
            ' and title.
            Case "Dialog04"
                CurModul.CurForm = getNewFrmDialog02(frmMainMDI)
            Case "Dialog05"
                CurModul.CurForm = getNewFrmDialog03(frmMainMDI)
            Case "Dialog06"
                CurModul.CurForm = getNewFrmSachbearbeiter()
            Case "eks001"
                CurModul.CurForm = getNewFrmModSt01(frmMainMDI)
            ' eksM910 and eksM911 both open a new frm_DIN1055LZ. Which one was asked for shows
            ' only in the values read from their module rows.
            Case "eksM910"
                CurModul.CurForm = getNewFrmDIN1055LZ()
            Case "eksM911"
                CurModul.CurForm = getNewFrmDIN1055LZ()
            Case "Modul01EC"
                ' Modul01EC has a form for a single FIRM value. With any other value CurForm keeps
                ' its previous form.
                Select Case FIRM
                    Case "TORDETRO"
                        CurModul.CurForm = getNewFrmMod01EC(frmMainMDI)
                End Select
            Case "Modul01"
                ' Five FIRM values are served: three share the DIN form and two have a form each.
                ' For example, a FIRM value outside these five leaves CurForm as it was.
                Select Case FIRM
                    Case "TORDETRO", "MELLENIA", "VELRETIX"
                        CurModul.CurForm = getNewFrmMod01DIN(frmMainMDI)
                    Case "SOLLAVO"
                        CurModul.CurForm = getNewFrmMod01_SOLLAVO(frmMainMDI)
                    Case "GALDETRA"
                        CurModul.CurForm = getNewFrmMod01_GALDETRA(frmMainMDI)
                End Select
            Case "Modul03"
                Select Case FIRM
                    ' Four FIRM values share frm_Modul03 and two others get a variant each. Any
                    ' further value leaves CurForm unchanged.
                    Case "TORDETRO", "ALDENIA", "MELLENIA", "VELRETIX"
                        CurModul.CurForm = getNewFrmMod03(frmMainMDI)
                    Case "SOLLAVO"
                        CurModul.CurForm = getNewFrmMod03_SOLLAVO(frmMainMDI)
                    Case "PRIROTO"
                        CurModul.CurForm = getNewFrmMod03_PRIROTO(frmMainMDI)
                End Select
            Case "Modul0303"
                CurModul.CurForm = getNewFrmMod0303(frmMainMDI)
            Case "Modul05"
                Select Case FIRM
                    Case "SOLLAVO"
                        CurModul.CurForm = getNewFrmMod05_SOLLAVO(frmMainMDI)
                End Select
            Case "Modul06"
                ' This is an If, not a Select. The three named FIRM values get frm_Modul06, and
                ' every other value, an empty one included, gets the _SOLLAVO variant. So this
                ' module always receives a form.
                If FIRM = "TORDETRO" Or FIRM = "MELLENIA" Or FIRM = "VELRETIX" Then
                    CurModul.CurForm = getNewFrmMod06(frmMainMDI)
                Else
                    CurModul.CurForm = getNewFrmMod06_SOLLAVO(frmMainMDI)
                End If
            Case "Modul07"
                CurModul.CurForm = getNewFrmMod07(frmMainMDI)
            Case "Modul08"
                ' This first assignment acts as the default: every FIRM value outside the two
                ' Cases below keeps this frm_Modul08. The first Case replaces it with another new
                ' frm_Modul08, and the second Case with the variant form.
                CurModul.CurForm = getNewFrmMod08(frmMainMDI)
                Select Case FIRM
                    Case "TORDETRO"
                        CurModul.CurForm = getNewFrmMod08(frmMainMDI)
                    Case "SOLLAVO"
                        CurModul.CurForm = getNewFrmMod08_SOLLAVO(frmMainMDI)
                End Select
            Case "Modul09"
                Select Case FIRM
                    Case "TORDETRO"
                        CurModul.CurForm = getNewFrmMod09(frmMainMDI)
                    Case "SOLLAVO"
                        CurModul.CurForm = getNewFrmMod09_SOLLAVO(frmMainMDI)
                End Select
            Case "Modul10"
                ' The only firm switch here with Case Else. One FIRM value gets the _SOLLAVO
                ' variant and every other value gets frm_Modul10, so Modul10 always receives a
                ' form.
                Select Case FIRM
                    Case "SOLLAVO"
                        CurModul.CurForm = getNewFrmMod10_SOLLAVO(frmMainMDI)
                    Case Else
                        CurModul.CurForm = getNewFrmMod10(frmMainMDI)
                End Select
            Case "Modul12"
                Select Case FIRM
                    Case "TORDETRO", "MELLENIA", "VELRETIX"
                        CurModul.CurForm = getNewFrmMod12(frmMainMDI)
                    Case "SOLLAVO"
                        CurModul.CurForm = getNewFrmMod12_SOLLAVO(frmMainMDI)
                End Select
            Case "Modul13"
                Select Case FIRM
                    Case "TORDETRO", "MELLENIA", "VELRETIX"
                        CurModul.CurForm = getNewFrmMod13(frmMainMDI)
                    Case "SOLLAVO"
                        CurModul.CurForm = getNewFrmMod13_SOLLAVO(frmMainMDI)
                End Select
            Case "Modul14"
                Select Case FIRM
                    ' Modul14 adds a fourth FIRM value to the list that shares frm_Modul14.
                    ' Modul14a below builds its form for only two values.
                    Case "TORDETRO", "ELBETIA", "MELLENIA", "VELRETIX"
                        CurModul.CurForm = getNewFrmMod14(frmMainMDI)
                    Case "SOLLAVO"
                        CurModul.CurForm = getNewFrmMod14_SOLLAVO(frmMainMDI)
                End Select
            Case "Modul14a"
                Select Case FIRM
                    Case "TORDETRO", "ELBETIA"
                        CurModul.CurForm = getNewFrmMod14_a(frmMainMDI)
                End Select
            Case "Modul15"
                Select Case FIRM
                    ' Two FIRM values get frm_Modul15. The Case for a third value has no body, so
                    ' for it, as for any unlisted value, CurForm keeps its previous form.
                    Case "TORDETRO", "DORSANIX"
                        CurModul.CurForm = getNewFrmMod15(frmMainMDI)
                    Case "SOLLAVO"
                End Select
            Case "Modul0601"
                CurModul.CurForm = getNewFrmMod0601(frmMainMDI)
            Case "PosVer01"
                ' The caller's position form instance is reused instead of building a new one, so
                ' its state is kept from earlier use.
                CurModul.CurForm = frmPosVerwaltung
        End Select

        'Prüfung ob Tabellenname für Controls in DBTabelle
        CurModul.TabName_Controls = IIf(IsDBNull(DT.Rows(0).Item("TabControls")) = True, "", DT.Rows(0).Item("TabControls"))
        'Prüfung ob Tabellenname für Labels in DBTabelle
        CurModul.TabName_Labels = IIf(IsDBNull(DT.Rows(0).Item("TabLabels")) = True, "", DT.Rows(0).Item("TabLabels"))

        'Prüfung vom PrintKey
        'PrintKey richtig einlesen: NormenAbhängig, ob z.B. NHRWERTE oder nicht
        Select Case NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER
            ' Which print key column is read depends on the timber norm. DIN 1052:2008-12 reads
            ' PrintKey, and SIA 265 and every norm that falls to Case Else read PrintKeyEC.
            Case "DIN1052:2008-12"
                ' Only the DIN 1052:2008-12 norm identifier reads the PrintKey column. A DBNull in
                ' whichever column is read becomes an empty string. IIf evaluates both arguments
                ' before choosing, so the column is read twice whichever branch is taken.
                CurModul.PrintKey = IIf(IsDBNull(DT.Rows(0).Item("PrintKey")) = True, "", DT.Rows(0).Item("PrintKey"))
            Case "SIA265"
                CurModul.PrintKey = IIf(IsDBNull(DT.Rows(0).Item("PrintKeyEC")) = True, "", DT.Rows(0).Item("PrintKeyEC"))
            Case Else
                CurModul.PrintKey = IIf(IsDBNull(DT.Rows(0).Item("PrintKeyEC")) = True, "", DT.Rows(0).Item("PrintKeyEC"))
        End Select

        'Prüfung vom TextIndex
        If IsDBNull(DT.Rows(0).Item("TextIndex")) = False Then
            ' The title is looked up by this row's TextIndex in Tab_Language, in the column named
            ' by LandesKennungInput. The TextIndex value has its quotes doubled; the column name
            ' is inserted as it stands. Every read from the module row happens above this point,
            ' because the next statement replaces DT with the language row.
            sql = "SELECT " & Sprache.LandesKennungInput & " " & _
                    "FROM Tab_Language " & _
                    "WHERE TextIndex='" & Replace(CStr(DT.Rows(0).Item("TextIndex")), "'", "''") & "';"
            ' From here on DT holds the language row, and reading a module column from it would
            ' fail. A TextIndex with no matching Tab_Language row makes Rows(0) raise an
            ' exception, after all other CurModul fields are already set.
            DT = DBCommands.getDataTableFromDB(sql, DBCom.ConProgrDB)
            ' A DBNull translation gives an empty title, just as a DBNull TextIndex does in the
            ' Else branch. So Bezeichnung never ends up as DBNull.
            If IsDBNull(DT.Rows(0).Item(Sprache.LandesKennungInput)) = True Then
                CurModul.Bezeichnung = ""
            Else
                CurModul.Bezeichnung = DT.Rows(0).Item(Sprache.LandesKennungInput)
            End If
        Else
            CurModul.Bezeichnung = ""
        End If

    End Sub
    ''' <summary>
    ''' Sizes CurModul.CurForm relative to the main window and the structure form through the shared
    ''' helper, then shows it non-modally. ModulInitialisieren therefore returns while the module
    ''' stays open. Sizing happens before Show, so the form is already sized when it appears.
    ''' </summary>
    Private Sub ModulAnzeigen(ByRef frmMainMDI As frm_MainMDI, ByVal frmSTRUCTURE As frm_Structure)

        'Bildgrößeverhältnis des Bilschirms
        AllgemeineFormFunktionenClass.BildschirmGroesseBerechnungsModulEinstellen(CurModul.CurForm, _
                                                                frmMainMDI, _
                                                                frmSTRUCTURE)

        CurModul.CurForm.Show()


    End Sub
    ''' <summary>
    ''' Modal counterpart of ModulAnzeigen. It sets the caption to the translated title, skips the
    ''' sizing step, and returns what ShowDialog returns.
    ''' </summary>
    Private Function DialogAnzeigen() As System.Windows.Forms.DialogResult


        ' An empty Bezeichnung, from a DBNull TextIndex or translation, gives an empty caption.
        CurModul.CurForm.Text = CurModul.Bezeichnung
        ' ShowDialog blocks until the dialog closes; its result is passed back through
        ' DialogInitialisieren. A dialog shown modally stays undisposed on closing, so it is
        ' disposed here (its OK may have opened a module into CurModul meanwhile).
        Dim Dialog As System.Windows.Forms.Form = CurModul.CurForm
        Dim result As System.Windows.Forms.DialogResult = Dialog.ShowDialog
        Dialog.Dispose()
        Return result

    End Function
#End Region

#Region "CurCalModul"
    ''' <summary>
    ''' Sets every linked MyTextBox on the current calculation module back to its DefaultValue. It
    ''' starts from each top-level control of CurCalModul.CurForm, and set_ControlOnDefault descends
    ''' from there. The form must be set, since its Controls are read without a check.
    ''' </summary>
    Public Sub set_MyTextBoxeOnDefault()
        Dim con As Control
        For Each con In CurCalModul.CurForm.Controls
            set_ControlOnDefault(con)
        Next
    End Sub
    ''' <summary>
    ''' Works depth first: the children of a container are handled before the container itself, so
    ''' text boxes nested in panels or tab pages are reached at any depth. Controls that are not a
    ''' MyTextBox, and boxes whose Linked is Nothing, are passed over without change.
    ''' </summary>
    Private Sub set_ControlOnDefault(ByVal CurCon As System.Windows.Forms.Control)
        If CurCon.Controls.Count <> 0 Then
            Dim con As Control
            For Each con In CurCon.Controls
                set_ControlOnDefault(con)
            Next
        End If
        If TypeOf CurCon Is MyControls.MyTextBox Then
            Dim CurMyTextBox As MyControls.MyTextBox = CurCon
            If CurMyTextBox.Linked IsNot Nothing Then
                'Eingabe-Parameter
                If CurMyTextBox.InputTyp = EINGABE_PARA Then
                    SteuerelementeVerwalten.ValueForControl.set_ValueToSearchedControl(CurMyTextBox, CurMyTextBox.DefaultValue, CurCalModul)
                End If

                ' When Text already equals the default, it is first set to a different value so
                ' that the final assignment is a real change. The WinForms Text setter raises
                ' TextChanged only when the value differs. Example: Text and default both 2.5
                ' gives empty, then 2.5. Both empty gives 0, then empty again.
                If CurMyTextBox.Text = CurMyTextBox.DefaultValue Then
                    If CurMyTextBox.Text = "" Then
                        CurMyTextBox.Text = "0"
                    Else
                        CurMyTextBox.Text = ""
                    End If
                End If
                ' Every linked box ends with its default in Text, whichever path was taken above.
                ' A box whose Text already differed from the default gets it in this single step.
                CurMyTextBox.Text = CurMyTextBox.DefaultValue

            End If
        End If
    End Sub
    ''' <summary>
    ''' Closes the open calculation form, if any, and clears the form, key and both table names of
    ''' CurCalModul. PrintKey and Bezeichnung keep their values. With no form open, the call only
    ''' clears those fields, so it can be made more than once in a row.
    ''' </summary>
    Public Sub AktuellesBerechnungsModulSchliessen()
        If CurCalModul.CurForm IsNot Nothing Then
            CurCalModul.CurForm.Close()
        End If
        CurCalModul.CurForm = Nothing
        CurCalModul.Key = ""
        CurCalModul.TabName_Controls = ""
        CurCalModul.TabName_Labels = ""
    End Sub
    ''' <summary>
    ''' Selects the first panel of the current calculation module by clicking its control named
    ''' btn_P01, which may be a Button or a RadioButton. If no such control is found, or it has
    ''' another type, nothing is clicked, because TypeOf on Nothing is False. CurCalModul.CurForm
    ''' must be set before this is called.
    ''' </summary>
    Public Sub Set_FirstPanelOfCalModul()

        Dim MyControl As Control = SteuerelementIdentifizierenClass.Get_Control(CurCalModul.CurForm, "btn_P01")
        If TypeOf MyControl Is Button Then
            CType(MyControl, Button).PerformClick()
        ElseIf TypeOf MyControl Is RadioButton Then
            CType(MyControl, RadioButton).PerformClick()
        End If

        'invalidate picturebox
        MyControl = SteuerelementIdentifizierenClass.Get_Control(CurCalModul.CurForm, "PicSystemImage")
        ' The control named PicSystemImage is invalidated so that it repaints with the state left
        ' by the click above. If it is missing or not a PictureBox, nothing happens.
        If TypeOf MyControl Is PictureBox Then
            CType(MyControl, PictureBox).Invalidate()
        End If
    End Sub
#End Region

#Region "neueForm"

#Region "allgemeine Dialoge"
    ''' <summary>
    ''' Builds the dialog with the connection, main window and message box. XMLDatenhaltung, the
    ''' project manager and the background colour come from the main window, and the text box
    ''' manager from the shared frmModProp instance.
    ''' </summary>
    Private Function getNewFrmDialog02(ByVal frmMainMDI As frm_MainMDI) As frm_Dialog02
        Dim obj As New frm_Dialog02
        With obj
            .DBCom = DBCom
            .frmMainMDI = frmMainMDI
            .MBox = frmMainMDI.MBox
            .TextBoxVerwaltungObj = frmModulePropertiesClass.frmModProp.TextBoxVerwaltungObj
            .GlobalBackroundColor = frmMainMDI.GlobalBackroundColor
            .ProjekteUndPositionenVerwaltenManagerObj = frmMainMDI.ProjekteUndPositionenVerwaltenManagerObj
            .XMLDatenhaltung = frmMainMDI.XMLDatenhaltung
        End With
        Return obj
    End Function
    ''' <summary>
    ''' Built like getNewFrmDialog02, but also given the language settings and this instance as
    ''' ModulInitialisierenObj, so the dialog holds a reference back to the object that opened it.
    ''' </summary>
    Private Function getNewFrmDialog03(ByVal frmMainMDI As frm_MainMDI) As frm_Dialog03
        Dim obj As New frm_Dialog03
        With obj
            .DBCom = DBCom
            .frmMainMDI = frmMainMDI
            .MBox = frmMainMDI.MBox
            .TextBoxVerwaltungObj = frmModulePropertiesClass.frmModProp.TextBoxVerwaltungObj
            .GlobalBackroundColor = frmMainMDI.GlobalBackroundColor
            .Sprache = Sprache
            .ProjekteUndPositionenVerwaltenManagerObj = frmMainMDI.ProjekteUndPositionenVerwaltenManagerObj
            .XMLDatenhaltung = frmMainMDI.XMLDatenhaltung
            .ModulInitialisierenObj = Me
        End With
        Return obj
    End Function
    ''' <summary>
    ''' The only factory here that takes no main window. The dialog gets just the connection and the
    ''' shared text box manager.
    ''' </summary>
    Private Function getNewFrmSachbearbeiter() As frm_Sachbearbeiter
        Dim obj As New frm_Sachbearbeiter
        With obj
            .DBCom = DBCom
            .TextBoxVerwaltungObj = frmModulePropertiesClass.frmModProp.TextBoxVerwaltungObj
        End With
        Return obj
    End Function
    ''' <summary>
    ''' Nothing from this instance reaches this dialog. Colour, message box, update manager and
    ''' project manager all come from the main window.
    ''' </summary>
    Private Function getNewFrmProjVerw01(ByVal frmMainMDI As frm_MainMDI) As frm_ProjektVerwaltung01
        Dim obj As New frm_ProjektVerwaltung01
        With obj
            .GlobalBackroundColor = frmMainMDI.GlobalBackroundColor
            .MBox = frmMainMDI.MBox
            .UpdateVerw = frmMainMDI.UpdateVerw
            .ProjekteUndPositionenVerwaltenManagerObj = frmMainMDI.ProjekteUndPositionenVerwaltenManagerObj
        End With
        Return obj
    End Function

#End Region

#Region "neue Form: DIN 1055 LastAnnahmen"
    ''' <summary>
    ''' Takes only the connection and the language settings. No main window or shared manager is
    ''' passed to this form.
    ''' </summary>
    Private Function getNewFrmDIN1055LZ() As Form_DIN1055.frm_DIN1055LZ
        Dim obj As New Form_DIN1055.frm_DIN1055LZ
        With obj
            .DBCom = DBCom
            .Sprache = Sprache
        End With
        Return obj
    End Function
#End Region

#Region "Sublevel-Form: Modul06"
    ''' <summary>
    ''' Wires the three Modul 01 objects that a factory has just created. The calculation gets the
    ''' connection, language and main-window data. The output and graphics objects both get a
    ''' reference to that same calculation. The output also gets the Sachbearbeiter current at build
    ''' time, plus SingleModulKey, which only this helper passes.
    ''' </summary>
    Private Sub StatikM01Initialisieren(ByRef statikMBerechnungObj As StatikM01.StatikM01_Berechnung, _
                                        ByRef statikMAusgabeObj As StatikM01.StatikM01_Ausgabe, _
                                        ByRef StatikMGrafikObj As StatikM01.StatikM01_Grafik, _
                                        ByVal frmMainMDI As frm_MainMDI)
        With statikMBerechnungObj
            .DBCom = DBCom
            .MBox = frmMainMDI.MBox
            .Sprache = Sprache
            .M01_INTERN = frmMainMDI.M01_INTERN
            .Statik_DIN_AnhangF_Obj = frmMainMDI.statik_DIN_AnhangF_Obj
        End With
        With statikMAusgabeObj
            .StatikM_Berechnung_Obj = statikMBerechnungObj
            .CurSachbearbeiter = frm_Sachbearbeiter.CurSachbearbeiter
            .SingleModulKey = frmMainMDI.SingleModulKey
            .AusgabeFormelObj = frmMainMDI.AusgabeFormelObj
        End With
        StatikMGrafikObj.StatikM_BerechnungObj = statikMBerechnungObj
    End Sub
    ''' <summary>
    ''' Same pattern as the Modul 01 helper. Here the calculation also receives FIRM and
    ''' ANAHNG_G_CHAR from the main window, and the output gets no SingleModulKey.
    ''' </summary>
    Private Sub StatikM03Initialisieren(ByRef statikMBerechnungObj As StatikM03.StatikM03_Berechnung, _
                                        ByRef statikMAusgabeObj As StatikM03.StatikM03_Ausgabe, _
                                        ByRef StatikMGrafikObj As StatikM03.StatikM03_Grafik, _
                                        ByVal frmMainMDI As frm_MainMDI)
        With statikMBerechnungObj
            .DBCom = DBCom
            .Sprache = Sprache
            .FIRM = FIRM
            .MBox = frmMainMDI.MBox
            .ANAHNG_G_CHAR = frmMainMDI.ANAHNG_G_CHAR
            .Statik_DIN_AnhangF_Obj = frmMainMDI.statik_DIN_AnhangF_Obj
        End With
        With statikMAusgabeObj
            .StatikM_Berechnung_Obj = statikMBerechnungObj
            .CurSachbearbeiter = frm_Sachbearbeiter.CurSachbearbeiter
            .AusgabeFormelObj = frmMainMDI.AusgabeFormelObj
        End With
        StatikMGrafikObj.StatikM_BerechnungObj = statikMBerechnungObj
    End Sub
    ''' <summary>
    ''' The 0303 calculation is given a Modul 10 calculation and the VM initialiser from frmModProp.
    ''' The caller has to prepare that Modul 10 calculation with StatikM10BerechnungInitialisieren
    ''' first, because it arrives here as it is.
    ''' </summary>
    Private Sub StatikM0303Initialisieren(ByRef statikMBerechnungObj As StatikM0303.StatikM0303_Berechnung, _
                                        ByRef statikMAusgabeObj As StatikM0303.StatikM0303_Ausgabe, _
                                        ByRef StatikMGrafikObj As StatikM0303.StatikM0303_Grafik, _
                                        ByVal StatikM10BerechnungObj As StatikM10.StatikM10_Berechnung, _
                                        ByVal StatikM12BerechnungObj As StatikM12.StatikM12_Berechnung, _
                                        ByVal frmMainMDI As frm_MainMDI)

        With statikMBerechnungObj
            .DBCom = DBCom
            .Sprache = Sprache
            .MBox = frmMainMDI.MBox
            .Statik_DIN_AnhangF_Obj = frmMainMDI.statik_DIN_AnhangF_Obj
            .StatikM10_BerechnungObj = StatikM10BerechnungObj
            .VM_IntitialisierenObj = frmModulePropertiesClass.frmModProp.VM_InitialisierenObj
        End With
        With statikMAusgabeObj
            .StatikM_Berechnung_Obj = statikMBerechnungObj
            .CurSachbearbeiter = frm_Sachbearbeiter.CurSachbearbeiter
            .AusgabeFormelObj = frmMainMDI.AusgabeFormelObj
        End With
        StatikMGrafikObj.StatikM_BerechnungObj = statikMBerechnungObj
    End Sub
    ''' <summary>
    ''' The Modul 05 calculation receives only FIRM and the AnhangF object here, with no connection
    ''' or language. The output and graphics objects are linked to it as in the other helpers.
    ''' </summary>
    Private Sub StatikM05Initialisieren(ByRef statikMBerechnungObj As StatikM05.StatikM05_Berechnung, _
                                        ByRef statikMAusgabeObj As StatikM05.StatikM05_Ausgabe, _
                                        ByRef StatikMGrafikObj As StatikM05.StatikM05_Grafik, _
                                        ByVal frmMainMDI As frm_MainMDI)
        With statikMBerechnungObj
            .FIRM = FIRM
            .Statik_DIN_AnhangF_Obj = frmMainMDI.statik_DIN_AnhangF_Obj
        End With
        With statikMAusgabeObj
            .StatikM_Berechnung_Obj = statikMBerechnungObj
            .CurSachbearbeiter = frm_Sachbearbeiter.CurSachbearbeiter
            .AusgabeFormelObj = frmMainMDI.AusgabeFormelObj
        End With
        StatikMGrafikObj.StatikM_BerechnungObj = statikMBerechnungObj
    End Sub
    ''' <summary>
    ''' Calculation-only setup for a Modul 10 calculation used as a helper inside Modul 0303 and
    ''' Modul 06. It sets the same calculation values as StatikM10Initialisieren but creates no
    ''' output or graphics link.
    ''' </summary>
    Private Sub StatikM10BerechnungInitialisieren(ByRef statikMBerechnungObj As StatikM10.StatikM10_Berechnung, _
                                    ByVal frmMainMDI As frm_MainMDI)
        With statikMBerechnungObj
            .DBCom = DBCom
            .Sprache = Sprache
            .FIRM = FIRM
            .MBox = frmMainMDI.MBox
            .Statik_DIN_AnhangF_Obj = frmMainMDI.statik_DIN_AnhangF_Obj
        End With
    End Sub
    ''' <summary>
    ''' The Modul 06 calculation receives the already prepared Modul 10 calculation. The output and
    ''' graphics objects are linked to the Modul 06 calculation, not to the Modul 10 one.
    ''' </summary>
    Private Sub StatikM06Initialisieren(ByRef statikMBerechnungObj As StatikM06.StatikM06_Berechnung, _
                                        ByRef statikMAusgabeObj As StatikM06.StatikM06_Ausgabe, _
                                        ByRef StatikMGrafikObj As StatikM06.StatikM06_Grafik, _
                                        ByVal StatikM10BerechnungObj As StatikM10.StatikM10_Berechnung, _
                                        ByVal frmMainMDI As frm_MainMDI)

        With statikMBerechnungObj
            .DBCom = DBCom
            .Sprache = Sprache
            .Statik_DIN_AnhangF_Obj = frmMainMDI.statik_DIN_AnhangF_Obj
            .StatikM10_BerechnungObj = StatikM10BerechnungObj
        End With
        With statikMAusgabeObj
            .StatikM_Berechnung_Obj = statikMBerechnungObj
            .CurSachbearbeiter = frm_Sachbearbeiter.CurSachbearbeiter
            .AusgabeFormelObj = frmMainMDI.AusgabeFormelObj
        End With
        StatikMGrafikObj.StatikM_BerechnungObj = statikMBerechnungObj
    End Sub
    ''' <summary>
    ''' Standard wiring for Modul 07. The calculation gets connection, language, FIRM and AnhangF,
    ''' but no message box; output and graphics point to it.
    ''' </summary>
    Private Sub StatikM07Initialisieren(ByRef statikMBerechnungObj As StatikM07.StatikM07_Berechnung, _
                                        ByRef statikMAusgabeObj As StatikM07.StatikM07_Ausgabe, _
                                        ByRef StatikMGrafikObj As StatikM07.StatikM07_Grafik, _
                                        ByVal frmMainMDI As frm_MainMDI)
        With statikMBerechnungObj
            .DBCom = DBCom
            .Sprache = Sprache
            .FIRM = FIRM
            .Statik_DIN_AnhangF_Obj = frmMainMDI.statik_DIN_AnhangF_Obj

        End With
        With statikMAusgabeObj
            .StatikM_Berechnung_Obj = statikMBerechnungObj
            .CurSachbearbeiter = frm_Sachbearbeiter.CurSachbearbeiter
            .AusgabeFormelObj = frmMainMDI.AusgabeFormelObj
        End With
        StatikMGrafikObj.StatikM_BerechnungObj = statikMBerechnungObj
    End Sub
    ''' <summary>
    ''' Unlike the other helpers, this one links neither the output nor the graphics object to the
    ''' calculation. Both receive only FIRM, and the output also the Sachbearbeiter and formula
    ''' output. Only the form that receives all three objects connects them.
    ''' </summary>
    Private Sub StatikM08Initialisieren(ByRef statikMBerechnungObj As StatikM08.StatikM08_Berechnung, _
                                        ByRef statikMAusgabeObj As StatikM08.StatikM08_Ausgabe, _
                                        ByRef StatikMGrafikObj As StatikM08.StatikM08_Grafik, _
                                        ByVal frmMainMDI As frm_MainMDI)
        With statikMBerechnungObj
            .DBCom = DBCom
            .Sprache = Sprache
            .Statik_DIN_AnhangF_Obj = frmMainMDI.statik_DIN_AnhangF_Obj
        End With
        With statikMAusgabeObj
            .FIRM = FIRM
            .CurSachbearbeiter = frm_Sachbearbeiter.CurSachbearbeiter
            .AusgabeFormelObj = frmMainMDI.AusgabeFormelObj
        End With
        StatikMGrafikObj.FIRM = FIRM

    End Sub
    ''' <summary>
    ''' Standard wiring for Modul 09: a calculation with connection, language, FIRM and AnhangF,
    ''' with the output and graphics objects pointing to it.
    ''' </summary>
    Private Sub StatikM09Initialisieren(ByRef statikMBerechnungObj As StatikM09.StatikM09_Berechnung, _
                                        ByRef statikMAusgabeObj As StatikM09.StatikM09_Ausgabe, _
                                        ByRef StatikMGrafikObj As StatikM09.StatikM09_Grafik, _
                                        ByVal frmMainMDI As frm_MainMDI)
        With statikMBerechnungObj
            .DBCom = DBCom
            .Sprache = Sprache
            .FIRM = FIRM
            .Statik_DIN_AnhangF_Obj = frmMainMDI.statik_DIN_AnhangF_Obj
        End With
        With statikMAusgabeObj
            .StatikM_Berechnung_Obj = statikMBerechnungObj
            .CurSachbearbeiter = frm_Sachbearbeiter.CurSachbearbeiter
            .AusgabeFormelObj = frmMainMDI.AusgabeFormelObj
        End With
        StatikMGrafikObj.StatikM_BerechnungObj = statikMBerechnungObj
    End Sub
    ''' <summary>
    ''' Full Modul 10 wiring, used when Modul 10 itself is opened. Its calculation settings match
    ''' StatikM10BerechnungInitialisieren, and in addition the output and graphics objects are
    ''' linked.
    ''' </summary>
    Private Sub StatikM10Initialisieren(ByRef statikMBerechnungObj As StatikM10.StatikM10_Berechnung, _
                                        ByRef statikMAusgabeObj As StatikM10.StatikM10_Ausgabe, _
                                        ByRef StatikMGrafikObj As StatikM10.StatikM10_Grafik, _
                                        ByVal frmMainMDI As frm_MainMDI)
        With statikMBerechnungObj
            .DBCom = DBCom
            .Sprache = Sprache
            .FIRM = FIRM
            .MBox = frmMainMDI.MBox
            .Statik_DIN_AnhangF_Obj = frmMainMDI.statik_DIN_AnhangF_Obj
        End With
        With statikMAusgabeObj
            .StatikM_Berechnung_Obj = statikMBerechnungObj
            .CurSachbearbeiter = frm_Sachbearbeiter.CurSachbearbeiter
            .AusgabeFormelObj = frmMainMDI.AusgabeFormelObj
        End With
        StatikMGrafikObj.StatikM_BerechnungObj = statikMBerechnungObj
    End Sub
    ''' <summary>
    ''' Standard wiring for Modul 12. The calculation gets connection, language, FIRM and AnhangF;
    ''' output and graphics point to it.
    ''' </summary>
    Private Sub StatikM12Initialisieren(ByRef statikMBerechnungObj As StatikM12.StatikM12_Berechnung, _
                                        ByRef statikMAusgabeObj As StatikM12.StatikM12_Ausgabe, _
                                        ByRef StatikMGrafikObj As StatikM12.StatikM12_Grafik, _
                                        ByVal frmMainMDI As frm_MainMDI)
        With statikMBerechnungObj
            .DBCom = DBCom
            .Sprache = Sprache
            .FIRM = FIRM
            .Statik_DIN_AnhangF_Obj = frmMainMDI.statik_DIN_AnhangF_Obj
        End With
        With statikMAusgabeObj
            .StatikM_Berechnung_Obj = statikMBerechnungObj
            .CurSachbearbeiter = frm_Sachbearbeiter.CurSachbearbeiter
            .AusgabeFormelObj = frmMainMDI.AusgabeFormelObj
        End With
        StatikMGrafikObj.StatikM_BerechnungObj = statikMBerechnungObj
    End Sub
    ''' <summary>
    ''' Calculation-only Modul 03 setup that sets the same values as StatikM03Initialisieren sets on
    ''' its calculation. Modul 13, 14, 14a and 15 use it to obtain a prepared Modul 03 calculation
    ''' as a dependency.
    ''' </summary>
    Private Sub StatikM03BerechnungInitialisieren(ByRef statikMBerechnungObj As StatikM03.StatikM03_Berechnung, ByVal frmMainMDI As frm_MainMDI)
        With statikMBerechnungObj
            .DBCom = DBCom
            .Sprache = Sprache
            .FIRM = FIRM
            .MBox = frmMainMDI.MBox
            .ANAHNG_G_CHAR = frmMainMDI.ANAHNG_G_CHAR
            .Statik_DIN_AnhangF_Obj = frmMainMDI.statik_DIN_AnhangF_Obj
        End With
    End Sub
    ''' <summary>
    ''' The Modul 13 calculation receives the Modul 03 calculation prepared by the caller and the
    ''' shared load combination object from frmModProp. Output and graphics point to the Modul 13
    ''' calculation.
    ''' </summary>
    Private Sub StatikM13Initialisieren(ByRef statikMBerechnungObj As StatikM13.StatikM13_Berechnung, _
                                        ByRef statikMAusgabeObj As StatikM13.StatikM13_Ausgabe, _
                                        ByRef StatikMGrafikObj As StatikM13.StatikM13_Grafik, _
                                        ByVal StatikM03BerechnungObj As StatikM03.StatikM03_Berechnung, _
                                        ByVal frmMainMDI As frm_MainMDI)
        With statikMBerechnungObj
            .DBCom = DBCom
            .Sprache = Sprache
            .Statik_DIN_AnhangF_Obj = frmMainMDI.statik_DIN_AnhangF_Obj
            .StatikM03_BerechnungObj = StatikM03BerechnungObj
            .LastfallKombinationObj = frmModulePropertiesClass.frmModProp.LastfallKombinationObj
        End With
        With statikMAusgabeObj
            .StatikM_Berechnung_Obj = statikMBerechnungObj
            .CurSachbearbeiter = frm_Sachbearbeiter.CurSachbearbeiter
            .AusgabeFormelObj = frmMainMDI.AusgabeFormelObj
        End With
        StatikMGrafikObj.StatikM_BerechnungObj = statikMBerechnungObj
    End Sub
    ''' <summary>
    ''' Same wiring as the Modul 13 helper, for the Modul 14 objects. It also receives a prepared
    ''' Modul 03 calculation and the shared load combination object.
    ''' </summary>
    Private Sub StatikM14Initialisieren(ByRef statikMBerechnungObj As StatikM14.StatikM14_Berechnung, _
                                        ByRef statikMAusgabeObj As StatikM14.StatikM14_Ausgabe, _
                                        ByRef StatikMGrafikObj As StatikM14.StatikM14_Grafik, _
                                        ByVal StatikM03BerechnungObj As StatikM03.StatikM03_Berechnung, _
                                        ByVal frmMainMDI As frm_MainMDI)
        With statikMBerechnungObj
            .DBCom = DBCom
            .Sprache = Sprache
            .Statik_DIN_AnhangF_Obj = frmMainMDI.statik_DIN_AnhangF_Obj
            .StatikM03_BerechnungObj = StatikM03BerechnungObj
            .LastfallKombinationObj = frmModulePropertiesClass.frmModProp.LastfallKombinationObj
        End With
        With statikMAusgabeObj
            .StatikM_Berechnung_Obj = statikMBerechnungObj
            .CurSachbearbeiter = frm_Sachbearbeiter.CurSachbearbeiter
            .AusgabeFormelObj = frmMainMDI.AusgabeFormelObj
        End With
        StatikMGrafikObj.StatikM_BerechnungObj = statikMBerechnungObj
    End Sub
    ''' <summary>
    ''' Follows the Modul 14 pattern and adds the Duebelkreis object passed in by the caller to the
    ''' 14a calculation.
    ''' </summary>
    Private Sub StatikM14aInitialisieren(ByRef StatikMBerechnungObj As StatikM14_a.StatikM14a_Berechnung, _
                                         ByRef StatikMAusgabeObj As StatikM14_a.StatikM14a_Ausgabe, _
                                         ByRef StatikMGrafikObj As StatikM14_a.StatikM14a_Grafik, _
                                         ByVal StatikM03BerechnungObj As StatikM03.StatikM03_Berechnung, _
                                         ByVal StatikDuebelkreisObj As Statik_Anschluesse.Duebelkreis, _
                                         ByVal frmMainMDI As frm_MainMDI)
        With StatikMBerechnungObj
            .DBCom = DBCom
            .Sprache = Sprache
            .Statik_DIN_AnhangF_Obj = frmMainMDI.statik_DIN_AnhangF_Obj
            .Statik_Duebelkreis_Obj = StatikDuebelkreisObj
            .StatikM03_BerechnungObj = StatikM03BerechnungObj
            .LastfallKombinationObj = frmModulePropertiesClass.frmModProp.LastfallKombinationObj
        End With
        With StatikMAusgabeObj
            .StatikM_Berechnung_Obj = StatikMBerechnungObj
            .CurSachbearbeiter = frm_Sachbearbeiter.CurSachbearbeiter
            .AusgabeFormelObj = frmMainMDI.AusgabeFormelObj
        End With
        StatikMGrafikObj.StatikM_BerechnungObj = StatikMBerechnungObj
    End Sub
    ''' <summary>
    ''' Modul 13 calculation and graphics without an output object. Only the Modul 15 factory uses
    ''' it, and there the Modul 15 output takes the role of the output.
    ''' </summary>
    Private Sub StatikM13BerechnungInitialisieren(ByRef statikMBerechnungObj As StatikM13.StatikM13_Berechnung, _
                                                ByRef statikMGrafikObj As StatikM13.StatikM13_Grafik, _
                                                ByVal statikM03BerechnungObj As StatikM03.StatikM03_Berechnung, _
                                                ByVal frmMainMDI As frm_MainMDI)
        With statikMBerechnungObj
            .DBCom = DBCom
            .Sprache = Sprache
            .Statik_DIN_AnhangF_Obj = frmMainMDI.statik_DIN_AnhangF_Obj
            .StatikM03_BerechnungObj = statikM03BerechnungObj
            .LastfallKombinationObj = frmModulePropertiesClass.frmModProp.LastfallKombinationObj
        End With
        statikMGrafikObj.StatikM_BerechnungObj = statikMBerechnungObj
    End Sub
    ''' <summary>
    ''' Modul 15 has no calculation of its own. Its output works on the Modul 13 calculation it is
    ''' handed, together with the shared load combination object and the current Sachbearbeiter.
    ''' </summary>
    Private Sub StatikM15Initialisieren(ByRef statikMAusgabeObj As StatikM15.StatikM15_Ausgabe, _
                                        ByVal statikM13BerechnungObj As StatikM13.StatikM13_Berechnung, _
                                        ByVal frmMainMDI As frm_MainMDI)
        With statikMAusgabeObj
            .StatikM13_Berechnung_Obj = statikM13BerechnungObj
            .CurSachbearbeiter = frm_Sachbearbeiter.CurSachbearbeiter
            .AusgabeFormelObj = frmMainMDI.AusgabeFormelObj
            .LastfallKombinationObj = frmModulePropertiesClass.frmModProp.LastfallKombinationObj
        End With
    End Sub
    ''' <summary>
    ''' Only the output object of Modul 0601 is filled here; the calculation argument is left as it
    ''' arrives. getNewFrmMod0601 passes the form's own calculation object as that argument.
    ''' </summary>
    Private Sub StatikM0601Initialisieren(ByRef statikMBerechnungObj As StatikM0601.StatikM0601_Berechnung, _
                                        ByRef statikMAusgabeObj As StatikM0601.StatikM0601_Ausgabe, _
                                        ByVal frmMainMDI As frm_MainMDI)
        With statikMBerechnungObj
        End With
        With statikMAusgabeObj
            .CurSachbearbeiter = frm_Sachbearbeiter.CurSachbearbeiter
            .AusgabeFormelObj = frmMainMDI.AusgabeFormelObj
            .LastfallKombinationObj = frmModulePropertiesClass.frmModProp.LastfallKombinationObj
        End With
    End Sub

#Region "Flachdach oder Pfettenverlegung (für Pultdachverlegung)"
    ''' <summary>
    ''' Creates and wires the Modul 01 objects, then gives the form the calculation and output, this
    ''' instance and the button colours. The graphics object is linked to the calculation but is not
    ''' handed to the form.
    ''' </summary>
    Private Function getNewFrmMod01EC(ByVal frmMainMDI As frm_MainMDI) As frm_Modul01
        'Form: frm_Modul01   'Modul 01
        Dim statikMBerechnungObj As New StatikM01.StatikM01_Berechnung
        Dim statikMAusgabeObj As New StatikM01.StatikM01_Ausgabe
        Dim StatikMGrafikObj As New StatikM01.StatikM01_Grafik
        StatikM01Initialisieren(statikMBerechnungObj, statikMAusgabeObj, StatikMGrafikObj, frmMainMDI)
        Dim obj As New frm_Modul01
        With obj
            .StatikM_Berechnung_Obj = statikMBerechnungObj
            .StatikM_Ausgabe_Obj = statikMAusgabeObj
            .ModulInitialisierenObj = Me
            .frmMainMDI = frmMainMDI
            .GlobalBackroundColor = frmModulePropertiesClass.frmModProp.GlobalBackroundColor
            .VM_TreeVerwaltenObj = frmModulePropertiesClass.frmModProp.VM_TreeVerwaltenObj
            .TextBoxVerwaltungObj = frmModulePropertiesClass.frmModProp.TextBoxVerwaltungObj
            .ComboBoxVerwaltenObj = frmModulePropertiesClass.frmModProp.ComboBoxVerwaltenObj
            .MovingButtonColor = frmModulePropertiesClass.ButtonColors.MovingButtonColor
            .ActivatedButtonColor = frmModulePropertiesClass.ButtonColors.ActivatedButtonColor
        End With
        Return obj
    End Function
#End Region
#Region "Flachdach oder Pfettenverlegung (für Pultdachverlegung)"
    ''' <summary>
    ''' Same objects and wiring as getNewFrmMod01EC. Unlike that variant, the form gets no reference
    ''' to this instance.
    ''' </summary>
    Private Function getNewFrmMod01DIN(ByVal frmMainMDI As frm_MainMDI) As frm_Modul01_DIN
        'Form: frm_Modul01   'Modul 01
        Dim statikMBerechnungObj As New StatikM01.StatikM01_Berechnung
        Dim statikMAusgabeObj As New StatikM01.StatikM01_Ausgabe
        Dim StatikMGrafikObj As New StatikM01.StatikM01_Grafik
        StatikM01Initialisieren(statikMBerechnungObj, statikMAusgabeObj, StatikMGrafikObj, frmMainMDI)
        Dim obj As New frm_Modul01_DIN
        With obj
            .StatikM_Berechnung_Obj = statikMBerechnungObj
            .StatikM_Ausgabe_Obj = statikMAusgabeObj
            .frmMainMDI = frmMainMDI
            .GlobalBackroundColor = frmModulePropertiesClass.frmModProp.GlobalBackroundColor
            .VM_TreeVerwaltenObj = frmModulePropertiesClass.frmModProp.VM_TreeVerwaltenObj
            .TextBoxVerwaltungObj = frmModulePropertiesClass.frmModProp.TextBoxVerwaltungObj
            .ComboBoxVerwaltenObj = frmModulePropertiesClass.frmModProp.ComboBoxVerwaltenObj
            .MovingButtonColor = frmModulePropertiesClass.ButtonColors.MovingButtonColor
            .ActivatedButtonColor = frmModulePropertiesClass.ButtonColors.ActivatedButtonColor
        End With
        Return obj
    End Function
#End Region

#Region "Sturzverdoppelung (für Pfettenverlegung)"
    ''' <summary>
    ''' The form receives only the output object, through which the calculation is reachable, plus
    ''' connection, language, message box and this instance. No button colours are passed.
    ''' </summary>
    Private Function getNewFrmMod01_SOLLAVO(ByVal frmMainMDI As frm_MainMDI) As frm_Modul01_SOLLAVO

        'Form: frm_Modul01   'Modul 01
        Dim statikMBerechnungObj As New StatikM01.StatikM01_Berechnung
        Dim statikMAusgabeObj As New StatikM01.StatikM01_Ausgabe
        Dim StatikMGrafikObj As New StatikM01.StatikM01_Grafik
        StatikM01Initialisieren(statikMBerechnungObj, statikMAusgabeObj, StatikMGrafikObj, frmMainMDI)

        Dim obj As New frm_Modul01_SOLLAVO
        With obj
            .StatikM_Ausgabe_Obj = statikMAusgabeObj
            .MBox = frmMainMDI.MBox
            .DBCom = DBCom
            .Sprache = Sprache
            .ModulInitialisierenObj = Me
            .frmMainMDI = frmMainMDI
            .GlobalBackroundColor = frmModulePropertiesClass.frmModProp.GlobalBackroundColor
            .VM_TreeVerwaltenObj = frmModulePropertiesClass.frmModProp.VM_TreeVerwaltenObj
            .TextBoxVerwaltungObj = frmModulePropertiesClass.frmModProp.TextBoxVerwaltungObj
            .ComboBoxVerwaltenObj = frmModulePropertiesClass.frmModProp.ComboBoxVerwaltenObj
        End With
        Return obj

    End Function
#End Region

#Region "Pfettenverlegung mit berühren"
    ''' <summary>
    ''' Besides the Modul 01 objects, the form receives the height and width of the main window's
    ''' first panel, read at build time. ModulInitialisieren makes that panel visible for the same
    ''' FIRM value that selects this form.
    ''' </summary>
    Private Function getNewFrmMod01_GALDETRA(ByVal frmMainMDI As frm_MainMDI) As frm_Modul01_GALDETRA

        Dim statikMBerechnungObj As New StatikM01.StatikM01_Berechnung
        Dim statikMAusgabeObj As New StatikM01.StatikM01_Ausgabe
        Dim StatikMGrafikObj As New StatikM01.StatikM01_Grafik
        StatikM01Initialisieren(statikMBerechnungObj, statikMAusgabeObj, StatikMGrafikObj, frmMainMDI)

        Dim obj As New frm_Modul01_GALDETRA
        With obj
            .StatikM_Berechnung_Obj = statikMBerechnungObj
            .StatikM_Ausgabe_Obj = statikMAusgabeObj
            .ModulInitialisierenObj = Me
            .frmMainMDI_MainMDI_Panel1_Height = frmMainMDI.MainMDI_Panel1.Height
            .frmMainMDI_MainMDI_Panel1_Width = frmMainMDI.MainMDI_Panel1.Width
            .frmMainMDI = frmMainMDI
            .GlobalBackroundColor = frmModulePropertiesClass.frmModProp.GlobalBackroundColor
            .VM_TreeVerwaltenObj = frmModulePropertiesClass.frmModProp.VM_TreeVerwaltenObj
            .TextBoxVerwaltungObj = frmModulePropertiesClass.frmModProp.TextBoxVerwaltungObj
            .ComboBoxVerwaltenObj = frmModulePropertiesClass.frmModProp.ComboBoxVerwaltenObj
        End With
        Return obj

    End Function
#End Region

#End Region

#Region "Modul St01"
    ''' <summary>
    ''' No calculation objects are built for this module. Its AnhangF object comes from the shared
    ''' frmModProp, not from the main window as in the StatikM helpers.
    ''' </summary>
    Private Function getNewFrmModSt01(ByVal frmMainMDI As frm_MainMDI) As frm_Modul_St01
        Dim obj As New frm_Modul_St01
        With obj
            .frmMainMDI = frmMainMDI
            .TextBoxVerwaltungObj = frmModulePropertiesClass.frmModProp.TextBoxVerwaltungObj
            .ComboBoxVerwaltenObj = frmModulePropertiesClass.frmModProp.ComboBoxVerwaltenObj
            .DBCom = DBCom
            .Sprache = Sprache
            .Statik_DIN_AnhangF_Obj = frmModulePropertiesClass.frmModProp.Statik_DIN_AnhangF_Obj
            .MaterialVerwObj = frmModulePropertiesClass.frmModProp.MaterialVerwObj
        End With
        Return obj
    End Function
#End Region
#Region "Modul 03"
    ''' <summary>
    ''' Standard pattern: new calculation, output and graphics objects are wired by
    ''' StatikM03Initialisieren. All three, plus the shared managers and both button colours, are
    ''' handed to the form.
    ''' </summary>
    Private Function getNewFrmMod03(ByVal frmMainMDI As frm_MainMDI) As frm_Modul03
        Dim statikMBerechnungObj As New StatikM03.StatikM03_Berechnung
        Dim statikMAusgabeObj As New StatikM03.StatikM03_Ausgabe
        Dim StatikMGrafikObj As New StatikM03.StatikM03_Grafik
        StatikM03Initialisieren(statikMBerechnungObj, statikMAusgabeObj, StatikMGrafikObj, frmMainMDI)
        Dim obj As New frm_Modul03
        With obj
            .StatikM_Berechnung_Obj = statikMBerechnungObj
            .StatikM_Ausgabe_Obj = statikMAusgabeObj
            .StatikM_Grafik_Obj = StatikMGrafikObj
            .MaterialVerwObj = frmModulePropertiesClass.frmModProp.MaterialVerwObj
            .frmMainMDI = frmMainMDI
            .GlobalBackroundColor = frmModulePropertiesClass.frmModProp.GlobalBackroundColor
            .VM_TreeVerwaltenObj = frmModulePropertiesClass.frmModProp.VM_TreeVerwaltenObj
            .TextBoxVerwaltungObj = frmModulePropertiesClass.frmModProp.TextBoxVerwaltungObj
            .ComboBoxVerwaltenObj = frmModulePropertiesClass.frmModProp.ComboBoxVerwaltenObj
            .MovingButtonColor = frmModulePropertiesClass.ButtonColors.MovingButtonColor
            .ActivatedButtonColor = frmModulePropertiesClass.ButtonColors.ActivatedButtonColor
        End With
        Return obj
    End Function
    ''' <summary>
    ''' The variant form receives only the output object and the connection. The graphics object is
    ''' created and linked, but neither it nor the button colours reach the form.
    ''' </summary>
    Private Function getNewFrmMod03_SOLLAVO(ByVal frmMainMDI As frm_MainMDI) As frm_Modul03_SOLLAVO
        Dim statikMBerechnungObj As New StatikM03.StatikM03_Berechnung
        Dim statikMAusgabeObj As New StatikM03.StatikM03_Ausgabe
        Dim StatikMGrafikObj As New StatikM03.StatikM03_Grafik
        StatikM03Initialisieren(statikMBerechnungObj, statikMAusgabeObj, StatikMGrafikObj, frmMainMDI)
        Dim obj As New frm_Modul03_SOLLAVO
        With obj
            .StatikM_Ausgabe_Obj = statikMAusgabeObj
            .DBCom = DBCom
            .MaterialVerwObj = frmModulePropertiesClass.frmModProp.MaterialVerwObj
            .frmMainMDI = frmMainMDI
            .GlobalBackroundColor = frmModulePropertiesClass.frmModProp.GlobalBackroundColor
            .VM_TreeVerwaltenObj = frmModulePropertiesClass.frmModProp.VM_TreeVerwaltenObj
            .TextBoxVerwaltungObj = frmModulePropertiesClass.frmModProp.TextBoxVerwaltungObj
            .ComboBoxVerwaltenObj = frmModulePropertiesClass.frmModProp.ComboBoxVerwaltenObj
        End With
        Return obj
    End Function
    ''' <summary>
    ''' Gets all three objects like frm_Modul03, plus the connection and message box, but no button
    ''' colours.
    ''' </summary>
    Private Function getNewFrmMod03_PRIROTO(ByVal frmMainMDI As frm_MainMDI) As frm_Modul03_PRIROTO
        Dim statikMBerechnungObj As New StatikM03.StatikM03_Berechnung
        Dim statikMAusgabeObj As New StatikM03.StatikM03_Ausgabe
        Dim StatikMGrafikObj As New StatikM03.StatikM03_Grafik
        StatikM03Initialisieren(statikMBerechnungObj, statikMAusgabeObj, StatikMGrafikObj, frmMainMDI)
        Dim obj As New frm_Modul03_PRIROTO
        With obj
            .StatikM_Berechnung_Obj = statikMBerechnungObj
            .StatikM_Ausgabe_Obj = statikMAusgabeObj
            .StatikM_Grafik_Obj = StatikMGrafikObj
            .DBCom = DBCom
            .MaterialVerwObj = frmModulePropertiesClass.frmModProp.MaterialVerwObj
            .MBox = frmMainMDI.MBox
            .frmMainMDI = frmMainMDI
            .GlobalBackroundColor = frmModulePropertiesClass.frmModProp.GlobalBackroundColor
            .VM_TreeVerwaltenObj = frmModulePropertiesClass.frmModProp.VM_TreeVerwaltenObj
            .TextBoxVerwaltungObj = frmModulePropertiesClass.frmModProp.TextBoxVerwaltungObj
            .ComboBoxVerwaltenObj = frmModulePropertiesClass.frmModProp.ComboBoxVerwaltenObj
        End With
        Return obj
    End Function
#End Region
#Region "Modul 0303"
    ''' <summary>
    ''' The Modul 10 helper calculation must be prepared before StatikM0303Initialisieren hands it
    ''' to the 0303 calculation. The Modul 12 calculation is created with New and passed on without
    ''' further setup.
    ''' </summary>
    Private Function getNewFrmMod0303(ByVal frmMainMDI As frm_MainMDI) As frm_Modul0303
        'Form:  0303    'Modul 0303

        Dim statikMBerechnungObj As New StatikM0303.StatikM0303_Berechnung
        Dim statikMAusgabeObj As New StatikM0303.StatikM0303_Ausgabe
        Dim StatikMGrafikObj As New StatikM0303.StatikM0303_Grafik
        Dim StatikM10Obj As New StatikM10.StatikM10_Berechnung
        Dim StatikM12Obj As New StatikM12.StatikM12_Berechnung

        StatikM10BerechnungInitialisieren(StatikM10Obj, frmMainMDI)
        StatikM0303Initialisieren(statikMBerechnungObj, statikMAusgabeObj, StatikMGrafikObj, StatikM10Obj, StatikM12Obj, frmMainMDI)
        Dim obj As New frm_Modul0303
        With obj
            .StatikM_Berechnung_Obj = statikMBerechnungObj
            .StatikM_Ausgabe_Obj = statikMAusgabeObj
            .StatikM_Grafik_Obj = StatikMGrafikObj
            .MaterialVerwObj = frmModulePropertiesClass.frmModProp.MaterialVerwObj
            .frmMainMDI = frmMainMDI
            .GlobalBackroundColor = frmModulePropertiesClass.frmModProp.GlobalBackroundColor
            .VM_TreeVerwaltenObj = frmModulePropertiesClass.frmModProp.VM_TreeVerwaltenObj
            .TextBoxVerwaltungObj = frmModulePropertiesClass.frmModProp.TextBoxVerwaltungObj
            .ComboBoxVerwaltenObj = frmModulePropertiesClass.frmModProp.ComboBoxVerwaltenObj
            .MovingButtonColor = frmModulePropertiesClass.ButtonColors.MovingButtonColor
            .ActivatedButtonColor = frmModulePropertiesClass.ButtonColors.ActivatedButtonColor
        End With
        Return obj
    End Function
#End Region
#Region "Modul 05"
    ''' <summary>
    ''' The variant form receives the output object and connection, and also both button colours.
    ''' The calculation is reached through the output object.
    ''' </summary>
    Private Function getNewFrmMod05_SOLLAVO(ByVal frmMainMDI As frm_MainMDI) As frm_Modul05_SOLLAVO
        'Form: Modul 05
        Dim statikMBerechnungObj As New StatikM05.StatikM05_Berechnung
        Dim statikMAusgabeObj As New StatikM05.StatikM05_Ausgabe
        Dim StatikMGrafikObj As New StatikM05.StatikM05_Grafik
        StatikM05Initialisieren(statikMBerechnungObj, statikMAusgabeObj, StatikMGrafikObj, frmMainMDI)
        Dim obj As New frm_Modul05_SOLLAVO
        With obj
            .StatikM_Ausgabe_Obj = statikMAusgabeObj
            .DBCom = DBCom
            .MaterialVerwObj = frmModulePropertiesClass.frmModProp.MaterialVerwObj
            .frmMainMDI = frmMainMDI
            .GlobalBackroundColor = frmModulePropertiesClass.frmModProp.GlobalBackroundColor
            .VM_TreeVerwaltenObj = frmModulePropertiesClass.frmModProp.VM_TreeVerwaltenObj
            .TextBoxVerwaltungObj = frmModulePropertiesClass.frmModProp.TextBoxVerwaltungObj
            .ComboBoxVerwaltenObj = frmModulePropertiesClass.frmModProp.ComboBoxVerwaltenObj
            .MovingButtonColor = frmModulePropertiesClass.ButtonColors.MovingButtonColor
            .ActivatedButtonColor = frmModulePropertiesClass.ButtonColors.ActivatedButtonColor
        End With
        Return obj
    End Function
#End Region

#Region "Modul 06"
    ''' <summary>
    ''' Order matters here: the Modul 10 calculation is initialised before StatikM06Initialisieren
    ''' passes it into the Modul 06 calculation. The form then receives all three Modul 06 objects
    ''' and the button colours.
    ''' </summary>
    Private Function getNewFrmMod06(ByVal frmMainMDI As frm_MainMDI) As frm_Modul06
        'Form: Modul 06
        Dim statikMBerechnungObj As New StatikM06.StatikM06_Berechnung
        Dim statikMAusgabeObj As New StatikM06.StatikM06_Ausgabe
        Dim StatikMGrafikObj As New StatikM06.StatikM06_Grafik
        Dim StatikM10Obj As New StatikM10.StatikM10_Berechnung

        StatikM10BerechnungInitialisieren(StatikM10Obj, frmMainMDI)
        StatikM06Initialisieren(statikMBerechnungObj, statikMAusgabeObj, StatikMGrafikObj, StatikM10Obj, frmMainMDI)
        Dim obj As New frm_Modul06
        With obj
            .StatikM_Berechnung_Obj = statikMBerechnungObj
            .StatikM_Ausgabe_Obj = statikMAusgabeObj
            .StatikM_Grafik_Obj = StatikMGrafikObj
            .MaterialVerwObj = frmModulePropertiesClass.frmModProp.MaterialVerwObj
            .frmMainMDI = frmMainMDI
            .GlobalBackroundColor = frmModulePropertiesClass.frmModProp.GlobalBackroundColor
            .VM_TreeVerwaltenObj = frmModulePropertiesClass.frmModProp.VM_TreeVerwaltenObj
            .TextBoxVerwaltungObj = frmModulePropertiesClass.frmModProp.TextBoxVerwaltungObj
            .ComboBoxVerwaltenObj = frmModulePropertiesClass.frmModProp.ComboBoxVerwaltenObj
            .MovingButtonColor = frmModulePropertiesClass.ButtonColors.MovingButtonColor
            .ActivatedButtonColor = frmModulePropertiesClass.ButtonColors.ActivatedButtonColor
        End With
        Return obj
    End Function
    ''' <summary>
    ''' Same build order as getNewFrmMod06. The variant form receives only the output object and the
    ''' connection, with no button colours.
    ''' </summary>
    Private Function getNewFrmMod06_SOLLAVO(ByVal frmMainMDI As frm_MainMDI) As frm_Modul06_SOLLAVO
        'Form: Modul 06
        Dim statikMBerechnungObj As New StatikM06.StatikM06_Berechnung
        Dim statikMAusgabeObj As New StatikM06.StatikM06_Ausgabe
        Dim StatikMGrafikObj As New StatikM06.StatikM06_Grafik
        Dim StatikM10Obj As New StatikM10.StatikM10_Berechnung

        StatikM10BerechnungInitialisieren(StatikM10Obj, frmMainMDI)
        StatikM06Initialisieren(statikMBerechnungObj, statikMAusgabeObj, StatikMGrafikObj, StatikM10Obj, frmMainMDI)
        Dim obj As New frm_Modul06_SOLLAVO
        With obj
            .StatikM_Ausgabe_Obj = statikMAusgabeObj
            .DBCom = DBCom
            .MaterialVerwObj = frmModulePropertiesClass.frmModProp.MaterialVerwObj
            .frmMainMDI = frmMainMDI
            .GlobalBackroundColor = frmModulePropertiesClass.frmModProp.GlobalBackroundColor
            .VM_TreeVerwaltenObj = frmModulePropertiesClass.frmModProp.VM_TreeVerwaltenObj
            .TextBoxVerwaltungObj = frmModulePropertiesClass.frmModProp.TextBoxVerwaltungObj
            .ComboBoxVerwaltenObj = frmModulePropertiesClass.frmModProp.ComboBoxVerwaltenObj
        End With
        Return obj
    End Function
#End Region
#Region "Modul07"
    ''' <summary>
    ''' Standard pattern for Modul 07: all three objects and both button colours go to the form.
    ''' </summary>
    Private Function getNewFrmMod07(ByVal frmMainMDI As frm_MainMDI) As frm_Modul07
        'Form: frm_Modul07   'Modul 07
        Dim statikMBerechnungObj As New StatikM07.StatikM07_Berechnung
        Dim statikMAusgabeObj As New StatikM07.StatikM07_Ausgabe
        Dim StatikMGrafikObj As New StatikM07.StatikM07_Grafik
        StatikM07Initialisieren(statikMBerechnungObj, statikMAusgabeObj, StatikMGrafikObj, frmMainMDI)
        Dim obj As New frm_Modul07
        With obj
            .StatikM_Berechnung_Obj = statikMBerechnungObj
            .StatikM_Ausgabe_Obj = statikMAusgabeObj
            .StatikM_Grafik_Obj = StatikMGrafikObj
            .MaterialVerwObj = frmModulePropertiesClass.frmModProp.MaterialVerwObj
            .frmMainMDI = frmMainMDI
            .GlobalBackroundColor = frmModulePropertiesClass.frmModProp.GlobalBackroundColor
            .VM_TreeVerwaltenObj = frmModulePropertiesClass.frmModProp.VM_TreeVerwaltenObj
            .TextBoxVerwaltungObj = frmModulePropertiesClass.frmModProp.TextBoxVerwaltungObj
            .ComboBoxVerwaltenObj = frmModulePropertiesClass.frmModProp.ComboBoxVerwaltenObj
            .MovingButtonColor = frmModulePropertiesClass.ButtonColors.MovingButtonColor
            .ActivatedButtonColor = frmModulePropertiesClass.ButtonColors.ActivatedButtonColor
        End With
        Return obj
    End Function
#End Region
#Region "Modul 08"
    ''' <summary>
    ''' The form receives all three objects. StatikM08Initialisieren leaves output and graphics
    ''' unlinked to the calculation, so only the form holds all three together.
    ''' </summary>
    Private Function getNewFrmMod08(ByVal frmMainMDI As frm_MainMDI) As frm_Modul08
        'Form: frm_Modul08   'Modul 08
        Dim statikMBerechnungObj As New StatikM08.StatikM08_Berechnung
        Dim statikMAusgabeObj As New StatikM08.StatikM08_Ausgabe
        Dim StatikMGrafikObj As New StatikM08.StatikM08_Grafik
        StatikM08Initialisieren(statikMBerechnungObj, statikMAusgabeObj, StatikMGrafikObj, frmMainMDI)
        Dim obj As New frm_Modul08
        With obj
            .StatikM_Berechnung_Obj = statikMBerechnungObj
            .StatikM_Ausgabe_Obj = statikMAusgabeObj
            .StatikM_Grafik_Obj = StatikMGrafikObj
            .MaterialVerwObj = frmModulePropertiesClass.frmModProp.MaterialVerwObj
            .frmMainMDI = frmMainMDI
            .GlobalBackroundColor = frmModulePropertiesClass.frmModProp.GlobalBackroundColor
            .VM_TreeVerwaltenObj = frmModulePropertiesClass.frmModProp.VM_TreeVerwaltenObj
            .TextBoxVerwaltungObj = frmModulePropertiesClass.frmModProp.TextBoxVerwaltungObj
            .ComboBoxVerwaltenObj = frmModulePropertiesClass.frmModProp.ComboBoxVerwaltenObj
        End With
        Return obj
    End Function
    ''' <summary>
    ''' The variant form receives only the output object and the connection. Because
    ''' StatikM08Initialisieren sets no calculation on that output, this form gets no handle on the
    ''' calculation created here.
    ''' </summary>
    Private Function getNewFrmMod08_SOLLAVO(ByVal frmMainMDI As frm_MainMDI) As frm_Modul08_SOLLAVO
        Dim statikMBerechnungObj As New StatikM08.StatikM08_Berechnung
        Dim statikMAusgabeObj As New StatikM08.StatikM08_Ausgabe
        Dim StatikMGrafikObj As New StatikM08.StatikM08_Grafik
        StatikM08Initialisieren(statikMBerechnungObj, statikMAusgabeObj, StatikMGrafikObj, frmMainMDI)
        Dim obj As New frm_Modul08_SOLLAVO
        With obj
            .StatikM_Ausgabe_Obj = statikMAusgabeObj
            .DBCom = DBCom
            .MaterialVerwObj = frmModulePropertiesClass.frmModProp.MaterialVerwObj
            .frmMainMDI = frmMainMDI
            .GlobalBackroundColor = frmModulePropertiesClass.frmModProp.GlobalBackroundColor
            .VM_TreeVerwaltenObj = frmModulePropertiesClass.frmModProp.VM_TreeVerwaltenObj
            .TextBoxVerwaltungObj = frmModulePropertiesClass.frmModProp.TextBoxVerwaltungObj
            .ComboBoxVerwaltenObj = frmModulePropertiesClass.frmModProp.ComboBoxVerwaltenObj
        End With
        Return obj
    End Function
#End Region
#Region "Modul 09"
    ''' <summary>
    ''' Standard pattern for Modul 09, without button colours.
    ''' </summary>
    Private Function getNewFrmMod09(ByVal frmMainMDI As frm_MainMDI) As frm_Modul09
        'Form: frm_Modul09   'Modul 09
        Dim statikMBerechnungObj As New StatikM09.StatikM09_Berechnung
        Dim statikMAusgabeObj As New StatikM09.StatikM09_Ausgabe
        Dim StatikMGrafikObj As New StatikM09.StatikM09_Grafik
        StatikM09Initialisieren(statikMBerechnungObj, statikMAusgabeObj, StatikMGrafikObj, frmMainMDI)
        Dim obj As New frm_Modul09
        With obj
            .StatikM_Berechnung_Obj = statikMBerechnungObj
            .StatikM_Ausgabe_Obj = statikMAusgabeObj
            .StatikM_Grafik_Obj = StatikMGrafikObj
            .MaterialVerwObj = frmModulePropertiesClass.frmModProp.MaterialVerwObj
            .frmMainMDI = frmMainMDI
            .GlobalBackroundColor = frmModulePropertiesClass.frmModProp.GlobalBackroundColor
            .VM_TreeVerwaltenObj = frmModulePropertiesClass.frmModProp.VM_TreeVerwaltenObj
            .TextBoxVerwaltungObj = frmModulePropertiesClass.frmModProp.TextBoxVerwaltungObj
            .ComboBoxVerwaltenObj = frmModulePropertiesClass.frmModProp.ComboBoxVerwaltenObj
        End With
        Return obj
    End Function
    ''' <summary>
    ''' The variant form receives only the output object, which holds the calculation, and the
    ''' connection.
    ''' </summary>
    Private Function getNewFrmMod09_SOLLAVO(ByVal frmMainMDI As frm_MainMDI) As frm_Modul09_SOLLAVO
        'Form: frm_Modul09   'Modul 09
        Dim statikMBerechnungObj As New StatikM09.StatikM09_Berechnung
        Dim statikMAusgabeObj As New StatikM09.StatikM09_Ausgabe
        Dim StatikMGrafikObj As New StatikM09.StatikM09_Grafik
        StatikM09Initialisieren(statikMBerechnungObj, statikMAusgabeObj, StatikMGrafikObj, frmMainMDI)
        Dim obj As New frm_Modul09_SOLLAVO
        With obj
            .StatikM_Ausgabe_Obj = statikMAusgabeObj
            .DBCom = DBCom
            .MaterialVerwObj = frmModulePropertiesClass.frmModProp.MaterialVerwObj
            .frmMainMDI = frmMainMDI
            .GlobalBackroundColor = frmModulePropertiesClass.frmModProp.GlobalBackroundColor
            .VM_TreeVerwaltenObj = frmModulePropertiesClass.frmModProp.VM_TreeVerwaltenObj
            .TextBoxVerwaltungObj = frmModulePropertiesClass.frmModProp.TextBoxVerwaltungObj
            .ComboBoxVerwaltenObj = frmModulePropertiesClass.frmModProp.ComboBoxVerwaltenObj
        End With
        Return obj
    End Function

#End Region
#Region "Modul 10"
    ''' <summary>
    ''' Full Modul 10 wiring through StatikM10Initialisieren. This is the form used for every FIRM
    ''' value except the one with its own variant.
    ''' </summary>
    Private Function getNewFrmMod10(ByVal frmMainMDI As frm_MainMDI) As frm_Modul10
        'Form: frm_Modul10   'Modul 10
        Dim statikMBerechnungObj As New StatikM10.StatikM10_Berechnung
        Dim statikMAusgabeObj As New StatikM10.StatikM10_Ausgabe
        Dim StatikMGrafikObj As New StatikM10.StatikM10_Grafik
        StatikM10Initialisieren(statikMBerechnungObj, statikMAusgabeObj, StatikMGrafikObj, frmMainMDI)
        Dim obj As New frm_Modul10
        With obj
            .StatikM_Berechnung_Obj = statikMBerechnungObj
            .StatikM_Ausgabe_Obj = statikMAusgabeObj
            .StatikM_Grafik_Obj = StatikMGrafikObj
            .MaterialVerwObj = frmModulePropertiesClass.frmModProp.MaterialVerwObj
            .frmMainMDI = frmMainMDI
            .GlobalBackroundColor = frmModulePropertiesClass.frmModProp.GlobalBackroundColor
            .VM_TreeVerwaltenObj = frmModulePropertiesClass.frmModProp.VM_TreeVerwaltenObj
            .TextBoxVerwaltungObj = frmModulePropertiesClass.frmModProp.TextBoxVerwaltungObj
            .ComboBoxVerwaltenObj = frmModulePropertiesClass.frmModProp.ComboBoxVerwaltenObj
        End With
        Return obj
    End Function
    ''' <summary>
    ''' Unlike the other variant factories, this one passes all three objects as well as the
    ''' connection.
    ''' </summary>
    Private Function getNewFrmMod10_SOLLAVO(ByVal frmMainMDI As frm_MainMDI) As frm_Modul10_SOLLAVO
        'Form: frm_Modul10   'Modul 10
        Dim statikMBerechnungObj As New StatikM10.StatikM10_Berechnung
        Dim statikMAusgabeObj As New StatikM10.StatikM10_Ausgabe
        Dim StatikMGrafikObj As New StatikM10.StatikM10_Grafik
        StatikM10Initialisieren(statikMBerechnungObj, statikMAusgabeObj, StatikMGrafikObj, frmMainMDI)
        Dim obj As New frm_Modul10_SOLLAVO
        With obj
            .StatikM_Berechnung_Obj = statikMBerechnungObj
            .StatikM_Ausgabe_Obj = statikMAusgabeObj
            .StatikM_Grafik_Obj = StatikMGrafikObj
            .DBCom = DBCom
            .MaterialVerwObj = frmModulePropertiesClass.frmModProp.MaterialVerwObj
            .frmMainMDI = frmMainMDI
            .GlobalBackroundColor = frmModulePropertiesClass.frmModProp.GlobalBackroundColor
            .VM_TreeVerwaltenObj = frmModulePropertiesClass.frmModProp.VM_TreeVerwaltenObj
            .TextBoxVerwaltungObj = frmModulePropertiesClass.frmModProp.TextBoxVerwaltungObj
            .ComboBoxVerwaltenObj = frmModulePropertiesClass.frmModProp.ComboBoxVerwaltenObj
        End With
        Return obj
    End Function
#End Region
#Region "Modul 12"
    ''' <summary>
    ''' Standard pattern for Modul 12, including both button colours.
    ''' </summary>
    Private Function getNewFrmMod12(ByVal frmMainMDI As frm_MainMDI) As frm_Modul12
        'Form: frm_Modul12   'Modul 12
        Dim statikMBerechnungObj As New StatikM12.StatikM12_Berechnung
        Dim statikMAusgabeObj As New StatikM12.StatikM12_Ausgabe
        Dim StatikMGrafikObj As New StatikM12.StatikM12_Grafik
        StatikM12Initialisieren(statikMBerechnungObj, statikMAusgabeObj, StatikMGrafikObj, frmMainMDI)
        Dim obj As New frm_Modul12
        With obj
            .StatikM_Berechnung_Obj = statikMBerechnungObj
            .StatikM_Ausgabe_Obj = statikMAusgabeObj
            .StatikM_Grafik_Obj = StatikMGrafikObj
            .MaterialVerwObj = frmModulePropertiesClass.frmModProp.MaterialVerwObj
            .frmMainMDI = frmMainMDI
            .GlobalBackroundColor = frmModulePropertiesClass.frmModProp.GlobalBackroundColor
            .VM_TreeVerwaltenObj = frmModulePropertiesClass.frmModProp.VM_TreeVerwaltenObj
            .TextBoxVerwaltungObj = frmModulePropertiesClass.frmModProp.TextBoxVerwaltungObj
            .ComboBoxVerwaltenObj = frmModulePropertiesClass.frmModProp.ComboBoxVerwaltenObj
            .MovingButtonColor = frmModulePropertiesClass.ButtonColors.MovingButtonColor
            .ActivatedButtonColor = frmModulePropertiesClass.ButtonColors.ActivatedButtonColor
        End With
        Return obj
    End Function
    ''' <summary>
    ''' The variant form receives only the output object and the connection.
    ''' </summary>
    Private Function getNewFrmMod12_SOLLAVO(ByVal frmMainMDI As frm_MainMDI) As frm_Modul12_SOLLAVO
        Dim statikMBerechnungObj As New StatikM12.StatikM12_Berechnung
        Dim statikMAusgabeObj As New StatikM12.StatikM12_Ausgabe
        Dim StatikMGrafikObj As New StatikM12.StatikM12_Grafik
        StatikM12Initialisieren(statikMBerechnungObj, statikMAusgabeObj, StatikMGrafikObj, frmMainMDI)
        Dim obj As New frm_Modul12_SOLLAVO
        With obj
            .StatikM_Ausgabe_Obj = statikMAusgabeObj
            .DBCom = DBCom
            .MaterialVerwObj = frmModulePropertiesClass.frmModProp.MaterialVerwObj
            .frmMainMDI = frmMainMDI
            .GlobalBackroundColor = frmModulePropertiesClass.frmModProp.GlobalBackroundColor
            .VM_TreeVerwaltenObj = frmModulePropertiesClass.frmModProp.VM_TreeVerwaltenObj
            .TextBoxVerwaltungObj = frmModulePropertiesClass.frmModProp.TextBoxVerwaltungObj
            .ComboBoxVerwaltenObj = frmModulePropertiesClass.frmModProp.ComboBoxVerwaltenObj
        End With
        Return obj
    End Function

#End Region
#Region "Modul 13"
    ''' <summary>
    ''' A Modul 03 calculation is built and initialised first, because StatikM13Initialisieren gives
    ''' it to the Modul 13 calculation. The form gets only the Modul 13 objects, not the Modul 03
    ''' one.
    ''' </summary>
    Private Function getNewFrmMod13(ByVal frmMainMDI As frm_MainMDI) As frm_Modul13
        'Form: frm_Modul13   'Modul 13
        Dim statikMBerechnungObj As New StatikM13.StatikM13_Berechnung
        Dim statikMAusgabeObj As New StatikM13.StatikM13_Ausgabe
        Dim StatikMGrafikObj As New StatikM13.StatikM13_Grafik
        Dim StatikM03Obj As New StatikM03.StatikM03_Berechnung

        StatikM03BerechnungInitialisieren(StatikM03Obj, frmMainMDI)
        StatikM13Initialisieren(statikMBerechnungObj, statikMAusgabeObj, StatikMGrafikObj, _
                                StatikM03Obj, _
                                frmMainMDI)

        Dim obj As New frm_Modul13
        With obj
            .StatikM_Berechnung_Obj = statikMBerechnungObj
            .StatikM_Ausgabe_Obj = statikMAusgabeObj
            .StatikM_Grafik_Obj = StatikMGrafikObj
            .MaterialVerwObj = frmModulePropertiesClass.frmModProp.MaterialVerwObj
            .frmMainMDI = frmMainMDI
            .GlobalBackroundColor = frmModulePropertiesClass.frmModProp.GlobalBackroundColor
            .VM_TreeVerwaltenObj = frmModulePropertiesClass.frmModProp.VM_TreeVerwaltenObj
            .TextBoxVerwaltungObj = frmModulePropertiesClass.frmModProp.TextBoxVerwaltungObj
            .ComboBoxVerwaltenObj = frmModulePropertiesClass.frmModProp.ComboBoxVerwaltenObj
            .MovingButtonColor = frmModulePropertiesClass.ButtonColors.MovingButtonColor
            .ActivatedButtonColor = frmModulePropertiesClass.ButtonColors.ActivatedButtonColor
        End With
        Return obj
    End Function
    ''' <summary>
    ''' Same build order as getNewFrmMod13. The variant form gets the output object, connection and
    ''' the Tab4 object from frmModProp.
    ''' </summary>
    Private Function getNewFrmMod13_SOLLAVO(ByVal frmMainMDI As frm_MainMDI) As frm_Modul13_SOLLAVO
        Dim statikMBerechnungObj As New StatikM13.StatikM13_Berechnung
        Dim statikMAusgabeObj As New StatikM13.StatikM13_Ausgabe
        Dim StatikMGrafikObj As New StatikM13.StatikM13_Grafik
        Dim StatikM03Obj As New StatikM03.StatikM03_Berechnung

        StatikM03BerechnungInitialisieren(StatikM03Obj, frmMainMDI)
        StatikM13Initialisieren(statikMBerechnungObj, statikMAusgabeObj, StatikMGrafikObj, _
                                StatikM03Obj, _
                                frmMainMDI)

        Dim obj As New frm_Modul13_SOLLAVO
        With obj
            .StatikM_Ausgabe_Obj = statikMAusgabeObj
            .MaterialVerwObj = frmModulePropertiesClass.frmModProp.MaterialVerwObj
            .Statik_DIN1052_Abs7_1_2_Tab4_Obj = frmModulePropertiesClass.frmModProp.Statik_DIN1052_Abs7_1_2_Tab4_Obj
            .frmMainMDI = frmMainMDI
            .DBCom = DBCom
            .GlobalBackroundColor = frmModulePropertiesClass.frmModProp.GlobalBackroundColor
            .VM_TreeVerwaltenObj = frmModulePropertiesClass.frmModProp.VM_TreeVerwaltenObj
            .TextBoxVerwaltungObj = frmModulePropertiesClass.frmModProp.TextBoxVerwaltungObj
            .ComboBoxVerwaltenObj = frmModulePropertiesClass.frmModProp.ComboBoxVerwaltenObj
        End With
        Return obj
    End Function
#End Region
#Region "Modul 14"
    ''' <summary>
    ''' Same Modul 03 dependency as Modul 13. The form additionally gets the Tab4 object from
    ''' frmModProp and both button colours.
    ''' </summary>
    Private Function getNewFrmMod14(ByVal frmMainMDI As frm_MainMDI) As frm_Modul14
        'Form: frm_Modul14   'Modul 14
        Dim statikMBerechnungObj As New StatikM14.StatikM14_Berechnung
        Dim statikMAusgabeObj As New StatikM14.StatikM14_Ausgabe
        Dim StatikMGrafikObj As New StatikM14.StatikM14_Grafik
        Dim StatikM03Obj As New StatikM03.StatikM03_Berechnung

        StatikM03BerechnungInitialisieren(StatikM03Obj, frmMainMDI)
        StatikM14Initialisieren(statikMBerechnungObj, statikMAusgabeObj, StatikMGrafikObj, _
                                StatikM03Obj, _
                                frmMainMDI)

        Dim obj As New frm_Modul14
        With obj
            .StatikM_Berechnung_Obj = statikMBerechnungObj
            .StatikM_Ausgabe_Obj = statikMAusgabeObj
            .StatikM_Grafik_Obj = StatikMGrafikObj
            .MaterialVerwObj = frmModulePropertiesClass.frmModProp.MaterialVerwObj
            .Statik_DIN1052_Abs7_1_2_Tab4_Obj = frmModulePropertiesClass.frmModProp.Statik_DIN1052_Abs7_1_2_Tab4_Obj
            .frmMainMDI = frmMainMDI
            .GlobalBackroundColor = frmModulePropertiesClass.frmModProp.GlobalBackroundColor
            .VM_TreeVerwaltenObj = frmModulePropertiesClass.frmModProp.VM_TreeVerwaltenObj
            .TextBoxVerwaltungObj = frmModulePropertiesClass.frmModProp.TextBoxVerwaltungObj
            .ComboBoxVerwaltenObj = frmModulePropertiesClass.frmModProp.ComboBoxVerwaltenObj
            .MovingButtonColor = frmModulePropertiesClass.ButtonColors.MovingButtonColor
            .ActivatedButtonColor = frmModulePropertiesClass.ButtonColors.ActivatedButtonColor
        End With
        Return obj
    End Function
    ''' <summary>
    ''' The variant form gets the output object, the Tab4 object and the connection, but no button
    ''' colours.
    ''' </summary>
    Private Function getNewFrmMod14_SOLLAVO(ByVal frmMainMDI As frm_MainMDI) As frm_Modul14_SOLLAVO
        'Form: frm_Modul14   'Modul 14
        Dim statikMBerechnungObj As New StatikM14.StatikM14_Berechnung
        Dim statikMAusgabeObj As New StatikM14.StatikM14_Ausgabe
        Dim StatikMGrafikObj As New StatikM14.StatikM14_Grafik
        Dim StatikM03Obj As New StatikM03.StatikM03_Berechnung

        StatikM03BerechnungInitialisieren(StatikM03Obj, frmMainMDI)
        StatikM14Initialisieren(statikMBerechnungObj, statikMAusgabeObj, StatikMGrafikObj, _
                                StatikM03Obj, _
                                frmMainMDI)

        Dim obj As New frm_Modul14_SOLLAVO
        With obj
            .StatikM_Ausgabe_Obj = statikMAusgabeObj
            .MaterialVerwObj = frmModulePropertiesClass.frmModProp.MaterialVerwObj
            .Statik_DIN1052_Abs7_1_2_Tab4_Obj = frmModulePropertiesClass.frmModProp.Statik_DIN1052_Abs7_1_2_Tab4_Obj
            .frmMainMDI = frmMainMDI
            .DBCom = DBCom
            .GlobalBackroundColor = frmModulePropertiesClass.frmModProp.GlobalBackroundColor
            .VM_TreeVerwaltenObj = frmModulePropertiesClass.frmModProp.VM_TreeVerwaltenObj
            .TextBoxVerwaltungObj = frmModulePropertiesClass.frmModProp.TextBoxVerwaltungObj
            .ComboBoxVerwaltenObj = frmModulePropertiesClass.frmModProp.ComboBoxVerwaltenObj
        End With
        Return obj
    End Function
    ''' <summary>
    ''' The Duebelkreis object is created new and not set up further here. It reaches only the 14a
    ''' calculation, after the Modul 03 calculation has been prepared.
    ''' </summary>
    Private Function getNewFrmMod14_a(ByVal frmMainMDI As frm_MainMDI) As frm_Modul14_a
        'Form: frm_Modul14_a   'Modul 14_a
        Dim statikMBerechnungObj As New StatikM14_a.StatikM14a_Berechnung
        Dim statikMAusgabeObj As New StatikM14_a.StatikM14a_Ausgabe
        Dim StatikMGrafikObj As New StatikM14_a.StatikM14a_Grafik
        Dim StatikM03Obj As New StatikM03.StatikM03_Berechnung

        StatikM03BerechnungInitialisieren(StatikM03Obj, frmMainMDI)
        Dim StatikDuebelkreisObj As New Statik_Anschluesse.Duebelkreis
        StatikM14aInitialisieren(statikMBerechnungObj, statikMAusgabeObj, StatikMGrafikObj, _
                                StatikM03Obj, _
                                StatikDuebelkreisObj, _
                                frmMainMDI)

        Dim obj As New frm_Modul14_a
        With obj
            .StatikM_Berechnung_Obj = statikMBerechnungObj
            .StatikM_Ausgabe_Obj = statikMAusgabeObj
            .StatikM_Grafik_Obj = StatikMGrafikObj
            .MaterialVerwObj = frmModulePropertiesClass.frmModProp.MaterialVerwObj
            .Statik_DIN1052_Abs7_1_2_Tab4_Obj = frmModulePropertiesClass.frmModProp.Statik_DIN1052_Abs7_1_2_Tab4_Obj
            .frmMainMDI = frmMainMDI
            .GlobalBackroundColor = frmModulePropertiesClass.frmModProp.GlobalBackroundColor
            .VM_TreeVerwaltenObj = frmModulePropertiesClass.frmModProp.VM_TreeVerwaltenObj
            .TextBoxVerwaltungObj = frmModulePropertiesClass.frmModProp.TextBoxVerwaltungObj
            .ComboBoxVerwaltenObj = frmModulePropertiesClass.frmModProp.ComboBoxVerwaltenObj
            .MovingButtonColor = frmModulePropertiesClass.ButtonColors.MovingButtonColor
            .ActivatedButtonColor = frmModulePropertiesClass.ButtonColors.ActivatedButtonColor
        End With
        Return obj
    End Function
#End Region
#Region "Modul 15"
    ''' <summary>
    ''' Build order: the Modul 03 calculation first, then the Modul 13 calculation that uses it,
    ''' then the Modul 15 output that uses the Modul 13 calculation. Each step needs the object of
    ''' the step before. The form receives the Modul 13 calculation and graphics together with the
    ''' Modul 15 output.
    ''' </summary>
    Private Function getNewFrmMod15(ByVal frmMainMDI As frm_MainMDI) As frm_Modul15
        'Form: frm_Modul15   'Modul 15
        Dim StatikM15AusgabeObj As New StatikM15.StatikM15_Ausgabe
        Dim StatikM13BerechnungObj As New StatikM13.StatikM13_Berechnung
        Dim StatikM13GrafikObj As New StatikM13.StatikM13_Grafik
        Dim StatikM03BerechnungObj As New StatikM03.StatikM03_Berechnung
        StatikM03BerechnungInitialisieren(StatikM03BerechnungObj, frmMainMDI)
        StatikM13BerechnungInitialisieren(StatikM13BerechnungObj, StatikM13GrafikObj, StatikM03BerechnungObj, frmMainMDI)

        StatikM15Initialisieren(StatikM15AusgabeObj, StatikM13BerechnungObj, frmMainMDI)
        Dim obj As New frm_Modul15
        With obj
            .StatikM13_Berechnung_Obj = StatikM13BerechnungObj
            .StatikM15_Ausgabe_Obj = StatikM15AusgabeObj
            .StatikM13_Grafik_Obj = StatikM13GrafikObj
            .MaterialVerwObj = frmModulePropertiesClass.frmModProp.MaterialVerwObj
            .frmMainMDI = frmMainMDI
            .GlobalBackroundColor = frmModulePropertiesClass.frmModProp.GlobalBackroundColor
            .VM_TreeVerwaltenObj = frmModulePropertiesClass.frmModProp.VM_TreeVerwaltenObj
            .TextBoxVerwaltungObj = frmModulePropertiesClass.frmModProp.TextBoxVerwaltungObj
            .ComboBoxVerwaltenObj = frmModulePropertiesClass.frmModProp.ComboBoxVerwaltenObj
        End With
        Return obj
    End Function
#End Region
#Region "Modul 0601"
    ''' <summary>
    ''' The constructor receives FIRM, the input and output language codes, a fixed "D", and the
    ''' current timber and load norm identifiers with their KennungNAD values. All of these are read
    ''' once, at build time.
    ''' </summary>
    Private Function getNewFrmMod0601(ByVal frmMainMDI As frm_MainMDI) As frm_Modul0601
        'Form: frm_Modul0601   'Modul 0601 Kippstabilität
        Dim obj As New frm_Modul0601(FIRM, _
                                    Sprache.LandesKennungInput, _
                                    Sprache.LandesKennungOutput, _
                                    "D", _
                                    NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER, _
                                    NormEinstellungenClass.CurrentNorm.KennungNAD_EC5, _
                                    NormEinstellungenClass.CurrentNorm.NormKennung_LOADS, _
                                    NormEinstellungenClass.CurrentNorm.KennungNAD_EC1)
        With obj
            .MaterialVerwObj = frmModulePropertiesClass.frmModProp.MaterialVerwObj
            .frmMainMDI = frmMainMDI
            .GlobalBackroundColor = frmModulePropertiesClass.frmModProp.GlobalBackroundColor
            .VM_TreeVerwaltenObj = frmModulePropertiesClass.frmModProp.VM_TreeVerwaltenObj
            .TextBoxVerwaltungObj = frmModulePropertiesClass.frmModProp.TextBoxVerwaltungObj
            .ComboBoxVerwaltenObj = frmModulePropertiesClass.frmModProp.ComboBoxVerwaltenObj
            Dim statikMAusgabeObj As New StatikM0601.StatikM0601_Ausgabe
            ' The form's own calculation property is passed ByRef. For a property argument, VB
            ' copies the value in and writes it back after the call. The new output object is
            ' assigned to the form afterwards.
            StatikM0601Initialisieren(.StatikM0601_Berechnung_Obj, statikMAusgabeObj, frmMainMDI)
            .StatikM0601_Ausgabe_Obj = statikMAusgabeObj
            ' frm_Modul0601_Initialize runs last, after every property and the output object are
            ' in place.
            .frm_Modul0601_Initialize()
        End With
        Return obj
    End Function
#End Region

#End Region

End Class
