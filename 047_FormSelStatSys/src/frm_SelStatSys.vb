' Shows a form on which the user picks a static system by checking one of its radio buttons, each
' matched by its Tag. A caller can set MyImageList and MyStaticSystem, show the form, and read
' MyStaticSystem and CurImage back after it closes. Load preselects the button whose Tag matches
' and then wires its handlers. Checking a button stores that button's Tag and Image and closes the
' form. Mouse handlers use OldButton so that only one button at a time carries the hover colour.
Option Strict Off
Option Explicit On 
Public Class frm_SelStatSys
    Private _MyStaticSystem As String
    Private _MyImageList As System.Windows.Forms.ImageList
    ''' <summary>
    ''' Button that now has the hover colour, or Nothing after the pointer leaves it.
    ''' </summary>
    Private OldButton As RadioButton
    Private _CurImage As Image

    ReadOnly Property CurImage() As Image
        Get
            Return _CurImage
        End Get
    End Property

    Public Property MyStaticSystem() As String
        Get
            Return _MyStaticSystem
        End Get
        Set(ByVal Value As String)
            _MyStaticSystem = Value

            For Each ctrl As Control In Me.Controls
                If TypeOf ctrl Is RadioButton Then
                    Dim OpBtn As RadioButton = CType(ctrl, RadioButton)

                    ' Tag is an Object, so with Option Strict Off this comparison is late-bound
                    ' against the string.
                    If OpBtn.Tag = Value Then
                        ' Once Load has attached the handlers, this raises CheckedChanged and so
                        ' closes the form.
                        OpBtn.Checked = True
                    End If

                End If
            Next
        End Set
    End Property

    Public Property MyImageList() As System.Windows.Forms.ImageList
        Get
            Return _MyImageList
        End Get
        Set(ByVal Value As System.Windows.Forms.ImageList)
            _MyImageList = Value

            For Each ctrl As Control In Me.Controls
                If TypeOf ctrl Is RadioButton Then
                    Dim OpBtn As RadioButton = CType(ctrl, RadioButton)

                    OpBtn.ImageList = Value
                    ' The Tag also serves as the image index, converted implicitly; a Tag of "2"
                    ' selects image 2.
                    OpBtn.ImageIndex = OpBtn.Tag
                End If
            Next
        End Set
    End Property

    Private Sub frm_SelStatSys_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ctrl As Control
        Dim optn As RadioButton

        For Each ctrl In Me.Controls
            If TypeOf ctrl Is RadioButton Then
                optn = CType(ctrl, RadioButton)

                If _MyStaticSystem = optn.Tag Then
                    optn.Checked = True
                End If

                ' Handlers are added after the preselection above, so that check does not close
                ' the form.
                AddHandler optn.CheckedChanged, AddressOf OptionButton_CheckedChanged

                AddHandler optn.MouseMove, AddressOf btn_MouseMove
                AddHandler optn.MouseLeave, AddressOf btn_MouseLeave
            End If
        Next

    End Sub

    Private Sub OptionButton_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim clickedRadioButton As RadioButton = CType(sender, RadioButton)

        _MyStaticSystem = clickedRadioButton.Tag
        _CurImage = clickedRadioButton.Image
        Me.Close()
    End Sub

    Private Sub btn_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)

        Dim btn As RadioButton
        btn = CType(sender, RadioButton)

        ' MouseMove repeats while the pointer stays on one button, so nothing changes until it
        ' enters another.
        If btn Is OldButton Then
            Exit Sub
        End If

        If Not IsNothing(OldButton) Then
            If Not OldButton.Checked Then
                OldButton.BackColor = SystemColors.Control
            Else
                OldButton.BackColor = Color.FromArgb(0, 255, 255)
            End If
        End If

        ' A checked button keeps its stronger cyan rather than the hover colour.
        If Not btn.Checked Then
            btn.BackColor = Color.FromArgb(192, 255, 255)
        End If

        OldButton = btn

    End Sub

    Private Sub btn_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        If IsNothing(OldButton) Then
            Exit Sub
        End If

        If Not OldButton.Checked Then
            OldButton.BackColor = SystemColors.Control
        Else
            OldButton.BackColor = Color.FromArgb(0, 255, 255)
        End If

        ' Clearing this lets a later MouseMove on the same button highlight it again.
        OldButton = Nothing
    End Sub

End Class
