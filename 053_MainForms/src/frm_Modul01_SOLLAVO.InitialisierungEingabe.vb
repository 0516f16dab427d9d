' Collects the inputs of a multi-step entry form, hands them to a StatikM01 calculation object and
' shows the checked fastener results in a tree and on bitmaps. The Load handler must run before
' anything else: it builds M01_Object and the tree manager, hooks the radio-button groups to their
' change handlers, sets the default options, stacks six panels and prepares the drawing surfaces.
' PanelButtonClick opens one panel at a time with a stepwise slide. On panels 5 and 6 it runs the
' calculation once, guarded by CalculationDone, after get_EingabeParameter has copied and
' unit-converted the form values into M01_Object. Panel 6 then redraws the result image from the
' selected tree node.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.collections.ArrayList
Imports MainMenuProjekt.MainMenu_Projekt_01
Imports MainForms.frm_Structure
Imports VMTreeVerwalten
Imports QBImage
Imports System.Drawing.Image
Imports System.xml
Imports System.Windows.Forms
Imports Statik_Konstruktionen
Imports StatikStrukturenDefinieren.StatikStrukturen
Imports StatikQuerschnittswerte.StatikQuerschnittswerte
Imports GlobaleVariablen.GlobaleVariablenClass


Partial Public Class frm_Modul01_SOLLAVO
    Inherits System.Windows.Forms.Form

