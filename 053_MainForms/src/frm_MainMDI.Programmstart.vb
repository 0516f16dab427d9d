' Builds the main MDI window at startup and keeps its layout current. Load prepares a hidden print
' preview child and applies the branding for the current firm code: icon, logo labels, panel
' placement and hidden toolbar buttons. It then wires the menu and button click handlers and syncs
' the timber and load norm menus with the stored norm settings. Finally it sizes the window around
' the structure form, shows the position management form, and sets print margins and the country
' and legend toolbar state from the program database. Resize repeats the layout through
' RefreshMainForm, and F1 opens a firm-specific PDF help file.
Imports NormEinstellungen


Partial Public Class frm_MainMDI
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Only F1 is acted on and it goes straight to StartHelpFile; every other key passes through
    ''' without effect.
    ''' </summary>
    Private Sub frm_MainMDI_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown


        If e.KeyCode = Keys.F1 Then
            StartHelpFile()
        End If
    End Sub


    ''' <summary>
    ''' Load runs the whole startup in a fixed order: branding, then handler wiring, then norm
    ''' menus, then window size and child forms. Steps after the branding block are not inside a
    ''' Try, so an exception there ends the rest of Load.
    ''' </summary>
    Private Sub frm_MainMDI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Vorbereiten Druckvorschauform als MDI Child
        If MenuTXTextControl = True Then
            ' The flag is always True here, so the preview is always initialised with pages.
            Dim DruckVorschauMitSeitenInitialisieren As Boolean = True
            frmDruckVorschauTXTC = New Form_DruckVorschau_TXTextControl.frm_DruckVorschauMitTXTextControl
            FrmDruckVorschauTXTCInitialisieren(frmDruckVorschauTXTC, DruckVorschauMitSeitenInitialisieren)

            ' Direct printing is switched on and the control is sized before the preview window is
            ' first shown.
            frmDruckVorschauTXTC.DirekteDruck = True
            frmDruckVorschauTXTC.SetzeTextControlGroesse()

            'Aktuelle Version TX-Text-Control kann keine Druckvorschau. Deshalb nur TextControl-Page schon gleich in mdi-ParentWindow anzeigen lassen.
            frmDruckVorschauTXTC.Show()
            ' Show followed by Hide makes the preview create its window once at startup while
            ' leaving it invisible until it is needed.
            frmDruckVorschauTXTC.Hide()

        End If


        Try

            ' Any other exception in the branding block is swallowed by the empty Catch. Loading
            ' then continues with whatever branding was applied before the failure.
            Dim CurFirm As String = FIRM

            ' Each branch matches one exact firm code string. A code that matches no branch leaves
            ' the default layout, with all panels and toolbar buttons as designed.
            If CurFirm = "RENSAVIK" Then
                'Inhalt Toolbalken anpassen
                MainMDI_Panel2.Visible = False
                MainMDI_Panel3.Visible = False
                ToolBarBtn_Construction.Visible = False
                ToolBarBtn_Industrie.Visible = False


            ElseIf CurFirm = "TORDETRO" OrElse CurFirm = "ALDENIA" Then

                ' This branch builds the icon path from DBCom.MyPath, while the other branches use
                ' the form's MyPath.
                IconLaden(DBCom.MyPath & "wlogo32x32.ico")

                MainMDI_Panel2.Visible = False
                MainMDI_Panel3.Visible = False
                ' The label's text is filled later in Load with the current timber norm code,
                ' whatever branch ran.
                lab_CurCode.Visible = True

                ToolBarBtn_Print.Visible = False
                ToolBarBtn_Reset.Visible = False

                ToolBarBtn_Construction.Visible = False
                ToolBarBtn_Industrie.Visible = False

            ElseIf CurFirm = "MELLENIA" Then

                IconLaden(MyPath & "IconMELLENIA.ico")
                MainMDI_Panel2.Visible = False
                MainMDI_Panel3.Visible = False

                lab_MELLENIA_Logo.Visible = True
                ' The width is read from DisplayRectangle now, before Load sets the final window
                ' size further down.
                lab_MELLENIA_Logo.Width = Me.DisplayRectangle.Width

                lab_MELLENIA_foot2.Visible = True
                lab_MELLENIA_foot2.BackColor = System.Drawing.Color.FromArgb(238, 121, 0)
                ' Subtracting the label height pins it to the bottom edge, e.g. display height 400
                ' and label height 20 give Top 380. The second footer label below uses the same
                ' formula.
                lab_MELLENIA_foot2.Top = Me.DisplayRectangle.Height - lab_MELLENIA_foot2.Height

                lab_MELLENIA_foot1.Visible = True
                lab_MELLENIA_foot1.BackColor = System.Drawing.Color.FromArgb(238, 121, 0)
                lab_MELLENIA_foot1.Top = Me.DisplayRectangle.Height - lab_MELLENIA_foot1.Height

                ToolBarBtn_Print.Visible = False
                ToolBarBtn_Reset.Visible = False

                ToolBarBtn_Construction.Visible = False
                ToolBarBtn_Industrie.Visible = False

            ElseIf CurFirm = "VELRETIX" Then

                IconLaden(MyPath & "IconVELRETIX.ico")
                MainMDI_Panel2.Visible = False
                MainMDI_Panel3.Visible = False

                ' This branch reuses the two footer labels of the previous branch, recoloured blue
                ' and with their text cleared, so they show as plain coloured bars.
                lab_VELRETIX_Logo.Visible = True
                lab_VELRETIX_Logo.Width = Me.DisplayRectangle.Width

                lab_VELRETIX_Logo.BackColor = System.Drawing.Color.FromArgb(0, 51, 153)
                lab_MELLENIA_foot2.Visible = True
                lab_MELLENIA_foot2.BackColor = System.Drawing.Color.FromArgb(0, 51, 153)
                lab_MELLENIA_foot2.Top = Me.DisplayRectangle.Height - lab_MELLENIA_foot2.Height
                ' Clearing the text leaves only the coloured bar visible.
                lab_MELLENIA_foot2.Text = ""

                lab_MELLENIA_foot1.Visible = True
                lab_MELLENIA_foot1.BackColor = System.Drawing.Color.FromArgb(0, 51, 153)
                lab_MELLENIA_foot1.Top = Me.DisplayRectangle.Height - lab_MELLENIA_foot1.Height
                lab_MELLENIA_foot1.Text = ""

                ToolBarBtn_Print.Visible = False
                ToolBarBtn_Reset.Visible = False

                ToolBarBtn_Construction.Visible = False
                ToolBarBtn_Industrie.Visible = False

            ElseIf CurFirm = "ELBETIA" Then

                IconLaden(MyPath & "IconElbetia.ico")

                MainMDI_Panel2.Visible = False
                MainMDI_Panel3.Visible = False


                lab_Elbetia.BackColor = System.Drawing.Color.FromArgb(255, 255, 255)
                ' One pixel below the toolbar. The horizontal values depend on StructureWidth,
                ' e.g. display width 1000 and StructureWidth 240 give Left 235 and Width 770, so
                ' the label spans 235 to 1005.
                lab_Elbetia.Top = MainToolBar.Height + 1
                lab_Elbetia.Visible = True
                lab_Elbetia.Width = Me.DisplayRectangle.Width - StructureWidth + 10
                lab_Elbetia.Left = StructureWidth - 5

                ToolBarBtn_Print.Visible = False
                ToolBarBtn_Reset.Visible = False

                ToolBarBtn_Construction.Visible = False
                ToolBarBtn_Industrie.Visible = False

            ElseIf CurFirm = "ELBETIAMERK" Then

                IconLaden(MyPath & "IconElbetia.ico")

                MainMDI_Panel2.Visible = False
                MainMDI_Panel3.Visible = False


                lab_ElbetiaMerk.Top = MainToolBar.Height + 1
                lab_ElbetiaMerk.Visible = True
                lab_ElbetiaMerk.Width = Me.DisplayRectangle.Width

                ToolBarBtn_Print.Visible = False
                ToolBarBtn_Reset.Visible = False

                ToolBarBtn_Construction.Visible = False
                ToolBarBtn_Industrie.Visible = False

            ElseIf CurFirm = "SOLLAVO" Then
                IconLaden(MyPath & "LogoSOLLAVO.ico")
                MainMDI_Panel2.Visible = False
                MainMDI_Panel3.Visible = False
                ' Hiding the first country button applies only in single-module mode with key
                ' Modul01.
                If SingleModulKey = "Modul01" Then Country_00.Visible = False

                ToolBarBtn_Print.Visible = False
                ToolBarBtn_Reset.Visible = False

                ToolBarBtn_Construction.Visible = False
                ToolBarBtn_Industrie.Visible = False

                ' In single-module mode with key Modul01, menu item 0302 is shown only for input
                ' language D. StructureVisible False makes Load later hide the structure form and
                ' use the small 700x495 window.
                If SingleModulKey = "Modul01" Then
                    Country_00.Visible = False    'EU
                    If Sprache.LandesKennungInput = "D" Then MenuItem_0302.Visible = True
                    StructureVisible = False

                End If


            ElseIf CurFirm = "PRIROTO" Then
                ' CYNEZA_Intern selects which of the two logos is shown. Either one starts at
                ' Left 240 and fills the rest of the width, e.g. 1024 - 240 = 784.
                If CYNEZA_Intern = "CYNEZA" Then
                    ' Top 29 places the logo directly under the toolbar; the last branch uses the
                    ' same offset for its panels.
                    lab_CYNEZA_Logo.Top = 29
                    lab_CYNEZA_Logo.Visible = True
                    lab_CYNEZA_Logo.Left = 240
                    lab_CYNEZA_Logo.Width = Me.DisplayRectangle.Width - lab_CYNEZA_Logo.Left
                Else

                    lab_FENLARIX_Logo.Top = 29
                    lab_FENLARIX_Logo.Visible = True
                    lab_FENLARIX_Logo.Left = 240
                    lab_FENLARIX_Logo.Width = Me.DisplayRectangle.Width - lab_FENLARIX_Logo.Left
                End If


                ' The icon is loaded after the logo so a failing icon file, which IconLaden only
                ' logs, cannot stop the logo setup.
                IconLaden(MyPath & "LogoPRIROTO.ico")
                MainMDI_Panel2.Visible = False
                MainMDI_Panel3.Visible = False


                lab_CurCode.Visible = True

                ToolBarBtn_Construction.Visible = False
                ToolBarBtn_Industrie.Visible = False

            ElseIf CurFirm = "GALDETRA" Then

                IconLaden(MyPath & "LogoGALDETRA.ico")

                MainMDI_Panel1.Left = 0
                MainMDI_Panel1.Top = 29


                ' The source logo is read from a picture box on the structure form and scaled to a
                ' height of 70 with the aspect ratio kept. For example, a 350x140 image gives
                ' 70/140*350 = 175, so the result is 175x70. A missing image or zero height raises
                ' an exception that the empty Catch swallows, ending this branch early.
                Dim PicLogoBMP As System.Drawing.Bitmap = frmSTRUCTURE.PicLogoGALDETRA.Image
                Dim PicLogoBMPinfo As System.Drawing.Size

                PicLogoBMPinfo.Width = CInt(70 / PicLogoBMP.Height * PicLogoBMP.Width)
                PicLogoBMPinfo.Height = 70

                'PicLogo
                With PicLogo
                    .BackColor = System.Drawing.Color.White
                    .Visible = True
                End With

                ' The Bitmap constructor with a size makes a resized copy, so the picture box on
                ' the structure form keeps its original image.
                PicLogo.Image = New System.Drawing.Bitmap(CType(PicLogoBMP, Image), PicLogoBMPinfo)




                MainMDI_Panel2.Left = 0
                MainMDI_Panel2.Top = 29

                ' Panel3 starts where Panel2 ends, so both sit on one row at Top 29.
                MainMDI_Panel3.Left = MainMDI_Panel2.Width
                MainMDI_Panel3.Top = 29


                ' The button captions come from the text table by ID in the current input
                ' language. These are the same buttons that get click handlers below only for this
                ' firm code.
                btn_MainMenu0101.Text = DBCom.TextByTextID("MainMenu0101", Sprache.LandesKennungInput)
                btn_MainMenu0102.Text = DBCom.TextByTextID("MainMenu0102", Sprache.LandesKennungInput)

                btn_MainMenu0104.Text = DBCom.TextByTextID("MainMenu0104", Sprache.LandesKennungInput)

                btn_MainMenu0106.Text = DBCom.TextByTextID("MainMenu0106", Sprache.LandesKennungInput)

                btn_MainMenu0201.Text = DBCom.TextByTextID("MainMenu0201", Sprache.LandesKennungInput)
                btn_MainMenu0202.Text = DBCom.TextByTextID("MainMenu0202", Sprache.LandesKennungInput)
                btn_MainMenu0203.Text = DBCom.TextByTextID("MainMenu0203", Sprache.LandesKennungInput)

                btn_MainMenu0204.Text = DBCom.TextByTextID("MainMenu0204", Sprache.LandesKennungInput)

                btn_MainMenu0205.Text = DBCom.TextByTextID("MainMenu0205", Sprache.LandesKennungInput)
                btn_MainMenu0207.Text = DBCom.TextByTextID("MainMenu0207", Sprache.LandesKennungInput)

                ToolBarBtn_Print.Visible = False
                ToolBarBtn_Reset.Visible = False

                ToolBarBtn_Construction.Visible = False
                ToolBarBtn_Industrie.Visible = False

            End If


        Catch

        End Try


        'Initialisierung MainMenueleiste und Untermenüs zum Programmstart
        MainMenuObj.MenuInitialisieren(MDIMenu, "")

        'EventHandler für Kontextmenüs hinzufügen
        For Each EinwirkMenuItem As MenuItem In ContextMenuEinwirkungen.MenuItems
            ' All items of this context menu share one handler; the clicked item arrives as
            ' sender.
            AddHandler EinwirkMenuItem.Click, AddressOf EinwirkungSelected
        Next

        For Each LastgrpMenuItem As MenuItem In ContextMenuLastGrp.MenuItems
            AddHandler LastgrpMenuItem.Click, AddressOf LastgruppeSelected
        Next

        If FIRM = "GALDETRA" Then

            ' For this firm code the project and position commands are reached through panel
            ' buttons instead of the standard menu items. Both MenuItem_0200_A and
            ' btn_MainMenu0207 close the position.
            AddHandler MenuItem_0100_A.Click, AddressOf PROJEKTSTRUKTUR_Click
            AddHandler btn_MainMenu0101.Click, AddressOf PROJEKT_NEU_Click
            AddHandler btn_MainMenu0102.Click, AddressOf PROJEKT_OEFFNEN_Click
            AddHandler btn_MainMenu0104.Click, AddressOf PROJEKT_SPEICHERNUNTER_Click
            AddHandler btn_MainMenu0106.Click, AddressOf PROJEKT_PROGRAMMBEENDEN_Click

            AddHandler MenuItem_0200_A.Click, AddressOf POSITION_SCHLIESSEN_Click
            AddHandler btn_MainMenu0201.Click, AddressOf POSITION_NEU_Click
            AddHandler btn_MainMenu0202.Click, AddressOf POSITION_OEFFNEN_Click
            AddHandler btn_MainMenu0203.Click, AddressOf POSITION_SPEICHERN_Click
            AddHandler btn_MainMenu0204.Click, AddressOf POSITION_SPEICHERNUNETR_Click
            AddHandler btn_MainMenu0205.Click, AddressOf POSITION_LOESCHEN_Click
            AddHandler btn_MainMenu0207.Click, AddressOf POSITION_SCHLIESSEN_Click

        Else
            'EventHandler für MenuItems im Hauptmenü hinzufügen

            AddHandler MenuItem_0101.Click, AddressOf PROJEKT_NEU_Click
            ' All other firm codes attach the commands to the standard menu items, including save,
            ' project list and rename, which the button layout above does not offer.
            AddHandler MenuItem_0102.Click, AddressOf PROJEKT_OEFFNEN_Click
            AddHandler MenuItem_0103.Click, AddressOf PROJEKT_SPEICHERN_Click
            AddHandler MenuItem_0104.Click, AddressOf PROJEKT_SPEICHERNUNTER_Click
            AddHandler MenuItem_0105.Click, AddressOf PROJEKT_PROJEKTLISTE_Click
            AddHandler MenuItem_0106.Click, AddressOf PROJEKT_PROGRAMMBEENDEN_Click

            AddHandler MenuItem_0201.Click, AddressOf POSITION_NEU_Click
            AddHandler MenuItem_0202.Click, AddressOf POSITION_OEFFNEN_Click
            AddHandler MenuItem_0203.Click, AddressOf POSITION_SPEICHERN_Click
            AddHandler MenuItem_0204.Click, AddressOf POSITION_SPEICHERNUNETR_Click
            AddHandler MenuItem_0205.Click, AddressOf POSITION_LOESCHEN_Click
            AddHandler MenuItem_0206.Click, AddressOf POSITION_UMBENENNEN_Click
            AddHandler MenuItem_0207.Click, AddressOf POSITION_SCHLIESSEN_Click

        End If


        ' This handler is attached for every firm code; whether the item is visible is decided in
        ' the branding block.
        AddHandler MenuItem_0302.Click, AddressOf NeueLizenz_Click

        ' All timber norm items, including the nested 0502 03 xx entries, share
        ' NormTimberSelected.
        AddHandler MenuItem_050201.Click, AddressOf NormTimberSelected
        AddHandler MenuItem_050202.Click, AddressOf NormTimberSelected
        AddHandler MenuItem_050203.Click, AddressOf NormTimberSelected
        AddHandler MenuItem_05020301.Click, AddressOf NormTimberSelected
        AddHandler MenuItem_05020302.Click, AddressOf NormTimberSelected
        AddHandler MenuItem_05020303.Click, AddressOf NormTimberSelected
        AddHandler MenuItem_05020304.Click, AddressOf NormTimberSelected
        AddHandler MenuItem_05020305.Click, AddressOf NormTimberSelected
        AddHandler MenuItem_05020306.Click, AddressOf NormTimberSelected
        AddHandler MenuItem_05020307.Click, AddressOf NormTimberSelected
        AddHandler MenuItem_05020308.Click, AddressOf NormTimberSelected
        AddHandler MenuItem_05020309.Click, AddressOf NormTimberSelected
        AddHandler MenuItem_05020310.Click, AddressOf NormTimberSelected
        AddHandler MenuItem_05020311.Click, AddressOf NormTimberSelected


        'Normeneinstellung Lasten Menü
        AddHandler MenuItem_050301.Click, AddressOf NormLoadsSelected
        ' The Tag values of these load norm items are what get_MenuItemFromItemByTag searches
        ' further down in Load, and what SetCurLoadsNormIntoDB stores.
        AddHandler MenuItem_050302.Click, AddressOf NormLoadsSelected
        AddHandler MenuItem_050303.Click, AddressOf NormLoadsSelected
        AddHandler MenuItem_050304.Click, AddressOf NormLoadsSelected
        AddHandler MenuItem_050305.Click, AddressOf NormLoadsSelected
        AddHandler MenuItem_050306.Click, AddressOf NormLoadsSelected
        AddHandler MenuItem_050307.Click, AddressOf NormLoadsSelected
        AddHandler MenuItem_050308.Click, AddressOf NormLoadsSelected
        AddHandler MenuItem_050309.Click, AddressOf NormLoadsSelected
        AddHandler MenuItem_050310.Click, AddressOf NormLoadsSelected
        AddHandler MenuItem_050311.Click, AddressOf NormLoadsSelected
        AddHandler MenuItem_050312.Click, AddressOf NormLoadsSelected
        AddHandler MenuItem_050313.Click, AddressOf NormLoadsSelected

        'Eingabesprache auswählen
        AddHandler MenuItem_05010101.Click, AddressOf SpracheEingabeSelected
        ' Each input language item shares one handler, as do the four output language items below.
        AddHandler MenuItem_05010102.Click, AddressOf SpracheEingabeSelected
        AddHandler MenuItem_05010103.Click, AddressOf SpracheEingabeSelected
        AddHandler MenuItem_05010104.Click, AddressOf SpracheEingabeSelected
        AddHandler MenuItem_05010105.Click, AddressOf SpracheEingabeSelected
        AddHandler MenuItem_05010106.Click, AddressOf SpracheEingabeSelected
        AddHandler MenuItem_05010107.Click, AddressOf SpracheEingabeSelected

        'Ausgabesprache auswählen
        AddHandler MenuItem_05010201.Click, AddressOf SpracheAusgabeSelected
        AddHandler MenuItem_05010202.Click, AddressOf SpracheAusgabeSelected
        AddHandler MenuItem_05010203.Click, AddressOf SpracheAusgabeSelected
        AddHandler MenuItem_05010204.Click, AddressOf SpracheAusgabeSelected

        ' The four catalogue items share one handler.
        AddHandler MenuItem_050401.Click, AddressOf VM_KatalogSelected
        AddHandler MenuItem_050402.Click, AddressOf VM_KatalogSelected
        AddHandler MenuItem_050403.Click, AddressOf VM_KatalogSelected
        AddHandler MenuItem_050404.Click, AddressOf VM_KatalogSelected

        AddHandler MenuItem_0505.Click, AddressOf SchraubenParaEinstellungen_click
        AddHandler MenuItem_0700.Click, AddressOf GrafikEinstellungen_Click


        ' The timber norm menu is marked first, because the load norm menu state below depends on
        ' the current timber norm.
        set_SelectedTimberCodeInMenu()

        ' This is the text shown by lab_CurCode, whose visibility the branding block set.
        lab_CurCode.Text = NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER

        ' The initial True is always overwritten by the If below, so the flag simply records
        ' whether the timber norm equals the code checked here.
        Dim DIN1052Aktiv As Boolean = True
        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            DIN1052Aktiv = True
        Else
            DIN1052Aktiv = False
        End If

        ' With that timber norm, item 050301 is enabled and 050305 and 050307 are disabled; with
        ' any other timber norm it is the other way round.
        MenuItem_050301.Enabled = DIN1052Aktiv
        MenuItem_050305.Enabled = Not DIN1052Aktiv
        MenuItem_050307.Enabled = Not DIN1052Aktiv

        ' This covers three cases. If the timber norm is the checked code and the load annex is
        ' not DIN, 050301 is forced and stored. If the timber norm is another code and the load
        ' annex is DIN, the load item whose Tag equals the timber annex code is checked and
        ' stored. In every remaining case, the stored load code is simply marked in the menu.
        If (NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12") Then

            If NormEinstellungenClass.CurrentNorm.KennungNAD_EC1 <> "DIN" Then
                MenuItem_050301.Checked = True
                ' Storing the item's Tag keeps the database in step with the forced menu choice.
                NormEinstellungenClass.SetCurLoadsNormIntoDB(MenuItem_050301.Tag, DBCom, MBox)
            Else

                set_SelectedLoadCodeInMenu()
            End If


        ElseIf NormEinstellungenClass.CurrentNorm.KennungNAD_EC1 = "DIN" Then

            ' The search runs over the items under MenuItem_0503 and uses KennungNAD_EC5, not the
            ' load annex, as the Tag to find.
            Dim CurLoadsMenuItem As MenuItem = MainMenuObj.get_MenuItemFromItemByTag(MenuItem_0503, NormEinstellungenClass.CurrentNorm.KennungNAD_EC5)
            CurLoadsMenuItem.Checked = True
            NormEinstellungenClass.SetCurLoadsNormIntoDB(CurLoadsMenuItem.Tag, DBCom, MBox)

        Else

            set_SelectedLoadCodeInMenu()
        End If


        ' The structure form is shown first and then hidden if not needed. The window size
        ' depends on it: 700x495 without the structure panel, 1024x768 with it. RefreshMainForm
        ' first makes it an MDI child in its panel: Mono draws a form moved into a panel only if
        ' it is moved before its window exists, and raises Load again for a recreated window.
        ' Shown as MDI child, it is then put back to the panel's left edge from Mono's cascade.
        RefreshMainForm()
        frmSTRUCTURE.Show()
        frmSTRUCTURE.Left = 0
        If StructureVisible = False Then
            frmSTRUCTURE.Visible = False
            Me.Width = 700
            Me.Height = 495
        Else
            Me.Width = 1024
            Me.Height = 768
        End If

        ' Applied after the structure form is shown and the window is sized.
        Me.BackColor = GlobalBackroundColor

        ' The position management form gets its module properties under key PosVer01 before
        ' controls are initialised and the form is shown.
        ModulInitialisierenObj.get_ModulProperties("PosVer01", Me, frmPosVerwaltung)

        ' Runs after the branding, so controls not handled in the branding block receive their
        ' standard setup here.
        SteuerelemeteInitialisierenObj.SteuerelementeInitialisieren(Me)

        frmPosVerwaltung.Show()
        ' In single-module mode the position form is shown once, so its window exists, and then
        ' hidden.
        If SingleModulKey <> "" Then frmPosVerwaltung.Visible = False

        ' Clearing CurModul leaves no module selected when startup ends.
        ModulInitialisierenClass.CurModul.CurForm = Nothing
        ModulInitialisierenClass.CurModul.Key = ""
        ModulInitialisierenClass.CurModul.TabName_Controls = ""
        ModulInitialisierenClass.CurModul.TabName_Labels = ""

        ' These run after all initialisation calls, so the five fields end up white whatever
        ' colours earlier steps gave them.
        frmPosVerwaltung.txt_CurPosName.BackColor = System.Drawing.Color.FromArgb(255, 255, 255)
        frmPosVerwaltung.txt_CurPosBeschreibung.BackColor = System.Drawing.Color.FromArgb(255, 255, 255)
        frmPosVerwaltung.txt_CurPosStatusBerechnung.BackColor = System.Drawing.Color.FromArgb(255, 255, 255)
        frmPosVerwaltung.txt_CurPosStatusNachweise.BackColor = System.Drawing.Color.FromArgb(255, 255, 255)
        frmPosVerwaltung.txt_CurPosErgebnisse.BackColor = System.Drawing.Color.FromArgb(255, 255, 255)


        'Druckränder setzen
        ' The margins are set, not read: Mono's Margins getter throws when no printer is installed.
        Dim CurMargins As New System.Drawing.Printing.Margins
        ' Margins are in hundredths of an inch, so 79 is about 2 cm on each side.
        CurMargins.Left = 79
        CurMargins.Right = 79
        CurMargins.Top = 79
        CurMargins.Bottom = 79
        PrintDoc.DefaultPageSettings.Margins = CurMargins

        ' The main tab control starts hidden, and the second RefreshMainForm lays out the form
        ' with its final size and visible children.
        TabCon_Main01.Visible = False

        RefreshMainForm()


        ' The legend button is shown for the same three firm codes for which the legend form is
        ' created below.
        If FIRM = "TORDETRO" Or FIRM = "ALDENIA" Or FIRM = "ELBETIA" Then
            Legende.Visible = True
        Else
            Legende.Visible = False
        End If

        If FIRM = "SOLLAVO" Then

            ' Only the first active row of the distribution table is used. If no row is active,
            ' Rows(0) raises an exception that nothing here catches.
            Dim CurCommand As String = "SELECT * FROM " & TabNameDistribution & " WHERE Aktiv=TRUE;"
            Dim CurRow As DataRow = MyDBCom.DBCommands.getDataTableFromDB(CurCommand, DBCom.ConProgrDB).Rows(0)

            CountryID = CurRow.Item("LandesID")

            Country_00.Pushed = False
            Country_01.Pushed = False
            Country_02.Pushed = False

            ' For single-module key Modul01 with country EU, the country setting D is applied
            ' before the buttons are marked.
            If SingleModulKey = "Modul01" And CountryID = "EU" Then
                LaenderEinstellung("D")
            End If

            Select Case CountryID
                Case "EU"
                    Country_00.Pushed = True

                Case "D"
                    Country_01.Pushed = True

                Case "I"
                    Country_02.Pushed = True

            End Select
        Else
            ' For all other firm codes the country buttons are not offered.
            Country_00.Visible = False
            Country_01.Visible = False
            Country_02.Visible = False

        End If


        If FIRM = "TORDETRO" Or FIRM = "ALDENIA" Or FIRM = "ELBETIA" Then
            ' The legend form is hosted as a child control, not a top-level window, directly right
            ' of the structure form. For example, structure Left 0 and Width 240 give legend Left
            ' 240.
            MainLegendForm = New frm_Legend2DScrewGrafics

            With MainLegendForm
                .TopLevel = False
                .DBCom = DBCom
                .Sprache = Sprache
                .FIRM = FIRM
                .Top = frmSTRUCTURE.Top
                .Left = frmSTRUCTURE.Left + frmSTRUCTURE.Width
                Me.Controls.Add(MainLegendForm)
                .Show()
            End With

            '--- neue Grafik Standard einstellen für Schrauben-Anschlüsse incl. Grafik ---
            Dim CurCommand As String = " SELECT Wert FROM Tab_ProgrammParameter WHERE Parameter='Legend2DScrewGrafics';"
            ' The program parameter decides the initial state of the legend button: only the exact
            ' value TRUE pushes it, and a missing row leaves its state unchanged.
            Dim DT As System.Data.DataTable = MyDBCom.DBCommands.getDataTableFromDB(CurCommand, DBCom.ConProgrDB)
            If DT.Rows.Count <> 0 Then
                Dim CurRow As DataRow = DT.Rows(0)
                If CurRow.Item("Wert") = "TRUE" Then
                    Legende.Pushed = True

                Else
                    Legende.Pushed = False
                End If
            End If
        End If


    End Sub


    Private Sub frm_MainMDI_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Setting Width and Height during Load also raises Resize, so RefreshMainForm runs during
        ' startup too.
        RefreshMainForm()
    End Sub


    ''' <summary>
    ''' A missing or invalid icon file is only written to the trace output with its path and
    ''' message. The form keeps its previous icon and startup continues.
    ''' </summary>
    Private Sub IconLaden(ByVal IconPfad As String)
        Try
            Me.Icon = New System.Drawing.Icon(IconPfad)
        Catch ex As Exception
            System.Diagnostics.Trace.WriteLine("Icon " & IconPfad & ": " & ex.Message)
        End Try
    End Sub


    Private Sub StartHelpFile()


        ' Only two firm codes open a help file; F1 does nothing for any other code.
        Select Case FIRM
            Case "ELBETIA"

                ' This file is opened regardless of the input language. A missing file makes
                ' Process.Start throw, which is not caught here.
                System.Diagnostics.Process.Start(MyPath & "Kerto_V1-00.pdf")

            Case "PRIROTO"

                Select Case Sprache.LandesKennungInput
                    Case "D"
                    Case "GB"
                    Case "I"
                    Case "F"
                    Case "F"
                End Select

                ' The file name is built from the input language code. For example, "D" gives
                ' HelpFileCYNEZA_D.pdf in MyPath.
                System.Diagnostics.Process.Start(MyPath & "HelpFileCYNEZA_" & Sprache.LandesKennungInput & ".pdf")

        End Select

    End Sub

End Class
