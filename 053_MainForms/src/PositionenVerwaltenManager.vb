' Routes each position operation (read structure, new, open, save, save as, rename, delete, close,
' data check) to one of two held implementation objects, choosing by IsFileXml at the moment of
' each call. In XML mode, structure reading, PositionSpeichern, PositionLoeschen and SavePosition
' first give the XML object a newly built reader or writer for the current FilePath, so FilePath
' must be set before those calls. Neither implementation object is created here; both come in
' through the properties, and whichever one IsFileXml selects must be assigned before any call.
' The non-XML branch gets no file object from this class.
Option Strict Off
Option Explicit On

Imports MyProjectTreeView
Imports KopfFuss
Imports ProjektDateiLesenSchreibenMitXml

Public Class PositionenVerwaltenManager

    ''' <summary>
    ''' Set to True to show the target path in a message box before each XML SavePosition.
    ''' </summary>
    Private debug As Boolean = False

#Region "Properties: "
    ' OBJECTS:
    Private _PositionenVerwaltenObj As MainForms.PositionenVerwaltenClass
    Private _PositionentVerwaltenMitXmlObj As MainForms.PositionenVerwaltenMitXmlClass


    ' VARIABLES:
    Private _IsFileXml As Boolean
    ''' <summary>
    ''' Used only in XML mode, to build the reader and writers handed to the XML object.
    ''' </summary>
    Private _FilePath As String

#End Region
    Sub New()

    End Sub

#Region "OBJEKTE FÜR VARIABLEN:"
    Property PositionenVerwaltenObj() As PositionenVerwaltenClass
        Set(ByVal Value As PositionenVerwaltenClass)
            _PositionenVerwaltenObj = Value
        End Set
        Get
            PositionenVerwaltenObj = _PositionenVerwaltenObj
        End Get
    End Property
    Property PositionentVerwaltenMitXmlObj() As PositionenVerwaltenMitXmlClass
        Set(ByVal Value As PositionenVerwaltenMitXmlClass)
            _PositionentVerwaltenMitXmlObj = Value
        End Set
        Get
            PositionentVerwaltenMitXmlObj = _PositionentVerwaltenMitXmlObj
        End Get
    End Property
#End Region

#Region "VARIABLEN"
    Property IsFileXml() As Boolean
        Set(ByVal Value As Boolean)
            _IsFileXml = Value
        End Set
        Get

            IsFileXml = _IsFileXml
        End Get
    End Property
    Property FilePath() As String
        Set(ByVal Value As String)
            _FilePath = Value
        End Set
        Get

            FilePath = _FilePath
        End Get
    End Property

