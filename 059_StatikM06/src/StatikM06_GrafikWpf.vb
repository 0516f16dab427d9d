Imports System.Windows.Media.Media3D
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass

Partial Public Class StatikM06_Grafik

    ''' <summary>
    ''' Builds the 3D model of the joint anew: main beam (HT) and secondary beam (NT) as boxes in the
    ''' scale of the last 2D paint (Einheit, xScale, yScale), Y upwards, the member widths along -Z.
    ''' The Aktualisiere* routines then move the corners of these boxes.
    ''' </summary>
    Private Sub PaintGraphikM06WidthWpf3D(ByVal segments1 As Integer, ByVal segments2 As Integer, ByVal SelSr As Boolean, ByVal PrintSrBem As Boolean, ByVal SrIndex As Integer, ByVal GeoFromInput As Boolean)
        _SelSr = SelSr
        _SrIndex = SrIndex
        With NachweisM06
            bHT = .Eingabe.MatHt.t
            hHT = .Eingabe.MatHt.h
            bNT = .Eingabe.MatNt.t
            hNT = .Eingabe.MatNt.h
        End With
        If xScale = 0 Then xScale = 1
        If yScale = 0 Then yScale = 1
        If Origin Is Nothing Then Origin = New Point3D
        ErzeugeModelNeu()

        ' HT: 0-3 top face, 4-7 bottom face; NT joins HT at its face Z = 0 and runs along +X.
        Dim hHtAnsicht As Single = IIf(NachweisM06.Eingabe.HtRiegel, hHT, Math.Max(hHT, bHT + hNT))
        parallelepipedHT = Box(Origin, bHT * xScale * Einheit, hHtAnsicht * yScale * Einheit, 2 * hNT * xScale * Einheit, MyColorEinstellungen.ColorEinstellungen.MyColorTimberHH_3D)
        parallelepipedNT = Box(New Point3D(Origin.X + 2 * hNT * xScale * Einheit, Origin.Y, Origin.Z + bHT * xScale * Einheit), bNT * xScale * Einheit, hNT * yScale * Einheit, 2 * hNT * xScale * Einheit, MyColorEinstellungen.ColorEinstellungen.MyColorTimberSH_3D)
    End Sub

    Private Function Box(ByVal P0 As Point3D, ByVal Breite As Double, ByVal Hoehe As Double, ByVal Laenge As Double, ByVal Farbe As System.Windows.Media.Color) As Wpf3DGrafik.Parallelepiped
        Dim Pinsel As System.Windows.Media.Brush = GetMySolidBrush(Farbe)
        Dim p(7) As Point3D
        For i As Integer = 0 To 7
            p(i) = New Point3D(P0.X + IIf(i Mod 4 = 1 Or i Mod 4 = 2, Laenge, 0), P0.Y - IIf(i >= 4, Hoehe, 0), P0.Z - IIf(i Mod 4 >= 2, 0, Breite))
        Next
        Dim Quader As New Wpf3DGrafik.Parallelepiped(p(0), p(1), p(2), p(3), p(4), p(5), p(6), p(7), Pinsel, Pinsel, Pinsel, Pinsel, Pinsel, Pinsel, MainViewport)
        Quader.KonfiguriereForm(True, True)
        AktualisiereKind(Quader.Model)
        Return Quader
    End Function

End Class
