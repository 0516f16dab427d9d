Partial Public Class Pfeil

    ''' <summary>
    ''' Tip, length and direction form: the arrow ends laenge back from punktSpitze against
    ''' richtungsVector (of any length), which points from the end to the tip.
    ''' </summary>
    Sub New(ByVal breite As Integer,
            ByVal punktSpitze As Point3D,
            ByVal laenge As Double, ByVal richtungsVector As Vector3D,
            ByVal brushColor As Color, ByVal brushOpacity As Double,
            ByVal mainViewport As Controls.Viewport3D)
        Me.New(breite, punktSpitze, punktSpitze - laenge / richtungsVector.Length * richtungsVector, brushColor, brushOpacity, mainViewport)
    End Sub

End Class
