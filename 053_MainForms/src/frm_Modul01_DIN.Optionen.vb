' Event handlers for the options part of the module-01 form. Each radio-button handler copies the
' checked button's name into a paired text box, enables or locks the inputs that depend on it,
' fills in derived values and then passes the button to RadioButtonCheckedChanced. Wind pressure
' is derived in qWind_schreiben from the wind-zone group, the site dropdown and the building
' height. The insulation handler also rescales the system picture to fit its box.
' DEFINE_LokalHandler walks a control tree to wire up every MyTextBox, the tree view handlers fill
' info boxes and tooltips, and the resize handler lays out the picture and the input panel.
Imports DateiVerwaltung.DateiVerwaltungClass
Imports MyDBCom.MyDbComClass
Imports NormEinstellungen.NormEinstellungenClass
Imports MyMsgBox.MyMsgBoxClass
Imports SteuerelementeVerwalten.TextBoxVerwaltung
Imports SteuerelementeVerwalten.ComboBoxVerwalten
Imports SteuerelementeVerwalten.RadioButtonsVerwalten
Imports AllgemeineRoutinen.AllgemeineRoutinenClass
Imports GlobaleVariablen
Imports StatikM01.StatikM01_Berechnung
Imports StatikDIN1055
Partial Public Class frm_Modul01_DIN
    Inherits System.Windows.Forms.Form

#Region "Klasse Modul 01 Allgemeine Grundlagen"

#Region "Interne Deklarationen"


#End Region

#Region "Eigenschaften"


#End Region


