''' <summary>
''' Erinnerungsdialog nach abgelehntem Update: fragt, nach wie vielen Tagen wieder an das Update
''' erinnert werden soll, und schreibt diese Tage und das heutige Datum in die Xml-Statusdatei.
''' </summary>
Public Class Erinnerungsdialog
    Inherits Form

    Public Property DBCon As OleDb.OleDbConnection
    Public Property LandesKennungInput As String
    ''' <summary>
    ''' UpdateVerw must be set before the dialog is shown, because Load reads the stored day count
    ''' from it and OK writes through it.
    ''' </summary>
    Public Property UpdateVerw As ProgrammUpdateVerwalten

    Private lbl_Tage As New Label
    Private num_Tage As New NumericUpDown
    Private WithEvents btn_OK As New Button
    Private btn_Abbrechen As New Button

    Public Sub New()
        Text = "Update"
        FormBorderStyle = FormBorderStyle.FixedDialog
        ClientSize = New Size(300, 90)
        lbl_Tage.SetBounds(10, 14, 200, 20)
        lbl_Tage.Text = "Erneut erinnern in Tagen:"
        num_Tage.SetBounds(220, 12, 70, 20)
        ' Minimum stays at the NumericUpDown default of 0, so the days range from 0 to 365.
        num_Tage.Maximum = 365
        btn_OK.SetBounds(130, 55, 75, 25)
        btn_OK.Text = "OK"
        btn_OK.DialogResult = DialogResult.OK
        btn_Abbrechen.SetBounds(215, 55, 75, 25)
        btn_Abbrechen.Text = "Abbrechen"
        btn_Abbrechen.DialogResult = DialogResult.Cancel
        Controls.AddRange(New Control() {lbl_Tage, num_Tage, btn_OK, btn_Abbrechen})
        AcceptButton = btn_OK
        CancelButton = btn_Abbrechen
    End Sub

    Private Sub Erinnerungsdialog_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' The stored value is clamped into that range because setting Value outside Minimum and
        ' Maximum throws; for example, a stored 400 shows as 365.
        num_Tage.Value = Math.Max(0, Math.Min(365, UpdateVerw.DifDaysComp))
    End Sub

    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_OK.Click
        ' Only OK writes anything: the chosen days first, then today's date; Cancel leaves the Xml
        ' file unchanged.
        UpdateVerw.update_DifDaysCmpInXml(CInt(num_Tage.Value))
        UpdateVerw.update_DateUpdateSearchInXml()
    End Sub

End Class
