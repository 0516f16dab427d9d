' Handles the main form's menu, toolbar and context-menu actions: printing, norm and language
' choice, country switch, legend toggling, licence key entry and the fastener database editor. It
' also builds the file dialogs and the window title. Menu groups act as single-choice lists: each
' handler checks the clicked item, unchecks its siblings and passes the item's Tag or Index on to
' the norm, language or database code. Norm and language changes are written to the database or
' settings at once. Some of them then show message 1031 and call schliesseProgramm. File dialogs
' get their title, type text and extension from a table row chosen by dialog index, in the current
' input language.
Imports System.Drawing.Printing
Imports OleDb
Imports MyDBCom
Imports StatikStrukturenDefinieren

Partial Public Class frm_MainMDI
    Inherits System.Windows.Forms.Form


#Region "Sub DruckJobStarten"
    ''' <summary>
    ''' Any exception from the dialog or from printing ends here and is shown in a message box.
    ''' </summary>
    Private Sub DruckJobStarten()
        'neue Methode --> Anpassung vom Papierformat nach Norm StatikNorm_Area!
        With PrintDialog
            ' Errors from the dialog, the paper search or Print all leave through the Catch below,
            ' so a failed job only shows a message.
            Try
                If .ShowDialog() = DialogResult.OK Then
                    Dim IN_PaperSize As PaperSize
                    ' The first paper size whose name contains "A4" is used, in portrait, on both
                    ' the document and the printer settings. If none matches, the printer's
                    ' current paper is kept.
                    For Each IN_PaperSize In PrintDoc.PrinterSettings.PaperSizes
                        ' The document name is taken from the classic position manager even when
                        ' XML data storage is active.
                        PrintDoc.DocumentName = PositionenVerwaltenClass.CurPosition.CurPosProperties.PositionName
                        'Nur A4 - Seite:
                        If InStr(IN_PaperSize.PaperName, "A4") Then
                            PrintDoc.DefaultPageSettings.PaperSize = IN_PaperSize
                            PrintDoc.DefaultPageSettings.Landscape = False
                            PrintDoc.PrinterSettings.DefaultPageSettings.PaperSize = IN_PaperSize
                            PrintDoc.PrinterSettings.DefaultPageSettings.Landscape = False
                            Exit For
                        End If
                    Next
                    ' Runs only after OK, so cancelling the dialog prints nothing.
                    PrintDoc.Print()
                End If
            Catch ex As Exception
                'Drucken abgebrochen!
                MsgBox(ex.Message, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, PROGRAMM_NAME)
            End Try
        End With
    End Sub
#End Region

#Region "Sub SACHBEARBEITER_Click"
    Private Sub SACHBEARBEITER_Click(ByVal sender As Object, _
           ByVal e As System.EventArgs) Handles MenuItem_0301.Click
        ' Opens the dialog keyed "Dialog06" through the module initializer, with frmPosVerwaltung
        ' and this form as arguments.
        ModulInitialisierenObj.DialogInitialisieren("Dialog06", frmPosVerwaltung, Me)
    End Sub
#End Region

#Region "Sub SetFirmenCodierung()"
    Private Sub SetFirmenCodierung()
        'Firmencodierung setzen:
        Dim Schluessel As String
        Dim Message As String = ""
        ' Cancel in the InputBox returns an empty string, which falls into Case Else like any
        ' other unknown entry.
        Schluessel = InputBox("Bitte Firmenschlüssel eingeben:", "Firmencodierung")
        Select Case Schluessel
            ' Each of the seven known keys only selects the confirmation text. The key itself is
            ' written unchanged below.
            Case "<FIRM_KEY_1>"
                Message = "Firmenschlüssel für Firma Nordwall registriert!"
            Case "<FIRM_KEY_2>"
                Message = "Firmenschlüssel für Firma Calratix registriert!"
            Case "<FIRM_KEY_3>"
                Message = "Firmenschlüssel für Firma Dorbevia registriert!"
            Case "<FIRM_KEY_4>"
                Message = "Firmenschlüssel für Firma Quaterex registriert!"
            Case "<FIRM_KEY_5>"
                Message = "Firmenschlüssel für Firma Ralvolix registriert!"
            Case "<FIRM_KEY_6>"
                Message = "Firmenschlüssel für Firma SOLLAVO registriert!"
            Case "<FIRM_KEY_7>"
                Message = "Firmenschlüssel für Firma Elridor/Torbetro registriert!"
            Case Else
                ' An unknown or empty entry is replaced by the default key, so a licence file is
                ' written on every call.
                Schluessel = "<FIRM_KEY_6>"
                Message = "Firmenschlüssel unbekannt - Standardeinstellung für Firma SOLLAVO gesetzt!"
        End Select

        ' The licence file is written before the message box, with "---" as the second argument
        ' and the program path MyPath.
        Lizenzierung.LizenzVerwaltung.LizenzFileSchreiben(Schluessel, "---", MyPath)
        MsgBox(Message, MsgBoxStyle.OkOnly, "Firmencodierung")
    End Sub
#End Region

#Region "Sub NormLoadsSelected"
    ''' <summary>
    ''' Handler for the items under MenuItem_0503. The clicked item's Tag holds the loads norm code
    ''' that is stored in the database.
    ''' </summary>
    Private Sub NormLoadsSelected(ByVal sender As Object, ByVal e As System.EventArgs)
        'Men_Slected_Creation
        Dim MenuT_Slected As MenuItem = CType(sender, MenuItem)
        Dim CurMenuItem As MenuItem
        'Auswahl im Menü setzen:
        For Each CurMenuItem In MenuItem_0503.MenuItems
            ' Items are compared by reference, so exactly the clicked item ends up checked.
            If CurMenuItem IsNot MenuT_Slected Then
                CurMenuItem.Checked = False
            Else
                CurMenuItem.Checked = True
            End If
        Next
        'Norm wechseln:
        NormEinstellungen.NormEinstellungenClass.SetCurLoadsNormIntoDB(CStr(MenuT_Slected.Tag), DBCom, MBox)
    End Sub
#End Region

#Region "Sub TimberNormSelected"
    ''' <summary>
    ''' Works like NormLoadsSelected on MenuItem_0502. After storing the timber norm it shows
    ''' message 1031 and calls schliesseProgramm, as a confirmed input-language change does.
    ''' </summary>
    Private Sub NormTimberSelected(ByVal sender As Object, ByVal e As System.EventArgs)
        'Men_Slected_Creation
        Dim MenuT_Slected As MenuItem = CType(sender, MenuItem)
        Dim CurMenuItem As MenuItem
        'Auswahl im Menü setzen:
        For Each CurMenuItem In MenuItem_0502.MenuItems
            If CurMenuItem IsNot MenuT_Slected Then
                CurMenuItem.Checked = False
            Else
                CurMenuItem.Checked = True
            End If
        Next
        'Norm wechseln:
        NormEinstellungen.NormEinstellungenClass.SetCurTimberNormIntoDB(CStr(MenuT_Slected.Tag), DBCom, MBox)
        MBox.ShowMyMessage(1031)
        schliesseProgramm()
    End Sub
#End Region

#Region "Sub set_SelectedTimberCodeInMenu()"
    ''' <summary>
    ''' Puts the menu check on the timber-norm item whose Tag matches CurrentNorm.KennungNAD_EC5.
    ''' This keeps the menu in step with the stored norm without writing anything back.
    ''' </summary>
    Private Sub set_SelectedTimberCodeInMenu()
        Dim CurMenuItem As MenuItem
        For Each CurMenuItem In MenuItem_0502.MenuItems
            If CStr(CurMenuItem.Tag) = NormEinstellungen.NormEinstellungenClass.CurrentNorm.KennungNAD_EC5 Then
                CurMenuItem.Checked = True
            Else
                CurMenuItem.Checked = False
            End If
        Next
    End Sub
#End Region

#Region "Sub set_SelectedLoadCodeInMenu()"
    ''' <summary>
    ''' Same matching for the loads menu, against CurrentNorm.KennungNAD_EC1.
    ''' </summary>
    Private Sub set_SelectedLoadCodeInMenu()
        Dim CurMenuItem As MenuItem
        For Each CurMenuItem In MenuItem_0503.MenuItems
            If CStr(CurMenuItem.Tag) = NormEinstellungen.NormEinstellungenClass.CurrentNorm.KennungNAD_EC1 Then
                CurMenuItem.Checked = True
            Else
                CurMenuItem.Checked = False
            End If
        Next
    End Sub
