' Base class for project handling. It holds the shared CurProject, the main forms, the database
' access object and several settings, and declares new, open, save-as and read for subclasses.
' Setting DBCom also caches FIRM and MyPath, so DBCom must be assigned before those are read.
' check_ExistCurrentProject finds the flagged project in the program database and calls the
' subclass's ProjectRead. Program exit and the subclass operations depend on the position
' manager's pending-data check.
Option Explicit On

Imports MyDBCom

''' <summary>
''' Klasse die das Öffnen,Neu,Speichern..von Projekten steuert
''' </summary>
Public MustInherit Class ProjekteVerwaltenOberklasse
    ''' <summary>
    ''' Shared across all instances; subclasses fill it and pass it on to DBCom.
    ''' </summary>
    Public Shared CurProject As StructurenDefinieren.SructurenDefInterface.PrivateProjectProperties
    Protected _DBCom As DBCommands
    Protected _Sprache As Spracheinstellungen
    Protected _FIRM As String
    Protected _MyPath As String
    Protected _SingleModulKey As String
    Protected _PROGRAMM_NAME As String
    Protected _VersionsKonverterObj As VersionsKonverter.VersionsKonverterClass

    Protected _frmMainMDI As frm_MainMDI
    Protected _frmSTRUCTURE As frm_Structure
    Protected _frmPosVerwaltung As frm_PositionVerwaltung
    Protected _ProjektTreeVerwaltenObj As ProjektTreeVerwaltenClass

    Public Property DBCom() As DBCommands
        Get
            Return _DBCom
        End Get
        Set(ByVal value As DBCommands)
            ' FIRM and MyPath are read-only and change only here, so they keep the values from the
            ' last assigned DBCom.
            _DBCom = value

            _FIRM = DBCom.FIRM
            _MyPath = DBCom.MyPath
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
    Public ReadOnly Property FIRM() As String
        Get
            Return _FIRM
        End Get
    End Property
    Public ReadOnly Property MyPath() As String
        Get
            Return _MyPath
        End Get
    End Property
    ''' <summary>
    ''' Empty or non-empty selects different branches in subclasses. The last two characters also
    ''' prefix the dialog keys.
    ''' </summary>
    Public Property SingleModulKey() As String
        Get
            Return _SingleModulKey
        End Get
        Set(ByVal value As String)
            _SingleModulKey = value
        End Set
    End Property
    Public Property PROGRAMM_NAME() As String
        Get
            Return _PROGRAMM_NAME
        End Get
        Set(ByVal value As String)
            _PROGRAMM_NAME = value
        End Set
    End Property
    Public Property VersionsKonverterObj() As VersionsKonverter.VersionsKonverterClass
        Get
            Return _VersionsKonverterObj
        End Get

        Set(ByVal value As VersionsKonverter.VersionsKonverterClass)
            _VersionsKonverterObj = value
        End Set
    End Property
    Public Property frmMainMDI() As frm_MainMDI
        Get
            Return _frmMainMDI
        End Get
        Set(ByVal value As frm_MainMDI)
            _frmMainMDI = value
        End Set
    End Property
    Public Property frmSTRUCTURE() As frm_Structure
        Get
            Return _frmSTRUCTURE
        End Get
        Set(ByVal value As frm_Structure)
            _frmSTRUCTURE = value
        End Set
    End Property
    Public Property frmPosVerwaltung() As frm_PositionVerwaltung
        Get
            Return _frmPosVerwaltung
        End Get
        Set(ByVal value As frm_PositionVerwaltung)
            _frmPosVerwaltung = value
        End Set
    End Property
    Public Property ProjektTreeVerwaltenObj() As ProjektTreeVerwaltenClass
        Get
            Return _ProjektTreeVerwaltenObj
        End Get

        Set(ByVal value As ProjektTreeVerwaltenClass)
            _ProjektTreeVerwaltenObj = value
        End Set
    End Property

    ''' <summary>
    ''' Enables or disables the menu entries after a project is created or opened. For one FIRM
    ''' value, one further menu item is also disabled.
    ''' </summary>
    Protected Sub MainMDIFormEigenschaftenSetzenFuerProjektNeuUndOeffnen()
        frmMainMDI.btn_MainMenu0104.Enabled = True
        frmMainMDI.btn_MainMenu0201.Enabled = True
        frmMainMDI.btn_MainMenu0202.Enabled = True
        frmMainMDI.btn_MainMenu0203.Enabled = False
        frmMainMDI.btn_MainMenu0204.Enabled = False
        frmMainMDI.btn_MainMenu0205.Enabled = True

        frmSTRUCTURE.MenuItem03.Enabled = True
        frmSTRUCTURE.MenuItem04.Enabled = True
        frmMainMDI.MenuItem_0207.Enabled = False


        If FIRM = "GALDETRA" Then
            frmMainMDI.MenuItem_0200_A.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Program exit may go ahead only when the position manager's pending-data check returns True.
    ''' </summary>
    Public Shared Function ControledProgramExit(ByVal PositionVerwaltenObj As PositionenVerwaltenOberklasse, _
                                                ByVal ProjekteVerwaltenManagerObj As ProjekteUndPositionenVerwaltenManager) As Boolean
        Return PositionVerwaltenObj.continue_AfterDataCheck(ProjekteVerwaltenManagerObj)
    End Function

    ''' <summary>
    ''' Only the first flagged row of Tab_ProjektListe counts. The result is False when there is no
    ''' flagged row or its file is missing. Otherwise the project is read through the subclass's
    ''' ProjectRead and the result is True.
    ''' </summary>
    Public Function check_ExistCurrentProject() As Boolean
        Dim dtProjekte As DataTable
        Dim Strcommand As String

        Strcommand = "SELECT * FROM Tab_ProjektListe WHERE Flag=TRUE;"
        dtProjekte = DBCommands.getDataTableFromDB(Strcommand, DBCom.ConProgrDB)
        If dtProjekte.Rows.Count = 0 Then
            Return False
        End If

        If Not AllgemeineRoutinen.DateiHandling.check_IfFileExists(dtProjekte.Rows(0).Item("ProjektVerzeichnis")) Then
            Return False
        End If

        ProjectRead(dtProjekte.Rows(0).Item("ProjektVerzeichnis"))
        Return True
    End Function

    ''' <summary>
    ''' Single quotes in the name are doubled for the SQL literal. Any matching row, duplicates
    ''' included, gives True.
    ''' </summary>
    Public Shared Function check_ExistProject(ByVal ProjectName As String, ByVal DBCom As DBCommands) As Boolean
        Dim dtProjekte As DataTable
        Dim Strcommand As String

        Strcommand = "SELECT * FROM Tab_ProjektListe WHERE ProjektName='" & Replace(ProjectName, "'", "''") & "';"
        dtProjekte = DBCommands.getDataTableFromDB(Strcommand, DBCom.ConProgrDB)
        If dtProjekte.Rows.Count = 0 Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Each subclass decides how these store projects; SetNewProjectParas is protected because only
    ''' the save and new flows call it.
    ''' </summary>
    Public MustOverride Function ProjektNeu(ByRef ProjekteVerwaltenManagerObj As ProjekteUndPositionenVerwaltenManager) As Boolean
    Protected MustOverride Sub SetNewProjectParas(ByVal SelectedFile As String, _
                                                  ByVal SelectedDirectory As String, _
                                                  ByVal ProjectCopy As Boolean, _
                                                  Optional ByVal warXml As Boolean = True)
    Public MustOverride Sub ProjektSpeichernUnter(ByVal konvertiereDatenFormat As Boolean, _
                                               ByRef ProjekteVerwaltenManagerObj As ProjekteUndPositionenVerwaltenManager, _
                                               Optional ByVal warXml As Boolean = True)
    Public MustOverride Function ProjektOeffnen(ByVal ProjekteVerwaltenManagerObj As ProjekteUndPositionenVerwaltenManager) As Boolean
    Public MustOverride Sub ProjectRead(ByVal FileDirectory As String)

End Class
