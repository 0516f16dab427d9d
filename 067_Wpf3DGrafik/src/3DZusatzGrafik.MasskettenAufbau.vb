Partial Public Class MyLine

    ''' <summary>
    ''' A line laenge long from punkt1 along richtungsVector (of any length).
    ''' </summary>
    Public Sub New(ByVal breite As Integer, ByVal punkt1 As Point3D, ByVal laenge As Double, ByVal richtungsVector As Vector3D, _
                   ByVal brushColor As Color, ByVal brushOpacity As Double, _
                   ByVal mainViewport As Viewport3D)
        Me.New(breite, punkt1, punkt1 + laenge / richtungsVector.Length * richtungsVector, brushColor, brushOpacity, mainViewport)
    End Sub

End Class

Partial Public Class Masskette

    ''' <summary>
    ''' Builds the chain d_BaseLine off the points along OrthogonalVector: the base line reaching
    ''' BEM_ExtensionSide past both ends, at each end an extension line (BEM_ExtensionDown toward
    ''' the points, BEM_ExtensionUp beyond the base line) and an oblique tick of half length
    ''' BEM_SubLine, and the label placed by AltPos; all in CurColor and LineWidth.
    ''' </summary>
    Public Overrides Sub KonfiguriereForm(ByVal segments1 As Integer, ByVal segments2 As Integer)
        Dim brush As Brush = GetMySolidBrush(CurColor, 1)
        Dim o As Vector3D = OrthogonalVector
        o.Normalize()
        ' aussen points from the measured points toward the base line.
        Dim aussen As Vector3D = If(d_BaseLine < 0, -o, o)
        Dim r As Vector3D = RichtungsVector
        Dim b1 As Point3D = Punkt1 + d_BaseLine * o
        Dim b2 As Point3D = Punkt2 + d_BaseLine * o

        AddLinie(b1 - BEM_ExtensionSide * r, b2 + BEM_ExtensionSide * r, brush, segments1, segments2)
        For Each b As Point3D In New Point3D() {b1, b2}
            AddLinie(b - BEM_ExtensionDown * aussen, b + BEM_ExtensionUp * aussen, brush, segments1, segments2)
            AddLinie(b - BEM_SubLine * (r + aussen), b + BEM_SubLine * (r + aussen), brush, segments1, segments2)
        Next
        Add(CreateTextLabelForMasskettel3D(MassText, brush, True, 3 * BEM_SubLine, berechneMittelpunkt(b1, b2), Length, r, aussen, AltPos))
    End Sub

    Private Sub AddLinie(ByVal p1 As Point3D, ByVal p2 As Point3D, ByVal brush As Brush, ByVal segments1 As Integer, ByVal segments2 As Integer)
        Dim linie As New MyLine(LineWidth, p1, p2, brush, MainViewport)
        linie.KonfiguriereForm(segments1, segments2)
        Add(linie.Model)
    End Sub

End Class
