''' <summary>
''' Receives a Graphics surface, a by-value copy of the StatikM15 results, a name string, three
''' Boolean flags and an index.
''' </summary>
Public Class StatikM15_Grafik

    Sub PaintGraphikM15(ByVal Display As System.Drawing.Graphics, ByVal M15 As StatikM15_Berechnung.StatikM15, ByVal NameOfCurTBox As String, ByVal SelSr As Boolean, ByVal PrintSrBem As Boolean, ByVal SrIndex As Integer, ByVal GeoFromInput As Boolean)

    End Sub
End Class
