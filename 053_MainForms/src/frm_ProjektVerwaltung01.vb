''' <summary>
''' Start menu form that lets the user create a project, open one, or end the program, with the
''' actual work delegated to the project manager and update manager objects injected through its
''' properties. Load applies the injected background colour. The end button follows one of three
''' exit paths, depending on the project's FIRM value and the update manager's save and download
''' flags. New and Open close the form only when the manager reports success. All properties are
''' read without checks, so they must be assigned before the form is shown and its buttons are used.
''' </summary>
Public Class frm_ProjektVerwaltung01
    Private _GlobalBackroundColor As System.Drawing.Color
    Private _UpdateVerw As UpdateVerwalten.ProgrammUpdateVerwalten

    Public Property GlobalBackroundColor() As System.Drawing.Color
        Get
            GlobalBackroundColor = _GlobalBackroundColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            _GlobalBackroundColor = Value
        End Set
    End Property

    Public Property UpdateVerw() As UpdateVerwalten.ProgrammUpdateVerwalten
        Get
            UpdateVerw = _UpdateVerw
        End Get
        Set(ByVal Value As UpdateVerwalten.ProgrammUpdateVerwalten)
            _UpdateVerw = Value
        End Set
    End Property

    Private _ProjekteUndPositionenVerwaltenManagerObj As ProjekteUndPositionenVerwaltenManager
    Public Property ProjekteUndPositionenVerwaltenManagerObj() As ProjekteUndPositionenVerwaltenManager
        Get
            ProjekteUndPositionenVerwaltenManagerObj = _ProjekteUndPositionenVerwaltenManagerObj
        End Get
        Set(ByVal Value As ProjekteUndPositionenVerwaltenManager)
            _ProjekteUndPositionenVerwaltenManagerObj = Value
        End Set
    End Property
    Dim _MBox As MyMsgBox.ClassMyMsgBox
    Public Property MBox() As MyMsgBox.ClassMyMsgBox
        Get
            MBox = _MBox
        End Get
        Set(ByVal Value As MyMsgBox.ClassMyMsgBox)
            _MBox = Value
        End Set
    End Property

    Private Sub frm_ProjektVerwaltung01_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The colour is read once here, so GlobalBackroundColor must be set before Show; assigning
        ' it later does not recolour the form.
        Me.BackColor = GlobalBackroundColor
    End Sub

    Private Sub btn_ProjektEnde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ProjektEnde.Click
        ' Only this fixed FIRM value goes through the update checks; any other value exits
        ' immediately.
        If ProjekteUndPositionenVerwaltenManagerObj.ProjektVerwaltenObj.FIRM.Equals("TORDETRO") Then
            ' A cancelled save ends the program at once, skipping both the prompt and the download
            ' handling.
            If UpdateVerw.SaveAbgebrochen = True Then schliesseProgramm() : Exit Sub
            If UpdateVerw.DownloadErfolgreich = False Then
                ' Message 1027 is shown when downloading failed; only Yes exits, and any other
                ' answer leaves the menu open.
                If MBox.DiaResult(1027) = DialogResult.Yes Then schliesseProgramm()
            Else
                ' Exiting is left to the update manager raising SchliesseProgramm after
                ' DownloadsVorliegen(True); the handler is attached on every click, so repeated
                ' clicks add further subscriptions.
                AddHandler UpdateVerw.SchliesseProgramm, AddressOf schliesseProgramm
                UpdateVerw.DownloadsVorliegen(True)
            End If
        Else : schliesseProgramm()
        End If
    End Sub

    ''' <summary>
    ''' Application.Exit ends the whole application's message loop, not just this form.
    ''' </summary>
    Private Sub schliesseProgramm()
        Application.Exit()
    End Sub

    Private Sub btn_ProjektNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ProjektNeu.Click
        ' A False result keeps the menu open so the user can choose again.
        If ProjekteUndPositionenVerwaltenManagerObj.ProjektNeu() Then Me.Close()
    End Sub

    Private Sub btn_ProjektOeffnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ProjektOeffnen.Click
        If ProjekteUndPositionenVerwaltenManagerObj.ProjektOeffnen Then Me.Close()
    End Sub
End Class
