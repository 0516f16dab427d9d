' A dialog that names a project and picks its save file, either for a new project or for saving
' the current one under another name. The mode depends on whether the current module key is
' "Dialog02". The caller must set DBCom, MBox, TextBoxVerwaltungObj, frmMainMDI and the manager
' before showing the dialog, because Load and the handlers use them without checks.
' btn_Directory_Click fills SelectedFile and SelectedDirectory through the main form's dialogs.
' btn_OK_Click then copies the name, description and file into the current project, writes it to
' an XML file or to a database built from a template, and marks it in DBCom.
Imports MyDBCom.DBCommands
Imports MyControls
Imports SteuerelementeVerwalten
Imports ProjektDateiLesenSchreibenMitXml

Imports System.IO

Public Class frm_Dialog02

#Region "Variables"

    Private _DBCom As MyDBCom.DBCommands
    Public Property DBCom() As MyDBCom.DBCommands
        Get
            Return _DBCom
        End Get
        Set(ByVal value As MyDBCom.DBCommands)
            ' Setting this also refreshes _MyPath from the new object, so assigning Nothing throws
            ' a NullReferenceException when MyPath is read.
            _DBCom = value
            _MyPath = DBCom.MyPath
        End Set
    End Property

    Private _MyPath As String
    ''' <summary>
    ''' Changes only through the DBCom setter; in new-project mode it prefixes the database template
    ''' path.
    ''' </summary>
    Public ReadOnly Property MyPath() As String
        Get
            Return _MyPath
        End Get
    End Property

    Private _GlobalBackroundColor As Color
    ''' <summary>
    ''' Read once in Load, so a colour set after the form has loaded is not applied.
    ''' </summary>
    Public Property GlobalBackroundColor() As Drawing.Color
        Get
            Return _GlobalBackroundColor
        End Get
        Set(ByVal value As Drawing.Color)
            _GlobalBackroundColor = value
        End Set
    End Property

    Private _MBox As MyMsgBox.ClassMyMsgBox
    ''' <summary>
    ''' Its message 1000 is the confirmation shown when the entered project name already exists.
    ''' </summary>
    Public Property MBox() As MyMsgBox.ClassMyMsgBox
        Get
            Return _MBox
        End Get
        Set(ByVal value As MyMsgBox.ClassMyMsgBox)
            _MBox = value
        End Set
    End Property

    Private _TextBoxVerwaltungObj As TextBoxVerwaltung
    ''' <summary>
    ''' Needed as early as Load, which passes the directory box through TextBoxesChange.
    ''' </summary>
    Public Property TextBoxVerwaltungObj() As TextBoxVerwaltung
        Get
            Return _TextBoxVerwaltungObj
        End Get
        Set(ByVal value As TextBoxVerwaltung)
            _TextBoxVerwaltungObj = value
        End Set
    End Property

    Private _frmMainMDI As frm_MainMDI
    Public Property frmMainMDI() As frm_MainMDI
        Get
            Return _frmMainMDI
        End Get
        Set(ByVal value As frm_MainMDI)
            _frmMainMDI = value
        End Set
    End Property 'Instanz der Hauptform

    Private _ProjekteUndPositionenVerwaltenManagerObj As ProjekteUndPositionenVerwaltenManager
    Public Property ProjekteUndPositionenVerwaltenManagerObj() As ProjekteUndPositionenVerwaltenManager
        Get
            Return _ProjekteUndPositionenVerwaltenManagerObj
        End Get
        Set(ByVal value As ProjekteUndPositionenVerwaltenManager)
            _ProjekteUndPositionenVerwaltenManagerObj = value
        End Set
    End Property

    Private _ProjectDateiSchreibenObj As ProjektDateiSchreiben
    ''' <summary>
    ''' A new writer replaces this on each OK click that takes the XML path, so it holds the writer
    ''' from the last such save.
    ''' </summary>
    Public ReadOnly Property ProjectDateiSchreibenObj() As ProjektDateiSchreiben
        Get
            Return _ProjectDateiSchreibenObj
        End Get
    End Property

    Private _XMLDatenhaltung As Boolean
    ''' <summary>
    ''' The XML path is taken only when this flag and the manager's IsFileXml are both True;
    ''' otherwise the project goes into a database file.
    ''' </summary>
    Public Property XMLDatenhaltung As Boolean
        Get
            Return _XMLDatenhaltung
        End Get
        Set(value As Boolean)
            _XMLDatenhaltung = value
        End Set
    End Property

    Dim SelectedFile As String 'Name deer Ausgewählten Datenbank
    Dim SelectedDirectory As String 'Directoryname

#End Region

#Region "Allgemeine Projekrabwichklung"
    Private Sub frm_Dialog02_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.BackColor = Me.GlobalBackroundColor

        '******** allgemeine Befehle*************
        btn_OK.Enabled = False

        'Hinzufügen des Event Handles für die Komponenten
        Dim MyCon As Control
        ' Only direct children of the form are scanned, so a MyTextBox inside a panel or group box
        ' gets no handlers and is also skipped by ContinueCheck.
        For Each MyCon In Me.Controls
            If TypeOf (MyCon) Is MyTextBox Then
                Dim myFrmCon As MyTextBox = CType(MyCon, MyTextBox)

                AddHandler myFrmCon.TextChanged, AddressOf TBoxD02TextChanged
                AddHandler myFrmCon.Leave, AddressOf TBoxD02Leave

            End If
        Next
        '************************

        'Setzen der Defaut-Werte

        txt_SelectedDirectory.Text = ""
        ' The text is cleared after the handlers are attached, so TextChanged only fires if the
        ' box held text. These explicit calls run the same checks when it was already empty.
        ' ContinueCheck is not called here, so OK stays disabled until a box raises an event.
        TextBoxVerwaltungObj.TextBoxesChange(Me.txt_SelectedDirectory)
        LokalCheck(Me.txt_SelectedDirectory)
        Me.frmMainMDI.SET_ErrorProvider(Me.txt_SelectedDirectory, Me.txt_SelectedDirectory.ErrorNr)

        SelectedDirectory = ""
        SelectedFile = ""

    End Sub

    Private Sub btn_Directory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Directory.Click
        '***********
        '22.09.07 OK
        '***********

        frmMainMDI.FolderBrowserDialog.RootFolder = Environment.SpecialFolder.MyComputer
        ' The chosen folder is only provisional: if the save dialog below succeeds,
        ' SelectedDirectory and the text box are overwritten with values derived from the file.
        If frmMainMDI.FolderBrowserDialog.ShowDialog = Windows.Forms.DialogResult.OK Then

            SelectedDirectory = frmMainMDI.FolderBrowserDialog.SelectedPath
            txt_SelectedDirectory.Text = SelectedDirectory

        End If

        Dim MyInput As String
        ' The key selects the mode: "Dialog02" means a new project, and any other key means
        ' save-as. The same test is repeated in btn_OK_Click.
        If ModulInitialisierenClass.CurModul.Key = "Dialog02" Then
            MyInput = "ProjectNew"
        Else
            MyInput = "ProjectSaveAs"
        End If

        If frmMainMDI.DialogDateiNeuOK(MyInput) Then
            SelectedFile = frmMainMDI.SaveFileDialog.FileName

            'Setzen des Aktuellen Verzeichnis
            SelectedDirectory = AllgemeineRoutinen.DateiHandling.getSelectedDirectory(SelectedFile)

            ' The box shows the full file name, not just the directory, and this raises
            ' TextChanged, so the box is validated again.
            txt_SelectedDirectory.Text = frmMainMDI.SaveFileDialog.FileName

            ' Enabled here directly, whatever ErrorNr the boxes currently hold.
            btn_OK.Enabled = True
        End If

    End Sub

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        '***********
        '21.09.07 OK
        '***********

        'Check ob Projekt existiert
        If ProjekteVerwaltenOberklasse.check_ExistProject(Me.txt_ProjektBezeichnung.Text, DBCom) = True Then
            ' Only an explicit No stops here, before any project state is changed. btn_OK sets no
            ' DialogResult, so the dialog stays open for another name.
            If Me.MBox.ShowMyMessage(1000) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        'Übertragen der Werte in den aktuellen Modul-Projectreference
        ProjekteVerwaltenOberklasse.CurProject.ProjectName = Me.txt_ProjektBezeichnung.Text
        ' The position form's group caption shows the new project name immediately.
        Me.frmMainMDI.frmPosVerwaltung.grp_PositionProperties.Text = ProjekteVerwaltenOberklasse.CurProject.ProjectName

        ProjekteVerwaltenOberklasse.CurProject.Description = Me.txt_ProjektBeschreibung.Text

        'interim speicherung des vorherigen Speicherortes für Dialog02 (SAve as)
        Dim MyTemplate As String = ProjekteVerwaltenOberklasse.CurProject.FileName
        ' The previous file name was saved in MyTemplate first. In save-as mode with database
        ' storage it is the source copied into the new file.
        ProjekteVerwaltenOberklasse.CurProject.FileName = SelectedFile
        ProjekteVerwaltenOberklasse.CurProject.FileDirectory = SelectedDirectory


        ProjekteUndPositionenVerwaltenManagerObj.FilePath = ProjekteVerwaltenOberklasse.CurProject.FileName
        If ProjekteUndPositionenVerwaltenManagerObj.IsFileXml And XMLDatenhaltung Then
            If ModulInitialisierenClass.CurModul.Key = "Dialog02" Then
                _ProjectDateiSchreibenObj = New ProjektDateiSchreiben(ProjekteVerwaltenOberklasse.CurProject.FileName)
                ' SetAttributes resets the file's attributes to Normal, for example clearing
                ' read-only; it throws if no file exists at that path.
                File.SetAttributes(ProjekteVerwaltenOberklasse.CurProject.FileName, FileAttributes.Normal)
            Else
                _ProjectDateiSchreibenObj = New ProjektDateiSchreiben(ProjekteVerwaltenOberklasse.CurProject.FileName)
            End If
            ' In this branch the name goes into the file through the writer, whereas the database
            ' branch sets it through DBCom. The description below goes through DBCom in both
            ' branches.
            ProjectDateiSchreibenObj.aktualisiereProjektName(ProjekteVerwaltenOberklasse.CurProject.ProjectName)
        Else
            If ModulInitialisierenClass.CurModul.Key = "Dialog02" Then
                'Die Benennung der Datenbank übernimmt unser Datenmodul (Dateiverwalten01)
                DateiVerwaltung.Dateiverwaltung01.NeueProjektDatenbankAnlegen(Me.MyPath + ProjekteUndPositionenVerwaltenManagerObj.ProjektVerwaltenObj.PROJECT_TEMPLATE, ProjekteVerwaltenOberklasse.CurProject.FileName, DBCom)
                File.SetAttributes(ProjekteVerwaltenOberklasse.CurProject.FileName, FileAttributes.Normal)
            Else
                'Die Benennung der Datenbank übernimmt unser Datenmodul (Dateiverwalten01)
                DateiVerwaltung.Dateiverwaltung01.NeueProjektDatenbankAnlegen(MyTemplate, ProjekteVerwaltenOberklasse.CurProject.FileName, DBCom)
            End If
            'Anmerkung der Speicherdatei (ist bei Dialog02 bereis hier aktualisiert)
            DBCom.ProjektEigenschaftSetzen("ProjektName", ProjekteVerwaltenOberklasse.CurProject.ProjectName)
        End If

        'Setzen der Spezifischen Projekteigenschaften                       
        DBCom.ProjektEigenschaftSetzen("ProjektBeschreibung", ProjekteVerwaltenOberklasse.CurProject.Description)

        ' Assigned after the property calls above, and before the flag calls below use the project
        ' name.
        DBCom.CurProject = ProjekteVerwaltenOberklasse.CurProject
        ' Entered in the project list under its name and marked, so the next start opens it.
        DBCom.ProjektFlagEntfernen()
        DBCom.ProjektFlagSetzen(ProjekteVerwaltenOberklasse.CurProject.ProjectName)
        Me.frmMainMDI.set_ProgramName()
        ' Closes the dialog with OK only once the project is written.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

#End Region

#Region "Private Event Procedures"
    ''' <summary>
    ''' The order matters: LokalCheck may change ErrorNr before SET_ErrorProvider displays it, and
    ''' ContinueCheck reads the final value.
    ''' </summary>
    Private Sub TBoxD02TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        '***********
        '28.09.07 OK
        '***********

        Dim myTBox As MyTextBox = CType(sender, MyTextBox)
        TextBoxVerwaltungObj.TextBoxesChange(myTBox)

        LokalCheck(myTBox)
        Me.frmMainMDI.SET_ErrorProvider(myTBox, myTBox.ErrorNr)
        ContinueCheck()

    End Sub

    ''' <summary>
    ''' Same sequence as TBoxD02TextChanged, but the manager is told the box was left rather than
    ''' changed.
    ''' </summary>
    Private Sub TBoxD02Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        '***********
        '28.09.07 OK
        '***********

        Dim myTBox As MyTextBox = CType(sender, MyTextBox)
        TextBoxVerwaltungObj.TextBoxesLeave(myTBox)

        LokalCheck(myTBox)
        Me.frmMainMDI.SET_ErrorProvider(myTBox, myTBox.ErrorNr)
        ContinueCheck()


    End Sub

    ''' <summary>
    ''' Boxes are visited in Controls order; each zero enables OK, and the first nonzero disables it
    ''' and stops. For ErrorNr values 0, 0, 4, OK is enabled twice, then disabled, so it ends
    ''' disabled. With no MyTextBox at all, the state is left unchanged.
    ''' </summary>
    Private Sub ContinueCheck()
        '*************
        '21.09.07 OK
        '*************


        Dim MyCon As Control
        Dim myTB As MyTextBox
        For Each MyCon In Me.Controls
            If TypeOf (MyCon) Is MyTextBox Then
                myTB = CType(MyCon, MyTextBox)
                If myTB.ErrorNr = 0 Then
                    btn_OK.Enabled = True
                Else
                    btn_OK.Enabled = False
                    Exit For
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Only the directory box is affected, and only code 3 becomes 4. Other boxes and other codes
    ''' pass unchanged. Both values are nonzero, so ContinueCheck keeps OK disabled either way.
    ''' </summary>
    Private Sub LokalCheck(ByVal TBox As MyTextBox)
        '************
        '21.09.07 OK
        '************

        If TBox Is (Me.txt_SelectedDirectory) Then
            If TBox.ErrorNr = 3 Then
                TBox.ErrorNr = 4
            End If
        End If

    End Sub
#End Region


End Class
