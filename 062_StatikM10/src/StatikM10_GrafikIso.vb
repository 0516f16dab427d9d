' Keeps a string supplied at construction and offers one routine taking a graphics surface, a
' calculation object, a text-box name, flags and an index.
Option Explicit On


Public Class StatikM10_GrafikIso
    Dim Firm As String
    ''' <summary>
    ''' Copies CurFirm into Firm without any check, so the value is kept exactly as passed.
    ''' </summary>
    Public Sub New(ByVal CurFirm As String)
        Firm = CurFirm
    End Sub

    Public Sub PaintGraphikM10(ByVal Display As System.Drawing.Graphics, _
             ByVal M10 As StatikM10_BerechnungIso, _
             ByVal NameOfCurTBox As String, ByVal SelSr As Boolean, _
            ByVal PrintSrBem As Boolean, _
            ByVal SrIndex As Integer, ByVal GeoFromInput As Boolean)


    End Sub


End Class
