' Defines the common base for generated WPF 3D shapes and two concrete meshes: a sphere and a flat
' disc. Draw stores the segment counts, optionally clears the viewport, lets the subclass's
' KonfiguriereForm fill the model, and then hands the model to Set3DVisual. The model is a
' GeometryModel3D created lazily on the first read of Model. Redraw removes the model from the
' viewport and replaces it with a fresh one before drawing again. Kugel and Kreis each build their
' positions first, then the triangle index list that refers to those positions by their insertion
' order.
Imports Microsoft.VisualBasic
Imports System.Math
Imports System
Imports System.Windows.Controls
Imports System.Windows.Media
Imports System.Windows.Media.Media3D

Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass

''' <summary>
''' Base for all shapes. It holds the model, the target viewport, the outer and inner brush, and the
''' two segment counts that KonfiguriereForm turns into a mesh. The WPF fields (Model3D, Viewport3D,
''' Brush) are held as Object and the model is made on first use, so the class loads without WPF.
''' </summary>
Public MustInherit Class Oberklasse3DGrafik
    ''' <summary>
    ''' Created by ErzeugeModelNeu and set to Nothing by LoescheModel; it is read through Model,
    ''' which converts it to Model3D.
    ''' </summary>
    Protected _Model As Object
    ''' <summary>
    ''' Set to True by ErzeugeModelNeu and never reset. After LoescheModel, the Model getter
    ''' therefore returns Nothing until ErzeugeModelNeu runs again.
    ''' </summary>
    Private _ModelErzeugt As Boolean
    Protected _mainViewport As Object
    Protected _brushAussen As Object
    Protected _brushInnen As Object
    ''' <summary>
    ''' Recorded by SetzeInterpolationsanzahl. The KonfiguriereForm implementations receive the
    ''' counts as arguments and do not read these fields.
    ''' </summary>
    Protected _segments1, _segments2 As Integer

    Public MustOverride Sub KonfiguriereForm(ByVal segments1 As Integer, ByVal segments2 As Integer)
    ''' <summary>
    ''' The first read creates an empty GeometryModel3D. The KonfiguriereForm implementations pass
    ''' this object to Set3DGeometryObjectProperties together with their mesh and brush.
    ''' </summary>
    Public ReadOnly Property Model() As Model3D
        Get
            If Not _ModelErzeugt Then ErzeugeModelNeu()
            Model = _Model
        End Get
    End Property
    Public Property MainViewport() As Viewport3D
        Get
            Return _mainViewport
        End Get
        Set(ByVal value As Viewport3D)
            _mainViewport = value
        End Set
    End Property
    Public Property BrushAussen() As Brush
        Get
            Return _brushAussen
        End Get
        Set(ByVal value As Brush)
            _brushAussen = value
        End Set
    End Property
    Public Property BrushInnen() As Brush
        Get
            Return _brushInnen
        End Get
        Set(ByVal value As Brush)
            _brushInnen = value
        End Set
    End Property
    Public Property Segments1() As Integer
        Get
            Return _segments1
        End Get
        Set(ByVal value As Integer)
            _segments1 = value
        End Set
    End Property
    Public Property Segments2() As Integer
        Get
            Return _segments2
        End Get
        Set(ByVal value As Integer)
            _segments2 = value
        End Set
    End Property
    ''' <summary>
    ''' The order matters: the counts are stored, the viewport is cleared if asked, the subclass
    ''' builds its mesh into Model, and only then is the finished model placed in the viewport.
    ''' </summary>
    Public Overridable Overloads Sub Draw(ByVal clearViewportVar As Boolean, ByVal segments1 As Integer, ByVal segments2 As Integer)

        SetzeInterpolationsanzahl(segments1, segments2)

        If (clearViewportVar) Then
            ClearViewport(MainViewport)
        End If
        Me.KonfiguriereForm(segments1, segments2)

        Set3DVisual(Model, MainViewport)

    End Sub
    ''' <summary>
    ''' Removes the current model from the viewport, makes a new empty one and draws it without
    ''' clearing, so other visuals in the viewport stay. ErzeugeModelNeu has to follow LoescheModel;
    ''' because the creation flag stays set, the getter would otherwise return Nothing.
    ''' </summary>
    Public Overloads Sub Redraw(ByVal segments1 As Integer, ByVal segments2 As Integer)
        SetzeInterpolationsanzahl(segments1, segments2)
        LoescheModel()
        ErzeugeModelNeu()
        Draw(False, segments1, segments2)
    End Sub
    Public Sub SetzeInterpolationsanzahl(ByVal segments1 As Integer, ByVal segments2 As Integer)
        Me.Segments1 = segments1
        Me.Segments2 = segments2
    End Sub
    Public Sub ErzeugeModelNeu()
        _Model = New GeometryModel3D
        _ModelErzeugt = True
    End Sub
    ''' <summary>
    ''' Reads Model before removing it, so if no model existed yet, one is created just to be
    ''' removed.
    ''' </summary>
    Public Sub LoescheModel()
        LoescheModelVonViewport(MainViewport, Model)
        _Model = Nothing
    End Sub 'LoescheModel
