Imports System.Windows.Forms
Imports MyDBCom
Imports NormEinstellungen
Imports VMTreeVerwalten

Public Class VerbindungsmittelTests

    Private Function VMTreeMELLENIA() As VM_TreeVerwaltenClass
        Dim DBCom = NeueDBCom()
        Return New VM_TreeVerwaltenClass(DBCom, New Spracheinstellungen(DBCom, "D", "D", "D"))
    End Function

    <Fact>
    Public Sub VMTree_AusKatalog_SrListePasstZuDenBlaettern()
        ' CurrentNorm is shared state, so it is set before the tree is built, and the assembly
        ' runs its tests one at a time.
        NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "EC5"
        Dim Baum As New TreeView
        VMTreeMELLENIA().VM_TreeInitialisierenNEW(Baum, "Modul03")

        ' Type \ head form \ diameter \ length; one leaf per catalogue row of Modul03
        Dim Blaetter As New List(Of TreeNode)
        ' Leaves sit four levels deep, under the diameter nodes, and only those are collected.
        For Each Typ As TreeNode In Baum.Nodes
            For Each Kopf As TreeNode In Typ.Nodes
                For Each Durchmesser As TreeNode In Kopf.Nodes
                    Blaetter.AddRange(Durchmesser.Nodes.Cast(Of TreeNode))
                Next
            Next
        Next
        Assert.Equal("DoTec/MZS plus\Senkkopf\d=8.0mm\L=160mm", Blaetter(0).FullPath)
        Assert.Equal(5, Blaetter.Count)
        ' SrListe is shared and holds one entry per leaf, and each leaf's Tag is its index in
        ' SrListe.
        Assert.Equal(Blaetter.Count, VM_TreeVerwaltenClass.SrListe.Length)
        For Each Blatt In Blaetter
            With VM_TreeVerwaltenClass.SrListe(CInt(Blatt.Tag))
                Assert.Same(Blatt, .VM_Node)
                ' Sizes are kept in cm and shown in mm: l_s = 16 gives L=160mm, and d_1 = 0.8
                ' gives d=8.0mm.
                Assert.Equal("L=" & (.l_s * 10).ToString("0") & "mm", Blatt.Text)
                Assert.Equal("d=" & (.d_1 * 10).ToString("0.0") & "mm", Blatt.Parent.Text)
                Assert.Equal(Blatt.Parent.Parent.Text, .Kopfform)
            End With
        Next
    End Sub

    <Fact>
    Public Sub Kopfform_InEingabespracheUmgeschluesselt()
        Dim VMTree = VMTreeMELLENIA()
        ' Loads the table that the translations below look up.
        VMTree.UmschluesselungsTabelleSchrauben()
        Assert.Equal("Senkkopf", VMTree.KopfFormUmschluesseln("Countersunk head"))
        ' A name with no entry in the table comes back unchanged.
        Assert.Equal("unbekannt", VMTree.KopfFormUmschluesseln("unbekannt"))
    End Sub

End Class