#End Region

#Region "Sub MainToolBar_ButtonClick"
    ''' <summary>
    ''' One click handler for every toolbar button. The branch is chosen by comparing e.Button to
    ''' each button field by reference.
    ''' </summary>
    Private Sub MainToolBar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles MainToolBar.ButtonClick
        '----------------------------------------------------------------------
        ' ToolBar - ClickEvent:
        '----------------------------------------------------------------------
        If e.Button Is ProjektNeu Then
            'Neu
            ProjekteUndPositionenVerwaltenManagerObj.ProjektNeu()

        ElseIf e.Button Is ProjektSpeichern Then
            'Speichern unter...
            If SingleModulKey = "" Then
                ' With no SingleModulKey, only the current position is saved. With a single-module
                ' key, Save As is run for the whole project with False.
                ProjekteUndPositionenVerwaltenManagerObj.PositionSpeichern()
            Else
                ProjekteUndPositionenVerwaltenManagerObj.ProjektSpeichernUnter(False)
            End If

        ElseIf e.Button Is ProjektOeffnen Then
            'Öffnen:
            ProjekteUndPositionenVerwaltenManagerObj.ProjektOeffnen()

        ElseIf e.Button Is Legende Then
            'Legende einblenden/ausblenden.
            LegendeSchalten()

        ElseIf e.Button Is Country_00 Then
            'Sprachen-Button gedrückt:
            Country_00.Pushed = True
            ' The three country buttons behave like option buttons. LaenderEinstellung runs only
            ' when the choice differs from CountryID, so pressing the active country again changes
            ' nothing.
            Country_01.Pushed = False
            Country_02.Pushed = False
            If CountryID = "EU" Then
            Else
                LaenderEinstellung("EU")
            End If

        ElseIf e.Button Is Country_01 Then
            'Deutschland
            Country_01.Pushed = True
            Country_00.Pushed = False
            Country_02.Pushed = False
            If CountryID = "D" Then
            Else
                LaenderEinstellung("D")
            End If

        ElseIf e.Button Is Country_02 Then
            'Italien
            Country_02.Pushed = True
            Country_00.Pushed = False
            Country_01.Pushed = False
            If CountryID = "I" Then
            Else
                LaenderEinstellung("I")
            End If

        ElseIf e.Button Is ToolBarBtn_Industrie Then
            'Bauweise
            ' "Industrie"
            ' "Construction"
            ToolBarBtn_Industrie.Pushed = True
            ' The build-type buttons only swap their pushed state here. Nothing else is triggered
            ' from this handler.
            ToolBarBtn_Construction.Pushed = False
            'ÄNDERUNG 04.04.2012 *************************************
        ElseIf e.Button Is ToolBarBtn_Construction Then
            ToolBarBtn_Industrie.Pushed = False
            ToolBarBtn_Construction.Pushed = True
            'ÄNDERUNG 04.04.2012 *************************************
        ElseIf e.Button Is ToolBarBtn_Reset Then
            ' Text boxes on the current module's form are reset first. Then MDIFormReset lets
            ' subscribers react to the cleared form.
            PositionenVerwaltenOberklasse.AllMyTextBoxesReset(ModulInitialisierenClass.CurCalModul.CurForm)
            RaiseEvent MDIFormReset()
        ElseIf e.Button Is ToolBarBtn_Print Then
            'Drucken
            StarteDruckVorschau()

        End If
    End Sub
