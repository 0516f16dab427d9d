''' <summary>
''' Lets the user name, describe and (in the Dialog03 case) assign a calculation module to the
''' current position, then stores it and adds it to the project tree. On load, the module combo box
''' is filled with the modules active for the current timber norm, and validation handlers are
''' attached to the form's MyTextBox controls. These handlers enable OK only while no box reports an
''' error. OK writes the position either to the XML project file or to the project database. It then
''' initialises or reuses the calculation module and inserts the position into the structure tree.
''' DBCom, Sprache, ModulInitialisierenObj and the other properties must be set before the form
''' loads.
''' </summary>
Public Class frm_Dialog03

    ''' <summary>
    ''' Module keys kept in the same order as the items in dd_ModulName, so a combo index can be
    ''' used directly as an index into this array.
    ''' </summary>
    Private SelModulIndex() As String

    Private _DBCom As MyDBCom.DBCommands
    Public Property DBCom() As MyDBCom.DBCommands
        Get
            Return _DBCom
        End Get
        Set(ByVal value As MyDBCom.DBCommands)
            _DBCom = value
        End Set
    End Property

    Private _Sprache As MyDBCom.Spracheinstellungen
    Public Property Sprache() As MyDBCom.Spracheinstellungen
        Get
            Return _Sprache
        End Get
        Set(ByVal value As MyDBCom.Spracheinstellungen)
            _Sprache = value
        End Set
    End Property

    Private _GlobalBackroundColor As System.Drawing.Color
    Public Property GlobalBackroundColor() As System.Drawing.Color
        Get
            Return _GlobalBackroundColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            _GlobalBackroundColor = value
        End Set
    End Property

    Private _ProjekteUndPositionenVerwaltenManagerObj As ProjekteUndPositionenVerwaltenManager
    Public Property ProjekteUndPositionenVerwaltenManagerObj() As ProjekteUndPositionenVerwaltenManager
        Get
            Return _ProjekteUndPositionenVerwaltenManagerObj
        End Get
        Set(ByVal value As ProjekteUndPositionenVerwaltenManager)
            _ProjekteUndPositionenVerwaltenManagerObj = value
        End Set
    End Property

    Private _MBox As MyMsgBox.ClassMyMsgBox
    Public Property MBox() As MyMsgBox.ClassMyMsgBox
        Get
            Return _MBox
        End Get
        Set(ByVal value As MyMsgBox.ClassMyMsgBox)
            _MBox = value
        End Set
    End Property

    Private _TextBoxVerwaltungObj As SteuerelementeVerwalten.TextBoxVerwaltung
    Public Property TextBoxVerwaltungObj() As SteuerelementeVerwalten.TextBoxVerwaltung
        Get
            Return _TextBoxVerwaltungObj
        End Get
        Set(ByVal value As SteuerelementeVerwalten.TextBoxVerwaltung)
            _TextBoxVerwaltungObj = value
        End Set
    End Property

    Private _ModulInitialisierenObj As ModulInitialisierenClass
    Public Property ModulInitialisierenObj() As ModulInitialisierenClass
        Get
            Return _ModulInitialisierenObj
        End Get
        Set(ByVal value As ModulInitialisierenClass)
            _ModulInitialisierenObj = value
            ' Setting the initialiser also caches its module table name, which the load query
            ' needs, so this property must be assigned before the form is shown.
            _DBTabModule = _ModulInitialisierenObj.DBTabModule
        End Set
    End Property

    Private _DBTabModule As String
    Public ReadOnly Property DBTabModule() As String
        Get
            Return _DBTabModule
        End Get
    End Property

    Private _frmMainMDI As frm_MainMDI
    Public Property frmMainMDI() As frm_MainMDI
        Get
            Return _frmMainMDI
        End Get
        Set(ByVal value As frm_MainMDI)
            _frmMainMDI = value
        End Set
    End Property

    'Projektdateizugriffe ueber Xml-Datei 
    Private _ProjektDateiLesenObj As ProjektDateiLesenSchreibenMitXml.ProjektDateiLesen
    Public ReadOnly Property ProjektDateiLesenObj() As ProjektDateiLesenSchreibenMitXml.ProjektDateiLesen
        Get
            Return _ProjektDateiLesenObj
        End Get
    End Property

    Private _ProjektDateiSchreibenObj As ProjektDateiLesenSchreibenMitXml.ProjektDateiSchreiben
    Public ReadOnly Property ProjektDateiSchreibenObj() As ProjektDateiLesenSchreibenMitXml.ProjektDateiSchreiben
        Get
            Return _ProjektDateiSchreibenObj
        End Get
    End Property

    Private _XMLDatenhaltung As Boolean
    Public Property XMLDatenhaltung() As Boolean
        Get
            Return _XMLDatenhaltung
        End Get
        Set(ByVal value As Boolean)
            _XMLDatenhaltung = value
        End Set
    End Property

    Private Sub frm_Dialog03_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Übergabe aller relevanten Parameter
        Me.BackColor = GlobalBackroundColor
        ' OK stays disabled until a text box event runs ContinueCheck and finds no box in error.
        btn_OK.Enabled = False

        ' Fill Combobox with the modules of the current Norm
        Dim i As Integer

        Dim NormKennung As String

        ' Maps the norm key to the suffix of the Aktiv column. For example, "SIA265" gives "SIA",
        ' so the query filters on AktivSIA. Any key other than the DIN or SIA one falls back to
        ' "EC".
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            NormKennung = "DIN"
        ElseIf NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "SIA265" Then
            NormKennung = "SIA"
        Else
            NormKennung = "EC"
        End If

        ' Joins each module with its display text in the column named by the input language code,
        ' keeping only modules flagged active for the chosen norm.
        Dim SQLStatement As String = "SELECT " & Me.DBTabModule & ".ModulIndex, Tab_Language." & Sprache.LandesKennungInput & _
                                              " FROM " & Me.DBTabModule & " INNER JOIN Tab_Language " & _
                                              "ON " & Me.DBTabModule & ".TextIndex = Tab_Language.TextIndex" & _
                                              " WHERE (((" & Me.DBTabModule & ".Aktiv" & NormKennung & ")=True));"
        Dim DataTable As DataTable = MyDBCom.DBCommands.getDataTableFromDB(SQLStatement, DBCom.ConProgrDB)
        Dim datarow As DataRow
        ' Sizes the key array to one slot per returned row, matching the items added below.
        ReDim SelModulIndex(DataTable.Rows.Count - 1)

        ' i starts at the Integer default of 0 and advances with each added item, keeping array
        ' positions and combo positions aligned.
        For Each datarow In DataTable.Rows
            With Me.dd_ModulName
                .Items.Add(datarow(Sprache.LandesKennungInput))
                Me.SelModulIndex(i) = CStr(datarow("ModulIndex"))
                ' Preselects the module whose key matches the one currently held by frm_Structure.
                If frm_Structure.CurMarketModulKey = datarow("ModulIndex") Then
                    .SelectedItem = .Items(i)
                End If
                i += 1
            End With
        Next

        ' If no row matched the current module key, the first module in the list is selected.
        If dd_ModulName.SelectedIndex = -1 Then
            dd_ModulName.SelectedIndex = 0
        End If

        ' For Dialog05 the module choice is hidden. The OK handler then leaves the ModulIndex
        ' unchanged, because it only assigns it for Dialog03.
        If ModulInitialisierenClass.CurModul.Key = "Dialog05" Then
            Me.dd_ModulName.Visible = False
        End If

        ' Only direct children of the form are scanned, so text boxes inside panels or group boxes
        ' get no handlers and do not affect the OK button.
        For Each myControl As Control In Me.Controls
            If TypeOf (myControl) Is MyControls.MyTextBox Then
                With DirectCast(myControl, MyControls.MyTextBox)
                    AddHandler .TextChanged, AddressOf TBoxD03TextChanged
                    AddHandler .Leave, AddressOf TBoxD03Leave
                End With
            End If
        Next
    End Sub

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click

        ' Points the manager at the current project file, so IsFileXml below reflects that file.
        ProjekteUndPositionenVerwaltenManagerObj.FilePath = ProjekteVerwaltenOberklasse.CurProject.FileName

        Dim SelModulChanged As Boolean = False

        ' The XML path runs only if the project file is XML and XML storage is switched on.
        ' Otherwise the position goes through the database tables.
        If ProjekteUndPositionenVerwaltenManagerObj.IsFileXml And Me.XMLDatenhaltung Then

            ' check if Positionname already exist

            If PositionenVerwaltenOberklasse.check_IfPositionNameAlreadyExist(txt_PositionBezeichnung.Text) Then
                ' A duplicate position name shows message 1001 and leaves the form open without
                ' saving anything.
                MBox.ShowMyMessage(1001)
                Exit Sub
            End If

            ' if Modul comboBox selected then schließen
            ' wird hier erst, wenn berechnungsmodul da ist
            If SelModulIndex(dd_ModulName.SelectedIndex) <> PositionenVerwaltenMitXmlClass.CurPosition.CurPosProperties.ModulIndex Then
                ' Choosing a different module than the position already has closes the open
                ' calculation module before the new one is set up.
                ModulInitialisierenObj.AktuellesBerechnungsModulSchliessen()
            End If
            PositionenVerwaltenMitXmlClass.CurPosition.CurPosProperties.PositionName = txt_PositionBezeichnung.Text
            ' Set new ModulIndex 
            If ModulInitialisierenClass.CurModul.Key = "Dialog03" Then
                PositionenVerwaltenMitXmlClass.CurPosition.CurPosProperties.ModulIndex = SelModulIndex(dd_ModulName.SelectedIndex)
                ' Records that the module was reassigned, so the text boxes are reset to defaults
                ' after the module is initialised.
                SelModulChanged = True
            End If
            PositionenVerwaltenMitXmlClass.CurPosition.CurPosProperties.Description = txt_PositionBeschreibung.Text

            PositionenVerwaltenMitXmlClass.CurPosition.CurPosProperties.StatusBerechnung = 0      ' um Tabelle leer zu haben
            PositionenVerwaltenMitXmlClass.CurPosition.CurPosProperties.StatusNachweis = 0
            PositionenVerwaltenMitXmlClass.CurPosition.CurPosProperties.ErgebnisText = ""

            ' A new writer is created on every click, bound to the current project's file name.
            _ProjektDateiSchreibenObj = New ProjektDateiLesenSchreibenMitXml.ProjektDateiSchreiben(ProjekteVerwaltenOberklasse.CurProject.FileName)

            ' Stores the new name, module, description and cleared status/result as the position's
            ' properties. The last argument is passed as the string form of False.
            ProjektDateiSchreibenObj.aktuallisierePositionEigenschaften(PositionenVerwaltenMitXmlClass.CurPosition.CurPosProperties.PositionName, _
                                                                        PositionenVerwaltenMitXmlClass.CurPosition.CurPosProperties.ModulIndex, _
                                                                        PositionenVerwaltenMitXmlClass.CurPosition.CurPosProperties.Description, _
                                                                        PositionenVerwaltenMitXmlClass.CurPosition.CurPosProperties.StatusBerechnung, _
                                                                        PositionenVerwaltenMitXmlClass.CurPosition.CurPosProperties.StatusNachweis, _
                                                                        PositionenVerwaltenMitXmlClass.CurPosition.CurPosProperties.ErgebnisText, CStr(False))
            ' übernehme die Defaultwerte in die Windows.Eingabemaske und dann in die XML-Datei und aktualisiere die Eigenschaften

            ProjektDateiSchreibenObj.aktualisiereEingabeSaetze(PositionenVerwaltenMitXmlClass.CurPosition)


            ' Erzeigen der Mastermasken: For Dialog 0.....99
            If ModulInitialisierenClass.CurCalModul.Key = "" Then
                ' An empty CurCalModul key means no calculation module is loaded, so one is built
                ' for the position's ModulIndex. It is attached to the position management form,
                ' the MDI parent and the structure form.
                ModulInitialisierenObj.ModulInitialisieren(PositionenVerwaltenMitXmlClass.CurPosition.CurPosProperties.ModulIndex, _
                                                           frmMainMDI.frmPosVerwaltung, frmMainMDI, frmMainMDI.frmSTRUCTURE)
                ' If Calmodul exist then  set from previous Calmodul the first Panel to visible=TRUE
            Else
                ' Otherwise the loaded module is reused and only its first panel is shown again.
                ModulInitialisierenObj.Set_FirstPanelOfCalModul()
            End If

            ' Begin schreibung either Description into XML-Position
            If SelModulChanged Then
                ModulInitialisierenObj.set_MyTextBoxeOnDefault()
            End If

            ' 
            '  aktualisiere auslesen die Eingabedaten und aktualisiere (initialisiere) die Datennehmen in .Models
            '  UNBEDINGT SO SONST KEINE ABLESUNG FAEHIG
            '

            Me.ProjektDateiSchreibenObj.aktuallisierePositionEigenschaften(PositionenVerwaltenMitXmlClass.CurPosition)

            ' Project update without oder als Neu anzeigen : TreeView Baum:= Projektname als Wurzel und die zugehoerigen Positionen
            _ProjektDateiLesenObj = New ProjektDateiLesenSchreibenMitXml.ProjektDateiLesen(ProjekteVerwaltenOberklasse.CurProject.FileName, True)
            Dim posDataSet As StructurenDefinieren.SructurenDefInterface.PrivatePositionDataSetForXml
            posDataSet = ProjektDateiLesenObj.getPositionByName(PositionenVerwaltenMitXmlClass.CurPosition.CurPosProperties.PositionName)

            ' Adds the reread position as a node under the project root in the structure tree.
            ProjektTreeVerwaltenClass.add_PositionIntoTree(posDataSet, True, frmMainMDI.frmSTRUCTURE)

        Else
            ' check if Positionname already exist

            If PositionenVerwaltenOberklasse.check_IfPositionNameAlreadyExist(txt_PositionBezeichnung.Text) Then
                MBox.ShowMyMessage(1001)
                Exit Sub
            End If

            ' if Modul comboBox selected then schließen
            If Me.dd_ModulName.Visible Then
                ' wird hier erst, wenn berechnungsmodul da ist
                If SelModulIndex(dd_ModulName.SelectedIndex) <> PositionenVerwaltenClass.CurPosition.CurPosProperties.ModulIndex Then
                    ModulInitialisierenObj.AktuellesBerechnungsModulSchliessen()
                End If
            End If
            PositionenVerwaltenClass.CurPosition.CurPosProperties.PositionName = txt_PositionBezeichnung.Text
            ' Set new ModulIndex 
            If ModulInitialisierenClass.CurModul.Key = "Dialog03" Then
                PositionenVerwaltenClass.CurPosition.CurPosProperties.ModulIndex = SelModulIndex(dd_ModulName.SelectedIndex)
                SelModulChanged = True
            End If
            PositionenVerwaltenClass.CurPosition.CurPosProperties.Description = txt_PositionBeschreibung.Text

            PositionenVerwaltenClass.CurPosition.CurPosProperties.StatusBerechnung = 0      ' um Tabelle leer zu haben
            PositionenVerwaltenClass.CurPosition.CurPosProperties.StatusNachweis = 0
            PositionenVerwaltenClass.CurPosition.CurPosProperties.ErgebnisText = ""

            ' Creates rows keyed by the position name in both the project management table and the
            ' position data table. This happens before SavePosition fills them.
            MyDBCom.DBCommands.AddTableRow("PositionName", PositionenVerwaltenClass.CurPosition.CurPosProperties.PositionName, "Tab_ProjektVerwaltung", DBCom.ConProjectDB)
            MyDBCom.DBCommands.AddTableRow("PositionName", PositionenVerwaltenClass.CurPosition.CurPosProperties.PositionName, "Tab_PosDaten", DBCom.ConProjectDB)

            ' Erzeigen der Mastermasken: For Dialog 0.....99
            If ModulInitialisierenClass.CurCalModul.Key = "" Then
                ModulInitialisierenObj.ModulInitialisieren(PositionenVerwaltenClass.CurPosition.CurPosProperties.ModulIndex, _
                                                           frmMainMDI.frmPosVerwaltung, frmMainMDI, frmMainMDI.frmSTRUCTURE)
                ' If Calmodul exist then  set from previous Calmodul the first Panel to visible=TRUE
            Else
                ModulInitialisierenObj.Set_FirstPanelOfCalModul()
            End If

            ' Begin schreibung either Description into XML-Position
            If SelModulChanged Then
                ModulInitialisierenObj.set_MyTextBoxeOnDefault()
            End If


            ' erst wegen Import aus Datenbank *.pdbx auslesen 


            ProjekteUndPositionenVerwaltenManagerObj.SavePosition()

            ' Project update without oder als Neu anzeigen : TreeView Baum:= Projektname als Wurzel und die zugehoerigen Positionen
            Dim DataTable As DataTable
            ' Apostrophes in the name are doubled for the SQL literal. For example, "Smith's Beam"
            ' becomes 'Smith''s Beam'.
            DataTable = MyDBCom.DBCommands.getDataTableFromDB("SELECT * FROM Tab_ProjektVerwaltung WHERE PositionName='" & Replace(PositionenVerwaltenClass.CurPosition.CurPosProperties.PositionName, "'", "''") & "';", DBCom.ConProjectDB)

            ' Expects the row inserted above to be found, taking the first match as the tree
            ' entry.
            Dim DataRow As DataRow = DataTable.Rows.Item(0)
            ProjektTreeVerwaltenClass.add_PositionIntoTree(DataRow, True, frmMainMDI.frmSTRUCTURE)
        End If

    End Sub

