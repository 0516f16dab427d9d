''' <summary>
''' Holds one calculation session's model data (keypoints, structures, nodes, elements, joints,
''' supports and cross-sections) together with a list of load sets and a list of result matrices,
''' passed in and out through setters and getters. getStressResultants copies each element's u and f
''' values into udict and fdict, keyed by element index. results_to_matrix should run after it,
''' because it reads only those dictionaries and packs them into a 13-row matrix with one column per
''' element index. setResults appends a matrix, so getResults addresses results in the order they
''' were added.
''' </summary>
Public Class SystemSessionBean
    Private debug As Boolean = False
    Private sessionid As Integer
    Private querschnitte As New List(Of Querschnitt)
    Private kps As New List(Of Keypoint)
    Private structs As New List(Of Struct)
    Private nodes As New List(Of Node)
    Private elements As New List(Of Beam2d)
    Private joints As New List(Of Joint)
    Private bc As New List(Of BC)
    ''' <summary>
    ''' Each inner list is one load set; setLoads replaces the whole outer list instead of appending
    ''' to it.
    ''' </summary>
    Private load_list As New List(Of List(Of Load))
    Private erg_list As New List(Of Single(,))

    ''' <summary>
    ''' Ergebnismatrix für Auswertung jedes Knoten-Deg of freedom
    ''' Enthält alle Knoten und ihren Freiheitsgrad
    ''' Reihenfolge ist für Kraft/Verschiebung unterschiedlich
    ''' </summary>
    ''' <remarks></remarks>
    Public solution As Single(,)

    ''' <summary>
    ''' u[element][node1_dof,node1_displacment,node2_dof,node2_displacement]
    ''' </summary>
    ''' <remarks></remarks>
    Public udict As New Dictionary(Of Integer, Single())


    ''' <summary>
    ''' f[element][node1_dof,node1_force,node2_dof,node2_force]
    ''' </summary>
    ''' <remarks></remarks>
    Public fdict As New Dictionary(Of Integer, Single())

    Public Sub New(ByVal id As Integer)
        debug = False
        sessionid = id
    End Sub
    ''' <summary>
    ''' Only the list references are stored, so later changes the caller makes to these lists show
    ''' up here, and the reverse.
    ''' </summary>
    Sub setSystem(ByRef kps As List(Of Keypoint), ByRef structs As List(Of Struct), ByRef nodes As List(Of Node), ByRef elements As List(Of Beam2d), ByRef joints As List(Of Joint), ByRef bc As List(Of BC))
        Me.kps = kps
        Me.structs = structs
        Me.nodes = nodes
        Me.elements = elements
        Me.joints = joints
        Me.bc = bc
    End Sub
    Sub setQuerschnitt(ByRef qs As Querschnitt)
        ' Cross-sections are appended, so the index used by getQuerschnitt is their insertion
        ' order.
        querschnitte.Add(qs)
    End Sub
    Sub setLoads(ByRef loads As List(Of List(Of Load)))
        load_list = loads
    End Sub
    Function getQuerschnitt(ByVal ind As Integer) As Querschnitt
        Return querschnitte(ind)
    End Function

    Function getKps() As List(Of Keypoint)
        Return kps
    End Function
    Function getStructs() As List(Of Struct)
        Return structs
    End Function
    Function getNodes() As List(Of Node)
        Return nodes
    End Function
    Function getElements() As List(Of Beam2d)
        Return elements
    End Function
    Function getJoints() As List(Of Joint)
        Return joints
    End Function

    Function getBc() As List(Of BC)
        Return bc
    End Function


    Function getLoadsCount() As Integer
        Return load_list.Count
    End Function
    Function getLoads() As List(Of List(Of Load))
        Return load_list
    End Function


    Sub setResults(ByRef erg As Single(,))
        erg_list.Add(erg)
    End Sub

    Public Function getResults(ByVal ind As Integer) As Single(,)
        Return erg_list(ind)
    End Function
    Public Function getErgList() As List(Of Single(,))
        Return erg_list
    End Function


    ''' <summary>
    ''' rechnet die spannungsresultanten aus und speichert diese in 
    ''' fdict und udict
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub getStressResultants()
        ' Clearing first lets the method be called again without Dictionary.Add failing on keys
        ' from an earlier run; two elements sharing one ind in the same run still make Add throw.
        udict.Clear()
        fdict.Clear()
        'Konstruktion udict:
        'udict=[element.ind][node1_dof,node1_displacment,node2_dof,node2_displacement]
        'das ganze mit verschiebungen

        'BERECHNE ALLE STRESSRESULTANTEN
        For Each element As Beam2d In elements
            ' The copy converts each value to Single, and its length follows element.u.Count.
            Dim curru(0 To element.u.Count - 1) As Single
            For i As Integer = 0 To element.u.Count - 1 Step 1
                curru(i) = element.u(i)
            Next
            udict.Add(element.ind, curru)

        Next


        For Each element As Beam2d In elements
            Dim currf(0 To element.f.Count - 1) As Single
            For i As Integer = 0 To element.f.Count - 1 Step 1
                currf(i) = element.f(i)
            Next
            fdict.Add(element.ind, currf)
        Next

    End Sub

    ''' <summary>
    ''' wandelt die Ergebnisse, die in fdict und udict gespeichert sind, in Matrizenform um
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function results_to_matrix() As Single(,)


        Dim anzahl_ele As Integer = udict.Count
        ' Row 0 holds the element index, rows 1–6 the displacements and rows 7–12 the forces.
        ' Columns are addressed by element ind, so every ind must lie between 0 and udict.Count.
        ' For example, three elements with ind 0, 1 and 2 fill columns 0–2, and column 3 stays
        ' zero.
        Dim ergebnismatrix(0 To 12, 0 To anzahl_ele) As Single

        'u[element][node1_dof,node1_displacment,node2_dof,node2_displacement]
        'u([EBENE],[Knotenfreiheitsgrad])
        '1.
        For Each kvp As KeyValuePair(Of Integer, Single()) In udict
            ergebnismatrix(0, kvp.Key) = kvp.Key
            ' Only the first six displacement values of each element are used; a shorter array
            ' throws here.
            For i As Integer = 0 To 5
                ergebnismatrix(i + 1, kvp.Key) = kvp.Value(i)
            Next

        Next


        '2.
        'f[element][node1_dof,node1_force,node2_dof,node2_force]
        For Each kvp As KeyValuePair(Of Integer, Single()) In fdict
            ' Row 0 is filled only from udict, so an element present in fdict but missing from
            ' udict would have its forces written without an index in row 0.
            For i As Integer = 0 To 5
                ergebnismatrix(i + 7, kvp.Key) = kvp.Value(i)
            Next

        Next


        Return ergebnismatrix
    End Function
End Class
