''' <summary>
''' Solves one plane frame: assembles the global stiffness, applies loads and supports, solves for
''' displacements and fills f_res with nodal forces including support reactions.
''' </summary>
Public Class System
    Private debug As Boolean = False
    Private sysexists = False
    Private _nodes As List(Of Node)
    Private _elements As List(Of Beam2d)
    Private _loads As List(Of Load)
    Private _bc As List(Of BC)
    Private _joints As List(Of Joint)
    Private K_glob(,) As Double
    Private K_glob_ges(,) As Double
    Private K_inv(,) As Double
    Private loadvec() As Double
    Private u() As Double
    Private u_ges() As Double
    Public f_res() As Double
    Private delrow As New List(Of Integer)
    Private writer As Global.System.IO.StreamWriter
    Private writer2 As Global.System.IO.StreamWriter

    Public Sub New(ByRef nodes As List(Of Node), ByRef elements As List(Of Beam2d), ByRef loads As List(Of Load), ByRef bc As List(Of BC), ByRef joints As List(Of Joint))
        debug = False
        _nodes = nodes
        _elements = elements
        _loads = loads
        _bc = bc
        _joints = joints

        ' The order is fixed: loadvec is sized from K_glob, and the supports must remove rows
        ' before K_glob is inverted.
        steifigkeitsmatrixErstellen()
        applyLoads()
        applyBoundaryConditions()
        solveEQNSystem()
        postProcessing()

    End Sub

    ''' <summary>
    ''' Hilfsmethode, die es ermöglicht große Systeme Frame für Frame zu berechnen.
    ''' </summary>
    ''' <param name="loads"></param>
    Public Sub addLoadsandCompute(ByRef loads As List(Of Load))
        ' From here on K_glob is already reduced and K_inv is reused, so only the load vector is
        ' rebuilt. This holds only while nodes, elements and supports are unchanged.
        sysexists = True
        _loads = loads
        applyLoads()
        applyBoundaryConditions()
        solveEQNSystem()
        postProcessing()
    End Sub

    ''' <summary>
    ''' bestimmt zu jedem Elemente in _elements die dazugehörige Elementmatrix K.
    ''' Erstellt die globale Steifigkeitsmatrix K_glob. Da im Laufe der Unterstützungsbedingungen Spalten/
    ''' Zeilen rausgeschmissen werden muss K_glob_ges verwendet werden. Diese Matrix enthält eine Kopie von 
    ''' K_glob.
    '''  
    ''' *******
    '''     zu jedem nodalen Freiheitsgrad existiert ein Eintrag in der Steifigkeitsmatrix.
    '''     Da Balkenelemente immer 2 Knoten besitzen, muss berücksichtigt werden welche Nummer der Knoten im globalen System hat.
    '''     Das Element speichert den Bereich (in Form zweier Ints), in dem seine nodalen Freiheitsgrade liegen.
    ''' *******
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub steifigkeitsmatrixErstellen()

        'gilt für system von nur 2d-Timoshenko-Balkenelementen
        '      a x
        'y==============>


        Dim K_dim As Integer = _nodes.Count * _elements(0).dof - 1     'Anzahl der nodalen FG / Anzahl der Zeilen & Spalten der Steifigkeitsmatrix
        ' Every element is taken to have the dof of the first element, so an empty element list
        ' throws here. Example: 4 nodes with 3 dof give K_dim 11, a 12x12 matrix.
        ReDim K_glob(K_dim, K_dim)
        ReDim K_glob_ges(K_dim, K_dim)
        Dim i, j As Integer
        Dim k As Integer = 0

        ' Both entries always move together: the next free row and the next free column for a node
        ' seen for the first time.
        Dim lagevorruntenfg(1) As Integer
        lagevorruntenfg(0) = 0
        lagevorruntenfg(1) = 0

        Dim dic As New Dictionary(Of Integer, Integer())

        ' Nodes get their dof block in the order they are first met over the elements. A node
        ' shared by several elements keeps the block stored in dic.
        For Each element As Beam2d In _elements

            'festlegung erster FG pro Element
            Dim dofindice As New List(Of Integer())
            'iterierend alle knoten eines elements durchgehen
            For Each node As Node In element.nodes
                'wenn knoten erster fg schon festgelegt wurde erster fg zu dofindice 
                If dic.ContainsKey(node.ind) = True Then
                    dofindice.Add(dic(node.ind))
                Else
                    'sonst hinzufügen usw.
                    dofindice.Add(New Integer() {lagevorruntenfg(0), lagevorruntenfg(1)})
                    dic.Add(node.ind, dofindice(dofindice.Count - 1))
                    lagevorruntenfg(0) += element.dof
                    lagevorruntenfg(1) += element.dof
                End If
            Next
            'der Bereich indem sich die einzelnen Nodalen Freiheitsgrade befinden
            element.pos = New Integer() {dofindice(dofindice.Count - 2)(0), dofindice(dofindice.Count - 1)(0)}
            'dofindice exakt zwei einträge da ja 2 nodale fg/nodes

            Dim s As String
            For i = 0 To 5 Step 1
                s = ""
                For j = 0 To 5 Step 1
                    s += vbTab & element.K(i, j)
                Next
            Next

            ' Adds the four 3x3 blocks of the 6x6 element matrix into the rows and columns of the
            ' two nodes. The range 0 to 2 matches a dof of 3.
            For i = 0 To 2 Step 1
                For j = 0 To 2 Step 1

                    K_glob(dofindice(dofindice.Count - 2)(0) + i, dofindice(dofindice.Count - 2)(1) + j) = K_glob(dofindice(dofindice.Count - 2)(0) + i, dofindice(dofindice.Count - 2)(1) + j) + element.K(i, j)
                    K_glob(dofindice(dofindice.Count - 1)(0) + i, dofindice(dofindice.Count - 2)(1) + j) = K_glob(dofindice(dofindice.Count - 1)(0) + i, dofindice(dofindice.Count - 2)(1) + j) + element.K(i + element.dof, j)
                    K_glob(dofindice(dofindice.Count - 2)(0) + i, dofindice(dofindice.Count - 1)(1) + j) = K_glob(dofindice(dofindice.Count - 2)(0) + i, dofindice(dofindice.Count - 1)(1) + j) + element.K(i, j + element.dof)
                    K_glob(dofindice(dofindice.Count - 1)(0) + i, dofindice(dofindice.Count - 1)(1) + j) = K_glob(dofindice(dofindice.Count - 1)(0) + i, dofindice(dofindice.Count - 1)(1) + j) + element.K(i + element.dof, j + element.dof)

                Next
            Next
        Next

        'matrixkopie
        Array.Copy(K_glob, K_glob_ges, K_glob.GetLength(0) * K_glob.GetLength(1))


    End Sub

    Private Sub applyLoads()


        ' On later load cases K_glob is the reduced matrix, so the full size must come from
        ' K_glob_ges.
        If sysexists = False Then
            ReDim loadvec(K_glob.GetLength(0) - 1)
        Else
            ReDim loadvec(K_glob_ges.GetLength(0) - 1)
        End If

        For Each load As Load In _loads

            ' Loads whose type is neither "nodal" nor "element" are ignored. Several loads on one
            ' dof add up.
            If load.type = "nodal" Then
                Dim ld As NodalLoad = CType(load, NodalLoad)
                Dim ind As Integer = getRow(ld)
                loadvec(ind) = loadvec(ind) + ld.mag



            ElseIf load.type = "element" Then
                Dim ld As ElementLoad = CType(load, ElementLoad)
                For Each elmnt As Beam2d In ld.getElements
                    Dim indices() As Integer = _elements(elmnt.ind).pos
                    Dim vec() As Double = ld.loaddistributionbehaviour(elmnt).getNodalForces()
                    ' The first three equivalent nodal forces go to the first node's rows, the
                    ' last three to the second node's rows.
                    For i As Integer = 0 To 5 Step 1
                        loadvec(If(i < 3, indices(0) + i, indices(1) + i - 3)) += vec(i)
                    Next
                Next
            End If

        Next

    End Sub

    ''' <summary>
    ''' Durchläuft _bc und löscht entsprechende Kinematische Konstraints
    ''' aus der globalen Steifigkeitsmatrix. Die vollständige Matrix K_glob_ges bleibt
    ''' dabei erhalten.
    ''' 
    ''' Bei Anwendung einer neuen Last auf ein bestehendes System werden nur die
    ''' zu löschenden Zeilen neu bestimmt und der Lastvektor reduziert.
    ''' 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub applyBoundaryConditions()
        ' On a new load case the same supports are added again, so delrow must be cleared first or
        ' every row would be counted twice.
        If sysexists = True Then
            delrow.Clear()
        End If

        For Each bc1 As BC In _bc
            delrow.Add(getRow(bc1))
        Next

        Dim newdim As Integer
        Dim data2() As Double


        If sysexists = False Then
            ' Each support must target a different dof. A duplicate entry shrinks newdim but
            ' removes only one row, which overruns data1. Example: 12 dof and 3 supports give
            ' newdim 8, a 9x9 matrix.
            newdim = K_glob.GetLength(0) - delrow.Count - 1

            Dim data1(newdim, newdim) As Double

            ReDim data2(newdim)

            Dim n As Integer = K_glob.GetLength(0) - 1

            Dim a, b, c, d As Integer
            c = 0
            d = 0
            For a = 0 To n Step 1
                For b = 0 To n Step 1
                    ' c and d count only the kept rows and columns, so the remaining entries keep
                    ' their order.
                    If delrow.IndexOf(a) < 0 And delrow.IndexOf(b) < 0 Then
                        data1(c, d) = K_glob(a, b)
                        d = d + 1
                    End If
                Next
                d = 0
                If delrow.IndexOf(a) < 0 Then
                    c = c + 1
                End If
            Next

            K_glob = data1

        Else
            newdim = K_glob_ges.GetLength(0) - delrow.Count - 1
            ReDim data2(newdim)
        End If


        'neuer Lastvektor
        Dim i, j As Integer

        j = 0
        ' The load vector is reduced with the same delrow, so it stays aligned with the reduced
        ' K_glob and K_inv.
        For i = 0 To loadvec.GetLength(0) - 1 Step 1
            If delrow.IndexOf(i) < 0 Then
                data2(j) = loadvec(i)
                j = j + 1
            End If
        Next
        loadvec = data2


    End Sub
    Private Function getRow(ByRef item As Object) As Integer
        Dim i As Integer = 0
        Dim flg As Integer = 0
        'ermittlung welche Nodaler FG des Elementes
        Dim elem As Beam2d = item.node.elements(0)
        ' The row is taken from the dof blocks stored in pos during assembly. If no node matches,
        ' an exception is thrown.
        For Each ele As Node In elem.nodes    'nur ein Elemente wird durchgegangen
            If ele.ind = item.node.ind Then
                If elem.nodes.IndexOf(item.node) = 1 Then
                    flg = elem.dof
                End If
                i = _elements(elem.ind).pos(If(flg = 0, 0, 1)) + item.dof
                Return i
            End If
        Next
        Throw New ArgumentException("Node not found in its element.")
    End Function
    ''' <summary>
    ''' Löst das Gleichungssystem K * u = F
    ''' 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub solveEQNSystem()
        'u entspricht der nodalen Verschiebung bzw. den gesuchten Freiheitsgraden, die gelöschten Freiheitsgrade müssen zunächst außer Acht gelassen werden.

        Dim ind As Integer
        Dim f_dim As Integer = K_glob.GetLength(0) - 1
        Dim f_ges_dim As Integer = K_glob_ges.GetLength(0) - 1
        ReDim u(f_dim), u_ges(f_ges_dim)

        'löse Gleichungssystem
        If sysexists = False Then
            ReDim K_inv(f_dim, f_dim)
            K_inv = MatrixVektorAlgebra.MatrizenRechnung.Matrix_Invertieren(K_glob)
        End If
        u = MatrixVektorAlgebra.MatrixVektorRechnung.MatrixUndVektor_Multiplizieren(K_inv, loadvec)

        ' ind counts the removed dofs seen so far, so kept dof i reads u(i - ind). Example: with
        ' delrow {0,1}, u_ges(2) = u(0). Supported dofs get zero displacement.
        For i As Integer = 0 To f_ges_dim
            If delrow.IndexOf(i) <> -1 Then
                u_ges(i) = 0
                ind += 1
            Else
                u_ges(i) = u(i - ind)
            End If
        Next


    End Sub


    Private Sub postProcessing()

        ' Multiplying the full matrix by the full displacements gives the support reactions in the
        ' removed rows.
        f_res = MatrixVektorAlgebra.MatrixVektorRechnung.MatrixUndVektor_Multiplizieren(K_glob_ges, u_ges)

        For Each element As Beam2d In _elements
            element.setLoadDispVector(u_ges)
        Next

    End Sub

    Public Function getElements() As List(Of Beam2d)
        Return _elements
    End Function

    Private Sub printFEMOut()
        Dim K_dim As Integer = _nodes.Count * _elements(0).dof - 1     'Anzahl der nodalen FG / Anzahl der Zeilen & Spalten der Steifigkeitsmatrix
        Dim i, j, k As Integer
        Dim s As String

        ' This overwrites the file on each call.
        writer = New Global.System.IO.StreamWriter("d:\tmp\fem_out1.txt")

        For Each e As Beam2d In _elements
            For j = 0 To 5
                s = ""
                For k = 0 To 5
                    s += vbTab & e.K(j, k).ToString("N4") & vbTab
                Next
                writer.WriteLine(s)
            Next
            writer.WriteLine(" ")
        Next

        writer.Flush()
        For i = 0 To K_dim
            s = ""
            For k = 0 To K_dim
                s += vbTab & K_glob_ges(i, k).ToString("N4") & vbTab
            Next
            writer.WriteLine(s)
        Next

        writer.WriteLine(" ")
        writer.Flush()
        writer.Close()
    End Sub

End Class
