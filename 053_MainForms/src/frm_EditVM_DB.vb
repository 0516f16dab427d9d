Imports SteuerelementeVerwalten
Imports MyControls
Imports MyColorEinstellungen
Imports VMTreeVerwalten
Imports AllgemeineRoutinen.AllgemeineRoutinenClass

Public Class frm_EditVM_DB
    Inherits System.Windows.Forms.Form
    Private _DBCom As MyDBCom.DBCommands 'Variablenvar für die Eigenschaft DBCom
    Private _VM_TreeVerwaltenObj As VMTreeVerwalten.VM_TreeVerwaltenClass 'Variablenvar für die Eigenschaft VM_TreeVerwaltenObj

    Private _DecimalChar As Char 'Variablenvar für die Eigenschaft DecimalChar
    Private _OpositDecimalChar As Char 'Variablenvar für die Eigenschaft OpositDecimalChar
    Private _TextBoxVerwaltungObj As SteuerelementeVerwalten.TextBoxVerwaltung 'Variablenvar für die Eigenschaft TextBoxVerwaltungObj
    Private _frmMainMDI As frm_MainMDI
    Private SelectedNode As TreeNode 'Enthält den selektierten Knoten im Treeview Steuerelement
    Private NameOfCurTBox As String ' Enthält den Namen des momentan aktuell selektierten Textboxes


    Public Property DBCom() As MyDBCom.DBCommands
        'Die Eigenschaft   'Object', vom Type 'MyDBCom.DBCommands'   dient dazu die DB-Verbindung bereitzustellen
        Get
            Return _DBCom
        End Get
        Set(ByVal Value As MyDBCom.DBCommands)
            _DBCom = Value
        End Set
    End Property

    Public Property VM_TreeVerwaltenObj() As VMTreeVerwalten.VM_TreeVerwaltenClass
        'Die Eigenschaft   'Object', vom Type 'VMTreeVerwalten.VM_TreeVerwaltenClass'   dient dazu die Bereitzustellen
        Get
            Return _VM_TreeVerwaltenObj
        End Get
        Set(ByVal Value As VMTreeVerwalten.VM_TreeVerwaltenClass)
            _VM_TreeVerwaltenObj = Value

        End Set
    End Property

    Public ReadOnly Property DecimalChar() As Char
        'Die Eigenschaft   'read only'  char   beinhaltet das korrekte Trennzeichen für die Texboxes
        Get
            Return _DecimalChar
        End Get
    End Property
    Public ReadOnly Property OpositDecimalChar() As Char
        'Die Eigenschaft   'read only'  char   beinhaltet das momentan falsche Trennzeichen für die Texboxes
        Get
            Return _OpositDecimalChar
        End Get
    End Property
    Public Property TextBoxVerwaltungObj() As TextBoxVerwaltung
        Get
            Return _TextBoxVerwaltungObj
        End Get
        Set(ByVal value As TextBoxVerwaltung)
            '!!!!ACHTUNG: Zuweisung einer Konstante‚  wird nur einmalig ausgeführt und somit müssen vorher
            'alle notwendigen Objekte initialisiert sein

            _TextBoxVerwaltungObj = value
            ' The separators are copied once, at the time of assignment. Changes made later in
            ' TextBoxVerwaltungObj are not seen, and a Nothing value fails here.
            _DecimalChar = _TextBoxVerwaltungObj.DecimalChar
            _OpositDecimalChar = _TextBoxVerwaltungObj.OpositDecimalChar
        End Set
    End Property
    Public Property frmMainMDI As frm_MainMDI
        Get
            Return _frmMainMDI
        End Get
        Set(ByVal value As frm_MainMDI)
            _frmMainMDI = value
        End Set
    End Property


    Private ColOfMyControlInV9001 As New ArrayList

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frm_EditVM_DB_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Treeview 'Tree_VM' mit VM-Typen, Durchmessern, usw. füllen
        VM_TreeVerwaltenObj.VM_TreeInitialisieren(Tree_VM, "", "SELECT * FROM Tab_SrTyp;")

        'Alle Textboxen initialisieren 
        Dim CurControl As Control
        ' The handlers are attached before the boxes are cleared. Clearing the texts therefore
        ' already runs TBoxM9001TextChanged.
        For Each CurControl In Me.Controls
            DEFINE_LokalHandler(CurControl)
        Next

        'Variablen im Menu-Bereich auf Anfangswerte zurücksetzen
        txt_ArtNr.Text = ""
        txt_Type.Text = ""
        txt_KopfForm.Text = ""
        txt_d1.Text = ""
        txt_ls.Text = ""
        txt_dk.Text = ""
        txt_k.Text = ""
        txt_NKL.Text = ""
        txt_b.Text = ""
        txt_bKopf.Text = ""
        txt_CurNr.Text = ""

    End Sub

    Private Sub DEFINE_LokalHandler(ByVal CurControl As Control)

        'um welche MyControls handelt es sich?
        If CurControl.Controls.Count <> 0 Then
            Dim CurChildControl As Control
            For Each CurChildControl In CurControl.Controls
                DEFINE_LokalHandler(CurChildControl)
            Next
        End If

        'Textboxen dem Handler zuweisen    
        If TypeOf CurControl Is MyTextBox Then
            Dim myTBox As MyTextBox = CType(CurControl, MyTextBox)

            AddHandler myTBox.KeyPress, AddressOf Me.TBoxM9001KeySend 'tastendruck abfangen wegen Punkt oder Komma

            AddHandler myTBox.Enter, AddressOf Me.TBoxM9001Enter
            AddHandler myTBox.TextChanged, AddressOf Me.TBoxM9001TextChanged
            AddHandler myTBox.Leave, AddressOf Me.TBoxM9001Leave

            'CurControl in Collection aufnehmen
            'sinnvoll wegen Initialisieren 
            ColOfMyControlInV9001.Add(myTBox)
        End If

    End Sub

    Private Sub Tree_VM_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tree_VM.AfterSelect
        'Wird eine Klasse selektiert -> 'Afterselect' wird automatisch ausgelöst 
        'auf dem selktierten Knoten abproben
        'eine Klasse enthält keie Position -> Ghap (Gleiche Icons werden ausgeblendet)

        If VM_TreeVerwaltenClass.get_LevelOfNode(Tree_VM.SelectedNode) < 4 Then
            'kein Chap -> Exit Sub
            Exit Sub
        End If

        'eine Schraube wurde selektiert -> die Schraubennummer steht im Tag des Nodes
        Dim TagVal As Integer = Val(Tree_VM.SelectedNode.Tag)

        'die Parameter der Schraubend anzeigen 
        txt_ArtNr.Text = VM_TreeVerwaltenClass.SrListe(TagVal).ArtNr
        txt_Type.Text = VM_TreeVerwaltenClass.SrListe(TagVal).VM_Typ
        ' SrListe holds one tenth of the shown value, so each dimension is multiplied by 10 for
        ' display. For example, a stored d_1 of 0.8 shows as 8. CStr follows the current culture,
        ' so the text goes through KommaInPunkt.
        txt_d1.Text = KommaInPunkt(CStr(VM_TreeVerwaltenClass.SrListe(TagVal).d_1 * 10))
        ' The head form as Tab_Schrauben stores it: the head-form node's Tag, not the output-language
        ' name the list holds.
        txt_KopfForm.Text = Tree_VM.SelectedNode.Parent.Parent.Tag
        txt_ls.Text = KommaInPunkt(CStr(VM_TreeVerwaltenClass.SrListe(TagVal).l_s * 10))
        txt_dk.Text = KommaInPunkt(CStr(VM_TreeVerwaltenClass.SrListe(TagVal).d_k * 10))
        txt_k.Text = KommaInPunkt(CStr(VM_TreeVerwaltenClass.SrListe(TagVal).k * 10))
        txt_b.Text = KommaInPunkt(CStr(VM_TreeVerwaltenClass.SrListe(TagVal).b * 10))
        txt_bKopf.Text = KommaInPunkt(CStr(VM_TreeVerwaltenClass.SrListe(TagVal).bKopf * 10))
        txt_NKL.Text = VM_TreeVerwaltenClass.SrListe(TagVal).NKL

        ' This keeps the index of the shown screw in a hidden box.
        txt_CurNr.Text = CStr(TagVal)

        'Vergleichstreenode anlegen
        SelectedNode = Tree_VM.SelectedNode
    End Sub
    Private Sub btn_11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_11.Click
        ' Hinzufügen eines Eintrags in die Datenbank  
        '-----------------------------------------   
        If txt_Type.Text = "" Or txt_KopfForm.Text = "" Or txt_d1.Text = "" Or txt_ls.Text = "" Then
            Exit Sub
        End If

        'Ist die Schraube schon vorhanden ? 
        '-------------------------------------
        Dim tmpDatatable As DataTable
        Dim SqlString As String
        ' SrTyp, Kopfform, d_1 and l_s together identify a screw. Changing l_s in the form
        ' therefore leads to the INSERT branch and creates a new screw, not an update.
        SqlString = "SELECT * FROM Tab_Schrauben WHERE " _
        & "(SrTyp='" & SqlText(txt_Type.Text) & "' AND " _
        & "Kopfform='" & SqlText(txt_KopfForm.Text) & "' AND " _
        & "d_1=" & KommaInPunkt(CStr(Val(txt_d1.Text))) & " AND " _
        & "l_s=" & KommaInPunkt(CStr(Val(txt_ls.Text))) & ");"

        tmpDatatable = MyDBCom.DBCommands.getDataTableFromDB(SqlString, DBCom.ConVM_DB)

        If tmpDatatable.Rows.Count > 0 Then
            ' die Schraube gibt es schon in der Datenbank -> Werte aktualisieren

            Dim vbAntw As MsgBoxResult
            ' Only Yes writes anything. No and Cancel both leave the database and SrListe
            ' unchanged.
            vbAntw = MsgBox("Datensatz aktualisieren ?", MsgBoxStyle.YesNoCancel)
            If vbAntw = vbYes Then

                '-> update
                Dim cmd As OleDb.OleDbCommand

                ' l_s is set to the same value it is matched on in the WHERE clause, so the key of
                ' the row stays the same.
                SqlString = "UPDATE Tab_Schrauben SET " _
                & "ArtNR='" & SqlText(txt_ArtNr.Text) & "', " _
                & "NKL='" & SqlText(txt_NKL.Text) & "', " _
                & "d_k=" & KommaInPunkt(CStr(Val(txt_dk.Text))) & ", " _
                & "k=" & KommaInPunkt(CStr(Val(txt_k.Text))) & ", " _
                & "l_s=" & KommaInPunkt(CStr(Val(txt_ls.Text))) & ", " _
                & "b=" & KommaInPunkt(CStr(Val(txt_b.Text))) & ", " _
                & "bKopf=" & KommaInPunkt(CStr(Val(txt_bKopf.Text))) & " " _
                & "WHERE " _
                & "(SrTyp='" & SqlText(txt_Type.Text) & "' AND " _
                & "Kopfform='" & SqlText(txt_KopfForm.Text) & "' AND " _
                & "d_1=" & KommaInPunkt(CStr(Val(txt_d1.Text))) & " AND " _
                & "l_s=" & KommaInPunkt(CStr(Val(txt_ls.Text))) & ");"

                cmd = New OleDb.OleDbCommand(SqlString, DBCom.ConVM_DB)
                ' The connection is opened only for the duration of this command and then closed
                ' again.
                DBCom.ConVM_DB.Open()
                Try
                    cmd.ExecuteNonQuery()
                Finally
                    DBCom.ConVM_DB.Close()
                End Try

                'Eigenschaften der Schraube aktualisieren im TreeNode 
                Dim SrNr As Integer = SrNrZumSchluessel()
                If SrNr >= 0 Then WertZuweisung(SrNr)

            End If
        Else
            'nein -> neuanlegen
            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = DBCom.ConVM_DB
            cmd.CommandText = "INSERT INTO Tab_Schrauben " _
                & "(ArtNR, SrTyp, Kopfform, NKL, d_1, d_k, k, l_s, b, bKopf) " _
                & "VALUES ('" & SqlText(txt_ArtNr.Text) & "', " _
                & "'" & SqlText(txt_Type.Text) & "', " _
                & "'" & SqlText(txt_KopfForm.Text) & "', " _
                & "'" & SqlText(txt_NKL.Text) & "', " _
                & "" & KommaInPunkt(CStr(Val(txt_d1.Text))) & ", " _
                & "" & KommaInPunkt(CStr(Val(txt_dk.Text))) & ", " _
                & "" & KommaInPunkt(CStr(Val(txt_k.Text))) & ", " _
                & "" & KommaInPunkt(CStr(Val(txt_ls.Text))) & ", " _
                & "" & KommaInPunkt(CStr(Val(txt_b.Text))) & ", " _
                & "" & KommaInPunkt(CStr(Val(txt_bKopf.Text))) & "); "

            DBCom.ConVM_DB.Open()
            Try
                cmd.ExecuteNonQuery()
            Finally
                DBCom.ConVM_DB.Close()
            End Try

            'Eintrag auch im Treeview hinzufügen
            '-----------------------------------------
            Dim tmpNewTreeNode As TreeNode = Nothing

            'neu mit Länge, unter dem Durchmesser zu Typ, Kopfform und d_1 der Textboxen
            For Each TypNode As TreeNode In Tree_VM.Nodes
                For Each FormNode As TreeNode In TypNode.Nodes
                    For Each dNode As TreeNode In FormNode.Nodes
                        If TypNode.Tag = txt_Type.Text AndAlso FormNode.Tag = txt_KopfForm.Text AndAlso Val(dNode.Tag) = Val(txt_d1.Text) Then
                            tmpNewTreeNode = dNode.Nodes.Add("L=" & txt_ls.Text & "mm")
                            tmpNewTreeNode.ImageIndex = 0
                        End If
                    Next
                Next
            Next


            ' Eintrag auch im globalen Array abspeichern
            '-----------------------------------------
            ReDim Preserve VM_TreeVerwaltenClass.SrListe(UBound(VM_TreeVerwaltenClass.SrListe) + 1)
            WertZuweisung(UBound(VM_TreeVerwaltenClass.SrListe))

            'Eigenschaften der neuen Schraube anlegen in der global-Variable
            VM_TreeVerwaltenClass.SrListe(UBound(VM_TreeVerwaltenClass.SrListe)).VM_Node = tmpNewTreeNode

            tmpNewTreeNode.Tag = UBound(VM_TreeVerwaltenClass.SrListe)

        End If

    End Sub
    Private Sub btn_12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_12.Click
        ' Datensatz löschen
        '---------------------------------
        If txt_Type.Text = "" Or txt_KopfForm.Text = "" Or txt_d1.Text = "" Or txt_ls.Text = "" Then
            Exit Sub
        End If

        'Ist die Schraube schon vorhanden ? 
        '-------------------------------------
        Dim tmpDatatable As DataTable
        Dim SqlString As String
        SqlString = "SELECT * FROM Tab_Schrauben WHERE " _
        & "(SrTyp='" & SqlText(txt_Type.Text) & "' AND " _
        & "Kopfform='" & SqlText(txt_KopfForm.Text) & "' AND " _
        & "d_1=" & KommaInPunkt(CStr(Val(txt_d1.Text))) & " AND " _
        & "l_s=" & KommaInPunkt(CStr(Val(txt_ls.Text))) & ");"

        tmpDatatable = MyDBCom.DBCommands.getDataTableFromDB(SqlString, DBCom.ConVM_DB)

        If tmpDatatable.Rows.Count = 0 Then
            ' die Schraube gibt es noch nicht in der Datenbank -> Exit Sub

            MsgBox("Datensatz nicht in Datenbank gefunden !")
            Exit Sub

        End If

        'Anweisung absetzen
        Dim cmd As New OleDb.OleDbCommand
        cmd.Connection = DBCom.ConVM_DB
        ' This deletes every row that matches the four key fields, the same condition used by the
        ' existence check above.
        cmd.CommandText = "DELETE FROM Tab_Schrauben WHERE " _
        & "(SrTyp='" & SqlText(txt_Type.Text) & "' AND " _
        & "Kopfform='" & SqlText(txt_KopfForm.Text) & "' AND " _
        & "d_1=" & KommaInPunkt(CStr(Val(txt_d1.Text))) & " AND " _
        & "l_s=" & KommaInPunkt(CStr(Val(txt_ls.Text))) & ");"

        DBCom.ConVM_DB.Open()
        Try
            cmd.ExecuteNonQuery()
        Finally
            DBCom.ConVM_DB.Close()
        End Try

        'Eintrag auch im Treeview  löschen
        '-----------------------------------------
        Dim SrNr As Integer = SrNrZumSchluessel()
        If SrNr >= 0 Then
            Dim tmpNode As TreeNode = VM_TreeVerwaltenClass.SrListe(SrNr).VM_Node
            If SelectedNode IsNot Nothing AndAlso CInt(Val(SelectedNode.Tag)) = SrNr Then tmpNode = SelectedNode
            If tmpNode IsNot Nothing Then tmpNode.Remove()
            If tmpNode Is SelectedNode Then SelectedNode = Nothing
        End If

    End Sub
    Private Sub WertZuweisung(ByVal SrNr As Integer)
        Dim CurNr As Integer = SrNr
        VM_TreeVerwaltenClass.SrListe(CurNr).ArtNr = txt_ArtNr.Text
        VM_TreeVerwaltenClass.SrListe(CurNr).VM_Typ = txt_Type.Text
        VM_TreeVerwaltenClass.SrListe(CurNr).Kopfform = txt_KopfForm.Text
        VM_TreeVerwaltenClass.SrListe(CurNr).NKL = txt_NKL.Text
        ' This is the inverse of the display scaling in Tree_VM_AfterSelect. For example, "8"
        ' becomes 0.8 and "8.5" becomes 0.85. Val reads only a point as the decimal separator and
        ' stops at the first character it cannot read.
        VM_TreeVerwaltenClass.SrListe(CurNr).d_1 = Val(txt_d1.Text) / 10
        VM_TreeVerwaltenClass.SrListe(CurNr).d_k = Val(txt_dk.Text) / 10
        VM_TreeVerwaltenClass.SrListe(CurNr).k = Val(txt_k.Text) / 10
        VM_TreeVerwaltenClass.SrListe(CurNr).l_s = Val(txt_ls.Text) / 10
        VM_TreeVerwaltenClass.SrListe(CurNr).b = Val(txt_b.Text) / 10
        VM_TreeVerwaltenClass.SrListe(CurNr).bKopf = Val(txt_bKopf.Text) / 10

    End Sub

    Private Function SrNrZumSchluessel() As Integer
        'Index der Schraube in SrListe zu den Schlüsselfeldern der Textboxen, -1 falls keine passt
        If SelectedNode IsNot Nothing AndAlso PasstZumSchluessel(CInt(Val(SelectedNode.Tag))) Then Return CInt(Val(SelectedNode.Tag))
        For i As Integer = 0 To UBound(VM_TreeVerwaltenClass.SrListe)
            If PasstZumSchluessel(i) Then Return i
        Next
        Return -1
    End Function

    Private Function PasstZumSchluessel(ByVal SrNr As Integer) As Boolean
        With VM_TreeVerwaltenClass.SrListe(SrNr)
            'Die Kopfform wie in Tab_Schrauben steht im Tag des Kopfform-Knotens; ein gelöschter Knoten hat keinen Parent
            Return .VM_Node IsNot Nothing AndAlso .VM_Node.Parent IsNot Nothing AndAlso .VM_Typ = txt_Type.Text _
                AndAlso .VM_Node.Parent.Parent.Tag = txt_KopfForm.Text _
                AndAlso Val(KommaInPunkt(CStr(.d_1 * 10))) = Val(txt_d1.Text) _
                AndAlso Val(KommaInPunkt(CStr(.l_s * 10))) = Val(txt_ls.Text)
        End With
    End Function

    Private Shared Function SqlText(ByVal Value As String) As String
        'Hochkommas für SQL-Textwerte verdoppeln
        Return Replace(Value, "'", "''")
    End Function

    Private Sub btn_14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_14.Click
        'Form beenden 
        Me.Close()
    End Sub
    Private Sub TBoxM9001Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        'Wird ausgelöst, wenn Textboxfeld selektiert wird.
        Dim myTBox As MyTextBox = CType(sender, MyTextBox)

        NameOfCurTBox = myTBox.Name

        TextBoxVerwaltungObj.TextBoxesEnter(myTBox)


    End Sub
    Private Sub TBoxM9001TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'Änderungen checken wegen Min / Max der Textboxes
        Dim myTBox As MyTextBox = CType(sender, MyTextBox)

        If myTBox.Name = "txt_ls" OrElse myTBox.Name = "txt_b" OrElse myTBox.Name = "txt_bKopf" Then

            ' The permitted maximum of the lower and upper thread length follows the current screw
            ' length. For example, with l_s = 60, b may be at most 60.
            txt_b.MaxDef = Val(txt_ls.Text)
            'Change 
            TextBoxVerwaltungObj.TextBoxesChange(txt_b)
            frmMainMDI.SET_ErrorProvider(txt_b, txt_b.ErrorNr)

            txt_bKopf.MaxDef = Val(txt_ls.Text)
            'Change 
            TextBoxVerwaltungObj.TextBoxesChange(txt_bKopf)
            frmMainMDI.SET_ErrorProvider(txt_bKopf, txt_bKopf.ErrorNr)

        End If
    End Sub

    Private Sub TBoxM9001Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        'Das Verlassen des Elements wird kontrolliert
        Dim myTBox As MyTextBox = CType(sender, MyTextBox)

        TextBoxVerwaltungObj.TextBoxesLeave(myTBox)

        NameOfCurTBox = ""

    End Sub
    Public Sub TBoxM9001KeySend(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        'diese Prozedur wird ausgelöst wenn ein Tastendruck erfolgt.
        'zweck: Punkt in Komma umwandeln

        '    'Abfangen falls Punkt gedrückt wird !
        '    '-----------------------------------------------------

        Dim myTBox As MyTextBox = CType(sender, MyTextBox)

        ' The wrong separator typed by the user is swallowed. The correct separator then replaces
        ' the current selection, so the caret position and any selected text are respected.
        If e.KeyChar = Me.OpositDecimalChar Then
            e.Handled = True

            'es wurde ein falsches Dez-Zeichen gedrückt. 
            'Umwandeln in  Dez-Zeichen
            myTBox.SelectedText = CStr(DecimalChar)
        End If
    End Sub
End Class
