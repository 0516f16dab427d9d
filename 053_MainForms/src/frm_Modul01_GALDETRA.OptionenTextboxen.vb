Imports SteuerelementeVerwalten
Imports SteuerelementeVerwalten.RadioButtonsVerwalten
Imports MyControls
Imports VMTreeVerwalten
Imports StatikDIN1055
Imports AllgemeineRoutinen
Imports MyDBCom
Imports Ausgabe.AusgabeKonstruktor
Imports Ausgabe.AusgabeTabulator
''' <summary>
''' Partielle Klasse frm_Modul01_GALDETRA
''' </summary>
Partial Public Class frm_Modul01_GALDETRA
    Inherits System.Windows.Forms.Form

#Region "Selection Change"
    Private Sub optDachform_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'erfassen von Änderungen der TextBoxen (opt_Dach1 u. 2)
        'Änderungen der Checked Eigenschaft
        If TypeOf sender Is RadioButton Then
            Dim rb As RadioButton = sender
            ' Both the unchecked and the checked button raise this event. Only the checked one
            ' writes its name.
            If rb.Checked And Not txt_optDach.Text = rb.Name Then
                txt_optDach.Text = rb.Name
            End If
            RadioButtonCheckedChanced(rb)
        End If
    End Sub
    Private Sub dd_Standort_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dd_Standort.SelectedIndexChanged
        'erfassen von Änderungen der ComboBoxes (dd_Standort)
        'Änderungen des Selected Index

        'TextBox aktualisieren
        txt_ddOrt.Text = dd_Standort.SelectedIndex

        'Winddruck neu berechnen, wenn er neu eingegeben wird
        If Val(RadioButtonsVerwalten.SelectedRadioButton(grp24).Tag) <> 0 Then qWind_schreiben()

    End Sub
    Private Sub dd_SelVM_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dd_SelVM.SelectedIndexChanged
        txt_dd_SelVM.Text = dd_SelVM.SelectedIndex

    End Sub
    Private Sub optHuNN_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'erfassen von Änderungen der TextBoxes (opt_HuNN1-2)
        'Änderungen der Checked Eigenschaft
        If TypeOf sender Is RadioButton Then
            Dim rb As RadioButton = sender
            If rb.Checked And Not (txt_optHNN.Text = rb.Name) Then
                txt_optHNN.Text = rb.Name
            End If
            RadioButtonCheckedChanced(rb)
        End If
    End Sub
    Private Sub optWLZ_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'erfassen von Änderungen der TextBoxes (opt_WLZ)
        'Änderungen der Checked Eigenschaft
        If TypeOf sender Is RadioButton Then
            Dim rb As RadioButton = sender
            If rb.Checked And Not (txt_optWLZ.Text = rb.Name) Then
                txt_optWLZ.Text = rb.Name

            End If
            ' Tag 0 means no wind template: no site list, and qWind is entered by hand and
            ' required. Tag n builds the site list from ListeStandortSituation(n - 1).
            If CInt(rb.Tag) = 0 Then
                'keine Vorlage
                dd_Standort.Items.Clear()
                dd_Standort.Enabled = False
                txt_qWind.Enabled = True
                txt_qWind.MustInput = True
            Else
                dd_Standort.Enabled = True
                txt_qWind.Enabled = False
                txt_qWind.MustInput = False
                'Liste abhängig von Vorlage erstellen
                ComboBoxVerwalten.set_ListContent(dd_Standort, ListeStandortSituation(CInt(rb.Tag) - 1) & "0")
                qWind_schreiben()
            End If
            ' MustInput and Enabled of txt_qWind just changed, so it is revalidated and its error
            ' marker and group button refreshed.
            TextBoxVerwaltungObj.TextBoxesChange(txt_qWind)
            frmMainMDI.SET_ErrorProvider(txt_qWind, txt_qWind.ErrorNr)
            Me.continueCheck(txt_qWind.GrpIndex)
            RadioButtonCheckedChanced(rb)
        End If
    End Sub
    ''' <summary>
    ''' Wind zone from building height: up to 10 is zone 1, up to 18 zone 2, above zone 3, e.g. 12
    ''' gives zone 2. Empty height reads as 0, zone 1.
    ''' </summary>
    Private Sub qWind_schreiben()
        'Windzone abhängig von der Gebäudehöhe
        Dim WindZone As Integer
        Dim Hoehe As Double = Val(txt_optHoehe.Text)
        If Hoehe <= 10 Then
            WindZone = 1
        ElseIf Hoehe <= 18 Then
            WindZone = 2
        Else
            WindZone = 3
        End If

        ' Site index is passed 1-based. With no site selected, SelectedIndex -1 passes 0.
        txt_qWind.Text = AllgemeineRoutinenClass.KommaInPunkt(Statik_DIN1055_T4.get_Geschwindigkeitsdruck(CInt(Val(RadioButtonsVerwalten.SelectedRadioButton(grp24).Tag)), dd_Standort.SelectedIndex + 1, WindZone).ToString("0.00"))

    End Sub
    Private Sub optEigenlast_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'erfassen von Änderungen der TextBoxes (opt_g1-4)
        'Änderungen der Checked Eigenschaft
        If TypeOf sender Is RadioButton Then
            Dim rb As RadioButton = sender
            If rb.Checked And Not (txt_optg.Text = rb.Name) Then
                txt_optg.Text = rb.Name
            End If
            Dim g_Text As String, g_vorgabe As String, deaktiv As Boolean
            ' opt_g4 is free entry with cleared, enabled fields. Other buttons take the caption
            ' from character 17 on and the value from Tag, and lock both fields.
            If rb.Name = "opt_g4" Then
                'sonst (andere Auswahl)
                g_Text = ""
                g_vorgabe = ""
                deaktiv = True
            Else
                g_Text = rb.Text
                g_Text = Mid(g_Text, 17)
                g_vorgabe = rb.Tag
                deaktiv = False
            End If

            'aus oben berechneten Kennwerten die entsprechenden Textboxinhalte schreiben)
            txt_gText.Text = g_Text
            txt_gText.Enabled = deaktiv
            txt_g.Text = g_vorgabe
            txt_g.Enabled = deaktiv
            RadioButtonCheckedChanced(rb)
        End If

    End Sub
    Private Sub optSchneelast_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Die Schneelast wird nicht mehr berechnet sondern direkt eingegeben, wenn es notwendig ist.
        'Die Schneedichten wurden dem Modul 3 entwendet!
        'erfassen von Änderungen der TextBoxes (opt_s1-6)
        'Änderungen der Checked Eigenschaft
        If TypeOf sender Is RadioButton Then
            Dim rb As RadioButton = sender
            If rb.Checked And Not (txt_opts.Text = rb.Name) Then
                txt_opts.Text = rb.Name
            End If

            Dim s As String, IsInputOn As Boolean
            ' opt_s6 is free entry. Other buttons compute sk from the form parameters and lock
            ' txt_s.
            If rb.Name = "opt_s6" Then
                'sonst (andere Auswahl)
                s = ""
                IsInputOn = True
            Else
                Call get_ParameterSchnee() 'Laden der Parameter aus den Textboxen
                s = (10000000! * NachweisM01.Berechnung.Schnee.sk).ToString("0")
                IsInputOn = False
            End If

            'aus oben berechneten Kennwerten die entsprechenden Textboxinhalte schreiben)
            txt_s.Text = s
            txt_s.Enabled = IsInputOn
            RadioButtonCheckedChanced(rb)

            txt_Zusatz.Text = "" 'alter Zusatz wird gelöscht
        End If
    End Sub
    Private Sub optDaemmstoff_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'erfassen von Änderungen der TextBoxes 
        'Änderungen der Checked Eigenschaft
        If TypeOf sender Is RadioButton Then
            Dim rb As RadioButton = sender
            If rb.Checked And Not (txt_opt4.Text = rb.Name) Then
                txt_opt4.Text = rb.Name
            End If

            ' Hiding Dämmstoff if system is not available
            If rb.Name = "opt42" And Not opt42.Enabled Then
                opt41.Checked = True
                Exit Sub
            End If


            Dim PicImage As Bitmap, NewBitmap As System.Drawing.Size
            Dim MaterialIsOn As Boolean
            If opt41.Checked Then
                MaterialIsOn = False

                txt_E_Dae.Text = ""
                txt_Sig10.Text = ""
                txt_E_Dae.ErrorNr = 0
                txt_Sig10.ErrorNr = 0

                txt_d_Dae.MaxDef = 400
                txt_d_Dae.MaxDefInclude = True


                ' opt_Mat2GL is moved to opt_Mat1GL before it is disabled, so no disabled button
                ' stays selected.
                If opt_Mat2GL.Checked Then opt_Mat1GL.Checked = True

                opt_Mat2GL.Enabled = False
                P_GL_OSB.Enabled = False

                PicImage = Me.picbox_V2.Image

            Else
                MaterialIsOn = True
                txt_d_Dae.MaxDef = 300
                txt_d_Dae.MaxDefInclude = True

                ' Prüfen: ist txt_E_Dae und txt_Sig10 korrekt?
                TextBoxVerwaltungObj.Check_InputTextBox(txt_E_Dae)
                TextBoxVerwaltungObj.Check_InputTextBox(txt_Sig10)

                opt_Mat2GL.Enabled = True
                P_GL_OSB.Enabled = True

                PicImage = Me.picbox_V0.Image

                ' Bei GA-Dämmstoff immer passiv einstellen!
                opt51A.Checked = True
            End If

            ' Bei GA-Dämmstoff immer passiv einstellen!
            If MaterialIsOn Then
                opt51A.Enabled = False
                opt51B.Enabled = False
                opt51C.Enabled = False
            Else
                opt51A.Enabled = NachweisM01.Optimieren
                opt51B.Enabled = NachweisM01.Optimieren
                opt51C.Enabled = NachweisM01.Optimieren
            End If


            txt_E_Dae.Enabled = MaterialIsOn
            txt_Sig10.Enabled = MaterialIsOn

            frmMainMDI.SET_ErrorProvider(txt_E_Dae, txt_E_Dae.ErrorNr)
            frmMainMDI.SET_ErrorProvider(txt_Sig10, txt_Sig10.ErrorNr)
            Me.continueCheck(txt_E_Dae.GrpIndex)

            RadioButtonCheckedChanced(rb)

            ' Fit the picture into PicSystemImage, keeping its aspect ratio by using the smaller
            ' ratio for both sides. E.g. box 500x300 and image 1000x400 give 0.5 and 0.75, so 0.5
            ' and a 500x200 bitmap.
            Dim w_ratio As Single = PicSystemImage.Width / PicImage.Width
            Dim h_ratio As Single = PicSystemImage.Height / PicImage.Height
            If w_ratio < h_ratio Then
                h_ratio = w_ratio
            Else
                w_ratio = h_ratio
            End If
            NewBitmap.Width = CInt(w_ratio * PicImage.Width)
            NewBitmap.Height = CInt(h_ratio * PicImage.Height)

            ' A Bitmap with zero width or height throws, so a collapsed box just keeps its old
            ' image.
            If NewBitmap.Width = 0 Or NewBitmap.Height = 0 Then Exit Sub

            PicSystemImage.Image = New Bitmap(PicImage, NewBitmap)

            PicSystemImage.Refresh()
        End If


    End Sub

    Private Sub optMatGL_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'erfassen von Änderungen der TextBoxes (opt_GL1
        'Änderungen der Checked Eigenschaft
        If TypeOf sender Is RadioButton Then
            Dim rb As RadioButton = sender

            If rb.Checked And Not (txt_optGLMat.Text = rb.Name) Then
                txt_optGLMat.Text = rb.Name
            End If

            ' changing from GL to KVH
            If opt_Mat1GL.Checked Then
                ' Neue Version: NH gewählt
                P_GL_OSB.Visible = False
                ' Switching material resets the hidden panel to its first button and selects the
                ' first button of the shown panel.
                opt_GL21.Checked = True
                P_GL_NH.Visible = True

                ' If it is already checked, no-check-change-event is fired, so you have to call the event yourself
                If opt_GL11.Checked Then
                    RadioButtonsVerwalten.set_FontSelectedControl(opt_GL11, True)
                Else
                    opt_GL11.Checked = True
                End If

            Else
                ' Alte Version: OSB gewählt
                P_GL_NH.Visible = False
                opt_GL11.Checked = True
                P_GL_OSB.Visible = True

                ' If it is already checked, no-check-change-event is fired, so you have to call the event yourself
                If opt_GL21.Checked Then
                    RadioButtonsVerwalten.set_FontSelectedControl(opt_GL21, True)
                Else
                    opt_GL21.Checked = True
                End If

            End If

            RadioButtonCheckedChanced(rb)
        End If
    End Sub

    Private Sub optGL1_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'erfassen von Änderungen der TextBoxes (opt_GL1
        'Änderungen der Checked Eigenschaft
        If TypeOf sender Is RadioButton Then
            Dim rb As RadioButton = sender
            If rb.Checked And Not (txt_optGL1.Text = rb.Name) Then
                txt_optGL1.Text = rb.Name
            End If
            RadioButtonCheckedChanced(rb)
            Dim deaktiv As Boolean
            ' opt_GL17 is free entry: the fields are unlocked and keep their text. Other buttons
            ' fill them and lock them. deaktiv = True means enabled.
            If rb.Name = "opt_GL17" Then
                deaktiv = True
            Else
                deaktiv = False
                'Angaben aus Text extrahieren und in Textboxen schreiben
                txt_hGL.Text = Val(Mid(rb.Tag, 5, 3))
                txt_bGL.Text = Val(Mid(rb.Tag, 1, 3))
            End If
            txt_bGL.Enabled = deaktiv
            txt_hGL.Enabled = deaktiv
        End If
    End Sub

    Private Sub optGL2_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'erfassen von Änderungen der TextBoxes (opt_GL2
        'Änderungen der Checked Eigenschaft
        If TypeOf sender Is RadioButton Then
            Dim rb As RadioButton = sender
            If rb.Checked And Not (txt_optGL2.Text = rb.Name) Then
                txt_optGL2.Text = rb.Name
            End If
            RadioButtonCheckedChanced(rb)
        End If
    End Sub

#End Region

#Region "Textfeld_Change"

    ''' <summary>
    ''' Recurses through all nested containers. Calling it twice on the same control doubles every
    ''' handler and every entry in ColOfMyControlInM01.
    ''' </summary>
    Private Sub DEFINE_LokalHandler(ByVal CurControl As Control)
        '**********************

        'Diese Routine belegt die Textboxen  mit den Event Change, leave und enter EventHandle, 
        '                               welche aufgerufen werden, wenn Input innerhalb der Textbox verändert wird.
        '*************************

        If CurControl.Controls.Count <> 0 Then
            Dim item As Control
            For Each item In CurControl.Controls
                DEFINE_LokalHandler(item)
            Next
        End If

        'Kontrolle des Objektes (Container oder TextBox)

        If TypeOf CurControl Is MyTextBox Then
            Dim CurMtextbox As MyTextBox = DirectCast(CurControl, MyTextBox)
            AddHandler CurMtextbox.Enter, AddressOf TBoxM01Enter
            AddHandler CurMtextbox.TextChanged, AddressOf TBoxM01TextChanged
            AddHandler CurMtextbox.Leave, AddressOf TBoxM01Leave
            ColOfMyControlInM01.Add(CurMtextbox)
        End If

    End Sub

    Private Sub Tree_VM_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tree_VM.AfterSelect
        'Checking if no mistake is there
        If CheckCurrentTextBox Then
            VM_TreeVerwaltenObj.set_SelectedTreeNodeIntoInfoBoxes(Tree_VM.SelectedNode, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr, CheckCurrentTextBox)
        End If

    End Sub
    Private Sub tree_VM_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tree_VM.MouseMove

        Dim CurNode As TreeNode = Me.Tree_VM.GetNodeAt(Me.Tree_VM.PointToClient(Control.MousePosition))
        Static CurrentNode As TreeNode
        'Status des CurNode testen
        If IsNothing(CurNode) Then
            'CurNode ist nicht aktiv
            If CurNode IsNot CurrentNode Then CurrentNode = CurNode
        Else
            If CurNode IsNot CurrentNode Then
                'CurNode ist aktiv und hat sich geändert
                'CurNode Tag Index auslesen
                If IsNumeric(CurNode.Tag) Then
                    'Tag ist ein gültiger Index
                    Dim index As Integer = CInt(CurNode.Tag)
                    If Not VM_TreeVerwaltenClass.SrListe(index).ToolTipText = "" Then
                        frmMainMDI.ToolTip.SetToolTip(Me.Tree_VM, VM_TreeVerwaltenClass.SrListe(index).ToolTipText)
                    Else
                        frmMainMDI.ToolTip.RemoveAll()
                    End If
                    'erst hier den aktuellen Knoten setzen
                    CurrentNode = CurNode
                Else
                    'Tag ist kein gültiger Index
                    frmMainMDI.ToolTip.RemoveAll()
                End If
            End If
        End If

    End Sub

    Private Sub frm_Modul01_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        PicSystemImage.Height = Me.frmMainMDI_MainMDI_Panel1_Height
        ' The picture box stays 325 px narrower than the panel.
        PicSystemImage.Width = Me.frmMainMDI_MainMDI_Panel1_Width - 325
    End Sub

    Private Sub TBoxM01Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '**********************
        'Aktualisiere die aktuelle Textbox
        '- setzte die CheckParam.Neu und check die Textbox
        '*************************
        Dim CurMtextbox As MyTextBox = DirectCast(sender, MyTextBox)
        ' NameOfCurTBox identifies the focused box by name only and is cleared again in
        ' TBoxM01Leave.
        NameOfCurTBox = CurMtextbox.Name 'die Namen der TextBox sollte nie doppelt vorkommen!

        TextBoxVerwaltungObj.TextBoxesEnter(CurMtextbox)

    End Sub
    Private Sub TBoxM01TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        '**********************
        'Wrapping 
        '- Übertrage Änderung der Textbox in Modul
        '- Stoße die Berechnung an
        '*************************

        '- Lese Input aus der Box aus (strg, sonst Fehlermeldung)
        Dim CurMtextbox As MyTextBox = DirectCast(sender, MyTextBox)

        ' txt_Pakete bypasses the general change processing and is handled only further down.
        If Not CurMtextbox.Name = "txt_Pakete" Then
            TextBoxVerwaltungObj.TextBoxesChange(CurMtextbox)
        End If

        If CheckCurrentTextBox Then
            '- Bearbeite Absturz möglichkeit durch Fehlkonfiguration:
            If CurMtextbox.InputTyp = 0 Then

                'Schneelast eingestellt.
                If CurMtextbox.Name = "txt_HueNN" Or CurMtextbox.Name = "txt_s" Then
                    Dim Active As Boolean
                    ' With Zone "0" nothing is computed and sk is read back from txt_s. For
                    ' example "750" / 10000000 gives sk = 0.000075.
                    If Not NachweisM01.Berechnung.Schnee.Zone = "0" Then
                        Call get_ParameterSchnee()
                        Call Statik_DIN1055_T5.get_Schneelast_DIN1055T5_2005(NachweisM01.Berechnung.Schnee)
                        'Textboxinhalte wieder aktualisieren
                        txt_s.Text = (10000000! * NachweisM01.Berechnung.Schnee.sk).ToString("0")
                    Else
                        NachweisM01.Berechnung.Schnee.sk = (Val(txt_s.Text) / 10000000)
                    End If

                    'SPEZIEL für NH Berechnung
                    ' if the height is higher than 1500, than it is a snow zone 3, so that only option f)
                    If Val(txt_HueNN.Text) > 1500 Then
                        opt_s6.Checked = True

                        'txt_optsText etc. wird beim auslösen des checked-changed-events gesetzt!
                        If txt_s.Text = "" Then
                            txt_s.ErrorNr = 101
                            frmMainMDI.SET_ErrorProvider(txt_s, txt_s.ErrorNr)
                            continueCheck(txt_s.GrpIndex)
                        End If
                        Active = False
                    Else
                        Active = True
                    End If

                    opt_s1.Enabled = Active
                    opt_s2.Enabled = Active
                    opt_s3.Enabled = Active
                    opt_s4.Enabled = Active
                    opt_s5.Enabled = Active

                End If

                If CurMtextbox.Name = "txt_optHoehe" Then
                    'Winddruck neu berechnen, wenn er neu eingegeben wird
                    If Val(RadioButtonsVerwalten.SelectedRadioButton(grp24).Tag) <> 0 Then qWind_schreiben()
                End If

                If CurMtextbox.Name = "txt_E_Dae" Then
                    If opt41.Checked Then
                        txt_E_Dae.ErrorNr = 0
                        frmMainMDI.SET_ErrorProvider(txt_E_Dae, txt_E_Dae.ErrorNr)
                        continueCheck(txt_E_Dae.GrpIndex)
                    End If
                End If

                If CurMtextbox.Name = "txt_Sig10" Then

                    If opt41.Checked Then
                        txt_Sig10.Text = ""
                    End If

                    ' For one FIRM value, opt42 with a Sig10 below 0.05 that otherwise passed is
                    ' flagged ErrorNr 2. This runs before the opt41 reset below, so opt41 always
                    ' ends at ErrorNr 0.
                    If FIRM = "TORDETRO" And opt42.Checked And txt_Sig10.ErrorNr = 0 And Val(txt_Sig10.Text) < 0.05 Then
                        txt_Sig10.ErrorNr = 2
                        frmMainMDI.SET_ErrorProvider(txt_Sig10, txt_Sig10.ErrorNr)
                        continueCheck(txt_Sig10.GrpIndex)
                    End If

                    If opt41.Checked Then
                        txt_Sig10.ErrorNr = 0
                        frmMainMDI.SET_ErrorProvider(txt_Sig10, txt_Sig10.ErrorNr)
                        continueCheck(txt_Sig10.GrpIndex)
                    End If

                End If

                ' Under opt41 txt_E_Dae is kept empty. Setting Text re-raises TextChanged, and
                ' that second pass finds it already empty.
                If opt41.Checked And CurMtextbox.Name = "txt_E_Dae" Then
                    CurMtextbox.Text = ""
                End If

                If CurMtextbox.Name = "txt_Pakete" Then
                    NachweisM01.nPakete = CInt(Val(txt_Pakete.Text))
                    OutputVariables("nPakete") = NachweisM01.nPakete.ToString("0")
                End If

            Else
                Call get_TextEingabeParameter()
            End If

            'Übereinstimmung Knoten mit Text-Box inhalten
            If (CurMtextbox.Name = "txt_SrTyp" Or CurMtextbox.Name = "txt_Kopfform" Or CurMtextbox.Name = "txt_dSr" Or CurMtextbox.Name = "txt_lSr") And Not (txt_SrTyp.Text = "" Or txt_Kopfform.Text = "" Or txt_dSr.Text = "" Or txt_lSr.Text = "") Then
                Dim SelNode As TreeNode = VM_TreeVerwaltenClass.get_TreeNodeToBeSelected(Tree_VM, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr)
                If Not IsNothing(SelNode) Then
                    SelNode.EnsureVisible()
                    Tree_VM.SelectedNode = SelNode
                    If Not CalculationDone Then
                        Me.Cursor = Cursors.WaitCursor
                        NachweisM01.Eingabe = get_EingabeParameter()
                        get_TextEingabeParameter()
                        ' The first list entry (index 0) means no preselection and is passed as an
                        ' empty string.
                        StatikM_Berechnung_Obj.Nachweis_M01_ForAllScrews(NachweisM01, ModulInitialisierenClass.CurCalModul.CurForm.Top, ModulInitialisierenClass.CurCalModul.CurForm.Left, IIf(dd_SelVM.SelectedIndex = 0, "", dd_SelVM.SelectedItem))
                        CalculationDone = True
                        VM_TreeVerwaltenClass.CheckMainNodes(Tree_VM)
                        Me.Cursor = Cursors.Default
                    End If
                End If
            End If
        End If

        'Überprüfung der Textbox
        'leere Textboxen werden durch eine Konstante ersetzt. 

        ''- Prüffunktion auf Eingabeebereich
        ''- Errornummer. Nr
        ''- Message 
        ''- Fehlermarker setzen

        'Fehlerausgabe!
        If CurMtextbox.InputTyp = 2 Then 'nicht checken
        Else
            ' InputTyp 2 boxes get no error marker.
            frmMainMDI.SET_ErrorProvider(CurMtextbox, CurMtextbox.ErrorNr)
        End If

        'verwenden der Eingabedaten.... z.B:
        If CurMtextbox.InputTyp = 1 Or CurMtextbox.Name = "txt_Pakete" Or CurMtextbox.Name = "txt_dSr" Or CurMtextbox.Name = "txt_lSr" Or CurMtextbox.Name = "txt_SrTyp" Or CurMtextbox.Name = "txt_Kopfform" Then
            'Bei Eingabe von Zahlen oder Texten wird übeprüft und ggf. aktualisiert:
            'Übereinstimmung Knoten mit Text-Box inhalten

        Else
            'Falsche Eingabe: tree löschen
            txt_dSr.Text = "" 'nichts eingegeben
            txt_lSr.Text = ""
            txt_Kopfform.Text = ""
            txt_SrTyp.Text = ""
            Tree_VM.CollapseAll()
            CalculationDone = False
        End If

        'Änderungen in Textboxes wurden vorgenommen, Fehlermeldungen überprüft, Parameter eingelesen, 
        'Änderungen in Gruppe: Fehlermeldung müssen angepasst werden!
        If CurMtextbox.GrpIndex <> 0 Then Call continueCheck(CurMtextbox.GrpIndex)


    End Sub
    Private Sub TBoxM01Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '**********************
        'Verlassen einer Textbox, z.B. Tag neu berechnen
        '*************************

        'Wrapping
        Dim CurMtextbox As MyTextBox = DirectCast(sender, MyTextBox)
        TextBoxVerwaltungObj.TextBoxesLeave(CurMtextbox)
        NameOfCurTBox = ""


    End Sub

    ''' <summary>
    ''' GrpIndex is 1-based. A group with no panel button, including 0, leaves through the Catch
    ''' without updating anything.
    ''' </summary>
    Private Sub continueCheck(ByVal CurGrpindex As Integer)

        'Color der Prüfen-Buttons aktuelles Panel aktualisieren:
        '-------------------------------------------------------
        Dim All_rechnenColor As Boolean = True
        Dim All_DrucktColor As Boolean = True

        Dim CurBtn As Button
        Try
            CurBtn = DirectCast(ColOfPanelButtons(CurGrpindex - 1), Button)
        Catch
            Exit Sub
        End Try

        ' ImageIndex 0 marks a group as OK, 1 as faulty.
        If TextBoxVerwaltungObj.check_IfIndexGrpIsOK(CurGrpindex, ColOfMyControlInM01) Then
            CurBtn.ImageIndex = 0
        Else 'txt.ErrorNr 0, or no Checkbox is there
            CurBtn.ImageIndex = 1
        End If

        'All check With the Panels
        Dim AllChecked As Boolean = True
        '(Keine rote Box vorhanden, dann ist auch OK = true)
        For i As Integer = 1 To 4
            CurBtn = DirectCast(ColOfPanelButtons(i - 1), Button)
            If CurBtn.ImageIndex = 1 Then 'falls ein Button fehlerhaft ist, dann muss alles gelb sein!!!
                'Wenn eine rote Panelbox vorhanden ist, dann nur um eine Stufe freigeben
                AllChecked = False
                All_DrucktColor = False
                Exit For
            End If
        Next

        '---------------------Panel 5 - drucken---------------------
        '---------------------Panel 5 - drucken---------------------
        Dim Button6 As Button = DirectCast(ColOfPanelButtons(4), Button)
        If Button6.ImageIndex = 1 Then
            All_DrucktColor = False
        End If

        btn_P05.Enabled = AllChecked
        btn_P06.Enabled = All_DrucktColor

    End Sub

    Private Sub ShowSolutions()
        '**********************
        'In M01 gibt es zwei Lösungen, einmal EC3 und C20, deshalb soll direkt hier gewechselt werden können
        '*************************
        If CurPanelNr <> 6 Then Exit Sub

        'Mousepointer als Sanduhr
        Me.Cursor = Cursors.WaitCursor

        'Nur für dieses Modul wird hier die ShowSolution berechnet, noch einmal.
        'Bitmap is needed in the Subroutine called here

        'Graphics soll in BMP schreiben!
        Dim FORMULA As Graphics = Graphics.FromImage(SoluBMP)

        Call InitialisiereBITMAP(SoluBMP)
        'Ausgabevariablen einsammeln: Ausgabevariablen werden aktualisiert!
        StatikM_Ausgabe_Obj.set_OutputVariablesM01(NachweisM01, CInt(Tree_VM.SelectedNode.Tag), ProjekteVerwaltenOberklasse.CurProject.ProjectName)


        Dim sql As String = "SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='M01-D-DIN1052-08sh';"
        Dim DTable As DataTable = DBCommands.getDataTableFromDB(sql, DBCom.ConProgrDB)
        ' Rows(0) throws if the text key returns no row.
        Dim DRow As DataRow = DTable.Rows(0) 'nur eine Zeile kann zurückkommen!!!
        'Anwendungskommentare ausgeben
        Dim Code As String = DRow.Item("TextCode")
        FORMULA.Clear(PicErgebnis.BackColor)

        AusgabeFormelObj.SendOutputToDisplay(FORMULA, Code, BMPCollection, LogoBMP)
        FORMULA.Dispose()

        PicErgebnis.Refresh()

        'Mousepointer zurücksetzen
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub PicSystemImage_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicSystemImage.Resize


        ' Am Anfang kommt es vor, dass das Image noch nicht beim Resize geladen wurde!
        If NachweisM01.Optimieren = True Then Exit Sub
        If PicSystemImage.Image Is Nothing Then Exit Sub

        Dim PicImage As Bitmap, NewBitmap As System.Drawing.Size
        If opt41.Checked Then
            PicImage = Me.picbox_V2.Image
        Else
            PicImage = Me.picbox_V0.Image
        End If

        Dim w_ratio As Single = PicSystemImage.Width / PicImage.Width
        Dim h_ratio As Single = PicSystemImage.Height / PicImage.Height
        If w_ratio < h_ratio Then
            h_ratio = w_ratio
        Else
            w_ratio = h_ratio
        End If
        NewBitmap.Width = CInt(w_ratio * PicImage.Width)
        NewBitmap.Height = CInt(h_ratio * PicImage.Height)


        If NewBitmap.Width = 0 Or NewBitmap.Height = 0 Then Exit Sub
        Dim OldImage As Image = PicSystemImage.Image
        PicSystemImage.Image = New Bitmap(PicImage, NewBitmap)
        If OldImage IsNot Me.picbox_V0.Image AndAlso OldImage IsNot Me.picbox_V2.Image Then OldImage.Dispose()
    End Sub

#End Region

End Class