#End Region

#Region "Sub EinwirkungSelected (CONTEXT-Menu)"
    ''' <summary>
    ''' Handler for the actions context menu. The selected entry's data goes onto the control that
    ''' opened the menu.
    ''' </summary>
    Private Sub EinwirkungSelected(ByVal sender As Object, ByVal e As System.EventArgs)

        'Kontextmenü konfigurieren:
        Dim TargetMenuItem As MenuItem = CType(sender, MenuItem)
        Dim SelKLED_Properties As StatikStructurenDefInterface.PrivatePropertiesContextMenuEinwirkungen
        ' The clicked menu item is resolved to its action properties through the table object.
        SelKLED_Properties = Statik_DIN1052_Abs7_1_2_Tab4_Obj.get_SelectedKLEDfromContextMenu(TargetMenuItem)
        ' Four fields are stored in the Tag as one string, joined by "|" in the order ID, LED,
        ' menu text, list number. Code that reads the Tag must split in this order.
        ContextMenuEinwirkungen.SourceControl.Tag = SelKLED_Properties.EinwirkungID & "|" & SelKLED_Properties.LED & "|" & SelKLED_Properties.MenuItemText & "|" & SelKLED_Properties.ListNr
        ' Clearing the text first means the following assignment is always a change, even when the
        ' new text equals the old one.
        ContextMenuEinwirkungen.SourceControl.Text = ""
        '11.04.2012 "Kombination" - Text rechts neben ComboBox leer lassen!
        ContextMenuEinwirkungen.SourceControl.Text = SelKLED_Properties.LED_Text
    End Sub
#End Region

#Region "Sub LastgruppeSelected (CONTEXT-Menu)"
    ''' <summary>
    ''' The menu item's Index is used directly as the position in LastGruppen, so the menu items
    ''' must be in the same order as that list.
    ''' </summary>
    Private Sub LastgruppeSelected(ByVal sender As Object, ByVal e As System.EventArgs)

        'Kontextmenü konfigurieren:
        Dim TargetMenuItem As MenuItem = CType(sender, MenuItem)
        Dim SelLGruppen_Properties As StatikStructurenDefInterface.StatikPropertiesLastgruppe
        SelLGruppen_Properties = LastGruppen(TargetMenuItem.Index)
        ' The load group's text goes into the Tag and its ID, as a string, into the visible Text.
        ContextMenuLastGrp.SourceControl.Tag = SelLGruppen_Properties.Text
        ContextMenuLastGrp.SourceControl.Text = ""
        ContextMenuLastGrp.SourceControl.Text = CStr(SelLGruppen_Properties.ID)
    End Sub
#End Region

