''' <summary>
''' Turns a constant load mag on one element into six nodal forces. l and phi are copied from the
''' element on creation.
''' </summary>
Public Class ConstLoadBehaviour
    Implements LoadDistributionBehaviour
    Private debug As Boolean = True
    Private mag As Single
    Private l As Single
    Private phi As Single
    'in welchem freiheitsgrad soll die load appliziert werden
    Private dof As Integer

    Private Q(5, 5) As Double
    Private f_loc(5) As Double
    Private f_glob(5) As Double

    Public Sub New(ByVal mag As Single, ByVal dof As Integer, ByRef el As Beam2d)
        Me.mag = mag
        Me.l = el.l
        Me.dof = dof
        phi = el.phi
        Q = New Double(,) {{Math.Cos(phi), Math.Sin(phi), 0, 0, 0, 0}, {-Math.Sin(phi), Math.Cos(phi), 0, 0, 0, 0}, {0, 0, 1, 0, 0, 0}, {0, 0, 0, Math.Cos(phi), Math.Sin(phi), 0}, {0, 0, 0, -Math.Sin(phi), Math.Cos(phi), 0}, {0, 0, 0, 0, 0, 1}}
    End Sub

    ''' <summary>
    ''' Example: mag = 10, phi = 0, dof &lt;&gt; 0, l = 4 gives f_loc = (0, 20, 40/3, 0, 20, -40/3). End
    ''' forces are split half and half, and the end moments are equal with opposite sign.
    ''' </summary>
    Public Function getNodalForces() As Double() Implements LoadDistributionBehaviour.getNodalForces
        Dim f_x, f_y As Single
        If dof = 0 Then
            'belastung schub
            f_x = mag * Math.Sin(phi) * Math.Cos(phi)
            f_y = mag * Math.Sin(phi) * Math.Sin(phi)
        Else
            'last normal an oberkante
            f_x = mag * Math.Sin(phi) * Math.Cos(phi)
            f_y = mag * Math.Cos(phi) * Math.Cos(phi)
        End If
        f_loc(0) = f_x * l / 2
        f_loc(1) = f_y * l / 2
        f_loc(2) = f_y * l ^ 2 / 12
        f_loc(3) = f_x * l / 2
        f_loc(4) = f_y * l / 2
        f_loc(5) = (-f_y) * l ^ 2 / 12
        ' Every dof applies the transpose of Q to f_loc.
        Dim Q_T(,) As Double = MatrixVektorAlgebra.MatrizenRechnung.Matrix_Transponieren(Me.Q)
        f_glob = MatrixVektorAlgebra.MatrixVektorRechnung.MatrixUndVektor_Multiplizieren(Q_T, f_loc)
        Return f_glob
    End Function

End Class
