' Each snow-load radio button either unlocks manual entry of sk (opt_s6) or computes sk under DIN
' 1055-5 from the roof pitch, altitude and the zone in its Tag, showing the result read-only in
' txt_sk. StabFelderSchalten enables or blanks the member input cells from a digit string
' describing the static system. The preview repaints by preparing the graphics, reading the
' current inputs and drawing the system.
Imports StatikSt01
Imports StatikSt01.StatikSt01_Grafik
Imports StatikDIN1055
Imports SteuerelementeVerwalten.RadioButtonsVerwalten
Imports GrafikGrundeinstellungen.GrafikGrundeinstellungenClass
Imports Ausgabe.AusgabeTabulator

Partial Public Class frm_Modul_St01
    Inherits System.Windows.Forms.Form

    Private Sub optSchneelast_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If TypeOf (sender) Is RadioButton Then
            Dim Gefunden As Boolean
            Dim strsk As String

            With CType(sender, RadioButton)
                ' Only the checked button writes its name, so the unchecked button in the same
                ' switch leaves txt_opts alone.
                If .Checked And Not (txt_opts.Text = .Name) Then
                    txt_opts.Text = .Name
                End If

                If .Name = "opt_s6" Then
                    strsk = ""
                    Gefunden = True
                Else
                    NachweisSt01.SchneePara.DF_1.ALFA_Grad = Val(txt_DN.Text)
                    NachweisSt01.SchneePara.DF_1.Schneefanggitter = False

                    NachweisSt01.SchneePara.A = Val(txt_HueNN.Text)
                    NachweisSt01.SchneePara.Zone = .Tag
                    Statik_DIN1055_T5.get_Schneelast_DIN1055T5_2005(NachweisSt01.SchneePara)
                    ' Example: a stored sk of 0.000085 displays as "0.85".
                    strsk = (10000.0F * NachweisSt01.SchneePara.sk).ToString("0.00")    'Achtung: in Normen Einheit in kN/m² (in Programm ist sk aber in N/cm² abgelegt
                    Gefunden = False
                End If

                txt_sk.Text = strsk
                txt_sk.Enabled = Gefunden

                Call RadioButtonCheckedChanced(CType(sender, RadioButton))
            End With
        End If
    End Sub

    Private Sub StabFelderSchalten()
        Dim i As Integer

        For i = 0 To UBound(ColTabStab)
            ' A "0" at position i+1 disables and clears cell i; any other character enables it.
            If Mid$(StringStatSys, i + 1, 1) = 0 Then
                ColTabStab(i).FocusEnabled = False
                ColTabStab(i).MyText = ""
            Else
                ColTabStab(i).FocusEnabled = True
            End If
        Next i
    End Sub

#Region "Vorschau"

    Private Sub PicSystemImage_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PicSystemImage.Paint
        Dim Grafics As Graphics = e.Graphics

        Call ModulGrafikInitialisieren(Grafics)

        Call InitialisiereDisplay(PicSystemImage)

        ' Inputs are re-read on every paint so the preview follows the current fields.
        Call get_EingabeParameter()

        Grafics.Clear(Color.FromName("Control"))

        Call PaintGraphikSt01(Grafics, NachweisSt01, NameOfCurTBox)

    End Sub

#End Region

End Class