#Region "Sub LaenderEinstellung"
    ''' <summary>
    ''' Changes the distributor entry in sollavoTab_Distribution and reloads the distribution
    ''' information. It then sets matching output and input languages.
    ''' </summary>
    Private Sub LaenderEinstellung(ByVal NewCountryID As String)
        DBCom.change_Distributor("sollavoTab_Distribution", NewCountryID)
        frmSTRUCTURE.get_DistributionInformation(0)
        ' "EU" and "D" share one language pair and "I" has its own. Any other ID changes only the
        ' distributor and CountryID.
        If NewCountryID = "EU" Or NewCountryID = "D" Then
            MenuItem_05010201.Checked = True
            SpracheAusgabeSetzen(MenuItem_05010201)
            MenuItem_05010101.Checked = True
            ' False skips the confirmation prompt. If the input language really changes,
            ' SpracheEingabeSetzen shows message 1031 and calls schliesseProgramm.
            SpracheEingabeSetzen(MenuItem_05010101, False)
        ElseIf NewCountryID = "I" Then
            MenuItem_05010203.Checked = True
            SpracheAusgabeSetzen(MenuItem_05010203)
            MenuItem_05010103.Checked = True
            SpracheEingabeSetzen(MenuItem_05010103, False)
        End If
        'CountryID - aktive Sprache:
        CountryID = NewCountryID
    End Sub
#End Region

#Region "Sub SpracheEingabeSelected"
    ''' <summary>
    ''' Menu handler for the input language. The default CheckTheChange = True makes the change ask
    ''' for confirmation.
    ''' </summary>
    Private Sub SpracheEingabeSelected(ByVal sender As Object, ByVal e As System.EventArgs)
        'Eingabe - Sprache waehlen:
        'Men_Slected_Creation
        Dim MenuT_Slected As MenuItem = CType(sender, MenuItem)
        SpracheEingabeSetzen(MenuT_Slected)
    End Sub
#End Region

    ''' <summary>
    ''' Only for three FIRM values and only while a module form is current. Otherwise the toolbar
    ''' button changes its pushed state but nothing else.
    ''' </summary>
    Private Sub LegendeSchalten()
        If FIRM = "TORDETRO" Or FIRM = "ALDENIA" Or FIRM = "ELBETIA" Then
            If IsNothing(ModulInitialisierenClass.CurCalModul.CurForm) = False Then
                ' Database errors are ignored from here on, so the legend is shown or hidden even
                ' if storing the setting fails.
                On Error Resume Next
                Dim CurCom As OleDbCommand
                Dim SQLStr As String
                ' The button's pushed state decides both the legend form's visibility and whether
                ' TRUE or FALSE is stored under Legend2DScrewGrafics.
                If Legende.Pushed = True Then
                    'Schriftliche Legende einblenden:
                    MainLegendForm.Visible = True
                    'Legende in DB schreiben:
                    SQLStr = "UPDATE Tab_ProgrammParameter SET Wert='TRUE' WHERE Parameter='Legend2DScrewGrafics';"
                    MainLegendForm.BringToFront()
                Else
                    MainLegendForm.Visible = False
                    'Legende in DB schreiben:
                    SQLStr = "UPDATE Tab_ProgrammParameter SET Wert='FALSE' WHERE Parameter='Legend2DScrewGrafics';"
                End If
                ' The program database connection is opened only for this one update and closed
                ' right after.
                CurCom = New OleDbCommand(SQLStr, DBCom.ConProgrDB)
                DBCom.ConProgrDB.Open()
                CurCom.ExecuteNonQuery()
                DBCom.ConProgrDB.Close()
                On Error GoTo 0
            End If
        End If
    End Sub