#Region "Handels for Textboxes"

    ''' <summary>
    ''' Runs for every edit: TextBoxesChange processes the box, then its ErrorNr drives the MDI
    ''' form's error indicator, and OK availability is recomputed.
    ''' </summary>
    Private Sub TBoxD03TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim myTextBox As MyControls.MyTextBox = DirectCast(sender, MyControls.MyTextBox)

        TextBoxVerwaltungObj.TextBoxesChange(myTextBox)
        Me.frmMainMDI.SET_ErrorProvider(myTextBox, myTextBox.ErrorNr)
        Me.ContinueCheck()

    End Sub

    ''' <summary>
    ''' Same sequence as the change handler but on leaving the box, using TextBoxesLeave for the
    ''' processing step.
    ''' </summary>
    Private Sub TBoxD03Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim myTextBox As MyControls.MyTextBox = DirectCast(sender, MyControls.MyTextBox)
        TextBoxVerwaltungObj.TextBoxesLeave(myTextBox)
        Me.frmMainMDI.SET_ErrorProvider(myTextBox, myTextBox.ErrorNr)
        Me.ContinueCheck()

    End Sub
#End Region

    ''' <summary>
    ''' Enables OK, then disables it again at the first top-level MyTextBox with a nonzero ErrorNr.
    ''' For example, boxes with ErrorNr 0, 3, 0 leave OK disabled and stop scanning at the second
    ''' box.
    ''' </summary>
    Private Sub ContinueCheck()
        btn_OK.Enabled = True
        For Each myControl As Control In Me.Controls
            If TypeOf (myControl) Is MyControls.MyTextBox Then
                Dim myTextBox As MyControls.MyTextBox = DirectCast(myControl, MyControls.MyTextBox)
                If myTextBox.ErrorNr <> 0 Then
                    btn_OK.Enabled = False
                    Exit For
                End If
            End If
        Next
    End Sub
End Class
