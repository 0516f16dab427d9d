' Builds a print preview form around a TX Text Control that shows, prints and exports a generated
' report. The caller first sets the public properties, most importantly DBCom, which also supplies
' FIRM and MyPath. On Load, KonfiguriereTextControl then runs a fixed sequence: it sizes the
' control, sets the captions, writes the bitmaps as picN.bmp files, loads the firm's Word
' template, fills the header and footer fields, and hands the control to the XML processing step.
' The buttons and the zoom box then act on the loaded document. On closing, the bitmap files
' written earlier are deleted again.
Imports System.Collections.Specialized
Imports System.Drawing
Imports MyDBCom
Imports LastfallKombination
Imports TextDarstellungMitTXTextControlMitDBManagement
Imports StructurenDefinieren
Imports AllgemeineRoutinen
Imports TXTextControl

Public Class frm_DruckVorschauMitTXTextControl
    Private _MyPath As String
    Private _FIRM As String
    Private _DBCom As DBCommands
    Private _Sprache As Spracheinstellungen
    Private _IsGridLines As Boolean = False
    Private _width As Integer
    Private _height As Integer
    Private _BMPCollection As ArrayList
    Private _PROGRAMM_NAME As String
    Private _frmMainMDI_SaveFileDialog As SaveFileDialog
    Private _OutputVariables As StringDictionary
    Private _CurPosition_CurPosProperties_PositionName As String
    Private _CurModul_PrintKey As String
    Private _CurProgramVersion As String
    Private _LastfallKombinationObj As LastfallKombinationClass
    Private _FiktiveAufrufTXTCForm As Boolean
    Private _DirekteDruck As Boolean

