' Lets a button open one of two selection dialogs and applies the result to the form's controls.
' Before each dialog, the shared GlobalString01 is set to a mode value ("4" or "5"). It is read
' back once the dialog closes with OK. The result selects the radio button whose Tag matches it.
' For the second dialog it also sets chk_31 and fills txt_Zusatz. The check box handler clears
' txt_Zusatz, so any code that checks chk_31 must write the text afterwards.
Imports System.Windows.Forms.Form
Imports ProjektDateiLesenSchreibenMitXml
Imports MainMenuProjekt
Imports KopfFuss
Imports ProjektDateiLesenSchreibenMitXml.ProjektdateiLesenSchreibenXml
Imports MainForms.MainDIN1055

Partial Public Class frm_Modul01_GALDETRA
    Inherits System.Windows.Forms.Form

    '################################################################################################
    '### Windows Controls INIT
    '################################################################################################
#Region "Windows generated Controls"

#End Region


    '################################################################################################
    '### EREIGNISSE
    '################################################################################################
    Private Sub btnDiBT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim btn As Button = CType(sender, Button)
        GlobaleVariablen.GlobaleVariablenClass.GLobalLocation = frmMainMDI.Location
        If btn.Name = "btn_21" Then
            GlobaleVariablen.GlobaleVariablenClass.GlobalString01 = "4"
            ' After OK, GlobalString01 is compared with each grp24 radio button's Tag. The first
            ' match is checked and the handler returns, so later buttons are not examined.
            Dim dlgResult As DialogResult = Me.ModulInitialisierenObj.DialogInitialisieren("eksM910", frmMainMDI.frmPosVerwaltung, frmMainMDI)
            If dlgResult = DialogResult.OK And GlobalString01 <> "" Then
                For Each ctlTab1 As Control In Me.grp24.Controls
                    If TypeOf (ctlTab1) Is RadioButton Then
                        Dim DieserControlx As RadioButton = ctlTab1
                        If DieserControlx.Tag = GlobalString01 Then DieserControlx.Checked = True : Exit Sub
                    End If
                Next
            End If
        Else
            GlobaleVariablen.GlobaleVariablenClass.GlobalString01 = "5"
            Dim dlgResult As DialogResult = Me.ModulInitialisierenObj.DialogInitialisieren("eksM911", frmMainMDI.frmPosVerwaltung, frmMainMDI)
            ' The second dialog's result is read as "tag|flags". zahlx01 is the 1-based position
            ' of the bar, and Mid uses it to split the string into the Tag part and the flag part.
            Dim zahlx01 As Integer = InStr(GlobalString01, "|")
            If dlgResult = DialogResult.OK And GlobalString01 <> "" Then
                For Each ctlTab1 As Control In Me.grp32.Controls
                    If TypeOf (ctlTab1) Is RadioButton Then
                        Dim DieserControlx As RadioButton = ctlTab1
                        If DieserControlx.Tag = Mid(GlobalString01, 1, zahlx01 - 1) Then
                            DieserControlx.Checked = True
                            ' For example, "3|F1V750" gives Tag "3" and zahlx02 = "F1V750".
                            Dim zahlx02 As String = Mid(GlobalString01, zahlx01 + 1, Len(GlobalString01) - zahlx01)

                            ' Setting chk_31 below raises its CheckedChanged handler, which
                            ' empties txt_Zusatz. That is why the text is written only after the
                            ' box has been set.
                            txt_Zusatz.Text = ""
                            If InStr(zahlx02, "F1") > 0 Then
                                Me.chk_31.Checked = True
                                txt_Zusatz.Text = DBCom.TextByTextID("01txt31F1", Sprache.LandesKennungInput)
                            Else
                                Me.chk_31.Checked = False
                            End If
                            If InStr(zahlx02, "F2") > 0 Then
                                ' When F1 text is already present, the F2 text is appended after
                                ' ", ".
                                txt_Zusatz.Text = IIf(txt_Zusatz.Text = "", "", txt_Zusatz.Text & ", ") & DBCom.TextByTextID("01txt31F2", Sprache.LandesKennungInput)
                            End If
                            If InStr(zahlx02, "V") > 0 Then
                                ' Everything after the first "V" is taken as the value. For
                                ' "F1V750", InStr returns 3, so Mid starts at 4 with length 6-3=3
                                ' and yields "750", which is shown as "sk=750 N/m²".
                                txt_Zusatz.Text = IIf(txt_Zusatz.Text = "", "", txt_Zusatz.Text & ", ") & "sk=" & Mid(zahlx02, InStr(zahlx02, "V") + 1, Len(zahlx02) - InStr(zahlx02, "V")) & " N/m²"
                            End If
                            Exit Sub
                        End If
                    End If
                Next
            End If
        End If
    End Sub

#Region "Eingaben per CheckBox"
    Private Sub chk_31_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_31.CheckedChanged
        If chk_31.Checked = True Then
            ' txt_chk mirrors the box state as "1" or "0".
            Me.txt_chk.Text = "1"
            SteuerelementeVerwalten.RadioButtonsVerwalten.set_FontSelectedControl(chk_31, True)
        Else
            Me.txt_chk.Text = "0"
            SteuerelementeVerwalten.RadioButtonsVerwalten.set_FontSelectedControl(chk_31, False)
        End If
        ' Any manual change of the box discards the extra text built from an earlier dialog
        ' result.
        Me.txt_Zusatz.Text = ""
    End Sub
#End Region


End Class