#Region "Sub SpracheEingabeSetzen"
    ''' <summary>
    ''' Maps the item's Index to a country code: 0 D, 1 GB, 2 I, 3 F, 4 NL, 5 DK, 6 S. Any other
    ''' index keeps the starting value "D". For example, choosing index 3 while the input language
    ''' is "D" stores "F".
    ''' </summary>
    Private Sub SpracheEingabeSetzen(ByVal SelItem As MenuItem, Optional ByVal CheckTheChange As Boolean = True)
        'Neu: 20.09.2011
        Dim SetLanguage As Boolean
        Dim CurLandesKennungInput As String = "D"
        Dim CurMenuItem As MenuItem
        Select Case SelItem.Index
            Case 0
                CurLandesKennungInput = "D"
            Case 1
                CurLandesKennungInput = "GB"
            Case 2
                CurLandesKennungInput = "I"
            Case 3
                CurLandesKennungInput = "F"
            Case 4
                CurLandesKennungInput = "NL"
            Case 5
                CurLandesKennungInput = "DK"
            Case 6
                CurLandesKennungInput = "S"
        End Select
        ' When the language is unchanged, the method returns before touching the menu checks, the
        ' settings or the program state.
        If Sprache.LandesKennungInput = CurLandesKennungInput Then
            'Eingabesprache unverändert:
            Exit Sub
        Else
            If CheckTheChange = True Then
                ' With confirmation on, only a Yes to message 1030 applies the change. Any other
                ' answer leaves everything as it was.
                If MBox.ShowMyMessage(1030) = Windows.Forms.DialogResult.Yes Then
                    SetLanguage = True
                Else
                    SetLanguage = False
                End If
            Else
                SetLanguage = True
            End If
            If SetLanguage = True Then
                Sprache.LandesKennungInput = CurLandesKennungInput
                'MODIFIED 08.02.2012
                If FIRM = "PRIROTO" Then
                    Sprache.LandesKennungOutput = CurLandesKennungInput
                End If
                'ENDE MODIFIED 08.02.2012
                'aktive-Sprachen-im-Menu-entfernen:
                For Each CurMenuItem In SelItem.Parent.MenuItems
                    If CurMenuItem.Index = SelItem.Index Then
                        'Gewählte Sprache checken:
                        CurMenuItem.Checked = True
                    Else
                        CurMenuItem.Checked = False
                    End If
                Next
                ' The settings are written from the whole input-language menu, so its checks must
                ' already be updated at this point.
                Sprache.SpracheinstellungenSchreibenKennungFuerEingabe(MenuItem_050101.MenuItems)
                'MODIFIED 08.02.2012
                If FIRM = "PRIROTO" Then
                    Sprache.SpracheinstellungenSchreibenKennungFuerAusgabe(MenuItem_050102.MenuItems)
                End If
                'ENDE MODIFIED 08.02.2012
                MBox.ShowMyMessage(1031)
                ' The program closes after message 1031.
                schliesseProgramm()
                'Beim nächsten Start des Programms die Änderung laden!
            Else
                'Änderung nicht übernehmen!
            End If
        End If
    End Sub
#End Region

#Region "Sub VM_KatalogSelected"
    ''' <summary>
    ''' Menu handler for the fastener catalogue list under MenuItem_0504.
    ''' </summary>
    Private Sub VM_KatalogSelected(ByVal sender As Object, ByVal e As System.EventArgs)
        'VM-Katalog waehlen:
        'Men_Slected_Creation
        Dim MenuT_Slected As MenuItem = CType(sender, MenuItem)
        VM_KatalogSetzen(MenuT_Slected)
    End Sub

    ''' <summary>
    ''' Only moves the menu check to the chosen catalogue. Nothing else is stored or changed here.
    ''' </summary>
    Private Sub VM_KatalogSetzen(ByVal SelItem As MenuItem)
        Dim CurMenuItem As MenuItem
        For Each CurMenuItem In MenuItem_0504.MenuItems
            If CurMenuItem Is SelItem Then
                CurMenuItem.Checked = True
            Else
                CurMenuItem.Checked = False
            End If
        Next
    End Sub
#End Region

#Region "Sub SpracheAusgabeSelected"
    ''' <summary>
    ''' Menu handler for the output language. It asks for no confirmation and does not close the
    ''' program.
    ''' </summary>
    Private Sub SpracheAusgabeSelected(ByVal sender As Object, ByVal e As System.EventArgs)
        'Ausgabe - Sprache waehlen:
        'Men_Slected_Creation
        Dim MenuT_Slected As MenuItem = CType(sender, MenuItem)
        SpracheAusgabeSetzen(MenuT_Slected)
    End Sub
#End Region

#Region "Sub SpracheAusgabeSetzen"
    ''' <summary>
    ''' Index 0 to 4 maps to D, GB, I, F, NL. Another index leaves LandesKennungOutput unchanged but
    ''' still moves the check and writes the settings.
    ''' </summary>
    Private Sub SpracheAusgabeSetzen(ByVal SelItem As MenuItem)
        Select Case SelItem.Index
            Case 0
                Sprache.LandesKennungOutput = "D"
            Case 1
                Sprache.LandesKennungOutput = "GB"
            Case 2
                Sprache.LandesKennungOutput = "I"
            Case 3
                Sprache.LandesKennungOutput = "F"
            Case 4
                Sprache.LandesKennungOutput = "NL"
        End Select
        Dim SecuredMenuItem As MenuItem
        For Each SecuredMenuItem In SelItem.Parent.MenuItems
            If SecuredMenuItem.Index = SelItem.Index Then
                'Gewählte Sprache checken:
                SecuredMenuItem.Checked = True
            Else
                SecuredMenuItem.Checked = False
            End If
        Next
        ' Both menus are written, so the stored input choice stays in step with the output choice.
        Sprache.SpracheinstellungenSchreibenKennungFuerEingabe(MenuItem_050101.MenuItems)
        Sprache.SpracheinstellungenSchreibenKennungFuerAusgabe(MenuItem_050102.MenuItems)
        'Neu 26.11.2011 - Standardmeldungen aktualisieren!
        statik_DIN_AnhangF_Obj.get_ListeKLED()
    End Sub
#End Region

#Region "Sub MenuItem1_Click (Update prüfen)"
    ''' <summary>
    ''' The update check runs only when BenutzeUpdateVerwalten is set. Otherwise the menu item does
    ''' nothing.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_0601.Click
        If BenutzeUpdateVerwalten = True Then UpdateVerw.VerwalteUpdate(True)
    End Sub
#End Region