#Region "Ereignisprozeduren"

    ''' <summary>
    ''' wählt die eingabe einer neuen Sparenmittigen Breite für die Opt24 Ausführung an
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub optDachform_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim CurRadioButton As RadioButton
            CurRadioButton = CType(sender, RadioButton)
            ' The name is written only when the button is checked and differs from the stored
            ' text, so a second event for the same choice does not raise TextChanged again.
            If CurRadioButton.Checked = True And txt_optDach.Text <> CurRadioButton.Name Then
                txt_optDach.Text = CurRadioButton.Name
            End If
            Call RadioButtonCheckedChanced(CurRadioButton)
            ' For these FIRM values the area is recalculated on every roof-form change. With opt24
            ' the span length counts twice: lSp 5 and lTraufe 10 give 100, otherwise 50.
            If FIRM = "MELLENIA" Or FIRM = "VELRETIX" Then
                If opt24.Checked Then
                    txt_A.Text = KommaInPunkt(((ValSng(txt_lSp.Text) * 2) * ValSng(txt_lTraufe.Text)).ToString(txt_A.Format))
                Else
                    txt_A.Text = KommaInPunkt(((ValSng(txt_lSp.Text) * 1) * ValSng(txt_lTraufe.Text)).ToString(txt_A.Format))
                End If
            End If
        End If
    End Sub
    Private Sub optHuNN_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' wählt die Windlast alternativ zur Südwestfassade an
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub optWLZ_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim CurRadioButton As RadioButton
            CurRadioButton = CType(sender, RadioButton)
            If CurRadioButton.Checked = True And txt_optWLZ.Text <> CurRadioButton.Name Then
                txt_optWLZ.Text = CurRadioButton.Name
            End If
            ' Tag 0 switches to manual input: the site list is emptied and locked, and txt_qWind
            ' becomes a required field.
            If CInt(CurRadioButton.Tag) = 0 Then
                'Bemerkung: Tags sind 1,2,3
                dd_Standort.Items.Clear()
                dd_Standort.Enabled = False
                txt_qWind.Enabled = True
                txt_qWind.MustInput = True
            Else
                dd_Standort.Enabled = True
                txt_qWind.Enabled = False
                txt_qWind.MustInput = False
                ' The site list is chosen by the zone tag minus one, so tag 1 reads entry 0. The
                ' pressure is computed straight away from the first-loaded list.
                set_ListContent(dd_Standort, ListeStandortSituation(CInt(CurRadioButton.Tag) - 1) & "0")
                qWind_schreiben()
            End If
            ' Whichever branch ran, txt_qWind is revalidated, its error marker is refreshed and
            ' the group's completeness is checked again, because its enabled and required state
            ' may have just changed.
            TextBoxVerwaltungObj.TextBoxesChange(txt_qWind)
            frmMainMDI.SET_ErrorProvider(txt_qWind, txt_qWind.ErrorNr)
            Call continueCheck(txt_qWind.GrpIndex)
            Call RadioButtonCheckedChanced(CurRadioButton)
        End If
    End Sub

    Private Sub qWind_schreiben()
        Dim D_Hoehe As Double
        Dim intIndex As Integer
        ' Val reads a leading number and gives 0 for non-numeric text, so an empty height falls
        ' into the lowest band.
        D_Hoehe = Val(txt_optHoehe.Text)    'Variable erhält den Wert der Gebäudehöhe
        ' Building height falls into three bands: up to 10 gives index 1, up to 18 gives 2,
        ' anything above gives 3. For example, 12 gives 2.
        If D_Hoehe <= 10 Then
            intIndex = 1
        ElseIf D_Hoehe <= 18 Then
            intIndex = 2
        Else
            intIndex = 3
        End If
        ' Only the DIN1052:2008-12 norm fills txt_qWind. Under SIA265 or any other norm the field
        ' keeps its previous text.
        Select Case CurrentNorm.NormKennung_TIMBER
            Case "DIN1052:2008-12"
                ' Arguments are the tag of the checked button in grp24, the site position counted
                ' from 1, and the height band. A result such as 0.5 is written as "0.50" with a
                ' point as separator.
                txt_qWind.Text = KommaInPunkt(Statik_DIN1055_T4.get_Geschwindigkeitsdruck(CInt(Val(SteuerelementeVerwalten.RadioButtonsVerwalten.SelectedRadioButton(grp24).Tag)), dd_Standort.SelectedIndex + 1, intIndex).ToString("0.00"))
            Case "SIA265"

        End Select

    End Sub

    Private Sub optEigenlast_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim Bez As String
            Dim Bez1 As String
            Dim CurRadioButton As RadioButton
            Dim CanChange As Boolean
            CurRadioButton = CType(sender, RadioButton)
            If CurRadioButton.Checked = True And txt_optg.Text <> CurRadioButton.Name Then
                txt_optg.Text = CurRadioButton.Name
            End If
            ' opt_g4 is the free-entry case: description and value are cleared and unlocked for
            ' typing. Every other button supplies both and locks the fields.
            If CurRadioButton.Name = "opt_g4" Then
                Bez = ""
                Bez1 = ""
                CanChange = True
            Else
                Bez = CurRadioButton.Text
                ' The description is the button caption from its 17th character on, and the load
                ' value comes from the button's Tag.
                Bez = Mid(Bez, 17)
                Bez1 = CType(CurRadioButton.Tag, String)
                CanChange = False
            End If

            txt_gText.Text = Bez
            txt_gText.Enabled = CanChange
            txt_g.Text = Bez1
            txt_g.Enabled = CanChange
            Call RadioButtonCheckedChanced(CurRadioButton)
        End If
    End Sub

    Private Sub optSchneelast_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim Bez1 As String
            Dim CanChange As Boolean
            Dim CurRadioButton As RadioButton
            CurRadioButton = CType(sender, RadioButton)
            If CurRadioButton.Checked = True And txt_opts.Text <> CurRadioButton.Name Then
                txt_opts.Text = CurRadioButton.Name
            End If
            ' opt_s6 leaves the snow value for the user to enter. Any other choice recomputes the
            ' snow parameters first, so sk is current before it is read.
            If CurRadioButton.Name = "opt_s6" Then
                Bez1 = ""
                CanChange = True
            Else
                Call Me.get_ParameterSchnee()
                ' sk is multiplied by 10,000,000 and rounded to a whole number, so an sk of
                ' 0.0000685 is shown as "685".
                Bez1 = (10000000 * Me.NachweisM01.Berechnung.Schnee.sk).ToString("0")
                CanChange = False
            End If
            txt_s.Text = Bez1
            txt_s.Enabled = CanChange
            Call RadioButtonCheckedChanced(CurRadioButton)
        End If
    End Sub

    Private Sub optDaemmstoff_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim canChange As Boolean
            Dim CurRadioButton As RadioButton
            Dim SourceImage As Bitmap
            Dim Groesse As Size
            Dim wp As Single
            Dim hp As Single
            CurRadioButton = CType(sender, RadioButton)
            If CurRadioButton.Checked = True And txt_opt4.Text <> CurRadioButton.Name Then
                txt_opt4.Text = CurRadioButton.Name
            End If
            ' With opt41 the stiffness and strength inputs are cleared and their error numbers
            ' reset, so no stale error stays on disabled fields. A second material choice is
            ' forced back to the first before opt_Mat2GL is disabled.
            If opt41.Checked Then
                canChange = False
                txt_E_Dae.Text = ""
                txt_Sig10.Text = ""
                txt_E_Dae.ErrorNr = 0
                txt_Sig10.ErrorNr = 0
                If opt_Mat2GL.Checked Then
                    opt_Mat1GL.Checked = True
                End If
                opt_Mat2GL.Enabled = False
                P_GL_OSB.Enabled = False
                SourceImage = CType(picbox_V1.Image, Bitmap)
                If FIRM = "MELLENIA" Then
                    PicSystemImage.Image = picbox_V1B.Image
                End If
            Else
                canChange = True
                ' When the fields become editable again they are validated at once, so an empty
                ' required entry is flagged immediately.
                Call TextBoxVerwaltungObj.Check_InputTextBox(txt_E_Dae)
                Call TextBoxVerwaltungObj.Check_InputTextBox(txt_Sig10)
                opt_Mat2GL.Enabled = True
                SourceImage = CType(picbox_V2B.Image, Bitmap)
                ' Selecting opt51A here leaves a defined choice in the opt51 group, whose buttons
                ' are disabled just below.
                opt51A.Checked = True
                If FIRM = "MELLENIA" Then
                    PicSystemImage.Image = picbox_V2B.Image
                End If
            End If

            ' The opt51 buttons and the two material inputs are mutually exclusive: the buttons
            ' are usable only while the inputs are locked, and the other way round.
            opt51A.Enabled = Not canChange
            opt51B.Enabled = Not canChange
            opt51C.Enabled = Not canChange
            txt_E_Dae.Enabled = canChange
            txt_Sig10.Enabled = canChange

            frmMainMDI.SET_ErrorProvider(txt_E_Dae, txt_E_Dae.ErrorNr)
            frmMainMDI.SET_ErrorProvider(txt_Sig10, txt_Sig10.ErrorNr)

            Call continueCheck(txt_E_Dae.GrpIndex)
            Call RadioButtonCheckedChanced(CurRadioButton)
            ' Both scale factors are set to the smaller one so the picture keeps its aspect ratio
            ' and fits the box. A 1530×500 image in a 765×355 box gives 0.5 and 0.71, so both
            ' become 0.5 and the result is 765×250.
            wp = PicSystemImage.Width / SourceImage.Width
            hp = PicSystemImage.Height / SourceImage.Height
            If wp < hp Then
                hp = wp
            Else
                wp = hp
            End If
            Groesse.Width = wp * SourceImage.Width
            Groesse.Height = hp * SourceImage.Height
            ' The scaled picture is set only for these FIRM values and only when not optimising.
            ' For MELLENIA it replaces the picture assigned above.
            If (FIRM = "TORDETRO" Or FIRM = "MELLENIA" Or FIRM = "VELRETIX") And Not NachweisM01.Optimieren Then
                PicSystemImage.Image = New Bitmap(SourceImage, Groesse)
                PicSystemImage.Refresh()
            End If
        End If
    End Sub

    Private Sub optMatGL_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim CurRadioButton As RadioButton
            CurRadioButton = CType(sender, RadioButton)
            If CurRadioButton.Checked = True And txt_optGLMat.Text <> CurRadioButton.Name Then
                txt_optGLMat.Text = CurRadioButton.Name
            End If

            ' Solid or glulam softwood enables the softwood panel and resets the OSB panel to
            ' opt_GL21. If opt_GL11 is already checked, setting Checked again would raise no
            ' change event, so its font is set directly.
            If opt_Mat1GL.Checked = True Then
                'Nadelholz, Voll- oder Brettschichtholz
                P_GL_OSB.Enabled = False
                opt_GL21.Checked = True
                P_GL_NH.Enabled = True
                If opt_GL11.Checked Then
                    Call set_FontSelectedControl(opt_GL11, True)
                Else
                    opt_GL11.Checked = True
                End If
            Else
                ' The other material reverses this: the softwood panel is reset to opt_GL11 and
                ' locked, and the same rule applies to opt_GL21.
                Call set_FontSelectedControl(opt_GL11, False)
                P_GL_NH.Enabled = False
                opt_GL11.Checked = True
                P_GL_OSB.Enabled = True
                If opt_GL21.Checked Then
                    Call set_FontSelectedControl(opt_GL21, True)
                Else
                    opt_GL21.Checked = True
                End If
            End If
            Call RadioButtonCheckedChanced(CurRadioButton)
        End If
    End Sub

    Private Sub optGL1_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim CurRadBtst As RadioButton
            CurRadBtst = CType(sender, RadioButton)
            If CurRadBtst.Checked = True And txt_optGL1.Text <> CurRadBtst.Name Then
                txt_optGL1.Text = CurRadBtst.Name
            End If
            Call RadioButtonCheckedChanced(CurRadBtst)

            Dim canChange As Boolean
            ' Every button except the special form carries its cross-section in its Tag. Width is
            ' read from characters 1 to 3 and height from characters 5 to 7, so a tag such as
            ' "120x240" gives width 120 and height 240.
            If CurRadBtst.Name <> "opt_GL15" Then
                'wenn nicht Sonderform aber Brettschichtholz
                canChange = False 'kann dann nicht verändert werden
                txt_hGL.Text = CType(ValSng(Mid(CType(CurRadBtst.Tag, String), 5, 3)), String)
                txt_bGL.Text = CType(ValSng(Mid(CType(CurRadBtst.Tag, String), 1, 3)), String)
            Else
                canChange = True 'kann dann bei Sonderform verändert werden
            End If
            txt_bGL.Enabled = canChange
            txt_hGL.Enabled = canChange
        End If
    End Sub

    Private Sub optGL2_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim CurRadioButton As RadioButton
            CurRadioButton = CType(sender, RadioButton)
            If CurRadioButton.Checked = True And txt_optGL2.Text <> CurRadioButton.Name Then
                txt_optGL2.Text = CurRadioButton.Name
            End If
            Call RadioButtonCheckedChanced(CurRadioButton)
        End If
    End Sub