#Region "Eigenschaften"
    Public Property MBox() As MyMsgBox.ClassMyMsgBox
        Get
            Return _MBox
        End Get
        Set(ByVal value As MyMsgBox.ClassMyMsgBox)
            _MBox = value
        End Set
    End Property
    ''' <summary>
    ''' The setter also caches the given object's AusgabeFormelObj, so it dereferences the value at
    ''' once; assigning Nothing throws a NullReferenceException.
    ''' </summary>
    Public Property StatikM_Ausgabe_Obj() As StatikM01.StatikM01_Ausgabe
        Get
            Return _StatikM_Ausgabe_Obj
        End Get
        Set(ByVal value As StatikM01.StatikM01_Ausgabe)
            _StatikM_Ausgabe_Obj = value
            _AusgabeFormelObj = _StatikM_Ausgabe_Obj.AusgabeFormelObj
        End Set
    End Property
    Public Property Sprache() As MyDBCom.Spracheinstellungen
        Get
            Return _Sprache
        End Get
        Set(ByVal value As MyDBCom.Spracheinstellungen)
            _Sprache = value
        End Set
    End Property
    Public Property DBCom() As MyDBCom.DBCommands
        Get
            Return _DBCom
        End Get
        Set(ByVal value As MyDBCom.DBCommands)
            _DBCom = value
        End Set
    End Property
    ''' <summary>
    ''' Read-only here; its value changes only through the StatikM_Ausgabe_Obj setter.
    ''' </summary>
    Public ReadOnly Property AusgabeFormelObj() As Ausgabe.AusgabeFormel
        Get
            Return _AusgabeFormelObj
        End Get
    End Property
    ''' <summary>
    ''' The list belongs to frm_MainMDI, not to this form. Load clears and refills it, so any other
    ''' user of this collection sees this form's images afterwards.
    ''' </summary>
    Public ReadOnly Property BMPCollection() As System.Collections.ArrayList
        Get
            Return frm_MainMDI.BMPCollection
        End Get
    End Property
    Public ReadOnly Property LogoBMP() As Image
        Get
            Return frm_Structure.LogoBMP
        End Get
    End Property
    Public Property GlobalBackroundColor() As Color
        Get
            Return _GlobalBackroundColor
        End Get
        Set(ByVal value As Color)
            _GlobalBackroundColor = value
        End Set
    End Property

    Public Property ComboBoxVerwaltenObj() As SteuerelementeVerwalten.ComboBoxVerwalten
        Get
            Return _ComboBoxVerwaltenObj
        End Get
        Set(ByVal value As SteuerelementeVerwalten.ComboBoxVerwalten)
            _ComboBoxVerwaltenObj = value
        End Set
    End Property
    Public Property VM_TreeVerwaltenObj() As VM_TreeVerwaltenClass
        Get
            Return _VM_TreeVerwaltenObj
        End Get
        Set(ByVal value As VM_TreeVerwaltenClass)
            _VM_TreeVerwaltenObj = value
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
    Public Property TextBoxVerwaltungObj() As SteuerelementeVerwalten.TextBoxVerwaltung
        Get
            Return _TextBoxVerwaltungObj
        End Get
        Set(ByVal value As SteuerelementeVerwalten.TextBoxVerwaltung)
            _TextBoxVerwaltungObj = value
        End Set
    End Property
    Public Property ModulInitialisierenObj() As ModulInitialisierenClass
        Get
            Return _ModulInitialisierenObj
        End Get
        Set(ByVal value As ModulInitialisierenClass)
            _ModulInitialisierenObj = value
        End Set
    End Property
    ''' <summary>
    ''' Pass-through to the global location kept in GlobaleVariablenClass; the form stores no copy.
    ''' </summary>
    Public ReadOnly Property GLobalLocation() As Point
        Get
            Return GlobaleVariablen.GlobaleVariablenClass.GLobalLocation
        End Get
    End Property
    Public ReadOnly Property GlobalString01() As String
        Get
            Return GlobaleVariablen.GlobaleVariablenClass.GlobalString01
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Needs frmMainMDI, ComboBoxVerwaltenObj and GlobalBackroundColor to be assigned before the
    ''' form loads, because all three are read here without checks. M01_Object has to exist before
    ''' the tree manager, which takes its connector list.
    ''' </summary>
    Private Sub frm_Modul01_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Cur_EC1 is fetched and given the database object only when the timber norm is not
        ' "DIN1052:2008-12"; otherwise it keeps whatever value it already had.
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
            Cur_EC1 = Lastannahmen.EC1Wrapper.getInstance(NormEinstellungen.NormEinstellungenClass.CurrentNorm.KennungNAD_EC5)
            Cur_EC1.DBCOM = Me.DBCom
        End If

        'vorbelegung
        Me.txt_AlfaSr.Text = 60
        ' The OSB and P7 option panels are moved onto exactly the same spot as P_GL_NH, so the
        ' three alternative panels share one position on the form.
        P_GL_OSB.Left = P_GL_NH.Left
        P_GL_OSB.Top = P_GL_NH.Top
        P_GL_P7.Left = P_GL_NH.Left
        P_GL_P7.Top = P_GL_NH.Top

        lab_t61head.Visible = False
        Me.txt_Pakete.Visible = False
        PicErgebnis.Visible = False

        'Alle Pult Dach Optionen sichtbar
        Me.opt42.Enabled = True
        Me.txt_Projekt.Visible = False
        opt51A.Enabled = True
        opt51B.Enabled = True
        opt51C.Enabled = True

        ' Stretches the tree down to the top of opt51A, so the tree fills the space above those
        ' options whatever the designer height was.
        Tree_VM.Height = Me.opt51A.Top - Me.Tree_VM.Top

        Me.BackColor = Me.GlobalBackroundColor

        'StatikObjekt aufbauen
        Me.M01_Object = New StatikM01.StatikM01_BerechnungIso("SOLLAVO", frmMainMDI.Sprache.LandesKennungInput, frmMainMDI.Sprache.LandesKennungOutput, "D", NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER, NormEinstellungen.NormEinstellungenClass.CurrentNorm.KennungNAD_EC5, NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_LOADS, NormEinstellungen.NormEinstellungenClass.CurrentNorm.KennungNAD_EC1)

        Me.Tree_VM.ImageList = frmMainMDI.imgList_TreeViewVM
        ' The tree manager gets M01_Object's connector list now; after each calculation
        ' PanelButtonClick passes the list again through SetConnectorList.
        Me.MyTreeViewManagement = New VMTreeVerwalten.FastenerTreeViewManagement(Me.Tree_VM, Me.M01_Object.MyConnectorList)

        ' Both buttons share one click handler, so btnDiBT_Click must not rely on a particular
        ' sender.
        AddHandler Me.btn_21.Click, AddressOf Me.btnDiBT_Click
        AddHandler Me.btn_31.Click, AddressOf Me.btnDiBT_Click

        Dim ctl As Control
        Dim rb As RadioButton

        'Dachform '''''''''''''''''''''''''''''''''''''''''''''
        For Each ctl In Me.grp22.Controls
            ' Only radio buttons that sit directly in the group get the handler; other controls
            ' and nested controls are skipped.
            If TypeOf (ctl) Is System.Windows.Forms.RadioButton Then
                rb = CType(ctl, RadioButton)
                AddHandler rb.CheckedChanged, AddressOf optDachform_Changed
            End If
        Next

        'DachNeigung
        Me.opt24.Checked = True
        ' The handler is attached before the default is checked, so checking opt24 raises
        ' optDachform_Changed if its state actually changes. The text box records the name of the
        ' chosen option.
        Me.txt_optDach.Text = "opt24"

        'HoheNN
        For Each ctl In Me.grp23.Controls
            If TypeOf (ctl) Is RadioButton Then
                rb = CType(ctl, RadioButton)
                AddHandler rb.CheckedChanged, AddressOf optHuNN_Changed
            End If
        Next

        Me.opt26.Checked = True
        Me.txt_optHNN.Text = "opt26"

        'Lgl. Kurzbezeichnung
        Me.ListeStandortSituation(0) = ComboBoxVerwaltenObj.ItemListForComboBox("01cbox-0")
        ' The four slots 0 to 3 are filled from the keys "01cbox-0" to "01cbox-3" in the same
        ' order, so the slot index matches the key suffix.
        Me.ListeStandortSituation(1) = ComboBoxVerwaltenObj.ItemListForComboBox("01cbox-1")
        Me.ListeStandortSituation(2) = ComboBoxVerwaltenObj.ItemListForComboBox("01cbox-2")
        Me.ListeStandortSituation(3) = ComboBoxVerwaltenObj.ItemListForComboBox("01cbox-3")


        For Each ctl In Me.grp24.Controls
            If TypeOf (ctl) Is RadioButton Then
                rb = CType(ctl, RadioButton)
                AddHandler rb.CheckedChanged, AddressOf optWLZ_Changed
            End If
        Next

        Me.opt_WLZ1.Checked = True
        Me.txt_optWLZ.Text = "opt_WLZ1"
        '''''''''''''''''''''

        'Eigenlast
        For Each ctl In Me.grp31.Controls
            If TypeOf (ctl) Is RadioButton Then
                rb = CType(ctl, RadioButton)
                AddHandler rb.CheckedChanged, AddressOf optEigenlast_Changed
            End If
        Next

        Me.opt_g1.Checked = True
        Me.txt_optg.Text = "opt_g1"

        'Schneelast
        For Each ctl In Me.grp32.Controls
            If TypeOf (ctl) Is RadioButton Then
                rb = CType(ctl, RadioButton)
                AddHandler rb.CheckedChanged, AddressOf optSchneelast_Changed
            End If
        Next

        Me.opt_s1.Checked = True
        Me.txt_opts.Text = "opt_s1"

        'Dachdämmstoff
        For Each ctl In Me.grp41.Controls
            If TypeOf (ctl) Is RadioButton Then
                rb = CType(ctl, RadioButton)
                AddHandler rb.CheckedChanged, AddressOf optDaemmstoff_Changed
            End If
        Next

        Me.opt41.Checked = True
        Me.txt_opt4.Text = "opt41"

        'Unterspannbahn
        For Each ctl In Me.P_GL_NH.Controls
            If TypeOf (ctl) Is RadioButton Then
                rb = CType(ctl, RadioButton)
                AddHandler rb.CheckedChanged, AddressOf optGL1_Changed
            End If
        Next

        Me.opt_GL11.Checked = True
        Me.txt_optGL1.Text = "opt_GL11"

        'Volschalung
        For Each ctl In Me.P_GL_OSB.Controls
            If TypeOf (ctl) Is RadioButton Then
                rb = CType(ctl, RadioButton)
                AddHandler rb.CheckedChanged, AddressOf optGL2_Changed
            End If
        Next

        Me.opt_GL21.Checked = True
        Me.txt_optGL2.Text = "opt_GL21"

        'TrennPapier
        For Each ctl In Me.P_GL_P7.Controls
            If TypeOf (ctl) Is RadioButton Then
                rb = CType(ctl, RadioButton)
                AddHandler rb.CheckedChanged, AddressOf optGL3_Changed
            End If
        Next

        Me.opt_GL31.Checked = True
        Me.txt_optGL3.Text = "opt_GL31"

        'Material Hauptträger
        For Each ctl In Me.grp43.Controls
            If TypeOf (ctl) Is RadioButton Then
                rb = CType(ctl, RadioButton)
                AddHandler rb.CheckedChanged, AddressOf optMatGL_Changed
            End If
        Next

        Me.opt_Mat1GL.Checked = True
        Me.txt_optGLMat.Text = "opt_Mat1GL"

        'Eingabeform mit nder INiFile anpassen
        For Each ctl In Me.Controls
            ' Only direct children of the form are passed here; the loop itself does not descend
            ' into containers.
            DEFINE_LokalHandler(ctl)
        Next

        'Panelliste+ Buttonliste erstellen
        ColOfPanels.Add(P01)
        ColOfPanels.Add(P02)
        ColOfPanels.Add(P03)
        ColOfPanels.Add(P04)
        ColOfPanels.Add(P05)
        ColOfPanels.Add(P06)

        Dim k As Integer
        Dim P As Panel

        ' Lays out the collapsed stack. Tag 0 marks a panel in its upper position and Tag 1 one
        ' pushed down. Trace: k=0 gives Top 5 and stays open; k=1 gives 5+25+245 = 275; k=5 gives
        ' 5+125+245 = 375. The extra 245 equals the 49 steps of 5 pixels used by PanelButtonClick.
        For k = 0 To ColOfPanels.Count - 1
            P = CType(ColOfPanels.Item(k), Panel)
            With P
                If k = 0 Then
                    .Top = 5 + 25 * k
                    .Tag = 0
                Else
                    .Top = 5 + 25 * k + 245
                    .Tag = 1
                End If
                .Left = 5
            End With
        Next

        Dim i As Integer
        Dim btn As Button

        ColOfPanelButtons.Add(Me.btn_P01)
        ColOfPanelButtons.Add(Me.btn_P02)
        ColOfPanelButtons.Add(Me.btn_P03)
        ColOfPanelButtons.Add(Me.btn_P04)
        ColOfPanelButtons.Add(Me.btn_P05)
        ColOfPanelButtons.Add(Me.btn_P06)

        ' Every panel button gets the same click handler and starts with image 0 from the main
        ' form's tree image list.
        For i = 0 To ColOfPanelButtons.Count - 1
            btn = CType(ColOfPanelButtons.Item(i), Button)
            AddHandler btn.Click, AddressOf PanelButtonClick
            btn.ImageList = frmMainMDI.imgList_TreeViewVM
            btn.ImageIndex = 0
        Next


        Me.PicSystemImage.Left = 5
        Me.PicSystemImage.Top = 405
        Me.PicSystemImage.Visible = False

        ' txt_Projekt is hidden but still holds the project name, which get_TextEingabeParameter
        ' later copies into txt1.
        Me.txt_Projekt.Text = ProjekteVerwaltenOberklasse.CurProject.ProjectName

        ' Systembild mit Bemaßung aufbauen
        Me.CurSysBMP = New System.Drawing.Bitmap(Me.picbox_V1.Image.Width, Me.picbox_V1.Image.Height)

        ' Bitmap-Clollection mit Bilder aufbauen
        Me.BMPCollection.Clear()                        '  Sammelkiste leeren
        Me.BMPCollection.Add(LogoBMP)                   '1 Logo
        ' The zero-based index 1 holds the saddle image at first; on panel 6 PanelButtonClick
        ' swaps it for the saddle or the mono-pitch image depending on opt24, so the order of
        ' these Add calls matters.
        Me.BMPCollection.Add(picbox_BereicheSattel.Image)
        Me.BMPCollection.Add(picbox_V0.Image)           '3 Verbandsystem V0
        Me.BMPCollection.Add(picbox_V1.Image)           '4 Verbandsystem V1
        Me.BMPCollection.Add(picbox_V2.Image)                   '5 Verbandsystem V2
        Me.BMPCollection.Add(Me.CurSysBMP)              '6 Sonder System

        ' PrintArea draws into CurSysBMP, the same bitmap object stored last in BMPCollection, so
        ' drawing on it changes that collection entry. With PageUnit set to Point, drawing
        ' coordinates are in points (1/72 inch), not pixels.
        Me.PrintArea = Graphics.FromImage(Me.CurSysBMP)
        Me.PrintArea.PageUnit = GraphicsUnit.Point         ' freie Zeichenfläche festlegen


        ' The result bitmap matches the client size of PicErgebnis at load time; resizing the
        ' picture box later does not resize it.
        Me.SoluBMP = New System.Drawing.Bitmap(PicErgebnis.ClientSize.Width, PicErgebnis.ClientSize.Height)
        Me.PicErgebnis.Image = SoluBMP

    End Sub


    ''' <summary>
    ''' Handles every panel button. It highlights the clicked button, slides the panels, computes on
    ''' panels 5 and 6 if needed, and enables the print menu items only on panel 6.
    ''' </summary>
    Private Sub PanelButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)
        'Für alle Buttons außer Button sender
        If TypeOf (sender) Is Button Then

            Dim CurBtn As Button    'Gerade eingelesener Button
            Dim Btn As Button       'in der Stapel gefundener Button
            Dim i As Integer
            Dim aktiv As Boolean

            Dim Pan As Panel

            CurBtn = CType(sender, Button)

            ' Buttons are matched by Name, so the clicked button is set as selected and all others
            ' are reset through set_FontSelectedControl.
            For i = 0 To ColOfPanelButtons.Count - 1
                Btn = CType(ColOfPanelButtons.Item(i), Button)
                If Btn.Name = CurBtn.Name Then      'Button aktiv?
                    aktiv = True
                Else
                    aktiv = False                   'Nein
                End If

                SteuerelementeVerwalten.RadioButtonsVerwalten.set_FontSelectedControl(Btn, aktiv)
            Next
            ' The panel number comes from the last two characters of the button name. For example,
            ' "btn_P05" gives 5, and a name that does not end in two digits makes CInt throw.
            CurPanelNr = CInt(VB.Right(CurBtn.Name, 2))
            ' The package label, the package text box and the result picture are visible only
            ' while panel 6 is open.
            If CurPanelNr = 6 Then
                lab_t61head.Visible = True
                txt_Pakete.Visible = True
                PicErgebnis.Visible = True
            Else
                lab_t61head.Visible = False
                txt_Pakete.Visible = False
                PicErgebnis.Visible = False
            End If


            ' Slides the panels in 49 steps of 5 pixels, 245 pixels in all, the gap set in Load.
            ' Panels up to the clicked one rise if they are down, and later panels drop if they
            ' are up. Tag changes only on the last step, so the test stays the same for all 49
            ' steps. Example from the start layout with P03 clicked: P02 moves from 275 to 30 and
            ' P03 from 300 to 55, while P04 to P06 stay down.
            For i = 1 To 49
                For j As Integer = 1 To Me.ColOfPanels.Count
                    If j <= CurPanelNr Then
                        Pan = CType(Me.ColOfPanels(j - 1), Panel)
                        If Not Pan.Tag = 0 Then
                            Pan.Top = Pan.Top - 5
                            If i = 49 Then Pan.Tag = 0
                        End If
                    Else
                        Pan = CType(Me.ColOfPanels(j - 1), Panel)
                        If Pan.Tag = 0 Then
                            Pan.Top = Pan.Top + 5
                            If i = 49 Then Pan.Tag = 1
                        End If
                    End If

                Next
            Next

            ' Computes only when CalculationDone is False, so opening panel 5 again reuses the
            ' earlier result. A failed solution shows message 10101.
            If CurPanelNr = 5 Then
                If Not Me.CalculationDone Then
                    Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                    get_EingabeParameter()                  ' Eingabeparamter an Statikobjekt übergeben
                    ' Berechnung durchführen
                    M01_Object.Nachweis_M01_ForAllScrews()
                    MyTreeViewManagement.SetConnectorList(Tree_VM, M01_Object.MyConnectorList)
                    CalculationDone = True
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    If Not M01_Object.SoluPossible Then
                        MBox.ShowMyMessage(10101)
                    End If
                End If
            ElseIf CurPanelNr = 6 Then
                ' Same guarded calculation as panel 5, but without the message when no solution is
                ' possible.
                If Not Me.CalculationDone Then
                    Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                    get_EingabeParameter()                  ' Eingabeparamter an Statikobjekt übergeben
                    ' Berechnung durchführen
                    M01_Object.Nachweis_M01_ForAllScrews()
                    MyTreeViewManagement.SetConnectorList(Tree_VM, M01_Object.MyConnectorList)
                    CalculationDone = True
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                End If


                Dim VMList_FastenerListID As Integer
                ' DaeDruckfest was set by the last get_EingabeParameter call. When it is True,
                ' variant 0 is used; otherwise the variant is Val of the Tag of the radio button
                ' selected in P05, so a Tag of "3" selects variant 3.
                If M01_Object.DaeDruckfest = True Then
                    Me.M01_Object.SelectedVarId = 0
                Else
                    Dim rbtn As RadioButton
                    rbtn = SteuerelementeVerwalten.RadioButtonsVerwalten.SelectedRadioButton(Me.P05)
                    Me.M01_Object.SelectedVarId = Val(rbtn.Tag)
                End If

                ' This needs a selected tree node whose Tag is an index into NodeList. Without one nothing
                ' is drawn.
                If Tree_VM.SelectedNode IsNot Nothing Then
                    ' The node Tag is read as an index into NodeList.
                    VMList_FastenerListID = MyTreeViewManagement.NodeList.Item(CInt(Tree_VM.SelectedNode.Tag)).FastenerListID

                    ' The sheet is cleared to white before ShowSolutions draws on it. Index 1 of
                    ' the image list is switched so the printed area image follows the current
                    ' roof-shape option.
                    Me.PrintArea.Clear(Color.White)             'Blatt löschen
                    If Me.opt24.Checked = True Then          'Sattelbild ein- oder ausschalten
                        BMPCollection(1) = picbox_BereicheSattel.Image    'Sattel
                    Else
                        BMPCollection(1) = picbox_BereichePult.Image      'Pult
                    End If
                    Me.ShowSolutions()
                End If

            End If


            ' The two menu items of the main form are enabled only on panel 6 and disabled on
            ' every other panel.
            If Me.CurPanelNr < 6 Then
                Me.frmMainMDI.MenuItem_0401.Enabled = False
                Me.frmMainMDI.MenuItem_0402.Enabled = False
            Else
                Me.frmMainMDI.MenuItem_0401.Enabled = True
                Me.frmMainMDI.MenuItem_0402.Enabled = True
            End If

        End If

    End Sub


    ''' <summary>
    ''' Copies the form values into M01_Object, converting units on the way. Val reads only the
    ''' leading number with a period as decimal mark, so "12,5" gives 12 and empty text gives 0. The
    ''' calculation needs this call first, and the selected material option decides which controls
    ''' supply the thickness.
    ''' </summary>
    Private Sub get_EingabeParameter()                ' Eingabeeparamter an Statikobjekt übergeben    

        M01_Object.MassB = 5

        M01_Object.TimberElementGl.Predrilled = False

        ' With opt_Mat1GL the dimensions come from the two text boxes. The other two options use a
        ' fixed b of 20 and take h and t_Fastener from the selected radio button's Tag divided by
        ' 10; for example, a Tag of "22" gives 2.2.
        If Me.opt_Mat1GL.Checked = True Then
            M01_Object.TimberElementGl.Querschnittswerte.h = Val(Me.txt_hGL.Text) 'Dicke GP für den Schraubennachweis
            M01_Object.TimberElementGl.Querschnittswerte.t_Fastener = Val(Me.txt_hGL.Text) 'Dicke GP für den Schraubennachweis
            M01_Object.TimberElementGl.Querschnittswerte.b = Val(Me.txt_bGL.Text)
            M01_Object.MatKeyTimberElementGl = "0"                                          ' Holz-Material - NKL2
            M01_Object.FKLKeyTimberElementGl = "5"
            M01_Object.eDachlatten = 0.35   'cm
        ElseIf Me.opt_Mat2GL.Checked = True Then
            M01_Object.TimberElementGl.Querschnittswerte.b = 20 'Dicke GP-Elemente für den Schraubennachweis cm
            M01_Object.TimberElementGl.Querschnittswerte.h = Val(SteuerelementeVerwalten.RadioButtonsVerwalten.SelectedRadioButton(P_GL_OSB).Tag) / 10 'Dicke GP für den Schraubennachweis
            M01_Object.TimberElementGl.Querschnittswerte.t_Fastener = Val(SteuerelementeVerwalten.RadioButtonsVerwalten.SelectedRadioButton(P_GL_OSB).Tag) / 10 'Dicke GP für den Schraubennachweis
            M01_Object.MatKeyTimberElementGl = "11"                                          ' Material - OSB02 30 bis 50
            M01_Object.FKLKeyTimberElementGl = "136"
            M01_Object.eDachlatten = 0
        Else
            M01_Object.TimberElementGl.Querschnittswerte.b = 20 'Dicke GP-Elemente für den Schraubennachweis cm
            M01_Object.TimberElementGl.Querschnittswerte.h = Val(SteuerelementeVerwalten.RadioButtonsVerwalten.SelectedRadioButton(P_GL_P7).Tag) / 10 'Dicke GP für den Schraubennachweis
            M01_Object.TimberElementGl.Querschnittswerte.t_Fastener = Val(SteuerelementeVerwalten.RadioButtonsVerwalten.SelectedRadioButton(P_GL_P7).Tag) / 10 'Dicke GP für den Schraubennachweis
            M01_Object.MatKeyTimberElementGl = "7"                                          ' Material - GL24h
            M01_Object.FKLKeyTimberElementGl = "190"
            M01_Object.eDachlatten = 0
        End If
        ' Called only after h and b have been set in every branch above; the rafter section below
        ' is set up in the same order.
        M01_Object.TimberElementGl.Querschnittswerte.Set_RechteckQuerschnitt()

        'Sparren
        M01_Object.TimberElementSp.Querschnittswerte.h = 20  ' cm
        M01_Object.TimberElementSp.Querschnittswerte.b = 8   ' cm
        M01_Object.TimberElementSp.Querschnittswerte.Set_RechteckQuerschnitt()
        M01_Object.MatKeyTimberElementSp = "0"                                          ' Holz-Material - NKL2
        M01_Object.FKLKeyTimberElementSp = "5"

        M01_Object.KLED_ID = 2

        ' The text values and snow parameters are copied first, because the next line tests the
        ' Zone set by get_ParameterSchnee.
        get_TextEingabeParameter()
        get_ParameterSchnee()

        ' Only for Zone "0" is sk taken from txt_s, divided by 10^7; for example, 5000 gives
        ' 0.0005.
        If Me.M01_Object.SchneeLastParameter.Zone = "0" Then M01_Object.SchneeLastParameter.sk = Val(Me.txt_s.Text) / 10 ^ 7

        M01_Object.hFirst = Val(Me.txt_optHoehe.Text)
        ' HuNN1000 is True for 1000 and below, including empty text (Val 0), and False from any
        ' value above 1000, such as 1000.5.
        If Val(Me.txt_HueNN.Text) > 1000 Then M01_Object.HuNN1000 = False Else M01_Object.HuNN1000 = True
        ' WLZ is the numeric Tag of the radio button selected in grp24.
        M01_Object.WLZ = Val(SteuerelementeVerwalten.RadioButtonsVerwalten.SelectedRadioButton(Me.grp24).Tag)
        ' The typed wind value is used only with opt_WLZ0; every other option sends 0.
        If Me.opt_WLZ0.Checked = True Then
            M01_Object.qWindDef = Val(Me.txt_qWind.Text)
        Else : M01_Object.qWindDef = 0
        End If

        M01_Object.NorddtTiefebene = IIf(Me.chk_31.Checked = True, True, False)
        ' StandortID is one-based: the first item gives 1, an empty list gives 0 with empty text,
        ' and a list with no selection (SelectedIndex -1) also gives 0.
        If Me.dd_Standort.Items.Count = 0 Then
            M01_Object.StandortID = 0
            M01_Object.StandortText = ""
        Else
            M01_Object.StandortID = Me.dd_Standort.SelectedIndex + 1
            M01_Object.StandortText = CStr(Me.dd_Standort.SelectedItem)
        End If
        M01_Object.DN_Grad = Val(Me.txt_DN.Text)

        M01_Object.e_Sp = Val(Me.txt_eSp.Text)
        ' The two lengths are multiplied by 100; for example, "4.5" gives 450.
        M01_Object.L_Sp = Val(Me.txt_lSp.Text) * 100
        M01_Object.L_Gl = Val(Me.txt_lGL.Text) * 100

        M01_Object.LFirst = 0
        M01_Object.LOrtgang = 0

        M01_Object.A_Dach = Val(Me.txt_A.Text) * 10000      ' Einzugfläche des oberen Hochpunktes des Daches: von m² in cm² umrechnen

        ' DachFormID is 0 for opt24 and 1 for opt25; any other state, including neither checked,
        ' gives 2.
        If Me.opt24.Checked = True Then
            M01_Object.DachFormID = 0
        ElseIf Me.opt25.Checked = True Then
            M01_Object.DachFormID = 1
        Else
            M01_Object.DachFormID = 2
        End If

        ' g and s_0 are divided by 1000 and d_Dae by 10; for example, "800" gives g = 0.8 and
        ' "120" gives d_Dae = 12.
        M01_Object.g = Val(Me.txt_g.Text) / 1000

        M01_Object.s_0 = Val(Me.txt_s.Text) / 1000
        M01_Object.d_Dae = Val(Me.txt_d_Dae.Text) / 10

        ' With opt41 the insulation counts as not pressure-resistant, and its modulus and stress
        ' are forced to 0 whatever the text boxes hold. Otherwise both are read and divided by 10,
        ' and this flag later decides the variant chosen on panel 6.
        If Me.opt41.Checked Then
            M01_Object.DaeDruckfest = False
            M01_Object.E_Dae = 0
            M01_Object.Sima10 = 0

        Else
            M01_Object.DaeDruckfest = True
            M01_Object.E_Dae = Val(Me.txt_E_Dae.Text) / 10
            M01_Object.Sima10 = Val(Me.txt_Sig10.Text) / 10
        End If

        M01_Object.tUK1 = Val(Me.txt_t1UK.Text) / 10

        ' Both screw angles come from the same field, converted from degrees to radians; the
        ' default 60 gives 60/180·π ≈ 1.047.
        M01_Object.Winkel_ZugSchraube_RAD = Val(Me.txt_AlfaSr.Text) / 180 * Math.PI
        M01_Object.Winkel_DruckSchraube_RAD = Val(Me.txt_AlfaSr.Text) / 180 * Math.PI

        'Schluss der Neigungsschraubenberechnung
        M01_Object.SachbearbeiterName = GlobaleVariablen.GlobaleVariablenClass.CurSachbearbeiter.Name
        M01_Object.SachbearbeiterTel = GlobaleVariablen.GlobaleVariablenClass.CurSachbearbeiter.Tel
        M01_Object.SachbearbeiterFax = GlobaleVariablen.GlobaleVariablenClass.CurSachbearbeiter.Fax
    End Sub

    ''' <summary>
    ''' Copies the project, first-address and second-address text fields and two descriptive texts
    ''' into M01_Object without any change; get_EingabeParameter calls it before the snow
    ''' parameters.
    ''' </summary>
    Private Sub get_TextEingabeParameter()                ' Textinformationen an Statikobjekt übergeben   
        M01_Object.txt1 = Me.txt_Projekt.Text

        M01_Object.txt2 = Me.txt_Auftrag.Text
        M01_Object.txt3 = Me.txt_Strasse.Text
        M01_Object.txt4 = Me.txt_Ort.Text
        M01_Object.txt5 = Me.txt_Tel.Text
        M01_Object.txt6 = Me.txt_Fax.Text
        M01_Object.txt7 = Me.txt_Mail.Text

        M01_Object.txt22 = Me.txt_Auftrag2.Text
        M01_Object.txt23 = Me.txt_Strasse2.Text
        M01_Object.txt24 = Me.txt_Ort2.Text
        M01_Object.txt25 = Me.txt_Tel2.Text
        M01_Object.txt26 = Me.txt_Fax2.Text
        M01_Object.txt27 = Me.txt_Mail2.Text

        M01_Object.EindeckungText = Me.txt_gText.Text
        M01_Object.NameDae = Me.txt_DaeName.Text
    End Sub


End Class
