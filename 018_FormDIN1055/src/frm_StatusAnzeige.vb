Namespace Global.Form_Status
    ''' <summary>
    ''' Small progress window for long calculations: a main and a sub line, each with a label and a
    ''' progress bar. The title is the one given, else the text "state_header" once DBCom and
    ''' Sprache are set.
    ''' </summary>
    Public Class frm_StatusAnzeige
        Inherits Form

        Public lab_MainStatus As New Label With {.Location = New Point(10, 10), .Size = New Size(360, 20)}
        Public probar_MainStatus As New ProgressBar With {.Location = New Point(10, 32), .Size = New Size(360, 18)}
        Public lab_SubStatus As New Label With {.Location = New Point(10, 58), .Size = New Size(360, 20)}
        Public probar_SubStatus As New ProgressBar With {.Location = New Point(10, 80), .Size = New Size(360, 18)}
        Public DBCom As MyDBCom.DBCommands
        Public Sprache As MyDBCom.Spracheinstellungen

        Public Sub New()
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterScreen
            ControlBox = False
            ShowInTaskbar = False
            ClientSize = New Size(380, 108)
            Controls.AddRange(New Control() {lab_MainStatus, probar_MainStatus, lab_SubStatus, probar_SubStatus})
        End Sub

        Public Sub New(ByVal Titel As String)
            Me.New()
            Text = Titel
        End Sub

        Private Sub frm_StatusAnzeige_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
            If Text = "" And DBCom IsNot Nothing And Sprache IsNot Nothing Then Text = DBCom.TextByTextID("state_header", Sprache.LandesKennungInput)
        End Sub
    End Class
End Namespace