#End Region

    Sub ProjektStrukturLesen(ByRef frmSTRUCTURE As frm_Structure)

        If IsFileXml Then
            ' A new reader is built on every structure read, so a FilePath changed between calls
            ' takes effect here.
            _PositionentVerwaltenMitXmlObj.ProjektDateiLesenObj = New ProjektDateiLesen(FilePath, True)
            _PositionentVerwaltenMitXmlObj.ProjektStrukturLesen(frmSTRUCTURE)
        Else
            _PositionenVerwaltenObj.ProjektStrukturLesen(frmSTRUCTURE)
        End If

    End Sub

    Sub PositionNeu(ByRef frmMainMDI As frm_MainMDI, ByRef frmSTRUCTURE As frm_Structure, ByRef frmPosVerwaltung As frm_PositionVerwaltung, ByRef ProjekteVerwaltenManagerObj As ProjekteUndPositionenVerwaltenManager)

        If IsFileXml Then
            _PositionentVerwaltenMitXmlObj.PositionNeu(frmMainMDI, frmSTRUCTURE, frmPosVerwaltung, ProjekteVerwaltenManagerObj)
        Else
            _PositionenVerwaltenObj.PositionNeu(frmMainMDI, frmSTRUCTURE, frmPosVerwaltung, ProjekteVerwaltenManagerObj)
        End If

    End Sub
    Sub PositionOeffnen(ByVal SelectedPosition As PrivateClassPositionenVerwalten, ByRef frmMainMDI As frm_MainMDI, ByRef frmSTRUCTURE As frm_Structure, ByRef frmPosVerwaltung As frm_PositionVerwaltung, ByRef ProjekteVerwaltenManagerObj As ProjekteUndPositionenVerwaltenManager, Optional ByVal DataCheck As Boolean = True)

        If IsFileXml Then
            _PositionentVerwaltenMitXmlObj.PositionOeffnen(SelectedPosition, frmMainMDI, frmSTRUCTURE, frmPosVerwaltung, ProjekteVerwaltenManagerObj, DataCheck)
        Else
            _PositionenVerwaltenObj.PositionOeffnen(SelectedPosition, frmMainMDI, frmSTRUCTURE, frmPosVerwaltung, ProjekteVerwaltenManagerObj, DataCheck)
        End If

    End Sub


    Sub PositionSpeichern()

        If IsFileXml Then
            ' A new writer bound to the current FilePath is handed over before each save; the XML
            ' save path writes through this property without creating its own.
            _PositionentVerwaltenMitXmlObj.ProjektDateiSchreibenObj = New ProjektDateiSchreiben(FilePath)
            _PositionentVerwaltenMitXmlObj.PositionSpeichern()
        Else
            _PositionenVerwaltenObj.PositionSpeichern()
        End If

    End Sub
    Sub PositionSpeichernUnter(ByRef frmMainMDI As frm_MainMDI, ByRef frmPosVerwaltung As frm_PositionVerwaltung)

        If IsFileXml Then
            _PositionentVerwaltenMitXmlObj.PositionSpeichernUnter(frmMainMDI, frmPosVerwaltung)
        Else
            _PositionenVerwaltenObj.PositionSpeichernUnter(frmMainMDI, frmPosVerwaltung)
        End If

    End Sub
    Sub PositionUmbenennen()

        If IsFileXml Then
            _PositionentVerwaltenMitXmlObj.PositionUmbenennen()
        Else
            _PositionenVerwaltenObj.PositionUmbenennen()
        End If

    End Sub
    Sub PositionLoeschen(ByVal SelectedPosition As PrivateClassPositionenVerwalten, ByRef frmSTRUCTURE As frm_Structure)

        If IsFileXml Then
            ' The XML delete removes the position from the file by name through this writer before
            ' the shared delete logic runs, so it must be set first.
            _PositionentVerwaltenMitXmlObj.ProjektDateiSchreibenObj = New ProjektDateiSchreiben(FilePath)
            _PositionentVerwaltenMitXmlObj.PositionLoeschen(SelectedPosition, frmSTRUCTURE)
        Else
            _PositionenVerwaltenObj.PositionLoeschen(SelectedPosition, frmSTRUCTURE)
        End If

    End Sub
    Sub PositionSchliessen(ByRef frmMainMDI As frm_MainMDI, ByRef frmSTRUCTURE As frm_Structure, ByRef frmPosVerwaltung As frm_PositionVerwaltung, ByRef ProjekteVerwaltenManagerObj As ProjekteUndPositionenVerwaltenManager, Optional ByVal DataCheck As Boolean = True)

        If IsFileXml Then
            _PositionentVerwaltenMitXmlObj.PositionSchliessen(frmMainMDI, frmSTRUCTURE, frmPosVerwaltung, ProjekteVerwaltenManagerObj, DataCheck)
        Else
            _PositionenVerwaltenObj.PositionSchliessen(frmMainMDI, frmSTRUCTURE, frmPosVerwaltung, ProjekteVerwaltenManagerObj, DataCheck)
        End If

    End Sub

    Sub SavePosition()

        If IsFileXml Then
            If debug Then
                MessageBox.Show("FilePath: " & FilePath)
            End If
            ' Same writer hand-off as in PositionSpeichern; the XML data check also calls this
            ' method to save a changed position.
            _PositionentVerwaltenMitXmlObj.ProjektDateiSchreibenObj = New ProjektDateiSchreiben(FilePath)
            _PositionentVerwaltenMitXmlObj.SavePosition()
        Else
            _PositionenVerwaltenObj.SavePosition()
        End If

    End Sub


    ''' <summary>
    ''' True means the caller may go on, because nothing changed or the user answered Yes or No;
    ''' False means the user cancelled or left an unnamed project unsaved. The value comes straight
    ''' from the selected implementation.
    ''' </summary>
    Function continue_AfterDataCheck(ByVal ProjekteVerwaltenManagerObj As ProjekteUndPositionenVerwaltenManager) As Boolean

        If IsFileXml Then
            Return _PositionentVerwaltenMitXmlObj.continue_AfterDataCheck(ProjekteVerwaltenManagerObj)
        Else
            Return _PositionenVerwaltenObj.continue_AfterDataCheck(ProjekteVerwaltenManagerObj)
        End If

    End Function


End Class
