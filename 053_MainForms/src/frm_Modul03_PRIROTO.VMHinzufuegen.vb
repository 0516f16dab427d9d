' Handles a button click that adds a new entry beside the selected tree node. The selected node's
' record is read from the shared SrListe array, a copy is appended at the array's end, and its
' fields are then overwritten from the form's inputs. The new node and its record are linked both
' ways: the node's Tag holds the array index, and the record's VM_Node holds the node. Finally a
' message is shown and btn_P05's handler is run.
Imports xVMTree = VMTreeVerwalten.VM_TreeVerwaltenClass
Imports AllgemeineRoutinen.AllgemeineRoutinenClass
Imports StatikDIN1052

Partial Public Class frm_Modul03_PRIROTO
    Inherits System.Windows.Forms.Form

    Private Sub btn71_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn71.Click
        Dim newNode As TreeNode
        Dim ParentNode As TreeNode
        Dim SrListTemp As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateVM_Parameter

        Dim SrListCount As Integer
        'Baustatik Struktur aktualisieren
        '-------------------------------------
        If SelectedTreeNode Is Nothing OrElse SelectedTreeNode.Parent Is Nothing Then Exit Sub
        ' The node's Tag holds the record's index in SrListe, so Val turns it back into an array
        ' position.
        SrListTemp = xVMTree.SrListe(Val(SelectedTreeNode.Tag))
        ParentNode = SelectedTreeNode.Parent
        ' The new node is added under the selected node's parent, making it a sibling labelled
        ' with txt_Bez.
        newNode = ParentNode.Nodes.Add(txt_Bez.Text)
        newNode.ImageIndex = 0

        ' The array grows by one, and the new last slot receives the selected record. Any fields
        ' not set below keep the selected record's values.
        ReDim Preserve xVMTree.SrListe(UBound(xVMTree.SrListe) + 1)
        xVMTree.SrListe(UBound(xVMTree.SrListe)) = SrListTemp
        SrListCount = UBound(xVMTree.SrListe)

        xVMTree.SrListe(SrListCount).ArtNr = ""

        If IsNumeric(txt_d1.Text) Then
            ' Each dimension is divided by 10, so an entry of 45 is stored as 4.5. Non-numeric
            ' text stores 0.
            xVMTree.SrListe(SrListCount).d_1 = Val(TextWithDecimalPoint(txt_d1.Text)) / 10
        Else
            xVMTree.SrListe(SrListCount).d_1 = 0
        End If
        If IsNumeric(txt_dk.Text) Then
            xVMTree.SrListe(SrListCount).d_k = Val(TextWithDecimalPoint(txt_dk.Text)) / 10
        Else
            xVMTree.SrListe(SrListCount).d_k = 0
        End If
        If IsNumeric(txt_ls.Text) Then
            xVMTree.SrListe(SrListCount).l_s = Val(TextWithDecimalPoint(txt_ls.Text)) / 10
        Else
            xVMTree.SrListe(SrListCount).l_s = 0
        End If
        If IsNumeric(txt_b.Text) Then
            xVMTree.SrListe(SrListCount).b = Val(TextWithDecimalPoint(txt_b.Text)) / 10
        Else
            xVMTree.SrListe(SrListCount).b = 0
        End If
        If IsNumeric(txt_fuk.Text) Then
            xVMTree.SrListe(SrListCount).f_uk = Val(TextWithDecimalPoint(txt_fuk.Text)) / 10
        Else
            xVMTree.SrListe(SrListCount).f_uk = 0
        End If
        xVMTree.SrListe(SrListCount).M_yk = 0
        xVMTree.SrListe(SrListCount).M_yd = 0
        xVMTree.SrListe(SrListCount).TFKSchaft = dd_TFKSchaft.SelectedItem
        xVMTree.SrListe(SrListCount).TFKKopf = dd_TFKKopf.SelectedItem

        If IsNumeric(txt_TFKSchaft.Text) Then
            ' The class values are passed through the DIN 1052 nail routines, and non-numeric text
            ' gives 0.
            xVMTree.SrListe(SrListCount).xf1k = Statik_DIN1052_Abs12_8.get_xf1kNagel(Val(TextWithDecimalPoint(txt_TFKSchaft.Text)))
        Else
            xVMTree.SrListe(SrListCount).xf1k = 0
        End If
        If IsNumeric(txt_TFKKopf.Text) Then
            xVMTree.SrListe(SrListCount).xf2k = Statik_DIN1052_Abs12_8.get_xf2kNagel(Val(TextWithDecimalPoint(txt_TFKKopf.Text)))
        Else
            xVMTree.SrListe(SrListCount).xf2k = 0
        End If

        xVMTree.SrListe(SrListCount).VM_Node = newNode

        xVMTree.SrListe(SrListCount).VM_Rund = opt71A.Checked

        ' This is the same index as SrListCount, so a later lookup by Tag finds this record.
        newNode.Tag = UBound(xVMTree.SrListe)

        MBox.ShowMyMessage(10301, newNode.FullPath)

        ' PerformClick runs btn_P05's click handler before the new node is scrolled into view.
        btn_P05.PerformClick()
        newNode.EnsureVisible()
    End Sub


End Class