#Region "Zugriffsfunktionen"
    ''' <summary>
    ''' Setting DBCom also copies FIRM and MyPath from it at that moment. DBCom must therefore be
    ''' assigned before anything that reads FIRM or MyPath, and reassigning DBCom is the only way to
    ''' refresh them.
    ''' </summary>
    Public Property DBCom() As DBCommands
        Get
            Return _DBCom
        End Get
        Set(ByVal Value As DBCommands)
            _DBCom = Value
            _FIRM = DBCom.FIRM
            _MyPath = DBCom.MyPath
        End Set
    End Property

    Public Property Sprache() As Spracheinstellungen
        Get
            Return _Sprache
        End Get
        Set(ByVal Value As Spracheinstellungen)
            _Sprache = Value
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

    Private Property IsGridLines() As Boolean
        Get
            Return _IsGridLines
        End Get
        Set(ByVal Value As Boolean)
            _IsGridLines = Value
        End Set
    End Property

    Public Property BMPCollection() As ArrayList
        Get
            Return _BMPCollection
        End Get
        Set(ByVal Value As ArrayList)
            _BMPCollection = Value
        End Set
    End Property

    Public Property PROGRAMM_NAME() As String
        Get
            Return _PROGRAMM_NAME
        End Get
        Set(ByVal Value As String)
            _PROGRAMM_NAME = Value
        End Set
    End Property

    Public Property frmMainMDI_SaveFileDialog() As SaveFileDialog
        Get
            Return _frmMainMDI_SaveFileDialog
        End Get
        Set(ByVal Value As SaveFileDialog)
            _frmMainMDI_SaveFileDialog = Value
        End Set
    End Property

    Public Property OutputVariables() As StringDictionary
        Get
            Return _OutputVariables
        End Get
        Set(ByVal Value As StringDictionary)
            _OutputVariables = Value
        End Set
    End Property

    Public Property CurPosition_CurPosProperties_PositionName() As String
        Get
            Return _CurPosition_CurPosProperties_PositionName
        End Get
        Set(ByVal Value As String)
            _CurPosition_CurPosProperties_PositionName = Value
        End Set
    End Property

    Public Property CurModul_PrintKey() As String
        Get
            Return _CurModul_PrintKey
        End Get
        Set(ByVal Value As String)
            _CurModul_PrintKey = Value
        End Set
    End Property

    Public Property CurProgramVersion() As String
        Get
            Return _CurProgramVersion
        End Get
        Set(ByVal Value As String)
            _CurProgramVersion = Value
        End Set
    End Property

    Public Property LastfallKombinationObj() As LastfallKombinationClass
        Get
            Return _LastfallKombinationObj
        End Get
        Set(ByVal Value As LastfallKombinationClass)
            _LastfallKombinationObj = Value
        End Set
    End Property

    Public Property FiktiveAufrufTXTCForm() As Boolean
        Get
            Return _FiktiveAufrufTXTCForm
        End Get
        Set(ByVal Value As Boolean)
            _FiktiveAufrufTXTCForm = Value
        End Set
    End Property

    Public Property DirekteDruck() As Boolean
        Get
            Return _DirekteDruck
        End Get
        Set(ByVal Value As Boolean)
            _DirekteDruck = Value
        End Set
    End Property
#End Region

#Region "Textcontrol einrichten, Druck starten, Textcontrol-Größe festsetzen"
    ''' <summary>
    ''' The steps must run in this order. The image files must exist on disk before the XML step
    ''' runs. The template Load replaces the document, so it comes after the initial page setup and
    ''' before the XML content is added.
    ''' </summary>
    Public Sub KonfiguriereTextControl()
        TextControlInitialisieren()
        SetzeSprachBausteine()
        SpeichereBildDateien(BMPCollection, MyPath)
        KonfiguriereTemplate()
        BehandleXml()
    End Sub

    ''' <summary>
    ''' Both Resize and Paint call this, so it runs often and must stay cheap. In direct-print mode
    ''' the form itself is forced to 1×10 pixels on every call, and the control's size is left
    ''' unchanged. Otherwise the control fills the form minus fixed borders. For example, an 800×600
    ''' form gives a 776×512 control.
    ''' </summary>
    Public Sub SetzeTextControlGroesse()
        If Me.DirekteDruck Then
            Me.Width = 1
            Me.Height = 10
        Else
            _width = Me.Width - 24 'Breite der Textcontrol-Anzeige um 24 verringern
            _height = Me.Height - 88 'Höhe der Textcontrol-Anzeige um 88 verringern
            Call SetzeTCGroesse(_width, _height, xTextControl_Ausgabe)
        End If

    End Sub

    Public Sub StarteDruck()
        Call StarteDruckJob(xTextControl_Ausgabe)
    End Sub

    ''' <summary>
    ''' Applies the page format to whatever sections the control holds before the template is
    ''' loaded. It then switches grid lines to the current IsGridLines state, which is False on
    ''' first load.
    ''' </summary>
    Private Sub TextControlInitialisieren()
        Call SetzeTextControlGroesse()

        Dim j As Integer
        For j = 1 To xTextControl_Ausgabe.Sections.Count
            ' Set page size to A4
            xTextControl_Ausgabe.Sections.Item(j).Format.PageSize = New Size(827, 1169)
            '                             Set page margins to Left: 65, Top: 75, Right: 65, Bottom: 75
            xTextControl_Ausgabe.Sections.Item(j).Format.PageMargins = New PageMargins(65, 75, 65, 75)
        Next j

        Call TextControlAllgemeineRoutinenClient.GridLinesEinAus(IsGridLines, xTextControl_Ausgabe)

    End Sub

    ''' <summary>
    ''' Window and button captions are looked up by text ID in the input language. Only these four
    ''' controls are localised here.
    ''' </summary>
    Private Sub SetzeSprachBausteine()
        Me.Text = DBCom.TextByTextID("PrevHeader", Sprache.LandesKennungInput)
        Me.Button1.Text = DBCom.TextByTextID("PrevBtn001", Sprache.LandesKennungInput)
        Me.Button7.Text = DBCom.TextByTextID("PrevBtn007", Sprache.LandesKennungInput)
        Me.Label1.Text = DBCom.TextByTextID("PrevLab001", Sprache.LandesKennungInput)
    End Sub

    ''' <summary>
    ''' MERGEFIELD and PRINTDATE fields are loaded as ApplicationFields with their formatting left
    ''' as it is. This lets the loops below find them by TypeName and read their Parameters.
    ''' </summary>
    Private Sub KonfiguriereTemplate()

        Dim loadSettings As New LoadSettings()

        loadSettings.ApplicationFieldFormat = ApplicationFieldFormat.Unmodified

        loadSettings.ApplicationFieldTypeNames = _
        New String() {"MERGEFIELD", "PRINTDATE"}

        ' The template file name is built from MyPath, the literal "Template" and FIRM. For
        ' example, a FIRM of "X" loads MyPath & "TemplateX.docx", and that file must exist there.
        If FIRM = "TORDETRO" Or FIRM = "ELBETIA" Or FIRM = "DORSANIX" Then
            Call xTextControl_Ausgabe.Load(MyPath & "Template" & FIRM & ".docx", TXTextControl.StreamType.WordprocessingMLFormat, loadSettings)
        Else
            Call xTextControl_Ausgabe.Load(MyPath & "Template" & FIRM & ".docx", TXTextControl.StreamType.WordprocessingMLFormat, loadSettings)
        End If

        If Not xTextControl_Ausgabe.Sections Is Nothing Then

            ' Only fields in headers and footers are filled here. Fields in the body text are not
            ' touched by this method. Each field is matched by its first parameter, and one field
            ' can satisfy at most one of the three name checks.
            For Each aSec As TXTextControl.Section In xTextControl_Ausgabe.Sections
                ' Enumerate header/footer in each section

                For Each aHF As TXTextControl.HeaderFooter In aSec.HeadersAndFooters

                    ' Enumerate application fields in each header/footer
                    For Each aField As TXTextControl.ApplicationField In aHF.ApplicationFields

                        If aField.TypeName = "MERGEFIELD" And aField.Parameters(0) = "PROGRAMM_NAME" Then
                            aField.Text = PROGRAMM_NAME
                        End If

                        If aField.TypeName = "MERGEFIELD" And aField.Parameters(0) = "PROJEKT_POSITION" Then
                            ' The text combines the current project's name with the position name
                            ' in square brackets. For example, project "P1" and position "Pos3"
                            ' give "P1 [Pos3]".
                            aField.Text = DBCom.CurProject.ProjectName & " " & "[" & Me.CurPosition_CurPosProperties_PositionName & "]"
                        End If

                        If aField.TypeName = "MERGEFIELD" And aField.Parameters(0) = "AKTUELLE_DATUM" Then
                            aField.Text = Now.ToShortDateString
                        End If

                    Next aField
                Next aHF
            Next aSec

            ' Loading a .docx brings in the template's own section formats. The A4 size and
            ' margins are therefore applied again here, after the load.
            Dim j As Integer
            For j = 1 To xTextControl_Ausgabe.Sections.Count
                ' Set page size to A4
                xTextControl_Ausgabe.Sections.Item(j).Format.PageSize = New Size(827, 1169)
                '                             Set page margins to Left: 65, Top: 75, Right: 65, Bottom: 75
                xTextControl_Ausgabe.Sections.Item(j).Format.PageMargins = New PageMargins(65, 75, 65, 75)
            Next j
        End If
    End Sub

    ''' <summary>
    ''' The XML file is MyPath &amp; CurModul_PrintKey &amp; ".xml". The helper needs the output
    ''' variables, the path and the load-case combination set before behandleRoot runs, because that
    ''' call writes the content into the same control.
    ''' </summary>
    Private Sub BehandleXml()
        Dim XmlDatei As String = Me.MyPath & Me.CurModul_PrintKey & ".xml"
        Dim xmlBehandlung As New XmlZuTextControlClient(Me.xTextControl_Ausgabe, _
                                                        XmlDatei, _
                                                        Me.DBCom, _
                                                        Me.Sprache)
        With xmlBehandlung
            .OutputVariables = Me.OutputVariables
            .MyPath = Me.MyPath
            .LastfallKombinationObj = Me.LastfallKombinationObj

            .behandleRoot()
        End With
    End Sub

    ''' <summary>
    ''' Prepares the shared save dialog and returns True only when the user confirms with OK. The
    ''' caller then reads FileName and FilterIndex from the same dialog object. The suggested name
    ''' is "&lt;project&gt;-&lt;position&gt;" with a .pdf extension. For the three FIRM values
    ''' listed, only the PDF filter is offered.
    ''' </summary>
    Private Function AusgabeExport() As Boolean
        With Me.frmMainMDI_SaveFileDialog
            'Allgemeine Einstellungen
            .OverwritePrompt = True
            .CheckFileExists = False
            .CheckPathExists = False
            .CreatePrompt = False

            .AddExtension = True
            .FileName = Me.DBCom.CurProject.ProjectName & "-" & CurPosition_CurPosProperties_PositionName
            .DefaultExt = "pdf"
            If Me.FIRM = "TORDETRO" Or Me.FIRM = "ELBETIA" Or Me.FIRM = "DORSANIX" Then
                .Filter = "AdobePDF|*.pdf"
            Else
                .Filter = "AdobePDF|*.pdf|Word|*.doc|RichText|*.rtf"
            End If
            .Title = "Ausgabe speichern"

            If .ShowDialog() = DialogResult.OK Then
                AusgabeExport = True
            Else
                AusgabeExport = False
            End If

        End With
    End Function

    ''' <summary>
    ''' ZoomFactor is a percentage. The buttons pass 50, 100, 150 or 200, and the combo box passes
    ''' the number parsed from its selected item.
    ''' </summary>
    Private Shared Sub SetzeZoom(ByVal factor As Integer, ByRef xTextControl_Ausgabe As TXTextControl.TextControl)
        xTextControl_Ausgabe.ZoomFactor = factor
    End Sub

    Private Shared Sub SpeichereAusgabe(ByVal DateiName As String, ByVal type As TXTextControl.StreamType, _
    ByVal xTextControl_Ausgabe As TXTextControl.TextControl)
        Call xTextControl_Ausgabe.Save(DateiName, type)
    End Sub

    Private Shared Sub StarteDruckJob(ByVal xTextControl_Ausgabe As TXTextControl.TextControl)
        ' The string passed to Print is the document name used for the print job. It is not a file
        ' path.
        Call xTextControl_Ausgabe.Print("printDocument")
    End Sub

    Private Shared Sub SetzeTCGroesse(ByVal width As Integer, _
    ByVal height As Integer, ByRef xTextControl_Ausgabe As TXTextControl.TextControl)
        xTextControl_Ausgabe.Width = width
        xTextControl_Ausgabe.Height = height
    End Sub

    ''' <summary>
    ''' Each bitmap is written as MyPath &amp; "pic" &amp; index &amp; ".bmp", starting at pic0.bmp.
    ''' Any existing file of that name is replaced, because the stream uses FileMode.Create. Every
    ''' item in BMPCollection must be a Bitmap, or the CType cast throws.
    ''' </summary>
    Private Shared Sub SpeichereBildDateien(ByVal BMPCollection As ArrayList, ByVal MyPath As String)
        For i As Integer = 0 To BMPCollection.Count - 1
            Dim bmp As Bitmap = CType(BMPCollection.Item(i), Bitmap)
            ' Saved through a file stream, so that the backslash path also holds under Mono.
            Using datei As New IO.FileStream(MyPath & "pic" & i & ".bmp", IO.FileMode.Create)
                bmp.Save(datei, Imaging.ImageFormat.Bmp)
            End Using
        Next i
    End Sub

    ''' <summary>
    ''' Deletes the same picN.bmp names that SpeichereBildDateien produced. This relies on
    ''' BMPCollection holding the same number of items as when the files were written, and files
    ''' that are already gone are skipped.
    ''' </summary>
    Private Shared Sub LoescheBildDateien(ByVal BMPCollection As ArrayList, ByVal MyPath As String)
        For i As Integer = 0 To BMPCollection.Count - 1
            If DateiHandling.check_IfFileExists(MyPath & "pic" & i & ".bmp") Then
                DateiHandling.loescheDatei(MyPath & "pic" & i & ".bmp")
            End If
        Next i
    End Sub

