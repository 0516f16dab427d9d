' Lets the user pick a location class through a dialog and computes the wind pressure from it. A
' button click opens a selection dialog, and the answer is read back from GlobalString01 to check
' the radio button in grp24 or grp32 whose Tag matches. On the grp32 path, text after a "|" sets
' chk_31 and builds txt_Zusatz. Staudruck_Schreiben writes the wind pressure into txt_qWind only
' when the current timber norm is DIN1052:2008-12.
Imports StatikM01
Imports GlobaleVariablen
Partial Public Class frm_Modul01_SOLLAVO
    Inherits System.Windows.Forms.Form

    Private Sub btnDiBT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim aktBtn As System.Windows.Forms.Button = sender
        GlobaleVariablenClass.GLobalLocation = frmMainMDI.Location
        'Window öffnen zur Auswahl des DiBT-Standortes
        Select Case aktBtn.Name
            Case "btn_21"
                ' GlobalString01 is set to "4" before eksM910 opens and is read back as the chosen
                ' Tag after OK, so it acts as both the dialog's mode and its result.
                GlobaleVariablenClass.GlobalString01 = "4"
                Select Case ModulInitialisierenObj.DialogInitialisieren("eksM910", frmMainMDI.frmPosVerwaltung, frmMainMDI)
                    Case DialogResult.OK
                        If GlobalString01 <> "" Then
                            Dim aktRadio As System.Windows.Forms.RadioButton
                            For Each ctl As System.Windows.Forms.Control In grp24.Controls
                                If TypeOf ctl Is System.Windows.Forms.RadioButton Then
                                aktRadio = ctl
                                If aktRadio.Tag = GlobalString01 Then
                                    aktRadio.Checked = True
                                    ' Only the first radio button with a matching Tag is checked;
                                    ' if no Tag matches, the selection stays unchanged.
                                    Exit Sub
                                End If
                            End If
                            Next

                        End If
                    Case Else
                End Select

            Case Else
                GlobaleVariablenClass.GlobalString01 = "5"
                Dim iPosTn As Integer
                Select Case ModulInitialisierenObj.DialogInitialisieren("eksM911", frmMainMDI.frmPosVerwaltung, frmMainMDI)
                    Case DialogResult.OK
                        iPosTn = InStr(GlobalString01, "|")
                        If GlobalString01 <> "" Then
                            Dim aktRadio As System.Windows.Forms.RadioButton
                            For Each ctl As System.Windows.Forms.Control In grp32.Controls
                                If TypeOf ctl Is System.Windows.Forms.RadioButton Then
                                aktRadio = ctl
                                    If aktRadio.Tag = Mid$(GlobalString01, 1, iPosTn - 1) Then
                                        aktRadio.Checked = True
                                        ' For example, "2|F1V650" gives iPosTn 2, Tag "2" and
                                        ' zusatz "F1V650". That checks chk_31 and produces the F1
                                        ' text followed by "sk=650 N/m²".
                                        Dim zusatz As String = Mid$(GlobalString01, iPosTn + 1, Len(GlobalString01) - iPosTn)
                                        ' The text is cleared first and written only after chk_31
                                        ' is set, because changing chk_31 fires its handler, which
                                        ' clears txt_Zusatz again.
                                        txt_Zusatz.Text = ""
                                        If InStr(zusatz, "F1") > 0 Then
                                            chk_31.Checked = True
                                            txt_Zusatz.Text = DBCom.get_TextByTextID("01txt31F1", Sprache.LandesKennungInput)
                                        Else
                                            chk_31.Checked = False
                                        End If
                                        If InStr(zusatz, "F2") > 0 Then
                                            ' Each extra is joined with ", " unless txt_Zusatz is
                                            ' still empty.
                                            txt_Zusatz.Text = IIf(txt_Zusatz.Text = "", "", txt_Zusatz.Text & ", ") & DBCom.get_TextByTextID("01txt31F2", Sprache.LandesKennungInput)
                                        End If
                                        If InStr(zusatz, "V") > 0 Then
                                            txt_Zusatz.Text = IIf(txt_Zusatz.Text = "", "", txt_Zusatz.Text & ", ") & "sk=" & Mid$(zusatz, InStr(zusatz, "V") + 1, Len(zusatz) - InStr(zusatz, "V")) & " N/m²"
                                        End If
                                        Exit Sub
                                    End If
                                End If
                            Next

                        End If
                    Case Else
                End Select
        End Select
    End Sub
    Private Sub chk_31_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_31.CheckedChanged
        If chk_31.Checked Then
            txt_chk.Text = "1"
        Else
            txt_chk.Text = "0"
        End If
        ' Toggling the box by hand therefore discards any extras text that came from the dialog.
        txt_Zusatz.Text = ""
    End Sub

    Private Sub Staudruck_Schreiben()

        Dim Zone As Integer
        Dim Hoehe As Double = Val(Me.txt_optHoehe.Text)
        ' Heights up to 8.0 give zone 1, heights above that up to 18.0 give zone 2, and anything
        ' higher gives zone 3; for example, 12.5 gives zone 2.
        If Hoehe <= 8.0 Then   'Zone 1
            Zone = 1
        ElseIf Hoehe <= 18.0 Then ' Zone 2
            Zone = 2
        Else
            Zone = 3
        End If
        Dim Geschiebeklasse As Integer = CInt(Val(SteuerelementeVerwalten.RadioButtonsVerwalten.SelectedRadioButton(Me.grp24).Tag))

        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            ' The location index is made 1-based and CInt rounds the height to an integer before q
            ' is called. The result is then formatted with two decimals.
            Me.txt_qWind.Text = AllgemeineRoutinen.AllgemeineRoutinenClass.KommaInPunkt(M01_Object.WindLastParameter.q(CInt(Val(SteuerelementeVerwalten.RadioButtonsVerwalten.SelectedRadioButton(Me.grp24).Tag)), Me.dd_Standort.SelectedIndex + 1, CInt(Val(Me.txt_optHoehe.Text))).ToString("0.00")) 'kN/m^2
        ElseIf NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "SIA265" Then

        End If
    End Sub

End Class
