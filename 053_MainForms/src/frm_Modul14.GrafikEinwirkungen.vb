' Draws the system picture and handles hover colouring and a few input controls on the form. The
' paint handler reads the input parameters, works out whether a VM node is selected, clears the
' canvas and hands drawing to StatikM_Grafik_Obj.PaintGraphikM14 with flags taken from two
' buttons' image indices. Resizing and choosing a profile only invalidate the picture, so drawing
' always goes through the paint handler. The hover handlers share the OldButton field to restore
' the previous button's colour. Button Tag strings split on "|" supply an ID, a coefficient and
' tooltip text.
Imports StatikStrukturenDefinieren.StatikStructurenDefInterface
Imports GrafikGrundeinstellungen.GrafikGrundeinstellungenClass
Imports Ausgabe.AusgabeTabulator

Partial Public Class frm_Modul14
    Inherits System.Windows.Forms.Form

#Region "Eingabe Parameter lesen in Formular schreiben"

    Private Sub PicSystemImage_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PicSystemImage.Paint
        Dim Graphics As Graphics = e.Graphics

        ModulGrafikInitialisieren(Graphics)
        InitialisiereDisplay(PicSystemImage)

        ' get_EingabeParameter runs on every repaint, before any drawing call.
        get_EingabeParameter()

        Dim VmID As Integer
        Dim VMExist As Boolean
        ' A VM counts as present only when txt_lSr has text and a tree node is selected; otherwise
        ' VmID stays 0 and VMExist is False.
        If txt_lSr.Text = "" Or IsNothing(Tree_VM.SelectedNode) Then
            VMExist = False
        Else
            VMExist = True
            VmID = Tree_VM.SelectedNode.Tag
        End If

        ' Clearing with the named system colour "Control" erases the previous drawing before
        ' painting again.
        Graphics.Clear(Color.FromName("Control"))

        ' Only when both buttons show an image index other than their Tag plus 1 are both flags
        ' True. For example, btn_P01 with Tag "3" and ImageIndex 4 sends the call to the Else
        ' branch with both flags False.
        If btn_P01.ImageIndex <> CInt(btn_P01.Tag) + 1 And btn_P02.ImageIndex <> CInt(btn_P02.Tag) + 1 Then
            'Dachplatte
            StatikM_Grafik_Obj.PaintGraphikM14(Graphics, NachweisM14, NameOfCurTBox, VMExist, True, VmID, True)
        Else
            StatikM_Grafik_Obj.PaintGraphikM14(Graphics, NachweisM14, NameOfCurTBox, VMExist, False, VmID, False)
        End If
    End Sub

    Private Sub PicSystemImage_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicSystemImage.Resize
        ' Invalidate schedules a repaint, so a resize redraws through the Paint handler.
        PicSystemImage.Invalidate()
    End Sub

    Private Sub btn_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim CurrentButton As RadioButton = sender

        ' Further MouseMove events over the same button return early instead of recolouring on
        ' every move.
        If OldButton Is CurrentButton Then
            Exit Sub
        End If

        'Ehemalige Button anpassen
        If Not IsNothing(OldButton) Then
            'vorhergehenden Button zurücksetzen, da darüber gefahren
            'Falls schon gedrückt
            If Not OldButton.Checked Then
                ' An unchecked previous button goes back to the system colour, and a checked one
                ' goes back to ActivatedButtonColor.
                OldButton.BackColor = SystemColors.Control
            Else
                OldButton.BackColor = ActivatedButtonColor
            End If
        End If

        'derzeitigen Botton anpassen
        If Not CurrentButton.Checked Then
            ' Checked buttons keep their activated colour, and only unchecked ones get the hover
            ' colour.
            CurrentButton.BackColor = MovingButtonColor
        End If
        ' OldButton is shared with btn_MouseLeave, which restores and clears it.
        OldButton = CurrentButton
    End Sub

    Private Sub btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        'Button Rahmen einfärben
        If IsNothing(OldButton) Then Exit Sub

        If Not OldButton.Checked Then
            OldButton.BackColor = SystemColors.Control
        Else
            OldButton.BackColor = ActivatedButtonColor
        End If

        ' Clearing OldButton makes the next MouseMove treat any button as new.
        OldButton = Nothing
    End Sub

#End Region

    Private Sub cbox_31_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbox_31.CheckedChanged
        If cbox_31.Checked Then
            ' The checkbox state is mirrored into the text box as 1 or 0.
            txt_vorgebohrt.Text = 1
        Else
            txt_vorgebohrt.Text = 0
        End If
    End Sub

    Private Sub dd_ProfilStahl_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dd_ProfilStahl.SelectedIndexChanged
        ' The index itself is stored, not the item text, and it is -1 when nothing is selected.
        txt_SelProfilStahl.Text = dd_ProfilStahl.SelectedIndex
        PicSystemImage.Invalidate()
    End Sub

#Region "Statikeinstellung Eingabe Parameter lesen in Formular schreiben"
#Region "Commandbtuuon Les und Schreibeigenschaft"
    ''' <summary>
    ''' gibt den kleinen Dialog für die Einstellung der Kombination aus
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnKLED_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim CurBtn As Button = sender
        Dim ClickLocation As Point
        ' The point is relative to the button, so the menu opens at its top right edge.
        ClickLocation.X = CurBtn.Width
        ClickLocation.Y = 0
        frmMainMDI.ContextMenuEinwirkungen.Show(CurBtn, ClickLocation)
    End Sub
    ''' <summary>
    ''' Setsuffix. Die LastfallEinstellung wird mit dem Suffix zusammen getippt und in das Tag Feld wieder geschrieben
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnKLED_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim CurBtn As Button = sender

        Dim CurPSIEin As PrivatePropertiesContextMenuEinwirkungen
        Dim tmp() As String
        ' The fields are used as ID, coefficient, tooltip and, when present, a fourth text.
        tmp = Split(CurBtn.Tag, "|")

        CurPSIEin = Statik_DIN1052_Abs7_1_2_Tab4_Obj.get_EinwirkungByID(CInt(tmp(0)))

        'Wird das MenüEinstellung für Vorspannung Aufgerufen?
        Dim CurLastfall As Integer

        ' CurLastfall becomes 2 only with a fourth field on btn_31; otherwise it stays 0, and the
        ' factors go to EinzelLastfall(0).
        If UBound(tmp) > 2 Then
            Select Case CurBtn.Name
                Case "btn_31"
                    txt_btn31.Text = tmp(3)
                    CurLastfall = 2
            End Select

        End If

        With LastfallKombinationObj.EinzelLastfall(CurLastfall)
            .PSI_0 = CurPSIEin.Xi0
            .PSI_1 = CurPSIEin.Xi1
            .PSI_2 = CurPSIEin.Xi2
        End With

        'Toolttip anpassen
        frmMainMDI.ToolTip.SetToolTip(CurBtn, tmp(2))
    End Sub

    'Gibt den kombinationsbeiwert des Button undder Text ()  zurck
    Private Function get_KLED_fromButton(ByVal CurBtn As Button) As Integer
        Dim tmp() As String
        tmp = Split(CurBtn.Tag, "|")

        ' A Tag without "|" yields the default 1; otherwise the second field is converted, so
        ' "5|2|x" returns 2.
        If UBound(tmp) > 0 Then
            Return tmp(1)
        Else
            Return 1
        End If
    End Function
#End Region

#End Region

End Class