#End Region
    ''' <summary>
    ''' When FiktiveAufrufTXTCForm is True, the form loads without any template, XML content or zoom
    ''' setup. Setting SelectedIndex to 1 raises SelectedIndexChanged, which applies the initial
    ''' zoom.
    ''' </summary>
    Private Sub frm_DruckVorschauMitTXTextControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If FiktiveAufrufTXTCForm = False Then
            Call KonfiguriereTextControl()
            cbox_Zoom.SelectedIndex() = 1
        End If
    End Sub

    ''' <summary>
    ''' FilterIndex is 1-based and follows the order of the filter string: 1 is PDF, 2 is the Word
    ''' format and 3 is RTF. Nothing is saved if the dialog is cancelled.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If AusgabeExport() Then
            Select Case frmMainMDI_SaveFileDialog.FilterIndex
                Case 1
                    SpeichereAusgabe(frmMainMDI_SaveFileDialog.FileName, StreamType.AdobePDFFormat, xTextControl_Ausgabe)
                Case 2
                    SpeichereAusgabe(frmMainMDI_SaveFileDialog.FileName, StreamType.WordprocessingMLFormat, xTextControl_Ausgabe)
                Case 3
                    SpeichereAusgabe(frmMainMDI_SaveFileDialog.FileName, StreamType.RichTextFormat, xTextControl_Ausgabe)
            End Select

        End If
    End Sub

    ''' <summary>
    ''' The file name is relative, so it resolves against the process's current working directory.
    ''' It is "&lt;project&gt; &lt;position&gt;.doc", with a space rather than the hyphen the dialog
    ''' suggests.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Call SpeichereAusgabe(DBCom.CurProject.ProjectName & " " & CurPosition_CurPosProperties_PositionName & ".doc", _
            StreamType.WordprocessingMLFormat, xTextControl_Ausgabe)
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Call StarteDruckJob(xTextControl_Ausgabe)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Call SetzeZoom(100, xTextControl_Ausgabe)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Call SetzeZoom(50, xTextControl_Ausgabe)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Call SetzeZoom(200, xTextControl_Ausgabe)
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Call SetzeZoom(150, xTextControl_Ausgabe)
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' The flag is toggled first, so the helper receives the new state. Each click flips grid
        ' lines on or off.
        IsGridLines = Not IsGridLines
        Call TextControlAllgemeineRoutinenClient.GridLinesEinAus(IsGridLines, xTextControl_Ausgabe)
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' Saves as PDF to the same kind of relative name as Button2, "<project> <position>.pdf",
        ' without asking the user.
        Call SpeichereAusgabe(DBCom.CurProject.ProjectName & " " & CurPosition_CurPosProperties_PositionName & ".pdf", _
                              StreamType.AdobePDFFormat, xTextControl_Ausgabe)
    End Sub

    Private Sub frm_DruckVorschauMitTXTextControl_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Call SetzeTextControlGroesse()
    End Sub

    Private Sub frm_DruckVorschauMitTXTextControl_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Call SetzeTextControlGroesse()
    End Sub

    ''' <summary>
    ''' Each item is expected to end in one trailing character after the number, and that last
    ''' character is cut off before conversion. For example, "150%" becomes "150", which gives a
    ''' zoom of 150. An item that is not numeric once its last character is removed makes CInt
    ''' throw.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbox_Zoom.SelectedIndexChanged
        Dim ZoomFaktor As Integer
        ZoomFaktor = CInt((Mid(Me.cbox_Zoom.SelectedItem, 1, Len(Me.cbox_Zoom.SelectedItem) - 1)))
        Call SetzeZoom(ZoomFaktor, xTextControl_Ausgabe)
    End Sub

    ''' <summary>
    ''' BMPCollection must still be set when the form closes, because its Count decides how many
    ''' picN.bmp files are removed.
    ''' </summary>
    Private Sub frm_DruckVorschauMitTXTextControl_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Call LoescheBildDateien(BMPCollection, Me.MyPath)
    End Sub

End Class
