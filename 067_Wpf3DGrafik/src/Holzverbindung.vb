' Builds a fixed wooden joint from two box bodies and one screw; no sizes come from outside.
' KonfiguriereForm defines both boxes by their eight corners and configures them. It then builds
' and configures the screw with the given segment counts, places it by a rotation and a
' translation, and adds all three models to the container.
Imports System.Windows.Media
Imports System.Windows.Media.Media3D
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass
Imports System.Windows.Controls
Public Class Holzverbindung
    Inherits ContainerForWpf3DGrafik


#Region "Konstruktoren"

    Public Sub New()
    End Sub


#End Region


#Region "Methoden"
    Public Overrides Sub KonfiguriereForm(segments1 As Integer, segments2 As Integer)

        ' Body 1 spans X −8 to 0, Y 0 to 3 and Z −2 to 2, while body 2 spans X 0 to 4, Y 0 to 3
        ' and Z −5 to 5, so the two meet at X = 0. The boxes are configured with 0, 0, and only
        ' the screw uses segments1 and segments2.
        Dim oPunkt11 As New Point3D(-8, 0, -2)
        Dim oPunkt12 As New Point3D(0, 0, -2)
        Dim oPunkt13 As New Point3D(0, 0, 2)
        Dim oPunkt14 As New Point3D(-8, 0, 2)
        Dim oPunkt15 As New Point3D(-8, 3, -2)
        Dim oPunkt16 As New Point3D(0, 3, -2)
        Dim oPunkt17 As New Point3D(0, 3, 2)
        Dim oPunkt18 As New Point3D(-8, 3, 2)
        Dim oPunkt21 As New Point3D(0, 0, -5)
        Dim oPunkt22 As New Point3D(4, 0, -5)
        Dim oPunkt23 As New Point3D(4, 0, 5)
        Dim oPunkt24 As New Point3D(0, 0, 5)
        Dim oPunkt25 As New Point3D(0, 3, -5)
        Dim oPunkt26 As New Point3D(4, 3, -5)
        Dim oPunkt27 As New Point3D(4, 3, 5)
        Dim oPunkt28 As New Point3D(0, 3, 5)
        Dim body1 As New ParallelepipedWithTriangles(oPunkt11, oPunkt12, oPunkt13, oPunkt14, oPunkt15, oPunkt16, oPunkt17, oPunkt18, Colors.Chocolate, 0.5, Colors.Beige, 1, MainViewport)
        Dim body2 As New ParallelepipedWithTriangles(oPunkt21, oPunkt22, oPunkt23, oPunkt24, oPunkt25, oPunkt26, oPunkt27, oPunkt28, Colors.Chocolate, 0.5, Colors.Beige, 1, MainViewport)
        body1.KonfiguriereForm(0, 0)
        body2.KonfiguriereForm(0, 0)

        Dim oSchraube = New SchraubeY("Zylinderkopf", True, 0.4, 4, 0.25, 0.6, 1, 1, Colors.LightGray, 1, MainViewport)
        oSchraube.KonfiguriereForm(segments1, segments2)
        ' The rotation of −45 degrees about the (1, 1, 1) axis through the origin enters the group
        ' before the translation by (−1, 0.2, 0). The group then replaces the screw model's
        ' transform.
        Dim rotate1 As Transform3D = GetRotate3DTransform(New Vector3D(1, 1, 1), -45, New Point3D(0, 0, 0))
        Dim translate1 As Transform3D = GetTranslate3DTransform(1 * -1, 0.2, 0 * -1)
        Dim transformcomp As Transform3DGroup = GetTransform3DGroup(rotate1)
        SetTransformToTransform3DGroup(transformcomp, translate1)
        oSchraube.Model.Transform = transformcomp

        Me.Add(oSchraube.Model)
        Me.Add(body1.Model)
        Me.Add(body2.Model)

    End Sub

#End Region
End Class
