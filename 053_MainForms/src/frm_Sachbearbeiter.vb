' Dialog for editing the current clerk's name, phone and fax. On load, each top-level MyTextBox
' gets its Enter, TextChanged and Leave events forwarded to the injected TextBoxVerwaltung object,
' and the fields are filled from the shared CurSachbearbeiter. OK writes the three values to a
' file under MyPath, copies them back into the shared field, closes, and publishes the result to
' GlobaleVariablenClass. DBCom must be assigned before OK, because MyPath comes from it.
Imports SteuerelementeVerwalten
Imports System.IO
Public Class frm_Sachbearbeiter
    Private _DBCom As MyDBCom.DBCommands
    Public Property DBCom() As MyDBCom.DBCommands
        Get
            DBCom = _DBCom
        End Get
        Set(ByVal Value As MyDBCom.DBCommands)
            _DBCom = Value
            ' MyPath has no setter and is captured only here, so later changes to DBCom.MyPath are
            ' not seen by this form.
            _MyPath = DBCom.MyPath
        End Set
    End Property

    Private _MyPath As String
    Public ReadOnly Property MyPath() As String
        Get
            MyPath = _MyPath
        End Get
    End Property

    Private _TextBoxVerwaltungObj As TextBoxVerwaltung
    Public Property TextBoxVerwaltungObj() As TextBoxVerwaltung
        Get
            TextBoxVerwaltungObj = _TextBoxVerwaltungObj
        End Get
        Set(ByVal Value As TextBoxVerwaltung)
            _TextBoxVerwaltungObj = Value
        End Set
    End Property

    ''' <summary>
    ''' Shared, so the last confirmed values persist across dialog instances and prefill the next
    ''' opening.
    ''' </summary>
    Public Shared CurSachbearbeiter As StructurenDefinieren.SructurenDefInterface.PrivatePropertiesSachbearbeiter

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        ' False overwrites any earlier file. The name is appended directly, so MyPath must end
        ' with a path separator. Lines are written as name, phone, fax, and anything reading the
        ' file must use that order.
        Dim PBDFile As New StreamWriter(MyPath & "sb__01.pbd", False)
        PBDFile.WriteLine(txt_Name.Text)
        PBDFile.WriteLine(txt_Tel.Text)
        PBDFile.WriteLine(txt_Fax.Text)
        PBDFile.Close()
        CurSachbearbeiter.Name = Me.txt_Name.Text
        CurSachbearbeiter.Tel = Me.txt_Tel.Text
        CurSachbearbeiter.Fax = Me.txt_Fax.Text

        Me.Close()
        ' The global value changes only through OK; closing the dialog any other way leaves both
        ' copies untouched.
        GlobaleVariablen.GlobaleVariablenClass.CurSachbearbeiter = CurSachbearbeiter
    End Sub

    Private Sub frm_Sachbearbeiter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ControlPos As Control
        Dim TBox As MyControls.MyTextBox
        ' Only direct children of the form are scanned, so text boxes inside containers get no
        ' handlers.
        For Each ControlPos In Me.Controls
            If TypeOf (ControlPos) Is MyControls.MyTextBox Then
                TBox = CType(ControlPos, MyControls.MyTextBox)
                AddHandler TBox.Enter, AddressOf TBoxD06TextEnter
                AddHandler TBox.TextChanged, AddressOf TBoxD06TextChanged
                AddHandler TBox.Leave, AddressOf TBoxD06Leave
            End If
        Next
        Me.Top = Me.Top
        Me.Left = Me.Left
        Me.txt_Name.Text = CurSachbearbeiter.Name
        Me.txt_Tel.Text = CurSachbearbeiter.Tel
        Me.txt_Fax.Text = CurSachbearbeiter.Fax
    End Sub

#Region "TextBox"
    Private Sub TBoxD06TextEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim txtBox As MyControls.MyTextBox = CType(sender, MyControls.MyTextBox)
        ' TextBoxVerwaltungObj must be assigned before any text box event fires, including the
        ' Enter triggered when the form first shows.
        TextBoxVerwaltungObj.TextBoxesEnter(txtBox)
    End Sub

    Private Sub TBoxD06TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim txtBox As MyControls.MyTextBox = CType(sender, MyControls.MyTextBox)
        TextBoxVerwaltungObj.TextBoxesChange(txtBox)
    End Sub

    Private Sub TBoxD06Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim txtBox As MyControls.MyTextBox = CType(sender, MyControls.MyTextBox)
        TextBoxVerwaltungObj.TextBoxesLeave(txtBox)
    End Sub
#End Region

End Class