#Region "Sub btn_MainMenu9901_Click (MainMenu - Item: Tools - VM-Database-Menu)"
    Private Sub btn_MainMenu9901_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_MainMenu9901.Click
        'SOLLAVO-Verbindungsmittel-Datenbank verwalten!
        Dim frm_EditVM_DB_inst As New frm_EditVM_DB
        ' The editor works with this form's own database connection, fastener tree and text-box
        ' manager, not with copies of its own.
        With frm_EditVM_DB_inst
            .DBCom = Me.DBCom
            .VM_TreeVerwaltenObj = Me.VM_TreeVerwaltenObj
            .TextBoxVerwaltungObj = Me.TextBoxVerwaltung_Obj
            .frmMainMDI = Me
        End With
        ' The editor is modal and gets this form's database and tree objects. Closed, it
        ' stays undisposed, so it is disposed here.
        Dim ResultVar As Windows.Forms.DialogResult = frm_EditVM_DB_inst.ShowDialog()
        frm_EditVM_DB_inst.Dispose()
    End Sub
#End Region

    ' Menu 0302: registers a new licence through the firm-key dialog.
    Private Sub NeueLizenz_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SetFirmenCodierung()
    End Sub

    ' Menu 0505: the screw parameters are edited in the fastener database editor.
    Private Sub SchraubenParaEinstellungen_click(ByVal sender As Object, ByVal e As System.EventArgs)
        btn_MainMenu9901_Click(sender, e)
    End Sub

    ' Menu 0700: switches the written legend of the screw graphics, as the toolbar button does.
    Private Sub GrafikEinstellungen_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Legende.Pushed = Not Legende.Pushed
        LegendeSchalten()
    End Sub

    ''' <summary>
    ''' MenuTXTextControl selects the print path: direct printing through the text-control form, or
    ''' the PrintDocument route with a printer dialog.
    ''' </summary>
    Private Sub DruckErgebnis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_0401.Click
        '----------------------------------------------------------------------------------------------------
        ' Drucken ohne Vorschau:
        '----------------------------------------------------------------------------------------------------

        If MenuTXTextControl = True Then
            StarteDruckTXTC()
        Else
            DruckJobStarten()
        End If

    End Sub

    Private Sub DruckVorschau_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_0402.Click

        StarteDruckVorschau()

    End Sub

    ''' <summary>
    ''' Uses the form-level preview instance, sets it up the same way as the preview and prints
    ''' directly without showing it.
    ''' </summary>
    Private Sub StarteDruckTXTC()

        Dim FiktiveAufrufTXTCForm As Boolean = False

        FrmDruckVorschauTXTCInitialisieren(frmDruckVorschauTXTC, FiktiveAufrufTXTCForm)

        ' DirekteDruck must be set before the control is configured and printing starts.
        frmDruckVorschauTXTC.DirekteDruck = True
        frmDruckVorschauTXTC.KonfiguriereTextControl()
        frmDruckVorschauTXTC.StarteDruck()

    End Sub

    ''' <summary>
    ''' The local declaration hides the form-level field of the same name, so each preview gets a
    ''' fresh instance.
    ''' </summary>
    Private Sub StarteDruckVorschau()

        Dim FiktiveAufrufTXTCForm As Boolean = False

        Dim frmDruckVorschauTXTC As New Form_DruckVorschau_TXTextControl.frm_DruckVorschauMitTXTextControl
        FrmDruckVorschauTXTCInitialisieren(frmDruckVorschauTXTC, FiktiveAufrufTXTCForm)

        frmDruckVorschauTXTC.DirekteDruck = False
        ' Shown modally: control returns here only after the preview window closes.
        frmDruckVorschauTXTC.ShowDialog()   '-->Benutzer / Einstellungen oder Statik!
    End Sub

    ''' <summary>
    ''' Hands the preview form the references it needs: database, language, bitmaps, output
    ''' variables, load case combinations and this form's SaveFileDialog.
    ''' </summary>
    Private Sub FrmDruckVorschauTXTCInitialisieren(ByRef frmDruckVorschauTXTC As Form_DruckVorschau_TXTextControl.frm_DruckVorschauMitTXTextControl, ByVal FiktiveAufrufTXTCForm As Boolean)

        frmDruckVorschauTXTC.DBCom = Me.DBCom
        frmDruckVorschauTXTC.Sprache = Me.Sprache
        frmDruckVorschauTXTC.BMPCollection = Me.BMPCollection
        frmDruckVorschauTXTC.OutputVariables = Ausgabe.AusgabeKonstruktor.OutputVariables
        frmDruckVorschauTXTC.PROGRAMM_NAME = PROGRAMM_NAME
        ' The position name comes from the XML or the classic position manager, depending on
        ' XMLDatenhaltung.
        If XMLDatenhaltung = True Then
            frmDruckVorschauTXTC.CurPosition_CurPosProperties_PositionName = PositionenVerwaltenMitXmlClass.CurPosition.CurPosProperties.PositionName
        Else
            frmDruckVorschauTXTC.CurPosition_CurPosProperties_PositionName = PositionenVerwaltenClass.CurPosition.CurPosProperties.PositionName
        End If
        frmDruckVorschauTXTC.CurProgramVersion = CurProgramVersion
        frmDruckVorschauTXTC.CurModul_PrintKey = ModulInitialisierenClass.CurCalModul.PrintKey
        frmDruckVorschauTXTC.frmMainMDI_SaveFileDialog = Me.SaveFileDialog
        frmDruckVorschauTXTC.LastfallKombinationObj = LastfallKombinationObj
        frmDruckVorschauTXTC.FiktiveAufrufTXTCForm = FiktiveAufrufTXTCForm

    End Sub

