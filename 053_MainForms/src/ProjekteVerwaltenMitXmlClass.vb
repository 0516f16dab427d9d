' Runs the project operations new, open, save-as and read against an XML project file instead of
' the project database. ProjektNeu and both ProjektSpeichernUnter variants choose a target file,
' then SetNewProjectParas derives the project name from the path, creates the XML file from the
' template or from the previous file, and hands the writer object to the position manager.
' ProjectRead does the reverse: it builds a reader, fills the shared CurProject and rebuilds the
' structure tree. KonvertiereDatenformat copies positions and their input sets from database
' tables into an XML file. PositionVerwaltenObj must be assigned before any of these run, because
' each one uses it directly.
Option Explicit On

Imports MyDBCom

''' <summary>
''' Klasse die das Öffnen,Neu,Speichern..von Projekten über eine Xml-Datei (statt über die DB)
''' steuert 
''' </summary>
Public Class ProjekteVerwaltenMitXmlClass
    Inherits ProjekteVerwaltenOberklasse
    ''' <summary>
    ''' When True, SetNewProjectParas shows the file name, writer path and project name in message
    ''' boxes.
    ''' </summary>
    Private debug As Boolean = False
    ''' <summary>
    ''' File name of the project template; SetNewProjectParas appends it to MyPath as the source
    ''' when a new project is not a copy.
    ''' </summary>
    Private _PROJECT_TEMPLATE_XML As String
    ''' <summary>
    ''' Position manager that receives this class's reader and writer objects, so positions are read
    ''' from and written to the same XML file as the project.
    ''' </summary>
    Private _PositionVerwaltenObj As PositionenVerwaltenMitXmlClass
    ''' <summary>
    ''' Created only in ProjectRead and replaced on every call to it.
    ''' </summary>
    Private _ProjektDateiLesenObj As ProjektDateiLesenSchreibenMitXml.ProjektDateiLesen
    ''' <summary>
    ''' Created in KonvertiereDatenformat, passed to NeueProjektXmlAnlegen in SetNewProjectParas,
    ''' then handed to the position manager.
    ''' </summary>
    Private _ProjektDateiSchreibenObj As ProjektDateiLesenSchreibenMitXml.ProjektDateiSchreiben


    Public Property PROJECT_TEMPLATE_XML() As String
        Get
            Return _PROJECT_TEMPLATE_XML
        End Get
        Set(ByVal Value As String)
            _PROJECT_TEMPLATE_XML = Value
        End Set
    End Property
    Public Property PositionVerwaltenObj() As PositionenVerwaltenMitXmlClass
        Get
            Return _PositionVerwaltenObj
        End Get

        Set(ByVal value As PositionenVerwaltenMitXmlClass)
            _PositionVerwaltenObj = value
        End Set
    End Property
    Public ReadOnly Property ProjektDateiLesenObj() As ProjektDateiLesenSchreibenMitXml.ProjektDateiLesen
        Get
            Return _ProjektDateiLesenObj
        End Get
    End Property
    Public ReadOnly Property ProjektDateiSchreibenObj() As ProjektDateiLesenSchreibenMitXml.ProjektDateiSchreiben
        Get
            Return _ProjektDateiSchreibenObj
        End Get
    End Property

    ''' <summary>
    ''' Returns False when the pending-data check refuses or the new-file dialog is cancelled;
    ''' otherwise closes any open position, creates the file from the template and returns True.
    ''' </summary>
    Public Overrides Function ProjektNeu(ByRef ProjekteVerwaltenManagerObj As ProjekteUndPositionenVerwaltenManager) As Boolean
        Dim SelectedDirectory As String
        Dim SelectedFile As String

        If PositionVerwaltenObj.continue_AfterDataCheck(ProjekteVerwaltenManagerObj) = False Then
            Return False
        End If

        ' The dialog key is the last two characters of SingleModulKey followed by "ProjectNew";
        ' with an empty key it is just "ProjectNew".
        If frmMainMDI.DialogDateiNeuOK(Right(Me.SingleModulKey, 2) & "ProjectNew") Then

            ' The open position is closed only when a calculation module is loaded and a position
            ' name is set, so the new project does not start with a position from the old one.
            If Not (IsNothing(ModulInitialisierenClass.CurCalModul) Or _
                    PositionenVerwaltenMitXmlClass.CurPosition.CurPosProperties.PositionName = "") Then
                PositionVerwaltenObj.PositionSchliessen(frmMainMDI, _
                                  frmSTRUCTURE, _
                                  frmPosVerwaltung, _
                                  ProjekteVerwaltenManagerObj, False)
            End If

            SelectedFile = frmMainMDI.SaveFileDialog.FileName
            SelectedDirectory = AllgemeineRoutinen.DateiHandling.getSelectedDirectory(SelectedFile)
            ProjekteVerwaltenManagerObj.FilePath = SelectedFile
            ' ProjectCopy False makes SetNewProjectParas build the new XML from MyPath plus
            ' PROJECT_TEMPLATE_XML.
            SetNewProjectParas(SelectedFile, SelectedDirectory, False)

            ' Runs after SetNewProjectParas so the tree is built for the new CurProject.
            ProjektTreeVerwaltenObj.get_ModulStructureIntoProductTree(frmSTRUCTURE)
        Else
            Return False
        End If

        ' A non-empty SingleModulKey means the simple structure's position is set up at once.
        If Me.SingleModulKey <> "" Then
            PositionVerwaltenObj.HandlePositionOfSimpleStructure(frmMainMDI, _
                         frmSTRUCTURE, _
                         frmPosVerwaltung)
        End If

        frmMainMDI.set_ProgramNameFromXml()
        MainMDIFormEigenschaftenSetzenFuerProjektNeuUndOeffnen()
        Return True
    End Function


    ''' <summary>
    ''' Rebuilds an XML project from the project database. A new writer is made for xmlName. For
    ''' each row of Tab_ProjektVerwaltung, database nulls become "", 0 or False. The position's
    ''' properties are written, then its Tab_PosDaten row is turned into input sets.
    ''' </summary>
    Public Sub KonvertiereDatenformat(ByVal xmlName As String, ByVal createNew As Boolean)
        Dim dtTabelle As DataTable
        Dim strCommand As String
        Dim CurPosName As String
        Dim DatasetObj As Object
        Dim SetnumbersInt, i As Integer

        _ProjektDateiSchreibenObj = New ProjektDateiLesenSchreibenMitXml.ProjektDateiSchreiben _
                                    (xmlName, createNew)

        ''''''''''''''''''''''''''' Projekt konvertieren
        strCommand = "SELECT * FROM Tab_ProjektVerwaltung;"
        dtTabelle = DBCommands.getDataTableFromDB(strCommand, DBCom.ConProjectDB)

        Dim objData As StructurenDefinieren.SructurenDefInterface.PrivatePositionDataSetForXml


        For Each DatasetObj In dtTabelle.Rows
            objData = New StructurenDefinieren.SructurenDefInterface.PrivatePositionDataSetForXml
            ''''''''''''''''''''''' read Properties '''''''''''''''''''''''''
            objData.CurPosProperties.PositionName = CStr(DatasetObj.Item("PositionName"))
            ' IIf evaluates both branches, so each null is replaced with the default before CStr,
            ' CInt or CBool converts it.
            objData.CurPosProperties.ModulIndex = CStr(IIf(IsDBNull(DatasetObj.Item("ModulIndex")), "", DatasetObj.Item("ModulIndex")))
            objData.CurPosProperties.Description = CStr(IIf(IsDBNull(DatasetObj.Item("PosBeschreibung")), "", DatasetObj.Item("PosBeschreibung")))
            objData.CurPosProperties.StatusBerechnung = CInt(IIf(IsDBNull(DatasetObj.Item("StatusBerechnung")), 0, DatasetObj.Item("StatusBerechnung")))
            objData.CurPosProperties.StatusNachweis = CInt(IIf(IsDBNull(DatasetObj.Item("StatusNachweis")), 0, DatasetObj.Item("StatusNachweis")))
            objData.CurPosProperties.ErgebnisText = CStr(IIf(IsDBNull(DatasetObj.Item("ErgebnisText")), "", DatasetObj.Item("ErgebnisText")))
            objData.CurPosProperties.StatusFlag = CBool(IIf(IsDBNull(DatasetObj.Item("StatusFlag")), False, DatasetObj.Item("StatusFlag")))

            CurPosName = objData.CurPosProperties.PositionName
            ProjektDateiSchreibenObj.aktuallisierePositionEigenschaften( _
                    objData.CurPosProperties.PositionName, _
                    objData.CurPosProperties.ModulIndex, _
                    objData.CurPosProperties.Description, _
                    objData.CurPosProperties.StatusBerechnung, _
                    objData.CurPosProperties.StatusNachweis, _
                    objData.CurPosProperties.ErgebnisText, _
                    objData.CurPosProperties.StatusFlag)

            '''''''''''''''''''''''''''''''''''''''InputDatasets'''''''''''''''''''''''''''''''''''''
            strCommand = "SELECT * FROM Tab_PosDaten WHERE PositionName='" & Replace(CurPosName, "'", "''") & "';"
            ' The query above doubles single quotes in the position name, so A'1 becomes A''1
            ' inside the SQL literal.
            dtTabelle = DBCommands.getDataTableFromDB(strCommand, DBCom.ConProjectDB)
            '########### find out how many InputSaets available #########################
            SetnumbersInt = dtTabelle.Columns.Count - 1
            ' The first column is skipped and every other column becomes one input set. For
            ' example, 5 columns give SetnumbersInt 4 and sets 0 to 3, which take their names from
            ' columns 1 to 4.
            ReDim objData.EingabeDaten.Saetze(SetnumbersInt - 1)

            For i = 0 To SetnumbersInt - 1
                With objData.EingabeDaten.Saetze(i)
                    .Name = dtTabelle.Columns(i + 1).Caption
                    .Beschreibung = ""
                    ' Each value comes from the first returned row only, which requires at least
                    ' one Tab_PosDaten row for the position. A null value becomes "".
                    .Wert = CStr(IIf(IsDBNull(dtTabelle.Rows(0).Item(objData.EingabeDaten.Saetze(i).Name)), "", dtTabelle.Rows(0).Item(objData.EingabeDaten.Saetze(i).Name)))
                End With
            Next
            ' All input sets of the current position are written in one call after the array is
            ' filled.
            ProjektDateiSchreibenObj.aktualisiereEingabeSaetze(objData)
        Next

        '''''''''''''''''''''''''' virtuelle Klassen read from DB '''''''''''''''
        If FIRM = "RENSAVIK" Then
            strCommand = "SELECT * FROM rensavikTab_Aufbauten"
            dtTabelle = DBCommands.getDataTableFromDB(strCommand, DBCom.ConProgrDB)
            For Each DatasetObj In dtTabelle.Rows

            Next
        End If

    End Sub

    ''' <summary>
    ''' Sets the shared CurProject to the chosen file and creates the XML file in one of three ways:
    ''' from the template, as a copy of the previous file (ProjectCopy with warXml), or by the
    ''' overload that takes only the target. It then writes the project properties and publishes
    ''' CurProject to DBCom.
    ''' </summary>
    Protected Overrides Sub SetNewProjectParas(ByVal SelectedFile As String, _
                                                  ByVal SelectedDirectory As String, _
                                                  ByVal ProjectCopy As Boolean, _
                                                  Optional ByVal warXml As Boolean = True)
        Dim Backuppath As String

        'CurProject
        CurProject.ProjectName = Mid(SelectedFile, Len(SelectedDirectory) + 2, Len(SelectedFile) - (Len(SelectedDirectory) + 1) - (Len(SelectedFile) - (InStrRev(SelectedFile, ".")) + 1))
        frmPosVerwaltung.grp_PositionProperties.Text = CurProject.ProjectName ' aktuell geöffnetes Projekt

        If warXml Then
            CurProject.Description = ""
        End If

        ' Keeps the previous file name before it is overwritten below; it is the copy source when
        ' an XML project is saved under a new name.
        Backuppath = CurProject.FileName
        'Version, TemplateVersion, Sprache wird in XmlDatei gespeichert

        'ProjektEigenschaften
        CurProject.FileName = SelectedFile
        CurProject.FileDirectory = SelectedDirectory

        If debug Then MessageBox.Show(CurProject.FileName)

        If ProjectCopy = False Then
            DateiVerwaltung.Dateiverwaltung01.NeueProjektXmlAnlegen( _
                                        MyPath & PROJECT_TEMPLATE_XML, _
                                        CurProject.FileName, _
                                        _ProjektDateiSchreibenObj)
            ' Resets the file attributes to Normal, so the newly created file is not left
            ' read-only or hidden.
            System.IO.File.SetAttributes(CurProject.FileName, IO.FileAttributes.Normal)
        Else
            If warXml Then
                DateiVerwaltung.Dateiverwaltung01.NeueProjektXmlAnlegen(Backuppath, _
                                            CurProject.FileName, _
                                            _ProjektDateiSchreibenObj)
            Else
                DateiVerwaltung.Dateiverwaltung01.NeueProjektXmlAnlegen(CurProject.FileName, _
                                            _ProjektDateiSchreibenObj)
            End If
        End If

        ' The position manager must write into the newly created file, so it gets the current
        ' writer.
        PositionVerwaltenObj.ProjektDateiSchreibenObj = ProjektDateiSchreibenObj

        ' When the source was not XML, all properties are written, with today's date in dd-MM-yyyy
        ' as the fifth argument. When it was XML, only the name and the creation date are updated.
        If Not warXml Then

            If debug Then
                MessageBox.Show("ProjektDateiSchreibenObj.Path: " & ProjektDateiSchreibenObj.Path)
                MessageBox.Show("ProjectName: " & CurProject.ProjectName)
            End If

            ProjektDateiSchreibenObj.aktuallisiereProjektEigenschaften( _
                                         CurProject.ProjectName, _
                                         CurProject.Description, _
                                         CurProject.Version, _
                                         CurProject.ErstellungsDatum, _
                                         Today.ToString("dd-MM-yyyy"), _
                                         CurProject.TemplateVersion)
        Else
            If SingleModulKey = "" Then
                ProjektDateiSchreibenObj.aktualisiereProjektName(CurProject.ProjectName)
                ProjektDateiSchreibenObj.aktualisiereProjektErstellungsDatum(Today.ToString("dd-MM-yyyy"))
            Else
                ProjektDateiSchreibenObj.aktualisiereProjektName(CurProject.ProjectName)
                ProjektDateiSchreibenObj.aktualisiereProjektErstellungsDatum(Today.ToString("dd-MM-yyyy"))
            End If
        End If

        ' Gives the database layer the same project object, so both layers see the new file name
        ' and directory.
        DBCom.CurProject = CurProject

    End Sub


    ''' <summary>
    ''' Das Projekt unter einem anderen Namen und mit anderer Version abspeichern
    ''' </summary>
    ''' <remarks>PositionVerwaltung ist in diesem Moment schon geschlossen</remarks>
    Public Overrides Sub ProjektSpeichernUnter(ByVal konvertiereDatenFormat As Boolean, _
                                               ByRef ProjekteVerwaltenManagerObj As ProjekteUndPositionenVerwaltenManager, _
                                               Optional ByVal warXml As Boolean = True)
        Dim SelectedFile As String
        Dim SelectedDirectory As String

        ' The pending-data check runs only when a project is open; with an empty project name
        ' nothing is pending.
        If CurProject.ProjectName <> "" Then
            If PositionVerwaltenObj.continue_AfterDataCheck(ProjekteVerwaltenManagerObj) = False Then
                Exit Sub
            End If
        End If

        If frmMainMDI.DialogDateiNeuOK(Right(Me.SingleModulKey, 2) & "ProjectSaveAs") Then

            ' Choosing the file that is already open ends the save without any change.
            If frmMainMDI.SaveFileDialog.FileName = CurProject.FileName Then
                Exit Sub
            End If

            SelectedFile = frmMainMDI.SaveFileDialog.FileName
            ProjekteVerwaltenManagerObj.FilePath = SelectedFile

            SelectedDirectory = AllgemeineRoutinen.DateiHandling.getSelectedDirectory(SelectedFile)

            ' With no SingleModulKey the current XML file is copied. In single-module mode a fresh
            ' file is built from the template.
            If SingleModulKey = "" Then
                SetNewProjectParas(SelectedFile, SelectedDirectory, True, warXml)

            Else
                SetNewProjectParas(SelectedFile, SelectedDirectory, False, warXml)
            End If

            ' The open position is saved after the writer has switched, so it lands in the new
            ' file.
            If Not (IsNothing(PositionenVerwaltenMitXmlClass.CurPosition.CurPosProperties.PositionName) Or _
                    PositionenVerwaltenMitXmlClass.CurPosition.CurPosProperties.PositionName = "") Then
                ProjekteVerwaltenManagerObj.SavePosition()
            End If


            ' After the manager's conversion fills SelectedFile from the database,
            ' SetNewProjectParas runs again with ProjectCopy True, so the file is recreated and
            ' the writer is handed over once more.
            If konvertiereDatenFormat Then
                ProjekteVerwaltenManagerObj.KonvertiereDatenformat(SelectedFile, True)
                SetNewProjectParas(SelectedFile, SelectedDirectory, True, warXml)
            End If

        End If

        ' Runs even when the dialog is cancelled or the same file was chosen.
        frmMainMDI.set_ProgramNameFromXml()
    End Sub
    ''' <summary>
    ''' Save-as without a dialog, to the given xmlName. The pending-data check runs only when warXml
    ''' is True and a project is open. Unlike the dialog variant, conversion runs first and
    ''' SetNewProjectParas second.
    ''' </summary>
    Public Overloads Sub ProjektSpeichernUnter(ByRef ProjekteVerwaltenManagerObj As ProjekteUndPositionenVerwaltenManager, _
                                           ByVal createNew As Boolean, _
                                           ByVal xmlName As String, _
                                           Optional ByVal warXml As Boolean = False)

        Dim SelectedFile As String
        Dim SelectedDirectory As String

        If CurProject.ProjectName <> "" Then
            If warXml Then
                If PositionVerwaltenObj.continue_AfterDataCheck(ProjekteVerwaltenManagerObj) = False Then
                    Exit Sub
                End If
            End If
        End If

        SelectedFile = xmlName

        ProjekteVerwaltenManagerObj.FilePath = SelectedFile

        SelectedDirectory = AllgemeineRoutinen.DateiHandling.getSelectedDirectory(SelectedFile)

        If Not (IsNothing(PositionenVerwaltenClass.CurPosition.CurPosProperties.PositionName) Or _
                    PositionenVerwaltenMitXmlClass.CurPosition.CurPosProperties.PositionName = "") Then
            ProjekteVerwaltenManagerObj.SavePosition()
        End If

        ProjekteVerwaltenManagerObj.KonvertiereDatenformat(xmlName, createNew)

        SetNewProjectParas(SelectedFile, SelectedDirectory, True, warXml)

        frmMainMDI.set_ProgramNameFromXml()
    End Sub
    ''' <summary>
    ''' Always returns True. In single-module mode it opens the position named "SinglePosition";
    ''' otherwise it only refreshes the title and the menus.
    ''' </summary>
    Public Overrides Function ProjektOeffnen(ByVal ProjekteVerwaltenManagerObj As ProjekteUndPositionenVerwaltenManager) As Boolean
        ''''''''''''''''''''''''''''''''''''''' Die Zuletzt bearbeitete Position automatisch öffnen '''''''''''''''''''
        If Me.SingleModulKey <> "" Then
            Dim objlocal As PrivateClassPositionenVerwalten = PositionenVerwaltenOberklasse.get_PositionByName("SinglePosition")

            PositionVerwaltenObj.PositionOeffnen(objlocal, _
                                                 frmMainMDI, _
                                                 frmSTRUCTURE, _
                                                 frmPosVerwaltung, _
                                                 ProjekteVerwaltenManagerObj, False)
        End If

        frmMainMDI.set_ProgramNameFromXml()
        MainMDIFormEigenschaftenSetzenFuerProjektNeuUndOeffnen()

        Return True
    End Function

    ''' <summary>
    ''' FileDirectory holds the full file path: it becomes CurProject.FileName, and its folder
    ''' becomes FileDirectory. The reader is shared with the position manager before the tree and
    ''' structure are filled.
    ''' </summary>
    Public Overrides Sub ProjectRead(ByVal FileDirectory As String)
        _ProjektDateiLesenObj = New ProjektDateiLesenSchreibenMitXml.ProjektDateiLesen(FileDirectory)

        PositionVerwaltenObj.ProjektDateiLesenObj = ProjektDateiLesenObj

        CurProject.ProjectName = ProjektDateiLesenObj.getProjektName()
        frmPosVerwaltung.grp_PositionProperties.Text = CurProject.ProjectName
        ' Projekt-Eigenschaften
        ' ProjectDB Projekttabelle
        CurProject.FileDirectory = AllgemeineRoutinen.DateiHandling.get_FileDirectoryByVal(FileDirectory)
        CurProject.FileName = FileDirectory
        CurProject.Description = ProjektDateiLesenObj.getProjektBeschreibung()
        CurProject.TemplateVersion = ProjektDateiLesenObj.getProjektTemplateVersion()
        CurProject.Version = ProjektDateiLesenObj.getProjektVersion()


        ProjektTreeVerwaltenObj.get_ModulStructureIntoProductTree(frmSTRUCTURE)

        '##### ProjektStruktur Eintragen #######
        PositionVerwaltenObj.ProjektStrukturLesen(frmSTRUCTURE)

        ' Disposes the current module form so that no form from the previous project stays open.
        If Not IsNothing(ModulInitialisierenClass.CurModul.CurForm) Then
            ModulInitialisierenClass.CurModul.CurForm.Dispose()
        End If

        ' The title is the program name, the project name and the file name in brackets. For
        ' C:\P\Bau.xml in folder C:\P, Right takes 12-4-1=7 characters, Bau.xml.
        frmMainMDI.Text = PROGRAMM_NAME & " - " & CurProject.ProjectName & _
                "(" & Right(CurProject.FileName, Len(CurProject.FileName) - Len(CurProject.FileDirectory) - 1) & ")"
        frmPosVerwaltung.grp_PositionProperties.Text = CurProject.ProjectName ' aktuell geöffnetes Projekt

    End Sub
End Class
