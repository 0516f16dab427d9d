' Button handlers that switch the 3D viewport between fixed views: top, side, front and three
' oblique ones. Each handler builds a camera position, a look direction and an integer distance
' from the shared scene fields, then passes them with mainViewport3D to SetOrthographicCamera. The
' Loaded handler fills mainViewport3D, so the views work only after the control has loaded and the
' three scene fields have been set.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media.Media3D
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass

''' <summary>
''' Interaction logic for UserControl1.xaml
''' </summary>

Partial Public Class UserControl1


    Public mainViewport3D As Viewport3D

    Public myDockPanel As DockPanel


#Region "Perspektive"
    ''' <summary>
    ''' Largest scene coordinates per axis; the axis views place the camera a fixed offset beyond
    ''' them.
    ''' </summary>
    Public GroessteDimensionen As Point3D 'muss übergeben werden
    ''' <summary>
    ''' Scales the distance each handler passes; CInt rounds to the nearest integer, so 4.0 * 2.5
    ''' gives 10.
    ''' </summary>
    Public MaxVonDimensionen As Double 'muss übergeben werden
    Public MittelPunkt As Point3D 'muss übergeben werden
#End Region
    ''' <summary>
    ''' Sicht von oben
    ''' </summary>
    Private Sub DraufsichtButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs)

        Dim entfernung As Integer = CInt(MaxVonDimensionen * 2.5)
        Dim pos As New Point3D(MittelPunkt.X, GroessteDimensionen.Y + 3.0, MittelPunkt.Z)
        ' The tiny Z part keeps the direction off the pure Y axis, which would be parallel to
        ' WPF's default up direction (0,1,0).
        Dim vektor As New Vector3D(0.0, -1.0, -0.0001)

        SetOrthographicCamera(pos, vektor, entfernung, mainViewport3D)


    End Sub
    ''' <summary>
    ''' Sicht von der Seite
    ''' </summary>
    Private Sub SeitensichButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs)

        Dim entfernung As Integer = CInt(MaxVonDimensionen * 2.5)
        Dim pos As New Point3D(GroessteDimensionen.X + 3.0, MittelPunkt.Y, MittelPunkt.Z)
        Dim vektor As New Vector3D(-1.0, 0.0, 0.0)

        SetOrthographicCamera(pos, vektor, entfernung, mainViewport3D)

    End Sub
    ''' <summary>
    ''' Sicht von vorne
    ''' </summary>
    Private Sub VordersichtButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs)

        Dim entfernung As Integer = CInt(MaxVonDimensionen * 2.5)
        ' The front view sits 5 units beyond the Z extent, not the 3 used by the top and side
        ' views.
        Dim pos As New Point3D(MittelPunkt.X, MittelPunkt.Y, GroessteDimensionen.Z + 5.0)
        Dim vektor As New Vector3D(-0.0001, -0.0001, -1.0)

        SetOrthographicCamera(pos, vektor, entfernung, mainViewport3D)

    End Sub
    Private Sub Sicht3DButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs)
        Dim entfernung As Integer = CInt(MaxVonDimensionen * 2.3)

        Dim x, y, z As Double
        x = GroessteDimensionen.X + 3.5
        y = GroessteDimensionen.Y
        z = GroessteDimensionen.Z

        ' The larger of the Y and Z extents gets the bigger lift. Extents (2,4,3) give position
        ' (5.5,10.7,8). The inner test is always true when reached.
        If Math.Max(y, z) = y Then
            y += 6.7
            z += 5
        Else
            If Math.Max(y, z) = z Then
                y += 5
                z += 6
            End If
        End If


        Dim pos As New Point3D(x, y, z)
        ' Negating the position aims the camera at the origin, not at MittelPunkt.
        Dim vektor As New Vector3D(-x, -y, -z)

        SetOrthographicCamera(pos, vektor, entfernung, mainViewport3D)


    End Sub

    Private Sub Sicht3DButton2Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs)
        Dim entfernung As Integer = CInt(MaxVonDimensionen * 2.6)
        ' The position is fixed and ignores the scene extents; only the distance scales with
        ' MaxVonDimensionen.
        Dim pos As New Point3D(-1, 4, 2.2)
        Dim vektor As New Vector3D(1, -4, -2.2)

        SetOrthographicCamera(pos, vektor, entfernung, mainViewport3D)


    End Sub
    Private Sub Sicht3DButton3Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs)
        Dim entfernung As Integer = CInt(MaxVonDimensionen * 2.7)
        Dim pos As New Point3D(9, 8, 10)
        Dim vektor As New Vector3D(-9, -8, -10)

        SetOrthographicCamera(pos, vektor, entfernung, mainViewport3D)


    End Sub

    Private Sub UserControl1_Loaded(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles Me.Loaded
        ' Copies the XAML-named elements into the public fields that the handlers read.
        mainViewport3D = mainViewport
        myDockPanel = dockPan
    End Sub
End Class