#Region "Function DialogDateiNeuOK"
    ''' <summary>
    ''' Returns only whether the user pressed OK. The chosen path stays in SaveFileDialog.FileName
    ''' for the caller.
    ''' </summary>
    Public Function DialogDateiNeuOK(ByVal StandardDialog As String) As Boolean
        '----Neu----
        Dim DialogTitle_and_CurExt As DialogDateiStrukture = getDialogDateiParameter(StandardDialog)
        With SaveFileDialog
            .OverwritePrompt = True
            .CheckFileExists = False
            .CheckPathExists = False
            .CreatePrompt = False
            .AddExtension = True
            .DefaultExt = DialogTitle_and_CurExt.CurExtension
            ' Builds a one-entry filter. For example, type text "Projekt" and extension "xpp" give
            ' "Projekt(*.xpp)|*.xpp".
            .Filter = DialogTitle_and_CurExt.CurDateiTyp & "(*." & DialogTitle_and_CurExt.CurExtension & ")|*." & DialogTitle_and_CurExt.CurExtension
            .Title = DialogTitle_and_CurExt.CurTitle
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Return True
            Else
                Return False
            End If
        End With
        '-----------
    End Function
#End Region

#Region "Function DialogDateiOpenOK"
    ''' <summary>
    ''' Like DialogDateiNeuOK, but the chosen file is left in OpenFileDialog.FileName. The dialog
    ''' requires that the file and path exist.
    ''' </summary>
    Public Function DialogDateiOpenOK(ByVal StandardDialog As String) As Boolean
        '----Neu----
        Dim DialogTitle_and_CurExt As DialogDateiStrukture = getDialogDateiParameter(StandardDialog)
        'Extension-String splitten (falls "," - Trennzeichen vorhanden!):
        Dim curCharSplit() As Char = {CChar(",")}
        ' The extension field may hold a comma-separated list. Empty pieces are dropped, and the
        ' first piece becomes the default extension.
        Dim CurExtArray() As String = DialogTitle_and_CurExt.CurExtension.Split(curCharSplit, StringSplitOptions.RemoveEmptyEntries)

        With OpenFileDialog
            .CheckFileExists = True
            .CheckPathExists = True
            .AddExtension = True
            .DefaultExt = CurExtArray(0)
            ' Only in XML mode with at least two extensions are the first two combined. For
            ' example, "xpp,xpp2" gives "(*.xpp;*.xpp2)|*.xpp;*.xpp2". Extensions after the second
            ' are not used.
            If XMLDatenhaltung = True And CurExtArray.Length > 1 Then
                'neue Statik1-Statik6 Formatierung --> XPP und XPP2:
                .Filter = DialogTitle_and_CurExt.CurDateiTyp & "(*." & CurExtArray(0) & ";*." & CurExtArray(1) & ")|*." & CurExtArray(0) & ";*." & CurExtArray(1)
            Else
                .Filter = DialogTitle_and_CurExt.CurDateiTyp & "(*." & CurExtArray(0) & ")|*." & CurExtArray(0)
            End If
            .Title = DialogTitle_and_CurExt.CurTitle
            Dim Result As DialogResult = .ShowDialog
            If Result = Windows.Forms.DialogResult.OK Then
                Return True
            Else
                Return False
            End If
        End With
        '-----------
    End Function

    ''' <summary>
    ''' Reads the dialog's title, file-type text and extension in two queries. Each query joins the
    ''' dialog table to Tab_Language through a different text index.
    ''' </summary>
    Private Function getDialogDateiParameter(ByVal StandardDialog As String) As DialogDateiStrukture

        'ERG_Type:
        Dim CurStrukture As DialogDateiStrukture = New DialogDateiStrukture
        Dim CurDataTable As DataTable = New DataTable
        Dim CurStringsTitel As String
        Dim CurStringsDateiTyp As String
        Dim CurExtension As String
        Dim CurSql As String
        Dim CurDatatableRow As DataRow

        'Via DialogIndex Extension und TextID für den Dialogtitel und Dateityp lesen:
        CurSql = "SELECT " & TabName_StandardDialog & ".DialogIndex, Tab_Language." & Sprache.LandesKennungInput & ", " & TabName_StandardDialog & ".Extension FROM " & TabName_StandardDialog & " INNER JOIN Tab_Language ON " & TabName_StandardDialog & ".TextIndexTitel = Tab_Language.TextIndex WHERE DialogIndex='" & Replace(StandardDialog, "'", "''") & "';"
        CurDataTable = DBCommands.getDataTableFromDB(CurSql, DBCom.ConProgrDB)
        ' Only the first matching row is read. With no match, Rows(0) throws.
        CurDatatableRow = CurDataTable.Rows(0)
        '1 Row!
        CurStringsTitel = CStr(CurDatatableRow.Item(Sprache.LandesKennungInput))
        CurExtension = CStr(CurDatatableRow.Item("Extension"))
        'Textstring für den Dateityp in Ziel_Sprache lesen:
        CurSql = "SELECT " & TabName_StandardDialog & ".DialogIndex, Tab_Language." & Sprache.LandesKennungInput & " FROM " & TabName_StandardDialog & " INNER JOIN Tab_Language ON " & TabName_StandardDialog & ".TextIndexDateiTyp = Tab_Language.TextIndex WHERE DialogIndex='" & Replace(StandardDialog, "'", "''") & "';"
        ' The second query differs only in joining on TextIndexDateiTyp, which gives the file-type
        ' text.
        CurDataTable = DBCommands.getDataTableFromDB(CurSql, DBCom.ConProgrDB)
        CurDatatableRow = CurDataTable.Rows(0)
        '1 Row!
        CurStringsDateiTyp = CStr(CurDataTable.Rows(0).Item(Sprache.LandesKennungInput))

        CurStrukture.CurExtension = CurExtension
        CurStrukture.CurTitle = CurStringsTitel
        CurStrukture.CurDateiTyp = CurStringsDateiTyp
        Return CurStrukture

    End Function