#Region "Setzen von Defaultwerten"
    Private Sub DEFINE_LokalHandler(ByVal CurControl As Control)
        Dim Cc As Control
        Dim CurTextBox As MyControls.MyTextBox
        ' Recursion is depth first, so nested containers are wired before their parent. It must
        ' run only once per tree: a second run attaches every handler twice and adds each text box
        ' to the collection again.
        If CurControl.Controls.Count <> 0 Then
            For Each Cc In CurControl.Controls
                Call DEFINE_LokalHandler(Cc)
            Next
        End If
        If TypeOf CurControl Is MyControls.MyTextBox Then
            CurTextBox = CType(CurControl, MyControls.MyTextBox)
            AddHandler CurTextBox.Enter, AddressOf TBoxM01Enter
            AddHandler CurTextBox.TextChanged, AddressOf TBoxM01TextChanged
            AddHandler CurTextBox.Leave, AddressOf TBoxM01Leave
            ColOfMyControlInM01.Add(CurTextBox)
        End If
    End Sub

#End Region


#Region "Routinen zur Verwaltung der Struktur"

    ''' <summary>
    ''' Ereignisprozedur zum Abschliessen der Objekteingabe und Abbildung des ausgewählten
    ''' Querschnitttyps in den Eingabefeldern
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Tree_VM_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tree_VM.AfterSelect
        If Me.CheckCurrentTextBox Then
            ' Nodes with image index 1 or 3 are not cross-sections, so the four info boxes are
            ' cleared. Any other node fills them through the tree helper.
            If Tree_VM.SelectedNode.ImageIndex = 1 Or Tree_VM.SelectedNode.ImageIndex = 3 Then
                txt_dSr.Text = ""
                txt_lSr.Text = ""
                txt_Kopfform.Text = ""
                txt_SrTyp.Text = ""
            Else
                Call VM_TreeVerwaltenObj.set_SelectedTreeNodeIntoInfoBoxes(Tree_VM.SelectedNode, txt_SrTyp, txt_Kopfform, txt_dSr, txt_lSr, Me.CheckCurrentTextBox)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ereignisprozedur zur Abbildung des Tooltips des VM-Treeview
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tree_VM_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tree_VM.MouseMove
        ' Static, so the node that last received a tooltip is remembered between mouse moves and
        ' the tooltip is not set again while the pointer stays on it.
        Static LastNode As TreeNode
        ' Zuerst sehen wi nach, welcher Knoten sich an der
        ' aktuellen Position des Mauszeigers befindet.
        Dim SrIndex As Integer
        Dim tnode As TreeNode = Tree_VM.GetNodeAt( _
            Tree_VM.PointToClient(Control.MousePosition))
        ' Over empty space the remembered node is reset to Nothing, so the tooltip is shown again
        ' when the pointer comes back to the same node.
        If IsNothing(tnode) Then
            If tnode IsNot LastNode Then
                LastNode = tnode
            End If
            Exit Sub
        End If
        ' Untersuchen, ob sich dieser Knoten von dem unterscheidet,
        ' der bereits den Tooltip hat.
        If tnode Is LastNode Then Exit Sub
        ' wenn Querschnitt, dann setzen von Tooltip
        If IsNumeric(tnode.Tag) Then
            SrIndex = CInt(tnode.Tag)
            If Not VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SrIndex).ToolTipText = "" Then
                frmMainMDI.ToolTip.SetToolTip(Tree_VM, VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SrIndex).ToolTipText)
            Else
                frmMainMDI.ToolTip.RemoveAll()
            End If
            LastNode = tnode
        Else
            ' kein Querschnitt
            frmMainMDI.ToolTip.RemoveAll()
        End If
    End Sub

    ''' <summary>
    ''' Ereignisprozedur zum Neuzeichnen des PictureBox
    ''' IM modul1 = frmPICMain aus sysUser.vb
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frm_Modul01_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' ### neu 02.05.2011
        Me.PicSystemImage.Width = Math.Max(765, Me.ClientSize.Width)
        Me.PicSystemImage.Height = Math.Max(355, Me.ClientSize.Height - 270) 'Aufgrund Hauptmenü und Infobox 105 + Eingabebox 155
        Me.MainPanelM01.Top = Me.PicSystemImage.Height
        ' END ###
        Me.PicSystemImage.Invalidate()
    End Sub

#End Region

#Region "Textboxenum"
    Private Sub TBoxM01Enter(ByVal _sender As Object, ByVal e As System.EventArgs)
        Dim CurrentTextBox As MyControls.MyTextBox
        CurrentTextBox = CType(_sender, MyControls.MyTextBox)
        ' The focused box's name is stored before the repaint is requested, so the repaint sees
        ' the new name.
        Me.NameOfCurTBox = CurrentTextBox.Name
        Me.PicSystemImage.Invalidate()
        TextBoxVerwaltungObj.TextBoxesEnter(CurrentTextBox)
    End Sub

#End Region


#End Region

#End Region

End Class
