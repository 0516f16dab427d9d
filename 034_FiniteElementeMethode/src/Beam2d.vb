''' <summary>
''' Builds a two-node plane frame element. The constructor reads the node coordinates, derives the
''' length and angle, assembles the 6x6 local stiffness with axial and bending terms, and rotates it
''' into global axes. insertJoint can then condense out a released degree of freedom. Once the
''' caller has set pos to the global start indices of both nodes, setLoadDispVector pulls the
''' element displacements out of the global vector and recomputes the end forces as K·u.
''' InternalForce copies one end's values for a load case combination from a StructOut, and
''' InternalForceCollection numbers StructOut entries and scans them for the shear-coverage bounds
''' and the load case with the largest positive shear area.
''' </summary>
Public Class Beam2d
    Private debug As Boolean = False
    Private _ind As Integer
    Private _dof As Integer
    Private _I As Single
    Private _E As Single
    Private _A As Single
    Private _l As Single
    Private _x0 As Single
    Private _x1 As Single
    Private _y0 As Single
    Private _y1 As Single
    Private _phi As Single
    ''' <summary>
    ''' After construction this holds the stiffness in global axes, because rotateElement replaces
    ''' it; insertJoint may later swap in a condensed matrix of the same 6x6 size.
    ''' </summary>
    Private _K(5, 5) As Double
    Private _Q(5, 5) As Double
    ''' <summary>
    ''' Global index of the first of each node's three DOFs; only entries 0 and 1 are read.
    ''' </summary>
    Private _pos(2) As Integer
    Private _u(5) As Double
    Private _f(5) As Double
    Private _nodes As New List(Of Node)
    Private _elementloads As New List(Of ElementLoad)

    Public Sub New(ByVal ind As Integer, ByVal I As Single, ByVal E As Single, ByVal A As Single, ByRef node0 As Node, ByRef node1 As Node)
        ' Must be set before rotateElement, which sizes its matrices as 2·dof; with 3 the indices
        ' run 0..5 to match the hard-coded loops.
        dof = 3
        _ind = ind
        Me.I = I
        Me.E = E
        Me.A = A
        _nodes.Add(node0)
        _nodes.Add(node1)
        _x0 = _nodes(0).x
        _y0 = _nodes(0).y
        _x1 = _nodes(1).x
        _y1 = _nodes(1).y
        _l = Math.Sqrt((_x1 - _x0) ^ 2 + (_y1 - _y0) ^ 2)
        ' getphi also writes the phi property itself, so the assignment here stores the same angle
        ' again.
        phi = getphi(x0, x1, y0, y1)
        ' alpha = A·l²/I, so once it is multiplied by factor = EI/l³ it yields EA/l; for example,
        ' A = 0.01, I = 0.0001 and l = 2 give alpha = 400.
        Dim alpha As Single = _A / _I * _l ^ 2
        Dim K_lokal(,) As Double
        Dim Q_lokal(,) As Double
        Dim factor As Double
        ' Row and column order is (u0, v0, θ0, u1, v1, θ1): axial terms sit in rows 0 and 3, and
        ' the bending terms 12, 6l, 4l² and 2l² are all scaled by factor.
        K_lokal = New Double(,) {{alpha, 0, 0, -alpha, 0, 0}, {0, 12, 6.0 * _l, 0, -12, 6.0 * _l}, {0, 6.0 * _l, 4.0 * _l ^ 2, 0, -6.0 * _l, 2.0 * _l ^ 2}, {-alpha, 0, 0, alpha, 0, 0}, {0, -12, -6.0 * _l, 0, 12, -6.0 * _l}, {0, 6.0 * _l, 2.0 * _l ^ 2, 0, -6.0 * _l, 4.0 * _l ^ 2}}
        factor = _E * _I / _l ^ 3
        _K = MatrixVektorAlgebra.MatrizenRechnung.MatrixUndSkalar_Multiplizieren(K_lokal, factor)
        ' Rows 0 and 1 project global x/y onto the element axis and its normal, and rotations pass
        ' through unchanged; with phi = π/2 the local axial direction is global y.
        Q_lokal = New Double(,) {{Math.Cos(phi), Math.Sin(phi), 0, 0, 0, 0}, {-Math.Sin(phi), Math.Cos(phi), 0, 0, 0, 0}, {0, 0, 1, 0, 0, 0}, {0, 0, 0, Math.Cos(phi), Math.Sin(phi), 0}, {0, 0, 0, -Math.Sin(phi), Math.Cos(phi), 0}, {0, 0, 0, 0, 0, 1}}
        _Q = Q_lokal
        registerElement()
        ' Runs after _K and _Q are both set, since it reads both of them.
        rotateElement()
    End Sub

    ''' <summary>
    ''' Returns the direction angle from node 0 to node 1 in (−π/2, 3π/2); for example, (0,0)→(−1,1)
    ''' gives atan(−1) + π = 3π/4. Coincident nodes fall into the last branch and get 3π/2.
    ''' </summary>
    Public Function getphi(ByVal x0 As Double, ByVal x1 As Double, ByVal y0 As Double, ByVal y1 As Double) As Double
        If x1 > x0 Then
            phi = Math.Atan((y1 - y0) / (x1 - x0))
        ElseIf x1 < x0 Then
            phi = Math.PI + Math.Atan((y1 - y0) / (x1 - x0))
        ElseIf x1 = x0 And y1 > y0 Then
            phi = Math.PI / 2
        Else
            phi = 3 * Math.PI / 2
        End If
        Return phi
    End Function

    Private Sub registerElement()
        Dim aNode As Node
        For Each aNode In _nodes
            aNode.appendElement(Me)
        Next
    End Sub

    Private Sub rotateElement()
        Dim i1, i2, i3 As Integer
        Dim K_glob(2 * _dof - 1, 2 * _dof - 1) As Double
        Dim KQ(2 * _dof - 1, 2 * _dof - 1) As Double
        For i1 = 0 To 5
            For i2 = 0 To 5
                For i3 = 0 To 5
                    ' First pass: KQ = K·Q.
                    KQ(i1, i2) = KQ(i1, i2) + _K(i1, i3) * _Q(i3, i2)
                Next
            Next
        Next
        For i1 = 0 To 5
            For i2 = 0 To 5
                For i3 = 0 To 5
                    ' Second pass: reading _Q(i3, i1) uses Qᵀ, so K_glob = Qᵀ·K·Q.
                    K_glob(i1, i2) = K_glob(i1, i2) + _Q(i3, i1) * KQ(i3, i2)
                Next
            Next
        Next
        _K = K_glob
    End Sub

    Public Sub appendLoad(ByRef load As ElementLoad)
        _elementloads.Add(load)
    End Sub

    ''' <summary>
    ''' Static condensation of one local DOF (0 to 2) of one of this element's two nodes. The node
    ''' must be in _nodes, because IndexOf returns −1 otherwise.
    ''' </summary>
    Public Sub insertJoint(ByRef node As Node, ByVal dof As Integer)
        Dim i1 As Integer
        Dim nodeIndex As Integer = _nodes.IndexOf(node)
        If debug Then Console.WriteLine("ind: " & CStr(nodeIndex))
        Dim i2 As Integer
        Dim K_neu(,) As Double
        Dim n As Integer
        ' For example, node index 1 with dof 2 (rotation) gives pos_dof = 5.
        Dim pos_dof As Integer = nodeIndex * 3 + dof
        n = 2 * Me.dof - 1
        ReDim K_neu(n, n)
        Dim output As String
        For i1 = 0 To n
            For i2 = 0 To n
                If i1 = pos_dof Or i2 = pos_dof Then
                    K_neu(i1, i2) = 0.0
                End If
                ' K' = K − K(:,p)·K(p,:)/K(p,p). This makes row and column p zero by itself, since
                ' K(p,j) − K(p,p)/K(p,p)·K(p,j) = 0, and it needs a nonzero K(p,p).
                K_neu(i1, i2) = _K(i1, i2) - _K(i1, pos_dof) / _K(pos_dof, pos_dof) * _K(pos_dof, i2)
            Next
        Next
        _K = K_neu
        If debug Then
            output = ""
            Console.WriteLine("el.K: ")
            For i1 = 0 To _K.GetLength(0) - 1
                For i2 = 0 To _K.GetLength(1) - 1
                    output = output & Str(_K(i1, i2)) & "  "
                Next
                Console.WriteLine(output)
                output = ""
            Next
        End If
    End Sub

    ''' <summary>
    ''' pos must already hold both node start indices; for example, pos(0) = 6 and pos(1) = 9 copy
    ''' u(6..8) and u(9..11) into _u.
    ''' </summary>
    Public Sub setLoadDispVector(ByRef u() As Double)
        Dim i1 As Integer
        For i1 = 0 To 2
            _u(i1) = u(pos(0) + i1)
            _u(3 + i1) = u(pos(1) + i1)
        Next
        ' Assigning f runs its setter, which rebuilds _f from _K and _u; the product passed in is
        ' not stored.
        f = MatrixVektorAlgebra.MatrixVektorRechnung.MatrixUndVektor_Multiplizieren(K, _u)
    End Sub

    Public Property ind() As Integer
        Get
            Return _ind
        End Get
        Private Set(ByVal value As Integer)
            _ind = value
        End Set
    End Property

    Public Property dof() As Integer
        Get
            Return _dof
        End Get
        Private Set(ByVal value As Integer)
            _dof = value
        End Set
    End Property

    Public Property I() As Single
        Get
            Return _I
        End Get
        Private Set(ByVal value As Single)
            _I = value
        End Set
    End Property

    Public Property E() As Single
        Get
            Return _E
        End Get
        Private Set(ByVal value As Single)
            _E = value
        End Set
    End Property

    Public Property A() As Single
        Get
            Return _A
        End Get
        Private Set(ByVal value As Single)
            _A = value
        End Set
    End Property

    Public Property l() As Single
        Get
            Return _l
        End Get
        Private Set(ByVal value As Single)
            _l = value
        End Set
    End Property

    Public Property x0() As Single
        Get
            Return _x0
        End Get
        Private Set(ByVal value As Single)
            _x0 = value
        End Set
    End Property

    Public Property y0() As Single
        Get
            Return _y0
        End Get
        Private Set(ByVal value As Single)
            _y0 = value
        End Set
    End Property

    Public Property x1() As Single
        Get
            Return _x1
        End Get
        Private Set(ByVal value As Single)
            _x1 = value
        End Set
    End Property

    Public Property y1() As Single
        Get
            Return _y1
        End Get
        Private Set(ByVal value As Single)
            _y1 = value
        End Set
    End Property

    Public Property phi() As Single
        Get
            Return _phi
        End Get
        Private Set(ByVal value As Single)
            _phi = value
        End Set
    End Property

    Public ReadOnly Property nodes() As List(Of Node)
        Get
            Return _nodes
        End Get
    End Property

    Public ReadOnly Property loads() As List(Of ElementLoad)
        Get
            Return _elementloads
        End Get
    End Property

    Public Property pos() As Integer()
        Get
            Return _pos
        End Get
        Set(ByVal value As Integer())
            _pos = value
        End Set
    End Property

    Public Property K() As Double(,)
        Get
            Return _K
        End Get
        Set(ByVal value As Double(,))
            _K = value
        End Set
    End Property

    Public Property u() As Double()
        Get
            Return _u
        End Get
        Set(ByVal value As Double())
            ' Copies dof values starting at each node's global index, with the same effect as the
            ' loop in setLoadDispVector.
            Array.Copy(value, _pos(0), _u, 0, _dof)
            Array.Copy(value, _pos(1), _u, _dof, _dof)
        End Set
    End Property

    Public Property f() As Double()
        Get
            Return _f
        End Get
        Set(ByVal value As Double())
            ' The value is ignored: _f is always recomputed as _K·_u, so _u must be filled first.
            Dim i1, i2 As Integer
            Dim n As Integer = 2 * _dof - 1
            For i1 = 0 To n
                _f(i1) = 0.0
                For i2 = 0 To n
                    _f(i1) = _f(i1) + _K(i1, i2) * _u(i2)
                Next
            Next
        End Set
    End Property
End Class

Public Class InternalForce
    Public ID As Integer '-1 undefiniert 0 1 oder 2
    Public N_x As Single
    Public V_y As Single
    Public V_z As Single
    Public M_x As Single
    Public M_y As Single
    Public M_z As Single
    Public w_x As Single
    Public w_z As Single
    Public PHI_y As Single
    Public NKL As Integer
    Public KLED As Integer
    Public Sub New(ByVal CurIndex As Integer)
        ID = CurIndex
    End Sub
    Public Sub New()

    End Sub
    ''' <summary>
    ''' LeftNode picks the i-prefixed arrays, otherwise the k-prefixed ones, each indexed by the
    ''' combination number; V_y, M_x, M_z, NKL and KLED are left untouched.
    ''' </summary>
    Public Sub FillValueByStructOut(ByVal CurStructOut As StructOut, ByVal LoadCaseCombination As Integer, ByVal LeftNode As Boolean)
        ID = CurStructOut.ID
        If LeftNode Then
            N_x = CurStructOut.iN_x(LoadCaseCombination)
            V_z = CurStructOut.iV_z(LoadCaseCombination)
            M_y = CurStructOut.iM_y(LoadCaseCombination)
            w_z = CurStructOut.iw_z(LoadCaseCombination)
            w_x = CurStructOut.iw_x(LoadCaseCombination)
            PHI_y = CurStructOut.iPHI(LoadCaseCombination)
        Else
            N_x = CurStructOut.kN_x(LoadCaseCombination)
            V_z = CurStructOut.kV_z(LoadCaseCombination)
            M_y = CurStructOut.kM_y(LoadCaseCombination)
            w_z = CurStructOut.kw_z(LoadCaseCombination)
            w_x = CurStructOut.kw_x(LoadCaseCombination)
            PHI_y = CurStructOut.kPHI(LoadCaseCombination)

        End If
    End Sub
End Class
Public Class InternalForceCollection
    Public InternalForces As New List(Of StructOut)
    Public KLEDs As New List(Of Single) 'fortan sind die Lastfälle um 1 Grösser als in vb
    Private My_xi As Single
    Private My_xk As Single
    Private My_xi_V_Area As Single
    Private My_xk_V_Area As Single
    Private My_V_AreaMax As Single 'LastfallKombination mit grösster Schubfläche
    Private My_AreaMaxLoadCaseNr As Integer
    Public ReadOnly Property Count As Integer
        Get
            Return InternalForces.Count
        End Get
    End Property
    Public ReadOnly Property xi As Single
        Get
            Return My_xi
        End Get
    End Property
    Public ReadOnly Property xk As Single
        Get
            Return My_xk
        End Get
    End Property
    Public ReadOnly Property xi_V_Area As Single
        Get
            Return My_xi_V_Area
        End Get
    End Property
    Public ReadOnly Property xk_V_Area As Single
        Get
            Return My_xk_V_Area
        End Get
    End Property
    Public ReadOnly Property V_AreaMax As Single
        Get
            Return My_V_AreaMax
        End Get
    End Property
    Public ReadOnly Property AreaMaxLoadCaseNr As Integer
        Get
            Return My_AreaMaxLoadCaseNr
        End Get
    End Property
    Public Sub Add(ByVal NewInternalForce As StructOut)
        ' The ID equals the list position at insertion, so entries added only through Add are
        ' numbered 0, 1, 2 and so on.
        NewInternalForce.ID = InternalForces.Count
        InternalForces.Add(NewInternalForce)
    End Sub
    ''' <summary>
    ''' The forward and backward scans each stop at the first entry whose shear area changes sign.
    ''' xi and xk are taken from that entry, and xi_V_Area and xk_V_Area sum the entries before it:
    ''' the shear is positive on the left half (the support pushes up) and negative on the right.
    ''' The parameter KLEDs is used here, not the field of the same name.
    ''' </summary>
    Public Sub AuswertungenSchubkraftdeckungsLinie(ByVal KLEDs As List(Of Single))
        My_xi_V_Area = 0.0
        My_xk_V_Area = 0.0
        Dim AlgebraicSignStandard As Integer
        Dim Found_xi As Boolean
        ' Auswertung runs only in this forward pass, so the backward scan and the load case loop
        ' rely on values computed here.
        For I1 As Integer = 0 To InternalForces.Count - 1
            InternalForces(I1).Auswertung(KLEDs)
            ' The first entry's sign is the reference for the forward scan.
            If I1 = 0 Then AlgebraicSignStandard = InternalForces(I1).AlgebraicSign
            If Not Found_xi And (Not InternalForces(I1).V_AreaSignEqual Or (Not AlgebraicSignStandard = InternalForces(I1).AlgebraicSign And Not InternalForces(I1).AlgebraicSign = AlgebraicSigns.Null_Punkt)) Then
                My_xi = InternalForces(I1).x0
                Found_xi = True
            ElseIf Not Found_xi And InternalForces(I1).V_AreaSignEqual Then
                My_xi_V_Area = My_xi_V_Area + InternalForces(I1).V_AreaPosMax
            End If
        Next
        For I1 As Integer = InternalForces.Count - 1 To 0 Step -1
            ' The backward scan takes its reference sign from the last entry instead.
            If I1 = InternalForces.Count - 1 Then AlgebraicSignStandard = InternalForces(I1).AlgebraicSign
            If Not InternalForces(I1).V_AreaSignEqual Or (Not AlgebraicSignStandard = InternalForces(I1).AlgebraicSign And Not InternalForces(I1).AlgebraicSign = AlgebraicSigns.Null_Punkt) Then
                My_xk = InternalForces(I1).x1
                Exit For
            Else
                My_xk_V_Area = My_xk_V_Area + InternalForces(I1).V_AreaNegMin
            End If
        Next
        Dim V_dia As Single
        ' For each load case, positive shear areas are summed over all entries. The strict > keeps
        ' the earlier case on a tie, and since My_V_AreaMax is never reset, a repeated call
        ' replaces it only with a larger sum.
        For I1 As Integer = 0 To KLEDs.Count - 1
            V_dia = 0.0
            For Each aInternalForce As StructOut In InternalForces
                If aInternalForce.V_AreaPos(I1) > 0.0 Then V_dia = V_dia + aInternalForce.V_AreaPos(I1)
            Next
            If V_dia > My_V_AreaMax Then
                My_V_AreaMax = V_dia
                My_AreaMaxLoadCaseNr = I1
            End If
        Next
    End Sub
    Public Sub New()

    End Sub
End Class