#End Region

#Region "Sub SET_ErrorProvider"
    ''' <summary>
    ''' The hint text comes from the text-box manager for the given TextID and is shown by the
    ''' form's error provider next to the control.
    ''' </summary>
    Public Sub SET_ErrorProvider(ByVal CurControl As Control, ByVal TextID As Integer)
        Dim HintString As String = TextBoxVerwaltung_Obj.GET_ErrorProvider(CurControl, TextID)
        MainErrProv.SetError(CurControl, HintString)
    End Sub
#End Region

#Region "Sub set_ProgramName()"
    ''' <summary>
    ''' The caption has the form PROGRAMM_NAME - file [position]. "[---]" stands in for a missing
    ''' project or position.
    ''' </summary>
    Public Sub set_ProgramName()
        'Programmtitel aktualisieren:
        If ProjekteVerwaltenOberklasse.CurProject.ProjectName = "" Or ProjekteVerwaltenOberklasse.CurProject.ProjectName Is Nothing Then
            Me.Text = PROGRAMM_NAME & " - [---]"
        Else
            ' With no SingleModulKey, the file name is shown even when the position is empty. In
            ' single-module mode, a missing position shows "[---]" with no file name.
            If SingleModulKey = "" Then
                If PositionenVerwaltenClass.CurPosition.CurPosProperties.PositionName Is Nothing Or PositionenVerwaltenClass.CurPosition.CurPosProperties.PositionName = "" Then
                    ' The directory and its separator are cut off the file name. For example,
                    ' "C:\Proj\a.xpp" (13 characters) with directory "C:\Proj" (7) keeps Right(13
                    ' - 7 - 1 = 5) = "a.xpp".
                    Me.Text = PROGRAMM_NAME & " - " & Strings.Right(ProjekteVerwaltenOberklasse.CurProject.FileName, Len(ProjekteVerwaltenOberklasse.CurProject.FileName) - Len(ProjekteVerwaltenOberklasse.CurProject.FileDirectory) - 1) & " [---]"
                Else
                    Me.Text = PROGRAMM_NAME & " - " & Strings.Right(ProjekteVerwaltenOberklasse.CurProject.FileName, Len(ProjekteVerwaltenOberklasse.CurProject.FileName) - Len(ProjekteVerwaltenOberklasse.CurProject.FileDirectory) - 1) & " [" & PositionenVerwaltenClass.CurPosition.CurPosProperties.PositionName & "]"
                End If
            ElseIf PositionenVerwaltenClass.CurPosition.CurPosProperties.PositionName Is Nothing Or PositionenVerwaltenClass.CurPosition.CurPosProperties.PositionName = "" Or ProjekteVerwaltenOberklasse.CurProject.ProjectName = "" Then
                Me.Text = PROGRAMM_NAME & " - [---]"
            Else
                Me.Text = PROGRAMM_NAME & " - " & Strings.Right(ProjekteVerwaltenOberklasse.CurProject.FileName, Len(ProjekteVerwaltenOberklasse.CurProject.FileName) - Len(ProjekteVerwaltenOberklasse.CurProject.FileDirectory) - 1) & " [" & PositionenVerwaltenClass.CurPosition.CurPosProperties.PositionName & "]"
            End If
        End If
        ' The position-management group box caption is updated to the project name on every call,
        ' whichever caption branch ran.
        frmPosVerwaltung.grp_PositionProperties.Text = ProjekteVerwaltenOberklasse.CurProject.ProjectName
    End Sub
#End Region

End Class
