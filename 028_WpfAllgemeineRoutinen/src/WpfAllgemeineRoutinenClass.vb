' Builds and manages WPF 3D scene content: triangle, rectangle and text-label meshes, flat-face
' normals and vector math, camera and light setup, model transforms, removal of models from a
' viewport or group, and export of a rendered visual to a BMP file. The mesh builders fill a
' MeshGeometry3D, wrap it in a GeometryModel3D through Get3DGeometryObject, and return it inside a
' Model3DGroup via SetModelToGroup. The caller then places the result with TransformiereBeliebig
' or the Translate/Scale/Rotate helpers and shows it with Set3DVisual. Every member is Shared;
' apart from one constant, no state is kept, and the Viewport3D is always supplied by the caller.
' ClearViewport keeps light visuals, so lights added once survive later scene rebuilds.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Documents
Imports System.Windows.Media
Imports System.Windows.Media.Media3D
Imports System.Windows.Media.Imaging
Imports System.IO

''' <summary>
''' Stateless helper collection; each member works only on the arguments it receives, so calls can
''' be made in any order except where one method consumes another's result.
''' </summary>
Public Class WpfAllgemeineRoutinenClass

    ''' <summary>
    ''' Multiplying a radian value by 180/π (about 57.2958) gives degrees; for example, π/2 becomes
    ''' 90.
    ''' </summary>
    Public Const BogenmasZuGrad As Double = 180 / Math.PI

    ''' <summary>
    ''' Builds one coloured, flat-shaded triangle from a colour and an opacity; the front face is
    ''' the side from which p0, p1, p2 appear counter-clockwise.
    ''' </summary>
    Public Shared Function CreateTriangleModel(ByVal p0 As Point3D, ByVal p1 As Point3D, ByVal p2 As Point3D, ByVal brushColor As System.Windows.Media.Color,
                                               ByVal brushOpacity As Double, ByVal addNormals As Boolean, ByVal normalSize As Double, ByVal normalBrushColor As System.Windows.Media.Color, ByVal addWireframes As Boolean, ByVal wireframeBrushColor As System.Windows.Media.Color,
                                               ByVal wireframeThickness As Integer, ByRef mainViewport As Viewport3D) As Model3DGroup
        ' Make a mesh to hold the surface.
        Dim mesh As New MeshGeometry3D
        ' Vertex order fixes both the winding and the sign of the normal, so swapping any two
        ' points flips which side is the visible front face.
        mesh.Positions.Add(p0)
        mesh.Positions.Add(p1)
        mesh.Positions.Add(p2)
        ' The indices 0, 1, 2 refer to the three positions just added, in the same order.
        mesh.TriangleIndices.Add(0)
        mesh.TriangleIndices.Add(1)
        mesh.TriangleIndices.Add(2)
        Dim geo3D As GeometryModel3D
        Dim brush As SolidColorBrush
        ' The face normal comes from the same point order as the mesh, so it points out of the
        ' front face.
        Dim normal As Vector3D = CalculateNormal(p0, p1, p2)
        ' The identical normal is stored once per vertex so lighting is uniform across the face
        ' instead of interpolated, giving a flat look.
        mesh.Normals.Add(normal)
        mesh.Normals.Add(normal)
        mesh.Normals.Add(normal)
        ' Opacity outside 0..1 is replaced by 1.0 inside GetMySolidBrush.
        brush = GetMySolidBrush(brushColor, brushOpacity)
        geo3D = Get3DGeometryObject(brush, mesh)

        ' The triangle is returned inside a group so that optional extra models can be added
        ' beside it without changing the return type.
        Dim group As New Model3DGroup
        SetModelToGroup(geo3D, group)
        If addNormals Then
            group.Children.Add(BuildNormals(p0, p1, p2, normal, normalSize, normalBrushColor, mainViewport))
        End If
        If addWireframes Then
            AddWireframe(p0, p1, p2, wireframeBrushColor, wireframeThickness, mainViewport)
        End If
        Return group
    End Function
    ''' <summary>
    ''' Same triangle as the previous overload, with a second AddWireframe pass that uses its own
    ''' colour and thickness.
    ''' </summary>
    Public Shared Function CreateTriangleModel(ByVal p0 As Point3D, ByVal p1 As Point3D, ByVal p2 As Point3D, ByVal brushColor As System.Windows.Media.Color,
                                               ByVal brushOpacity As Double, ByVal addNormals As Boolean, ByVal normalSize As Double, ByVal normalBrushColor As System.Windows.Media.Color, ByVal addWireframes As Boolean, ByVal wireframeBrushColor As System.Windows.Media.Color,
                                               ByVal wireframeThickness As Integer, ByVal addKanten As Boolean, ByVal kantenBrushColor As System.Windows.Media.Color, ByVal kantenBreite As Integer, ByRef mainViewport As Viewport3D) As Model3DGroup
        ' Make a mesh to hold the surface.
        Dim mesh As New MeshGeometry3D
        mesh.Positions.Add(p0)
        mesh.Positions.Add(p1)
        mesh.Positions.Add(p2)
        mesh.TriangleIndices.Add(0)
        mesh.TriangleIndices.Add(1)
        mesh.TriangleIndices.Add(2)
        Dim geo3D As GeometryModel3D
        Dim brush As SolidColorBrush
        Dim normal As Vector3D = CalculateNormal(p0, p1, p2)
        mesh.Normals.Add(normal)
        mesh.Normals.Add(normal)
        mesh.Normals.Add(normal)
        brush = GetMySolidBrush(brushColor, brushOpacity)
        geo3D = Get3DGeometryObject(brush, mesh)

        Dim group As New Model3DGroup
        SetModelToGroup(geo3D, group)
        If addNormals Then
            group.Children.Add(BuildNormals(p0, p1, p2, normal, normalSize, normalBrushColor, mainViewport))
        End If
        If addWireframes Then
            AddWireframe(p0, p1, p2, wireframeBrushColor, wireframeThickness, mainViewport)
        End If
        ' This second AddWireframe pass runs independently of addWireframes; both, one or neither
        ' may run.
        If addKanten Then
            AddWireframe(p0, p1, p2, kantenBrushColor, kantenBreite, mainViewport)
        End If
        Return group
    End Function

    ''' <summary>
    ''' Builds a triangle painted with any brush, such as an ImageBrush from getTextureBrush, so
    ''' texture coordinates are supplied as well.
    ''' </summary>
    Public Shared Function CreateTriangleModel(ByVal p0 As Point3D, ByVal p1 As Point3D, ByVal p2 As Point3D, ByVal brushVar As Brush, ByRef mainViewport As Viewport3D) As Model3DGroup

        Dim mesh As New MeshGeometry3D
        mesh.Positions.Add(p0)
        mesh.Positions.Add(p1)
        mesh.Positions.Add(p2)
        mesh.TriangleIndices.Add(0)
        mesh.TriangleIndices.Add(1)
        mesh.TriangleIndices.Add(2)
        ' The corners map to the image's top-left, top-right and bottom-left, so the triangle
        ' shows the upper-left half of the brush.
        mesh.TextureCoordinates.Add(New Point(0, 0))
        mesh.TextureCoordinates.Add(New Point(1, 0))
        mesh.TextureCoordinates.Add(New Point(0, 1))
        Dim normal As Vector3D = CalculateNormal(p0, p1, p2)
        mesh.Normals.Add(normal)
        mesh.Normals.Add(normal)
        mesh.Normals.Add(normal)

        Dim geo3D As GeometryModel3D = Get3DGeometryObject(brushVar, mesh)

        Dim group As New Model3DGroup
        SetModelToGroup(geo3D, group)
        Return group
    End Function
    ''' <summary>
    ''' Like the single-brush textured triangle, but the back side gets its own brush, so the face
    ''' stays visible from both sides.
    ''' </summary>
    Public Shared Function CreateTriangleModel(ByVal p0 As Point3D, ByVal p1 As Point3D, ByVal p2 As Point3D, ByVal brushAussen As Brush, ByVal brushInnen As Brush, ByRef mainViewport As Viewport3D) As Model3DGroup

        Dim mesh As New MeshGeometry3D
        mesh.Positions.Add(p0)
        mesh.Positions.Add(p1)
        mesh.Positions.Add(p2)
        mesh.TriangleIndices.Add(0)
        mesh.TriangleIndices.Add(1)
        mesh.TriangleIndices.Add(2)
        mesh.TextureCoordinates.Add(New Point(0, 0))
        mesh.TextureCoordinates.Add(New Point(1, 0))
        mesh.TextureCoordinates.Add(New Point(0, 1))
        Dim normal As Vector3D = CalculateNormal(p0, p1, p2)
        mesh.Normals.Add(normal)
        mesh.Normals.Add(normal)
        mesh.Normals.Add(normal)

        ' Using the two-brush overload sets BackMaterial; the front brush is shown where p0, p1,
        ' p2 appear counter-clockwise.
        Dim geo3D As GeometryModel3D = Get3DGeometryObject(brushAussen, brushInnen, mesh)

        Dim group As New Model3DGroup
        SetModelToGroup(geo3D, group)
        Return group
    End Function
    ''' <summary>
    ''' Builds a quad from four corners given in order around its edge; the points should lie in one
    ''' plane, because the quad is split into two triangles along the p1–p3 diagonal.
    ''' </summary>
    Public Shared Function CreateRectangleModel(ByVal p1 As Point3D, ByVal p2 As Point3D, ByVal p3 As Point3D, ByVal p4 As Point3D, ByVal brushVar As Brush, ByRef mainViewport As Viewport3D) As Model3DGroup
        Dim mesh As New MeshGeometry3D
        mesh.Positions.Add(p1)
        mesh.Positions.Add(p2)
        mesh.Positions.Add(p3)
        mesh.Positions.Add(p4)
        ' Two triangles (0,1,2) and (0,2,3) share the diagonal from index 0 to index 2, and both
        ' keep the same winding, so they face the same way.
        mesh.TriangleIndices.Add(0)
        mesh.TriangleIndices.Add(1)
        mesh.TriangleIndices.Add(2)
        mesh.TriangleIndices.Add(0)
        mesh.TriangleIndices.Add(2)
        mesh.TriangleIndices.Add(3)
        ' The corners map to the brush's top-left, top-right, bottom-right and bottom-left, so p1
        ' shows the image's top-left and p3 its bottom-left.
        mesh.TextureCoordinates.Add(New Point(0, 0))
        mesh.TextureCoordinates.Add(New Point(1, 0))
        mesh.TextureCoordinates.Add(New Point(1, 1))
        mesh.TextureCoordinates.Add(New Point(0, 1))

        ' No normals are added here, so WPF computes them from the triangles.
        Dim geo3D As GeometryModel3D = Get3DGeometryObject(brushVar, mesh)

        Dim group As New Model3DGroup
        SetModelToGroup(geo3D, group)
        Return group
    End Function
    ''' <summary>
    ''' Same quad, but the caller supplies the texture coordinate for each corner, for example to
    ''' crop or repeat part of an image.
    ''' </summary>
    Public Shared Function CreateRectangleModel(ByVal p1 As Point3D, ByVal p2 As Point3D, ByVal p3 As Point3D, ByVal p4 As Point3D, ByVal TextureCoordinatesArray As Point(), ByVal brushVar As Brush, ByRef mainViewport As Viewport3D) As Model3DGroup
        Dim mesh As New MeshGeometry3D
        mesh.Positions.Add(p1)
        mesh.Positions.Add(p2)
        mesh.Positions.Add(p3)
        mesh.Positions.Add(p4)
        mesh.TriangleIndices.Add(0)
        mesh.TriangleIndices.Add(1)
        mesh.TriangleIndices.Add(2)
        mesh.TriangleIndices.Add(0)
        mesh.TriangleIndices.Add(2)
        mesh.TriangleIndices.Add(3)
        Dim i As Integer
        ' Only entries 0 to 3 are read; extra entries are ignored, and an array shorter than four
        ' raises IndexOutOfRangeException.
        For i = 0 To 3
            mesh.TextureCoordinates.Add(TextureCoordinatesArray(i))
        Next i

        Dim geo3D As GeometryModel3D = Get3DGeometryObject(brushVar, mesh)

        Dim group As New Model3DGroup
        SetModelToGroup(geo3D, group)
        Return group
    End Function

    Public Shared Sub AddWireframe(ByVal p0 As Point3D, ByVal p1 As Point3D, ByVal p2 As Point3D, ByVal wireframeBrushColor As System.Windows.Media.Color, ByVal wireframeThickness As Integer, ByRef mainViewport As Viewport3D)
    End Sub
    Public Shared Sub AddPointsToLines(ByVal points As Point3D(), ByVal brushColor As System.Windows.Media.Color, ByVal brushTrickness As Integer, ByRef mainViewport As Viewport3D)
    End Sub

    ''' <summary>
    ''' Returns the cross product of edge p0→p1 and edge p1→p2; it is not normalised, and its length
    ''' equals twice the triangle's area.
    ''' </summary>
    Public Shared Function CalculateNormal(ByVal p0 As Point3D, ByVal p1 As Point3D, ByVal p2 As Point3D) As Vector3D

        ' Example: p0=(0,0,0), p1=(1,0,0), p2=(0,1,0) gives v0=(1,0,0) and v1=(-1,1,0), and the
        ' cross product is (0,0,1). That normal points toward a viewer on +Z, who sees the points
        ' counter-clockwise.
        Dim v0 As New Vector3D(p1.X - p0.X, p1.Y - p0.Y, p1.Z - p0.Z)
        Dim v1 As New Vector3D(p2.X - p1.X, p2.Y - p1.Y, p2.Z - p1.Z)

        ' Collinear or coincident points give the zero vector.
        Return Vector3D.CrossProduct(v0, v1)
    End Function
    ''' <summary>
    ''' The order matters: swapping v1 and v2 negates the result. TransformiereBeliebig uses this
    ''' overload to get a rotation axis.
    ''' </summary>
    Public Shared Function CalculateNormal(ByVal v1 As Vector3D, ByVal v2 As Vector3D) As Vector3D
        Return Vector3D.CrossProduct(v1, v2)
    End Function
    Public Shared Function BuildNormals(ByVal p0 As Point3D, ByVal p1 As Point3D, ByVal p2 As Point3D, ByVal normal As Vector3D, ByVal normalSize As Double, ByVal normalBrushColor As System.Windows.Media.Color, ByRef mainViewport As Viewport3D) As Model3DGroup
        Return Nothing
    End Function
    ''' <summary>
    ''' Euclidean distance; for example, (0,0,0) to (3,4,0) gives √(9+16) = 5.
    ''' </summary>
    Public Shared Function berechneAbstand(ByVal punkt1 As Point3D, ByVal punkt2 As Point3D) As Double
        berechneAbstand = Math.Sqrt((punkt1.X - punkt2.X) ^ 2 + (punkt1.Y - punkt2.Y) ^ 2 + (punkt1.Z - punkt2.Z) ^ 2)
    End Function
    ''' <summary>
    ''' Returns the unit vector pointing from punkt1 to punkt2 by dividing the difference by the
    ''' distance.
    ''' </summary>
    Public Shared Function berechneRichtungsVector(ByVal punkt1 As Point3D, ByVal punkt2 As Point3D) As Vector3D
        Dim abstandZweierPunkte As Double = berechneAbstand(punkt1, punkt2)
        ' Example: (0,0,0) to (0,0,2) has distance 2 and gives (0,0,1). Identical points give a
        ' distance of 0, and each component becomes 0/0, which is NaN.
        Return New Vector3D((punkt2.X - punkt1.X) / abstandZweierPunkte, (punkt2.Y - punkt1.Y) / abstandZweierPunkte, (punkt2.Z - punkt1.Z) / abstandZweierPunkte)
    End Function

    ''' <summary>
    ''' Vector length; equivalent to Vector3D.Length.
    ''' </summary>
    Public Shared Function berechneVectorLaenge(ByVal vectorVar As Vector3D) As Double
        Return Math.Sqrt((vectorVar.X) ^ 2 + (vectorVar.Y) ^ 2 + (vectorVar.Z) ^ 2)
    End Function

    ''' <summary>
    ''' Dot product; it is 0 for perpendicular vectors and positive when the angle between them is
    ''' under 90°.
    ''' </summary>
    Public Shared Function berechneScalarProduct(ByVal vectorVar1 As Vector3D, ByVal vectorVar2 As Vector3D) As Double
        Return vectorVar1.X * vectorVar2.X + vectorVar1.Y * vectorVar2.Y + vectorVar1.Z * vectorVar2.Z
    End Function

    ''' <summary>
    ''' Angle in radians from acos(dot / (|a|·|b|)), in the range 0 to π. Example: (1,0,0) and
    ''' (0,1,0) give acos(0) = π/2. A zero-length vector makes the quotient 0/0, so the result is
    ''' NaN.
    ''' </summary>
    Public Shared Function berechneWinkelZwischenVectorenBogenmass(ByVal vectorVar1 As Vector3D, ByVal vectorVar2 As Vector3D) As Double
        'Sinnvolle Gleichung, da anderen Gleichungen Winkelunschärfen hatten
        Return Math.Acos(berechneScalarProduct(vectorVar1, vectorVar2) / (berechneVectorLaenge(vectorVar1) * berechneVectorLaenge(vectorVar2)))
    End Function
    ''' <summary>
    ''' Degree version, used by TransformiereBeliebig because AxisAngleRotation3D expects degrees;
    ''' (1,0,0) against (1,1,0) gives 45.
    ''' </summary>
    Public Shared Function berechneWinkelZwischenVectorenGrad(ByVal vectorVar1 As Vector3D, ByVal vectorVar2 As Vector3D) As Double
        Return berechneWinkelZwischenVectorenBogenmass(vectorVar1, vectorVar2) * BogenmasZuGrad
    End Function

    ''' <summary>
    ''' Midpoint as the average of each coordinate; (0,0,0) and (2,4,6) give (1,2,3).
    ''' </summary>
    Public Shared Function berechneMittelpunkt(ByVal punkt1 As Point3D, ByVal punkt2 As Point3D) As Point3D
        berechneMittelpunkt = New Point3D((punkt1.X + punkt2.X) / 2, (punkt1.Y + punkt2.Y) / 2, (punkt1.Z + punkt2.Z) / 2)
    End Function

    ''' <summary>
    ''' Removes every visual from the viewport except those whose Content is a Light, so a scene can
    ''' be rebuilt without adding the lights again.
    ''' </summary>
    Public Shared Sub ClearViewport(ByRef mainViewport As Viewport3D)

        ' Walking from the last index down to 0 keeps the indices of not-yet-visited children
        ' valid while earlier removals shift the list.
        For i As Integer = mainViewport.Children.Count - 1 To 0 Step -1


            Dim vis As ModelVisual3D = CType(mainViewport.Children(i), ModelVisual3D)
            ' Each child is cast to ModelVisual3D, which matches the way Set3DVisual adds content.
            If TypeOf vis.Content Is Light Then
                ' Do nothing.
            Else
                mainViewport.Children.Remove(vis)
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Replaces the viewport's camera with a new perspective camera; properties not set here keep
    ''' the PerspectiveCamera defaults.
    ''' </summary>
    Public Shared Sub SetPerspectiveCamera(ByVal position As Point3D, ByVal lookDirection As Vector3D, ByRef mainViewport As Viewport3D)
        Dim myPerspectiveCamera As PerspectiveCamera = New PerspectiveCamera()
        myPerspectiveCamera.Position = position
        myPerspectiveCamera.LookDirection = lookDirection
        mainViewport.Camera = myPerspectiveCamera
    End Sub

    ''' <summary>
    ''' Component form of the previous overload. The lookAt values become LookDirection as a
    ''' direction vector, not a target point, so (0,0,-1) looks down −Z from any position.
    ''' </summary>
    Public Shared Sub SetPerspectiveCamera(ByVal cameraPositionX As Double, ByVal cameraPositionY As Double, ByVal cameraPositionZ As Double, ByVal lookAtX As Double, ByVal lookAtY As Double, ByVal lookAtZ As Double, ByRef mainViewport As Viewport3D)
        Dim position As Point3D = New Point3D(cameraPositionX, cameraPositionY, cameraPositionZ)
        Dim lookDirection As Vector3D = New Vector3D(lookAtX, lookAtY, lookAtZ)
        Dim myPerspectiveCamera As PerspectiveCamera = New PerspectiveCamera()
        myPerspectiveCamera.Position = position
        myPerspectiveCamera.LookDirection = lookDirection
        mainViewport.Camera = myPerspectiveCamera
    End Sub
    ''' <summary>
    ''' Orthographic camera with a fixed visible width of 8.0 scene units, whatever the scene size.
    ''' </summary>
    Public Shared Sub SetOrthographicCamera(ByVal position As Point3D, ByVal lookDirection As Vector3D, ByRef mainViewport As Viewport3D)
        Dim myOrthographicCamera As New OrthographicCamera
        myOrthographicCamera.Position = position
        myOrthographicCamera.LookDirection = lookDirection
        ' Width sets how many scene units fit across the view; a larger value zooms out.
        myOrthographicCamera.Width = 8.0
        mainViewport.Camera = myOrthographicCamera
    End Sub

    ''' <summary>
    ''' Same as the fixed-width overload, but with a caller-chosen width; the Integer is widened to
    ''' Double.
    ''' </summary>
    Public Shared Sub SetOrthographicCamera(ByVal position As Point3D, ByVal lookDirection As Vector3D, ByVal width As Integer, ByRef mainViewport As Viewport3D)

        Dim myOrtho As New OrthographicCamera()
        myOrtho.Position = position
        myOrtho.LookDirection = lookDirection
        myOrtho.Width = width
        mainViewport.Camera = myOrtho
    End Sub

    ''' <summary>
    ''' Component form with a width of 8.0. The viewport is passed ByVal, but it is a reference
    ''' type, so setting Camera still changes the caller's viewport.
    ''' </summary>
    Public Shared Sub SetOrthographicCamera(ByVal cameraPositionX As Double, ByVal cameraPositionY As Double, ByVal cameraPositionZ As Double, ByVal lookAtX As Double, ByVal lookAtY As Double, ByVal lookAtZ As Double, ByVal mainViewport As Viewport3D)
        Dim position As Point3D = New Point3D(cameraPositionX, cameraPositionY, cameraPositionZ)
        Dim lookDirection As Vector3D = New Vector3D(lookAtX, lookAtY, lookAtZ)
        Dim myOrthographicCamera As New OrthographicCamera
        myOrthographicCamera.Position = position
        myOrthographicCamera.LookDirection = lookDirection
        myOrthographicCamera.Width = 8.0
        mainViewport.Camera = myOrthographicCamera
    End Sub

    ''' <summary>
    ''' Each call adds another ModelVisual3D holding a light, so repeated calls add up brightness
    ''' instead of replacing the light.
    ''' </summary>
    Public Shared Sub SetAmbientLight(ByVal lightColor As System.Windows.Media.Color, ByRef mainViewport As Viewport3D)
        Dim ambientLight As New AmbientLight()
        ambientLight.Color = lightColor
        Set3DVisual(ambientLight, mainViewport)
    End Sub
    ''' <summary>
    ''' Directional light shining along the given vector, for example (0,0,-1) shines toward −Z; as
    ''' with ambient light, each call adds a new one.
    ''' </summary>
    Public Shared Sub SetDirectionalLight(ByVal lightColor As System.Windows.Media.Color, ByVal lightDirectionVector As Vector3D, ByRef mainViewport As Viewport3D)
        Dim directionalLight As New DirectionalLight()
        directionalLight.Direction = lightDirectionVector
        directionalLight.Color = lightColor
        Set3DVisual(directionalLight, mainViewport)
    End Sub
    Public Shared Sub SetDirectionalLight(ByVal lightColor As System.Windows.Media.Color, ByVal lightAtX As Double, ByVal lightAtY As Double, ByVal lightAtZ As Double, ByRef mainViewport As Viewport3D)
        Dim directionalLight As New DirectionalLight()
        directionalLight.Direction = New Vector3D(lightAtX, lightAtY, lightAtZ)
        directionalLight.Color = lightColor
        Set3DVisual(directionalLight, mainViewport)
    End Sub

    ''' <summary>
    ''' Wraps a mesh in a model with a diffuse front material only; without a BackMaterial, the back
    ''' side of each triangle is not drawn.
    ''' </summary>
    Public Shared Function Get3DGeometryObject(ByVal myBrush As Brush, ByVal mesh As MeshGeometry3D) As GeometryModel3D
        Dim geometry As New GeometryModel3D()
        geometry.Material = New DiffuseMaterial(myBrush)
        geometry.Geometry = mesh
        Return geometry
    End Function

    ''' <summary>
    ''' Front and back both get a diffuse material, so the faces are drawn from either side with
    ''' different brushes.
    ''' </summary>
    Public Shared Function Get3DGeometryObject(ByVal myBrushFront As Brush, ByVal myBrushBack As Brush, ByVal mesh As MeshGeometry3D) As GeometryModel3D
        Dim geometry As New GeometryModel3D()
        geometry.Material = New DiffuseMaterial(myBrushFront)
        geometry.BackMaterial = New DiffuseMaterial(myBrushBack)
        geometry.Geometry = mesh
        Return geometry
    End Function

    ''' <summary>
    ''' Reconfigures an existing model in place rather than creating a new one. ByRef is not needed
    ''' for that, because the object itself is changed.
    ''' </summary>
    Public Shared Sub Set3DGeometryObjectProperties(ByVal myBrush As Brush, ByVal mesh As MeshGeometry3D, ByRef geo3d As GeometryModel3D)
        geo3d.Material = New DiffuseMaterial(myBrush)
        geo3d.Geometry = mesh
    End Sub

    Public Shared Sub Set3DGeometryObjectProperties(ByVal myBrushFront As Brush, ByVal myBrushBack As Brush, ByVal mesh As MeshGeometry3D, ByRef geo3d As GeometryModel3D)
        geo3d.Material = New DiffuseMaterial(myBrushFront)
        geo3d.BackMaterial = New DiffuseMaterial(myBrushBack)
        geo3d.Geometry = mesh
    End Sub

    ''' <summary>
    ''' Each model gets its own new ModelVisual3D appended to the viewport. ClearViewport and
    ''' LoescheModelVonViewport rely on this one-model-per-visual layout.
    ''' </summary>
    Public Shared Sub Set3DVisual(ByVal model3DObject As System.Windows.Media.Media3D.Model3D, ByRef mainViewport As Viewport3D)
        Dim visual As New ModelVisual3D()
        visual.Content = model3DObject
        mainViewport.Children.Add(visual)
    End Sub
    ''' <summary>
    ''' Appends the model as a child; later children are drawn together with earlier ones in the
    ''' same group.
    ''' </summary>
    Public Shared Sub SetModelToGroup(ByVal model3DObject As System.Windows.Media.Media3D.Model3D, ByRef group As Model3DGroup)
        group.Children.Add(model3DObject)
    End Sub

    ''' <summary>
    ''' Opacity outside 0..1 falls back to 1.0 (fully opaque); for example, 1.5 and -0.2 both give
    ''' 1.0, while 0.4 is kept.
    ''' </summary>
    Public Shared Function GetMySolidBrush(ByVal brushColor As System.Windows.Media.Color, ByVal brushOpacity As Double) As SolidColorBrush
        Dim brushVar As SolidColorBrush = New SolidColorBrush(brushColor)
        If brushOpacity < 0 Or brushOpacity > 1 Then
            brushVar.Opacity = 1.0
        Else
            brushVar.Opacity = brushOpacity
        End If
        Return brushVar
    End Function

    ''' <summary>
    ''' Opaque solid brush; same as the two-argument overload with an opacity of 1.0.
    ''' </summary>
    Public Shared Function GetMySolidBrush(ByVal brushColor As System.Windows.Media.Color) As SolidColorBrush
        Dim brushVar As SolidColorBrush = New SolidColorBrush(brushColor)
        brushVar.Opacity = 1.0
        Return brushVar
    End Function
    ''' <summary>
    ''' Loads an image into an ImageBrush for texturing meshes; the string must be an absolute URI,
    ''' because New Uri(String) rejects relative paths.
    ''' </summary>
    Public Shared Function getTextureBrush(ByVal url As String) As ImageBrush
        Dim textureBrush As New ImageBrush()
        ' BitmapImage loads from the URI; a missing or unreadable file surfaces as an exception
        ' from the imaging classes, not here.
        textureBrush.ImageSource = New BitmapImage(New Uri(url))
        textureBrush.Stretch = Stretch.Fill
        ' Fill stretches the image to the brush tile, and Tile repeats that tile over any area it
        ' does not cover.
        textureBrush.TileMode = TileMode.Tile
        textureBrush.Opacity = 1.0
        Return textureBrush
    End Function
    ''' <summary>
    ''' Same texture brush with an opacity clamp matching GetMySolidBrush: values outside 0..1
    ''' become 1.0.
    ''' </summary>
    Public Shared Function getTextureBrush(ByVal url As String, ByVal brushOpacity As Double) As ImageBrush
        Dim textureBrush As New ImageBrush()
        textureBrush.ImageSource = New BitmapImage(New Uri(url))
        textureBrush.Stretch = Stretch.Fill
        textureBrush.TileMode = TileMode.Tile
        If brushOpacity < 0 Or brushOpacity > 1 Then
            textureBrush.Opacity = 1.0
        Else
            textureBrush.Opacity = brushOpacity
        End If
        Return textureBrush
    End Function

    ''' <summary>
    ''' Turns a model built along +Y so it points along richtungsVector, then moves it to offset.
    ''' Exact unit axis directions use fixed rotations; any other direction uses an axis–angle
    ''' rotation about the origin.
    ''' </summary>
    Public Shared Sub TransformiereBeliebig(ByRef model3DObject As Model3D, ByVal richtungsVector As Vector3D, ByVal offset As Point3D)
        'Durch Transformation in den passenden Raum drehen
        Dim rotateTransform As Transform3D
        Dim translateTransform As Transform3D
        ' Stays Nothing unless one branch assigns it, and that value is written to the model's
        ' Transform at the end.
        Dim transformGroupVar As Transform3DGroup = Nothing
        ' Axis-aligned cases compare exact values, so only unit vectors such as (0,1,0) or
        ' (0,-1,0) match; (0,2,0) enters this branch but matches neither inner test.
        If (richtungsVector.X = 0 And richtungsVector.Z = 0) Then
            ' +Y needs no rotation, so the group holds only the translation.
            If richtungsVector.Y = 1.0 Then
                'Normalzustand, Keine Änderung der Rechtsausrichtung notwendig
                'Jetzt nur noch auf der Position eintragen
                translateTransform = GetTranslate3DTransform(offset.X, offset.Y, offset.Z)

                'Die Transformgruppe setzen und gleich noch die Kreismitte hinzufügen
                transformGroupVar = GetTransform3DGroup(translateTransform)

            ElseIf richtungsVector.Y = -1.0 Then
                'Nach oben, Drehung um 180° um X-Achse
                rotateTransform = GetRotate3DTransform(New Vector3D(1.0, 0.0, 0.0), 180.0, New Point3D(0.0, 0.0, 0.0))
                ' Rotating 180° about X maps +Y to −Y; the translation is created separately so it
                ' can follow the rotation.
                translateTransform = GetTranslate3DTransform(offset.X, offset.Y, offset.Z)

                'Die Transformgruppe setzen und gleich noch die Kreismitte hinzufügen
                transformGroupVar = GetTransform3DGroup(rotateTransform)
                ' Transform3DGroup applies its children in order, so the model is turned about the
                ' origin first and moved second; in the opposite order, the rotation would swing
                ' the already moved model around the origin.
                SetTransformToTransform3DGroup(transformGroupVar, translateTransform)

            End If
        ElseIf richtungsVector.X = 0 And richtungsVector.Y = 0 Then
            ' A right-handed 90° rotation about X maps +Y onto +Z, and −90° maps it onto −Z.
            If richtungsVector.Z = 1.0 Then
                'Zum Betrachter, Drehung um 90° um X-Achse
                rotateTransform = GetRotate3DTransform(New Vector3D(1.0, 0.0, 0.0), 90.0, New Point3D(0.0, 0.0, 0.0))
                translateTransform = GetTranslate3DTransform(offset.X, offset.Y, offset.Z)

                'Die Transformgruppe setzen und gleich noch die Kreismitte hinzufügen
                transformGroupVar = GetTransform3DGroup(rotateTransform)
                SetTransformToTransform3DGroup(transformGroupVar, translateTransform)

            ElseIf richtungsVector.Z = -1.0 Then
                'Vom Betrachter weg, Drehung um -90° um X-Achse
                rotateTransform = GetRotate3DTransform(New Vector3D(1.0, 0.0, 0.0), -90.0, New Point3D(0.0, 0.0, 0.0))
                translateTransform = GetTranslate3DTransform(offset.X, offset.Y, offset.Z)

                'Die Transformgruppe setzen und gleich noch die Kreismitte hinzufügen
                transformGroupVar = GetTransform3DGroup(rotateTransform)
                SetTransformToTransform3DGroup(transformGroupVar, translateTransform)

            End If
        ElseIf richtungsVector.Z = 0 And richtungsVector.Y = 0 Then
            ' Rotating −90° about Z maps +Y onto +X, and +90° maps it onto −X.
            If richtungsVector.X = 1.0 Then
                'Nach rechts, Drehung um -90° um Z-Achse
                rotateTransform = GetRotate3DTransform(New Vector3D(0.0, 0.0, 1.0), -90.0, New Point3D(0.0, 0.0, 0.0))
                translateTransform = GetTranslate3DTransform(offset.X, offset.Y, offset.Z)

                'Die Transformgruppe setzen und gleich noch die Kreismitte hinzufügen
                transformGroupVar = GetTransform3DGroup(rotateTransform)
                SetTransformToTransform3DGroup(transformGroupVar, translateTransform)

            ElseIf richtungsVector.X = -1.0 Then
                'Nach links, Drehung um 90° um Z-Achse
                rotateTransform = GetRotate3DTransform(New Vector3D(0.0, 0.0, 1.0), 90.0, New Point3D(0.0, 0.0, 0.0))
                translateTransform = GetTranslate3DTransform(offset.X, offset.Y, offset.Z)

                'Die Transformgruppe setzen und gleich noch die Kreismitte hinzufügen
                transformGroupVar = GetTransform3DGroup(rotateTransform)
                SetTransformToTransform3DGroup(transformGroupVar, translateTransform)

            End If
        Else
            ' General direction: rotate +Y onto richtungsVector about the axis perpendicular to
            ' both.
            Dim richtungsVectorYGeradeAusAlsVector As Vector3D = New Vector3D(0.0, 1.0, 0.0)
            ' Cross product of +Y and the target is perpendicular to both, and turning +Y about it
            ' by the angle between them lands on the target.
            Dim normalKegelUndRichtungsvector As Vector3D = CalculateNormal(richtungsVectorYGeradeAusAlsVector, richtungsVector)
            Dim richtungsVectorYGeradeAusAlsVectorZwei As Vector3D = New Vector3D(0.0, 1.0, 0.0)
            ' Worked example: richtungsVector=(1,1,0) gives axis (0,0,-1) and an angle of
            ' acos(1/√2) = 45°, which turns (0,1,0) into (0.707,0.707,0). The length of
            ' richtungsVector only affects the axis length, so the model is not scaled.
            Dim winkelRichtungsvectorZuOben As Double = berechneWinkelZwischenVectorenGrad(richtungsVectorYGeradeAusAlsVectorZwei, richtungsVector)
            'Zur Berechnung der Normalen verwendeter Vector ist auch Normale
            rotateTransform = GetRotate3DTransform(normalKegelUndRichtungsvector, winkelRichtungsvectorZuOben, New Point3D(0.0, 0.0, 0.0))
            ' Same rotate-then-translate order as the axis-aligned cases.
            translateTransform = GetTranslate3DTransform(offset.X, offset.Y, offset.Z)

            'Die Transformgruppe setzen und gleich noch die Kreismitte hinzufügen
            transformGroupVar = GetTransform3DGroup(rotateTransform)
            SetTransformToTransform3DGroup(transformGroupVar, translateTransform)

        End If
        ' Replaces any transform the model already had rather than combining with it.
        model3DObject.Transform = transformGroupVar
    End Sub
    ''' <summary>
    ''' Sets a pure translation, discarding any earlier rotation or scale on the model.
    ''' </summary>
    Public Shared Sub Translate3DTransform(ByRef model3DObject As Model3D, ByVal offsetX As Double, ByVal offsetY As Double, ByVal offsetZ As Double)
        Dim temp As New TranslateTransform3D()
        temp.OffsetX = offsetX
        temp.OffsetY = offsetY
        temp.OffsetZ = offsetZ
        model3DObject.Transform = temp
    End Sub

    ''' <summary>
    ''' Sets a pure scale about the origin, replacing the model's previous transform; a factor of 1
    ''' leaves that axis unchanged.
    ''' </summary>
    Public Shared Sub Scale3DTransform(ByRef model3DObject As Model3D, ByVal scaleX As Double, ByVal scaleY As Double, ByVal scaleZ As Double)
        model3DObject.Transform = New ScaleTransform3D(scaleX, scaleY, scaleZ)
    End Sub

    ''' <summary>
    ''' Sets a rotation of angle degrees about axis through center, replacing the model's previous
    ''' transform.
    ''' </summary>
    Public Shared Sub Rotate3DTransform(ByRef model3DObject As Model3D, ByVal axis As Vector3D, ByVal angle As Double, ByVal center As Point3D)

        ' AxisAngleRotation3D takes degrees, so 90 means a quarter turn, following the right-hand
        ' rule about the axis.
        Dim temp As Rotation3D = New AxisAngleRotation3D(axis, angle)
        model3DObject.Transform = New RotateTransform3D(temp, center)

    End Sub

    ''' <summary>
    ''' Builder variants return the transform without assigning it, so several can be combined in a
    ''' Transform3DGroup.
    ''' </summary>
    Public Shared Function GetTranslate3DTransform(ByVal offsetX As Double, ByVal offsetY As Double, ByVal offsetZ As Double) As Transform3D
        Dim temp As New TranslateTransform3D()
        temp.OffsetX = offsetX
        temp.OffsetY = offsetY
        temp.OffsetZ = offsetZ
        Return temp
    End Function
    Public Shared Function GetScale3DTransform(ByVal scaleX As Double, ByVal scaleY As Double, ByVal scaleZ As Double) As Transform3D
        Return New ScaleTransform3D(scaleX, scaleY, scaleZ)
    End Function
    ''' <summary>
    ''' Angle in degrees about an axis through center, as in Rotate3DTransform.
    ''' </summary>
    Public Shared Function GetRotate3DTransform(ByVal axis As Vector3D, ByVal angle As Double, ByVal center As Point3D) As Transform3D
        Dim temp As Rotation3D = New AxisAngleRotation3D(axis, angle)
        Return New RotateTransform3D(temp, center)
    End Function

    ''' <summary>
    ''' Starts a group with one transform; more are appended with SetTransformToTransform3DGroup and
    ''' applied in the order added.
    ''' </summary>
    Public Shared Function GetTransform3DGroup(ByVal transform As Transform3D) As Transform3DGroup
        Dim transformGroup As New Transform3DGroup()
        transformGroup.Children.Add(transform)
        Return transformGroup
    End Function
    ''' <summary>
    ''' Appending puts this transform after the existing children, so it acts on the already
    ''' transformed result.
    ''' </summary>
    Public Shared Sub SetTransformToTransform3DGroup(ByRef transformGroup As Transform3DGroup, ByVal transform As Transform3D)
        transformGroup.Children.Add(transform)
    End Sub

    ''' <summary>
    ''' Builds a flat rectangle in 3D showing text through a VisualBrush, centred on center and
    ''' spanned by over (reading direction) and up. Both should be unit vectors for the given height
    ''' to be the real height.
    ''' </summary>
    Public Shared Function CreateTextLabel3D(ByVal text As String, ByVal textColor As Brush, ByVal bDoubleSided As Boolean, ByVal height As Double, ByVal center As Point3D, ByVal over As Vector3D, ByVal up As Vector3D) As GeometryModel3D

        ' Make a block of text.
        Dim txt_blk As New TextBlock(New Run(text))
        ' textColor is any Brush and becomes the text's foreground in the rendered TextBlock.
        txt_blk.Foreground = textColor
        txt_blk.FontFamily = New FontFamily("MS Sans Serif")

        ' Make the material.
        Dim txt_material As New DiffuseMaterial
        ' A VisualBrush renders the TextBlock as the surface texture, so the text is drawn by
        ' WPF's text layout.
        txt_material.Brush = New VisualBrush(txt_blk)

        ' Make the rectangle.
        Dim width As Double = text.Length * height
        ' Width allows one square cell per character; "12.5" with height 0.5 gives width 2.0. p0
        ' is the lower-left corner, placed half the width back along over and half the height down
        ' along up, so the rectangle is centred.
        Dim p0 As Point3D = center - width / 2 * over - height / 2 * up
        ' p1 is top-left, p2 bottom-right and p3 top-right; the triangle indices below rely on
        ' this corner numbering.
        Dim p1 As Point3D = p0 + up * 1 * height
        Dim p2 As Point3D = p0 + over * width
        Dim p3 As Point3D = p0 + up * 1 * height + over * width

        ' Make the mesh.
        Dim mesh As New MeshGeometry3D()
        mesh.Positions = New Point3DCollection()
        mesh.Positions.Add(p0)
        mesh.Positions.Add(p1)
        mesh.Positions.Add(p2)
        mesh.Positions.Add(p3)
        ' With only a front material, a label is invisible from behind, so a second copy of the
        ' corners (indices 4–7) is added to carry reverse-wound triangles.
        If bDoubleSided = True Then
            mesh.Positions.Add(p0)
            mesh.Positions.Add(p1)
            mesh.Positions.Add(p2)
            mesh.Positions.Add(p3)
        End If
        ' Triangles (0,3,1) and (0,2,3) run counter-clockwise when seen with over pointing right
        ' and up pointing up, so that side is the front.
        mesh.TriangleIndices.Add(0)
        mesh.TriangleIndices.Add(3)
        mesh.TriangleIndices.Add(1)
        mesh.TriangleIndices.Add(0)
        mesh.TriangleIndices.Add(2)
        mesh.TriangleIndices.Add(3)

        ' The copy uses the opposite winding, so its triangles face the other way and are visible
        ' from behind.
        If bDoubleSided = True Then
            mesh.TriangleIndices.Add(4)
            mesh.TriangleIndices.Add(5)
            mesh.TriangleIndices.Add(7)
            mesh.TriangleIndices.Add(4)
            mesh.TriangleIndices.Add(7)
            mesh.TriangleIndices.Add(6)
        End If

        ' V=1 is the image bottom, so p0 (bottom-left) gets (0,1) and p1 (top-left) gets (0,0),
        ' keeping the text upright.
        mesh.TextureCoordinates.Add(New Point(0, 1))
        mesh.TextureCoordinates.Add(New Point(0, 0))
        mesh.TextureCoordinates.Add(New Point(1, 1))
        mesh.TextureCoordinates.Add(New Point(1, 0))
        ' Back copies swap U left–right so the text reads normally, not mirrored, when seen from
        ' behind.
        If bDoubleSided = True Then
            mesh.TextureCoordinates.Add(New Point(1, 1))
            mesh.TextureCoordinates.Add(New Point(1, 0))
            mesh.TextureCoordinates.Add(New Point(0, 1))
            mesh.TextureCoordinates.Add(New Point(0, 0))
        End If

        ' Return the result.
        Return New GeometryModel3D(mesh, txt_material)
    End Function
    ''' <summary>
    ''' Text label placed relative to a dimension span of length maxLength centred on center along
    ''' richtungsVector. orthogonalVector lifts the label off the line, and AltPos ('L', 'C', 'R')
    ''' chooses where it goes when the text is too wide for the span.
    ''' </summary>
    Public Shared Function CreateTextLabelForMasskettel3D(ByVal text As String, ByVal textColor As Brush, ByVal bDoubleSided As Boolean, ByVal height As Double, ByVal center As Point3D, ByVal maxLength As Double, ByVal richtungsVector As Vector3D, ByVal orthogonalVector As Vector3D, ByVal AltPos As Char) As GeometryModel3D

        ' Make a block of text.
        Dim txt_blk As New TextBlock(New Run(text))
        txt_blk.Foreground = textColor
        txt_blk.FontFamily = New FontFamily("MS Sans Serif")

        ' Make the material.
        Dim txt_material As New DiffuseMaterial
        txt_material.Brush = New VisualBrush(txt_blk)

        ' Make the rectangle.
        Dim AbstandVonHinten As Double
        ' Characters are given 0.9·height each; for example, "100" at height 1 gives a width of
        ' 2.7.
        Dim width As Double = text.Length * height * 0.9
        ' The label is raised 0.4·height along orthogonalVector so it does not touch the dimension
        ' line; the same value is also used as the end gap beyond the span in the 'L' and 'R'
        ' cases.
        AbstandVonHinten = height * 0.4
        Dim p0 As Point3D
        Dim p1 As Point3D
        Dim p2 As Point3D
        Dim p3 As Point3D
        ' Only 'L', 'C' and 'R' are handled; any other value leaves p0–p3 at their default of
        ' (0,0,0).
        Select Case AltPos
            Case "L"c
                ' When the text fits inside the span, all three AltPos values centre it on the
                ' span, raised by the gap.
                If width < maxLength Then
                    p0 = New Point3D(center.X - richtungsVector.X * width / 2 + AbstandVonHinten * orthogonalVector.X, center.Y - richtungsVector.Y * width / 2 + AbstandVonHinten * orthogonalVector.Y, center.Z - richtungsVector.Z * width / 2 + AbstandVonHinten * orthogonalVector.Z)
                    p1 = New Point3D(center.X + 1.0 * height * orthogonalVector.X - richtungsVector.X * width / 2 + AbstandVonHinten * orthogonalVector.X, center.Y + 1.0 * height * orthogonalVector.Y - richtungsVector.Y * width / 2 + AbstandVonHinten * orthogonalVector.Y, center.Z + 1.0 * height * orthogonalVector.Z - richtungsVector.Z * width / 2 + AbstandVonHinten * orthogonalVector.Z)
                    p2 = New Point3D(center.X + richtungsVector.X * width / 2 + AbstandVonHinten * orthogonalVector.X, center.Y + richtungsVector.Y * width / 2 + AbstandVonHinten * orthogonalVector.Y, center.Z + richtungsVector.Z * width / 2 + AbstandVonHinten * orthogonalVector.Z)
                    p3 = New Point3D(center.X + 1.0 * height * orthogonalVector.X + richtungsVector.X * width / 2 + AbstandVonHinten * orthogonalVector.X, center.Y + 1.0 * height * orthogonalVector.Y + richtungsVector.Y * width / 2 + AbstandVonHinten * orthogonalVector.Y, center.Z + 1.0 * height * orthogonalVector.Z + richtungsVector.Z * width / 2 + AbstandVonHinten * orthogonalVector.Z)
                Else
                    ' Too wide, 'L': the label moves past the start of the span. Example: height
                    ' 1, width 2.7, gap 0.4, maxLength 2 puts its edges at −(1+2.7+0.4) = −4.1 and
                    ' −(1+0.4) = −1.4 along richtungsVector, a gap of 0.4 before the span end at
                    ' −1.
                    p0 = New Point3D(center.X - richtungsVector.X * (maxLength / 2 + width + AbstandVonHinten) + AbstandVonHinten * orthogonalVector.X, center.Y - richtungsVector.Y * (maxLength / 2 + width + AbstandVonHinten) + AbstandVonHinten * orthogonalVector.Y, center.Z - richtungsVector.Z * (maxLength / 2 + width + AbstandVonHinten) + AbstandVonHinten * orthogonalVector.Z)
                    p1 = New Point3D(center.X + 1.0 * height * orthogonalVector.X - richtungsVector.X * (maxLength / 2 + width + AbstandVonHinten) + AbstandVonHinten * orthogonalVector.X, center.Y + 1.0 * height * orthogonalVector.Y - richtungsVector.Y * (maxLength / 2 + width + AbstandVonHinten) + AbstandVonHinten * orthogonalVector.Y, center.Z + 1.0 * height * orthogonalVector.Z - richtungsVector.Z * (maxLength / 2 + width + AbstandVonHinten) + AbstandVonHinten * orthogonalVector.Z)
                    ' p2/p3 are the inner edge of the 'L' label, closest to the span.
                    p2 = New Point3D(center.X - richtungsVector.X * (maxLength / 2 + AbstandVonHinten) + AbstandVonHinten * orthogonalVector.X, center.Y - richtungsVector.Y * (maxLength / 2 + AbstandVonHinten) + AbstandVonHinten * orthogonalVector.Y, center.Z - richtungsVector.Z * (maxLength / 2 + AbstandVonHinten) + AbstandVonHinten * orthogonalVector.Z)
                    p3 = New Point3D(center.X + 1.0 * height * orthogonalVector.X - richtungsVector.X * (maxLength / 2 + AbstandVonHinten) + AbstandVonHinten * orthogonalVector.X, center.Y + 1.0 * height * orthogonalVector.Y - richtungsVector.Y * (maxLength / 2 + AbstandVonHinten) + AbstandVonHinten * orthogonalVector.Y, center.Z + 1.0 * height * orthogonalVector.Z - richtungsVector.Z * (maxLength / 2 + AbstandVonHinten) + AbstandVonHinten * orthogonalVector.Z)
                End If
            Case "C"c
                If width < maxLength Then
                    p0 = New Point3D(center.X - richtungsVector.X * width / 2 + AbstandVonHinten * orthogonalVector.X, center.Y - richtungsVector.Y * width / 2 + AbstandVonHinten * orthogonalVector.Y, center.Z - richtungsVector.Z * width / 2 + AbstandVonHinten * orthogonalVector.Z)
                    p1 = New Point3D(center.X + 1.0 * height * orthogonalVector.X - richtungsVector.X * width / 2 + AbstandVonHinten * orthogonalVector.X, center.Y + 1.0 * height * orthogonalVector.Y - richtungsVector.Y * width / 2 + AbstandVonHinten * orthogonalVector.Y, center.Z + 1.0 * height * orthogonalVector.Z - richtungsVector.Z * width / 2 + AbstandVonHinten * orthogonalVector.Z)
                    p2 = New Point3D(center.X + richtungsVector.X * width / 2 + AbstandVonHinten * orthogonalVector.X, center.Y + richtungsVector.Y * width / 2 + AbstandVonHinten * orthogonalVector.Y, center.Z + richtungsVector.Z * width / 2 + AbstandVonHinten * orthogonalVector.Z)
                    p3 = New Point3D(center.X + 1.0 * height * orthogonalVector.X + richtungsVector.X * width / 2 + AbstandVonHinten * orthogonalVector.X, center.Y + 1.0 * height * orthogonalVector.Y + richtungsVector.Y * width / 2 + AbstandVonHinten * orthogonalVector.Y, center.Z + 1.0 * height * orthogonalVector.Z + richtungsVector.Z * width / 2 + AbstandVonHinten * orthogonalVector.Z)
                Else
                    ' Too wide, 'C': the label stays centred but is raised by another 1.3·height,
                    ' so its bottom edge sits 1.7·height off the line. It is therefore drawn over
                    ' the span rather than overlapping the normal label position.
                    p0 = New Point3D(center.X - richtungsVector.X * width / 2 + AbstandVonHinten * orthogonalVector.X + 1.3 * height * orthogonalVector.X, center.Y - richtungsVector.Y * width / 2 + AbstandVonHinten * orthogonalVector.Y + 1.3 * height * orthogonalVector.Y, center.Z - richtungsVector.Z * width / 2 + AbstandVonHinten * orthogonalVector.Z + 1.3 * height * orthogonalVector.Z)
                    ' The top edge is at 2.3·height plus the gap, which is exactly one height
                    ' above the bottom edge at 1.3·height plus the gap.
                    p1 = New Point3D(center.X + 2.3 * height * orthogonalVector.X - richtungsVector.X * width / 2 + AbstandVonHinten * orthogonalVector.X, center.Y + 2.3 * height * orthogonalVector.Y - richtungsVector.Y * width / 2 + AbstandVonHinten * orthogonalVector.Y, center.Z + 2.3 * height * orthogonalVector.Z - richtungsVector.Z * width / 2 + AbstandVonHinten * orthogonalVector.Z)
                    p2 = New Point3D(center.X + richtungsVector.X * width / 2 + AbstandVonHinten * orthogonalVector.X + 1.3 * height * orthogonalVector.X, center.Y + richtungsVector.Y * width / 2 + AbstandVonHinten * orthogonalVector.Y + 1.3 * height * orthogonalVector.Y, center.Z + richtungsVector.Z * width / 2 + AbstandVonHinten * orthogonalVector.Z + 1.3 * height * orthogonalVector.Z)
                    p3 = New Point3D(center.X + 2.3 * height * orthogonalVector.X + richtungsVector.X * width / 2 + AbstandVonHinten * orthogonalVector.X, center.Y + 2.3 * height * orthogonalVector.Y + richtungsVector.Y * width / 2 + AbstandVonHinten * orthogonalVector.Y, center.Z + 2.3 * height * orthogonalVector.Z + richtungsVector.Z * width / 2 + AbstandVonHinten * orthogonalVector.Z)
                End If
            Case "R"c
                If width < maxLength Then
                    p0 = New Point3D(center.X - richtungsVector.X * width / 2 + AbstandVonHinten * orthogonalVector.X, center.Y - richtungsVector.Y * width / 2 + AbstandVonHinten * orthogonalVector.Y, center.Z - richtungsVector.Z * width / 2 + AbstandVonHinten * orthogonalVector.Z)
                    p1 = New Point3D(center.X + 1.0 * height * orthogonalVector.X - richtungsVector.X * width / 2 + AbstandVonHinten * orthogonalVector.X, center.Y + 1.0 * height * orthogonalVector.Y - richtungsVector.Y * width / 2 + AbstandVonHinten * orthogonalVector.Y, center.Z + 1.0 * height * orthogonalVector.Z - richtungsVector.Z * width / 2 + AbstandVonHinten * orthogonalVector.Z)
                    p2 = New Point3D(center.X + richtungsVector.X * width / 2 + AbstandVonHinten * orthogonalVector.X, center.Y + richtungsVector.Y * width / 2 + AbstandVonHinten * orthogonalVector.Y, center.Z + richtungsVector.Z * width / 2 + AbstandVonHinten * orthogonalVector.Z)
                    p3 = New Point3D(center.X + 1.0 * height * orthogonalVector.X + richtungsVector.X * width / 2 + AbstandVonHinten * orthogonalVector.X, center.Y + 1.0 * height * orthogonalVector.Y + richtungsVector.Y * width / 2 + AbstandVonHinten * orthogonalVector.Y, center.Z + 1.0 * height * orthogonalVector.Z + richtungsVector.Z * width / 2 + AbstandVonHinten * orthogonalVector.Z)
                Else
                    ' Too wide, 'R': the mirror image of 'L'; the label begins a gap past the
                    ' span's far end, at +(maxLength/2 + gap), and extends width further along
                    ' richtungsVector.
                    p0 = New Point3D(center.X + richtungsVector.X * (maxLength / 2 + AbstandVonHinten) + AbstandVonHinten * orthogonalVector.X, center.Y + richtungsVector.Y * (maxLength / 2 + AbstandVonHinten) + AbstandVonHinten * orthogonalVector.Y, center.Z + richtungsVector.Z * (maxLength / 2 + AbstandVonHinten) + AbstandVonHinten * orthogonalVector.Z)
                    p1 = New Point3D(center.X + 1.0 * height * orthogonalVector.X + richtungsVector.X * (maxLength / 2 + AbstandVonHinten) + AbstandVonHinten * orthogonalVector.X, center.Y + 1.0 * height * orthogonalVector.Y + richtungsVector.Y * (maxLength / 2 + AbstandVonHinten) + AbstandVonHinten * orthogonalVector.Y, center.Z + 1.0 * height * orthogonalVector.Z + richtungsVector.Z * (maxLength / 2 + AbstandVonHinten) + AbstandVonHinten * orthogonalVector.Z)
                    p2 = New Point3D(center.X + richtungsVector.X * (maxLength / 2 + width + AbstandVonHinten) + AbstandVonHinten * orthogonalVector.X, center.Y + richtungsVector.Y * (maxLength / 2 + width + AbstandVonHinten) + AbstandVonHinten * orthogonalVector.Y, center.Z + richtungsVector.Z * (maxLength / 2 + width + AbstandVonHinten) + AbstandVonHinten * orthogonalVector.Z)
                    p3 = New Point3D(center.X + 1.0 * height * orthogonalVector.X + richtungsVector.X * (maxLength / 2 + width + AbstandVonHinten) + AbstandVonHinten * orthogonalVector.X, center.Y + 1.0 * height * orthogonalVector.Y + richtungsVector.Y * (maxLength / 2 + width + AbstandVonHinten) + AbstandVonHinten * orthogonalVector.Y, center.Z + 1.0 * height * orthogonalVector.Z + richtungsVector.Z * (maxLength / 2 + width + AbstandVonHinten) + AbstandVonHinten * orthogonalVector.Z)
                End If
        End Select

        ' Make the mesh.
        Dim mesh As New MeshGeometry3D()
        ' From here on, the mesh follows the same corner numbering, winding and texture mapping as
        ' CreateTextLabel3D, so the text reads along richtungsVector with orthogonalVector as up.
        mesh.Positions = New Point3DCollection()
        mesh.Positions.Add(p0)
        mesh.Positions.Add(p1)
        mesh.Positions.Add(p2)
        mesh.Positions.Add(p3)
        ' The back copy (indices 4–7) is added only when bDoubleSided is True, as in
        ' CreateTextLabel3D.
        If bDoubleSided = True Then
            mesh.Positions.Add(p0)
            mesh.Positions.Add(p1)
            mesh.Positions.Add(p2)
            mesh.Positions.Add(p3)
        End If
        ' Front triangles use the same (0,3,1) and (0,2,3) winding as CreateTextLabel3D.
        mesh.TriangleIndices.Add(0)
        mesh.TriangleIndices.Add(3)
        mesh.TriangleIndices.Add(1)
        mesh.TriangleIndices.Add(0)
        mesh.TriangleIndices.Add(2)
        mesh.TriangleIndices.Add(3)

        If bDoubleSided = True Then
            mesh.TriangleIndices.Add(4)
            mesh.TriangleIndices.Add(5)
            mesh.TriangleIndices.Add(7)
            mesh.TriangleIndices.Add(4)
            mesh.TriangleIndices.Add(7)
            mesh.TriangleIndices.Add(6)
        End If

        ' Texture coordinates must stay in step with the positions: four entries, or eight when
        ' double-sided.
        mesh.TextureCoordinates.Add(New Point(0, 1))
        mesh.TextureCoordinates.Add(New Point(0, 0))
        mesh.TextureCoordinates.Add(New Point(1, 1))
        mesh.TextureCoordinates.Add(New Point(1, 0))
        If bDoubleSided = True Then
            mesh.TextureCoordinates.Add(New Point(1, 1))
            mesh.TextureCoordinates.Add(New Point(1, 0))
            mesh.TextureCoordinates.Add(New Point(0, 1))
            mesh.TextureCoordinates.Add(New Point(0, 0))
        End If

        ' Return the result.
        Return New GeometryModel3D(mesh, txt_material)
    End Function

    ''' <summary>
    ''' Orders two points so punkt1 has the smaller Y. ByRef is required because Point3D is a
    ''' structure and would otherwise be copied.
    ''' </summary>
    Public Shared Sub sortierePunkteNachY(ByRef punkt1 As Point3D, ByRef punkt2 As Point3D)
        ' Equal Y values are not swapped, so the original order is kept on ties.
        If punkt2.Y < punkt1.Y Then
            Dim punkt3 As Point3D = punkt1
            punkt1 = punkt2
            punkt2 = punkt3
        End If
    End Sub

    ''' <summary>
    ''' Renders a visual into a bitmap and writes it as a BMP file; an existing file at filePath is
    ''' overwritten by File.Create.
    ''' </summary>
    Public Shared Sub SaveImageAsBMP(ByVal visual As Visual, ByVal width As Integer, ByVal height As Integer, ByVal filePath As String)
        ' At 96 DPI, one device-independent unit equals one pixel, so width and height are the
        ' output size in pixels, and content outside that area is cut off.
        Dim rtb As RenderTargetBitmap = New RenderTargetBitmap(width, height, 96, 96, PixelFormats.Pbgra32)
        rtb.Render(visual)

        ' The rendered bitmap becomes the encoder's single frame.
        Dim bmpEncoder As BmpBitmapEncoder = New BmpBitmapEncoder
        bmpEncoder.Frames.Add(BitmapFrame.Create(rtb))

        ' Saving the file.
        Using memoryStream As Stream = File.Create(filePath)
            ' The Using block closes the file even if encoding throws.
            bmpEncoder.Save(memoryStream)
        End Using
    End Sub

    ''' <summary>
    ''' Removes every visual whose Content equals ModelVar, which matches models added through
    ''' Set3DVisual.
    ''' </summary>
    Public Shared Sub LoescheModelVonViewport(ByRef mainViewport As Viewport3D, ByVal ModelVar As Model3D)
        Dim zeigerModel As Integer = 0
        ' The index advances only when nothing is removed, because a removal shifts the next child
        ' into the current index.
        While mainViewport.Children.Count > 0 And zeigerModel < mainViewport.Children.Count
            Dim vis As ModelVisual3D = CType(mainViewport.Children(zeigerModel), ModelVisual3D)
            ' Each child is cast to ModelVisual3D, the same layout ClearViewport expects.
            If vis.Content.Equals(ModelVar) Then
                mainViewport.Children.Remove(vis)
            Else
                ' A non-matching child stays, so the scan moves on to the next index.
                zeigerModel += 1
            End If
        End While
    End Sub

    ''' <summary>
    ''' Removes every occurrence of ModelVar from the group's direct children; nested groups are not
    ''' searched.
    ''' </summary>
    Public Shared Sub LoescheModel(ByVal ModelVar As Model3D, ByVal ModelGroupVar As Model3DGroup)
        Dim zeigerModel As Integer = 0
        While ModelGroupVar.Children.Count > 0 And zeigerModel < ModelGroupVar.Children.Count
            ' Same index logic as LoescheModelVonViewport: step forward only past children that do
            ' not match.
            If ModelGroupVar.Children.Item(zeigerModel).Equals(ModelVar) Then
                ' Remove deletes the first match, and since every earlier index has already been
                ' checked and did not match, that first match is the child at zeigerModel.
                ModelGroupVar.Children.Remove(ModelVar)
            Else
                zeigerModel += 1
            End If
        End While
    End Sub
End Class
