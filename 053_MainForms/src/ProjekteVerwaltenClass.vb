' Creates, saves under a new name, opens and reads project databases for the main MDI window, and
' hands all position work to the PositionenVerwaltenClass instance in PositionVerwaltenObj.
' ProjektNeu and ProjektSpeichernUnter ask for a target file and both go through
' SetNewProjectParas. That method derives the project name from the path, builds the new database
' from the template or from the current project file, and stores the name, creation date and
' project flag. ProjectRead fills CurProject from the database, converts it and rebuilds the
' product tree and structure. PositionVerwaltenObj is used without a Nothing check, so it must be
' assigned before these methods run.
Option Strict On

Imports System.IO
Imports MainMenuProjekt
Imports SteuerelementeVerwalten
Imports DateiVerwaltung
Imports DemoModus

Public Class ProjekteVerwaltenClass
Inherits ProjekteVerwaltenOberklasse

    ''' <summary>
    ''' When set to True, SetNewProjectParas shows message boxes with the source and target database
    ''' paths before it creates the database.
    ''' </summary>
    Private debug As Boolean = False
    Public Property PositionVerwaltenObj As PositionenVerwaltenClass

    ''' <summary>
    ''' Relative template file name; MyPath &amp; PROJECT_TEMPLATE is the database copied for each
    ''' new project that is not a copy.
    ''' </summary>
    Private _PROJECT_TEMPLATE As String
    Public Property PROJECT_TEMPLATE() As String
        Get
            Return _PROJECT_TEMPLATE
        End Get
        Set(ByVal value As String)
            _PROJECT_TEMPLATE = value
        End Set
    End Property


    ''' <summary>
    ''' Returns False, with nothing changed, when the position data check refuses or the file dialog
    ''' is cancelled; otherwise it returns True after the new database is set up and the tree is
    ''' loaded.
    ''' </summary>
    Public Overrides Function ProjektNeu(ByRef ProjekteVerwaltenManagerObj As MainForms.ProjekteUndPositionenVerwaltenManager) _
    As Boolean
        If Not PositionVerwaltenObj.continue_AfterDataCheck(ProjekteVerwaltenManagerObj) Then
            Return False
        End If

        ' The dialog key is the last two characters of SingleModulKey plus "ProjectNew", e.g.
        ' "ABC12" gives "12ProjectNew", and an empty key gives just "ProjectNew".
        If frmMainMDI.DialogDateiNeuOK(Right(SingleModulKey, 2) & "ProjectNew") Then
            ' An open position is closed only when a calc module exists and a position name is
            ' set, before the project file changes under it.
            If Not (IsNothing(ModulInitialisierenClass.CurCalModul) Or PositionenVerwaltenClass.CurPosition.CurPosProperties.PositionName = "") Then
                PositionVerwaltenObj.PositionSchliessen( _
                frmMainMDI, frmSTRUCTURE, frmPosVerwaltung, ProjekteVerwaltenManagerObj, False)
            End If
            Dim SelectedFile As String = frmMainMDI.SaveFileDialog.FileName
            Dim SelectedDirectory As String = _
            AllgemeineRoutinen.DateiHandling.getSelectedDirectory(frmMainMDI.SaveFileDialog.FileName)
            ' ProjectCopy False means the new database is created from the template, not from the
            ' current project.
            SetNewProjectParas(SelectedFile, SelectedDirectory, False)
            ProjektTreeVerwaltenObj.get_ModulStructureIntoProductTree(frmSTRUCTURE)
        Else
            Return False
        End If

        If SingleModulKey <> "" Then
            PositionVerwaltenObj.HandlePositionOfSimpleStructure(frmMainMDI, frmSTRUCTURE, frmPosVerwaltung)
        End If

        frmMainMDI.set_ProgramName()
        MainMDIFormEigenschaftenSetzenFuerProjektNeuUndOeffnen()
        Return True
    End Function


    Protected Overrides Sub SetNewProjectParas(ByVal SelectedFile As String, ByVal SelectedDirectory As String, ByVal ProjectCopy As Boolean, Optional ByVal warXml As Boolean = True)
        ' The name is the file name without directory or extension. For "C:\Proj\Halle.mdb" with
        ' directory "C:\Proj" (length 7), the start is 9 and the length is 17 - 8 - 4 = 5, giving
        ' "Halle". The directory must have no trailing separator and the file name must contain a
        ' dot; otherwise the length is wrong or negative and Mid fails.
        CurProject.ProjectName = Mid(SelectedFile, Len(SelectedDirectory) + 2, Len(SelectedFile) - (Len(SelectedDirectory) + 1) - _
        (Len(SelectedFile) - InStrRev(SelectedFile, ".") + 1))
        frmPosVerwaltung.grp_PositionProperties.Text = CurProject.ProjectName
        CurProject.Description = ""
        ' Keeps the previous project file so the copy branch can duplicate it after FileName has
        ' been overwritten.
        Dim Mem_FileName As String = CurProject.FileName
        CurProject.FileName = SelectedFile
        CurProject.FileDirectory = SelectedDirectory

        If Not ProjectCopy Then
            If debug Then
                MessageBox.Show("MyPath & PROJECT_TEMPLATE: " & MyPath & PROJECT_TEMPLATE)
                MessageBox.Show(".FileName: " & CurProject.FileName)
            End If
            Dateiverwaltung01.NeueProjektDatenbankAnlegen(MyPath & PROJECT_TEMPLATE, CurProject.FileName, DBCom)
            ' Resets the attributes the new file may carry over from the template, such as
            ' read-only, so the database can be written.
            File.SetAttributes(CurProject.FileName, FileAttributes.Normal)

        Else ' ProjectCopy = True
            If debug Then
                MessageBox.Show("Mem_FileName: " & Mem_FileName)
                MessageBox.Show(".FileName: " & CurProject.FileName)
            End If
            Dateiverwaltung01.NeueProjektDatenbankAnlegen(Mem_FileName, CurProject.FileName, DBCom)
        End If

        If SingleModulKey = "" Then
            DBCom.ProjektEigenschaftSetzen("ProjektName", CurProject.ProjectName)
            ' The creation date is stored as text in day-month-year order with dashes.
            DBCom.ProjektEigenschaftSetzen("ErstellungsDatum", Today.ToString("dd-MM-yyyy"))
        Else
            DBCom.ProjektEigenschaftSetzen("ProjektName", CurProject.ProjectName)
            DBCom.ProjektEigenschaftSetzen("ErstellungsDatum", Today.ToString("dd-MM-yyyy"))
        End If
        ' Hands the updated project to the database layer before the project flag is set under the
        ' new name.
        DBCom.CurProject = CurProject
        ' Entered in the project list under its name and marked, so the next start opens it.
        DBCom.ProjektFlagEntfernen()
        DBCom.ProjektFlagSetzen(CurProject.ProjectName)
    End Sub

    ''' <summary>
    ''' The data check runs only when a project is loaded. Choosing the current file again exits
    ''' without any change and without updating the program name.
    ''' </summary>
    Public Overrides Sub ProjektSpeichernUnter(ByVal konvertiereDatenFormat As Boolean, ByRef ProjekteVerwaltenManagerObj As MainForms.ProjekteUndPositionenVerwaltenManager, Optional ByVal warXml As Boolean = True)
        If CurProject.ProjectName <> "" Then
            If Not PositionVerwaltenObj.continue_AfterDataCheck(ProjekteVerwaltenManagerObj) Then
                Exit Sub
            End If
        End If
        If frmMainMDI.DialogDateiNeuOK(Right(SingleModulKey, 2) & "ProjectSaveAs") Then
            If frmMainMDI.SaveFileDialog.FileName = CurProject.FileName Then
                Exit Sub
            End If
            Dim SelectedFile As String = frmMainMDI.SaveFileDialog.FileName
            Dim SelectedDirectory As String = _
            AllgemeineRoutinen.DateiHandling.getSelectedDirectory(frmMainMDI.SaveFileDialog.FileName)
            ' Without a single module, the current project file is copied. In single-module mode,
            ' a fresh template database is created and the open position is then written into it
            ' by SavePosition.
            If SingleModulKey = "" Then
                SetNewProjectParas(SelectedFile, SelectedDirectory, True)
            Else
                SetNewProjectParas(SelectedFile, SelectedDirectory, False)
            End If
            If Not (IsNothing(PositionenVerwaltenClass.CurPosition.CurPosProperties.PositionName) Or _
            PositionenVerwaltenClass.CurPosition.CurPosProperties.PositionName = "") Then
                PositionVerwaltenObj.SavePosition()
            End If
        End If
        frmMainMDI.set_ProgramName()
    End Sub

    ''' <summary>
    ''' Reads no file itself and always returns True. In single-module mode it opens the position
    ''' named "SinglePosition" and then sets the title and form state.
    ''' </summary>
    Public Overrides Function ProjektOeffnen(ByVal ProjekteVerwaltenManagerObj As ProjekteUndPositionenVerwaltenManager) _
    As Boolean

        If SingleModulKey <> "" Then
            Dim SinglePosition As PrivateClassPositionenVerwalten
            SinglePosition = PositionenVerwaltenOberklasse.get_PositionByName("SinglePosition")
            PositionVerwaltenObj.PositionOeffnen(SinglePosition, frmMainMDI, frmSTRUCTURE, frmPosVerwaltung, _
            ProjekteVerwaltenManagerObj, False)
        End If

        frmMainMDI.set_ProgramName()
        MainMDIFormEigenschaftenSetzenFuerProjektNeuUndOeffnen()
        Return True
    End Function


    ''' <summary>
    ''' The parameter holds the full project file path: it becomes FileName, and the directory is
    ''' derived from it.
    ''' </summary>
    Public Overrides Sub ProjectRead(ByVal FileDirectory As String)
        DBCom.ProjektDatenbankenInitialisieren(FileDirectory)

        Dim tmpProjektVersion As String = VersionsKonverterObj.get_ProjectTemplateVersion()

        '~~~> Variablen für Projekteigenschaften deklarieren
        Dim Tab_ProjektData As DataTable
        Dim tmpSql As String
        ' These three template versions keep all properties as columns of one row. Other versions
        ' store key/value rows (ProjektEigenschaft, Wert). Both paths read Rows(0), so an empty
        ' result fails.
        If tmpProjektVersion = "V-SOLLAVO-30-07-2007" Or tmpProjektVersion = "V-TORDETRO-30-07-2007" Or _
            tmpProjektVersion = "V-PRIROTO-30-07-2007" Then
            tmpSql = "SELECT * FROM Tab_ProjektEigenschaften;"
            Tab_ProjektData = MyDBCom.DBCommands.getDataTableFromDB(tmpSql, DBCom.ConProjectDB)
            CurProject.ProjectName = CStr(Tab_ProjektData.Rows(0).Item("ProjektName"))
            frmPosVerwaltung.grp_PositionProperties.Text = CurProject.ProjectName
            CurProject.FileDirectory = AllgemeineRoutinen.DateiHandling.get_FileDirectoryByVal(FileDirectory)
            CurProject.FileName = FileDirectory
            ' A DBNull description becomes an empty string.
            CurProject.Description = CStr(IIf(IsDBNull(Tab_ProjektData.Rows(0).Item("ProjektBeschreibung")), _
                "", Tab_ProjektData.Rows(0).Item("ProjektBeschreibung")))
        Else
            tmpSql = "SELECT * FROM Tab_ProjektEigenschaften WHERE ProjektEigenschaft='ProjektName';"
            Tab_ProjektData = MyDBCom.DBCommands.getDataTableFromDB(tmpSql, DBCom.ConProjectDB)
            CurProject.ProjectName = CStr(Tab_ProjektData.Rows(0).Item("Wert"))
            frmPosVerwaltung.grp_PositionProperties.Text = CurProject.ProjectName
            CurProject.FileDirectory = AllgemeineRoutinen.DateiHandling.get_FileDirectoryByVal(FileDirectory)
            CurProject.FileName = FileDirectory

            tmpSql = "SELECT * FROM Tab_ProjektEigenschaften WHERE ProjektEigenschaft='ProjektBeschreibung';"
            Tab_ProjektData = MyDBCom.DBCommands.getDataTableFromDB(tmpSql, DBCom.ConProjectDB)
            CurProject.Description = CStr(IIf(IsDBNull(Tab_ProjektData.Rows(0).Item("Wert")), _
                "", Tab_ProjektData.Rows(0).Item("Wert")))
        End If
        ' Conversion runs once CurProject is filled from the stored data and before DBCom receives
        ' it.
        VersionsKonverterObj.ProjektInAktuelleVersionKonvertieren(CurProject)
        DBCom.CurProject = CurProject
        ProjektTreeVerwaltenObj.get_ModulStructureIntoProductTree(frmSTRUCTURE)
        PositionVerwaltenObj.ProjektStrukturLesen(frmSTRUCTURE)
        ' Disposes the form of the previously active module before the new project is shown.
        If Not IsNothing(ModulInitialisierenClass.CurModul.CurForm) Then ModulInitialisierenClass.CurModul.CurForm.Dispose()
        ' With FileName "C:\Proj\Halle.mdb" and FileDirectory "C:\Proj", Right takes 17 - 7 - 1 =
        ' 9 characters, so the title ends in "Halle(Halle.mdb)".
        frmMainMDI.Text = PROGRAMM_NAME & " - " & CurProject.ProjectName & _
        "(" & Right(CurProject.FileName, Len(CurProject.FileName) - _
        Len(CurProject.FileDirectory) - 1) & ")"
        frmPosVerwaltung.grp_PositionProperties.Text = CurProject.ProjectName
    End Sub


End Class