End Class 'Oberklasse3DGrafik

''' <summary>
''' A sphere of the given radius, centred at the origin, with its poles on the Y axis. segments1
''' divides the sphere from pole to pole, and segments2 divides it around the axis.
''' </summary>
Public Class Kugel
    Inherits Oberklasse3DGrafik
    Private _radius As Double
    Public Sub New(ByVal radius As Double, _
    ByVal brushColor As Color, ByVal brushOpacity As Double, _
    ByVal mainViewport As Viewport3D)
        MyBase.New()
        _radius = radius
        _brushAussen = GetMySolidBrush(brushColor, brushOpacity)
        _brushInnen = _brushAussen
        _mainViewport = mainViewport
    End Sub
    Public Sub New(ByVal radius As Double, _
  ByVal brushObj As Brush, _
  ByVal mainViewport As Viewport3D)
        MyBase.New()
        _radius = radius
        _brushAussen = brushObj
        _brushInnen = brushObj
        _mainViewport = mainViewport
    End Sub
    Public Sub New(ByVal radius As Double, _
      ByVal brushAussen As Brush, ByVal brushInnen As Brush, _
      ByVal mainViewport As Viewport3D)
        MyBase.New()
        _radius = radius
        _brushAussen = brushAussen
        _brushInnen = brushInnen
        _mainViewport = mainViewport
    End Sub
    ''' <summary>
    ''' Only BrushAussen is passed on, so a separate inner brush given to the third constructor has
    ''' no effect on the sphere.
    ''' </summary>
    Public Overrides Sub KonfiguriereForm(ByVal segments1 As Integer, ByVal segments2 As Integer)
        Dim mesh As MeshGeometry3D = Get3DMeshKoordinatenpunkte(segments1, segments2)
        Set3DMeshDreiecksTripel(segments1, segments2, mesh)

        Set3DGeometryObjectProperties(BrushAussen, mesh, Model)
    End Sub
    Public Property Radius() As Double
        Get
            Return _radius
        End Get
        Set(ByVal value As Double)
            _radius = value
        End Set
    End Property
    Private Function Get3DMeshKoordinatenpunkte(ByVal segments1 As Integer, ByVal segments2 As Integer) As MeshGeometry3D
        Dim mymesh As New MeshGeometry3D
        ' This makes segments1 + 1 rings from the top pole down to the bottom pole, with segments2
        ' points per ring. The 0.0001 margin lets PI in and keeps 2*PI out, so a duplicate seam
        ' point is never generated. Example: segments1 4 and segments2 8 give 40 positions, with
        ' point (i1, i2) at index i2 + i1*8.
        For theta1 As Double = 0 To PI + 0.0001 Step PI / segments1
            For theta2 As Double = 0 To PI * 2 - 0.0001 Step PI * 2 / segments2
                ' The ring radius r falls to 0 at both poles, where each ring collapses to
                ' segments2 coincident points. The Y coordinate R*cos(theta1) runs from +R at
                ' theta1 = 0 to -R at PI. Example: R 2, theta1 PI/2, theta2 0 gives (2, 0, 0).
                Dim r As Double = Me.Radius * Sin(theta1)
                Dim x As Double = Me.Radius * Cos(theta1)
                Dim z As Double = Me.Radius * Sin(theta1)
                mymesh.Positions.Add(New Point3D(r * Cos(theta2), x, z * Sin(theta2)))
            Next theta2
        Next theta1
        get3DMeshKoordinatenpunkte = mymesh
    End Function '3DMeshKoordinatenpunkte
    ''' <summary>
    ''' Each cell gets two triangles, which is six indices per pass, so 4 x 8 segments give 192
    ''' indices. The next column wraps with Mod, so the last column joins column 0, and the last row
    ''' of cells ends on the bottom pole ring.
    ''' </summary>
    Private Sub Set3DMeshDreiecksTripel(ByVal segments1 As Integer, ByVal segments2 As Integer, ByRef mesh As MeshGeometry3D)
        For i1 As Integer = 0 To segments1 - 1
            Dim i1nextGreater As Integer = i1 + 1
            For i2 As Integer = 0 To segments2 - 1
                Dim i2nextGreater As Integer = (((i2 + 1) Mod segments2))
                ' For cell (i1, i2), with n = segments2, the corners are a = i2 + i1*n, b = the
                ' next column in the same row, c = the next column in the next row, and d = i2 in
                ' the next row. The two triangles are b-c-d and a-b-d. Example: n 8, i1 0, i2 7
                ' gives 0, 8, 15 and 7, 0, 15.
                mesh.TriangleIndices.Add((i2nextGreater + (i1 * segments2)))
                mesh.TriangleIndices.Add((i2nextGreater + (i1nextGreater * segments2)))
                mesh.TriangleIndices.Add((i2 + (i1nextGreater * segments2)))
                mesh.TriangleIndices.Add((i2 + (i1 * segments2)))
                mesh.TriangleIndices.Add((i2nextGreater + (i1 * segments2)))
                mesh.TriangleIndices.Add((i2 + (i1nextGreater * segments2)))
            Next i2
        Next i1
    End Sub '3DMeshDreiecksTripel
End Class 'Kugel
''' <summary>
''' A flat filled disc in the y = 0 plane, centred at the origin. Only segments2 is used; both mesh
''' methods ignore segments1.
''' </summary>
Public Class Kreis
    Inherits Oberklasse3DGrafik
    Private _radius As Double
    Public Sub New(ByVal radius As Double, _
      ByVal brushColor As Color, ByVal brushOpacity As Double, _
      ByVal mainViewport As Viewport3D)
        MyBase.New()
        _radius = radius
        _brushAussen = GetMySolidBrush(brushColor, brushOpacity)
        _brushInnen = _brushAussen
        _mainViewport = mainViewport
    End Sub
    Public Sub New(ByVal radius As Double, _
      ByVal brushObj As Brush, _
      ByVal mainViewport As Viewport3D)
        MyBase.New()
        _radius = radius
        _brushAussen = brushObj
        _brushInnen = brushObj
        _mainViewport = mainViewport
    End Sub
    Public Sub New(ByVal radius As Double, _
      ByVal brushAussen As Brush, ByVal brushInnen As Brush, _
      ByVal mainViewport As Viewport3D)
        MyBase.New()
        _radius = radius
        _brushAussen = brushAussen
        _brushInnen = brushInnen
        _mainViewport = mainViewport
    End Sub
    Public Overrides Sub KonfiguriereForm(ByVal segments1 As Integer, ByVal segments2 As Integer)
        Dim mesh As MeshGeometry3D = Get3DMeshKoordinatenpunkte(segments1, segments2)
        Set3DMeshDreiecksTripel(segments1, segments2, mesh)

        ' Unlike Kugel, both the outer and the inner brush are passed on.
        Set3DGeometryObjectProperties(BrushAussen, BrushInnen, mesh, Model)
    End Sub
    Public Property Radius() As Double
        Get
            Return _radius
        End Get
        Set(ByVal value As Double)
            _radius = value
        End Set
    End Property
    Private Function Get3DMeshKoordinatenpunkte(ByVal segments1 As Integer, ByVal segments2 As Integer) As MeshGeometry3D
        Dim mymesh As New MeshGeometry3D
        ' Index 0 is the centre, and the rim points follow at indices 1 to segments2, which is why
        ' every rim index in the triangle list is shifted by one. Example: segments2 4 puts the
        ' rim at roughly (R,0,0), (0,0,R), (-R,0,0), (0,0,-R).
        mymesh.Positions.Add(New Point3D(0, 0, 0))
        For theta2 As Double = 0 To PI * 2 - 0.0001 Step PI * 2 / segments2
            mymesh.Positions.Add(New Point3D(Cos(theta2) * Radius, 0, Sin(theta2) * Radius))
        Next theta2
        get3DMeshKoordinatenpunkte = mymesh
    End Function '3DMeshKoordinatenpunkte
    Private Sub Set3DMeshDreiecksTripel(ByVal segments1 As Integer, ByVal segments2 As Integer, ByRef mesh As MeshGeometry3D)
        For i2 As Integer = 0 To segments2 - 1
            ' Each triangle is a fan piece from the centre to rim point i2+1 and the next rim
            ' point. The Mod closes the last triangle onto rim point 1; for example, segments2 8
            ' and i2 7 give 0, 8, 1.
            mesh.TriangleIndices.Add(0)
            mesh.TriangleIndices.Add((i2 + 1))
            mesh.TriangleIndices.Add(((i2 + 1) Mod segments2) + 1)
        Next i2
    End Sub '3DMeshDreiecksTripel
End Class 'Kreis
