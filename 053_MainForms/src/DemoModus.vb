Namespace Global.DemoModus
    ''' <summary>
    ''' Marks printed pages of the demo version.
    ''' </summary>
    Public Class EinstellungenDemoModusClass
        ''' <summary>
        ''' Writes "DEMO" in large grey letters diagonally across the printed page.
        ''' </summary>
        Public Shared Sub PrintEinstellungenDemoModus(ByVal g As Graphics)
            Dim Seite As RectangleF = g.VisibleClipBounds
            Dim Zustand As Drawing2D.GraphicsState = g.Save()
            g.TranslateTransform(Seite.Left + Seite.Width / 2, Seite.Top + Seite.Height / 2)
            g.RotateTransform(-45)
            Using Schrift As New Font("Arial", Seite.Width / 6, FontStyle.Bold, GraphicsUnit.Pixel), Pinsel As New SolidBrush(Color.FromArgb(80, Color.Gray))
                Dim Groesse As SizeF = g.MeasureString("DEMO", Schrift)
                g.DrawString("DEMO", Schrift, Pinsel, -Groesse.Width / 2, -Groesse.Height / 2)
            End Using
            g.Restore(Zustand)
        End Sub
    End Class
End Namespace
