Partial Public Class VerbindungselementBiegesteifeRahmenecke

    ' Local axes, as TransformiereBeliebig expects: +Y along the connection, X across the plates
    ' (Breite2), Z across the timber (Breite1).

    ''' <summary>
    ''' Base plate: Tiefe1 thick (y 0 to Tiefe1), Breite2 by Breite1.
    ''' </summary>
    Private Sub KonfiguriereBodenForm(segments1 As Integer, segments2 As Integer)
        AddQuader(0, Breite2, 0, Tiefe1, Tiefe1, 0, Breite1, segments1, segments2)
    End Sub

    ''' <summary>
    ''' Variant 1 (cuts): square-cut plates Laenge1 high.
    ''' </summary>
    Private Sub KonfiguriereBlechFormVariante1(segments1 As Integer, segments2 As Integer)
        KonfiguriereBleche(Laenge1, Laenge1, segments1, segments2)
    End Sub

    ''' <summary>
    ''' Variant 21 (mitre-mitre-cut): the plates' top edge falls by Abstand1 toward +X.
    ''' </summary>
    Private Sub KonfiguriereBlechFormVariante21(segments1 As Integer, segments2 As Integer)
        KonfiguriereBleche(Laenge1, Laenge1 - Abstand1, segments1, segments2)
    End Sub

    ''' <summary>
    ''' Variant 22 (mitre-mitre-cut): the plates' top edge rises by Abstand1 toward +X.
    ''' </summary>
    Private Sub KonfiguriereBlechFormVariante22(segments1 As Integer, segments2 As Integer)
        KonfiguriereBleche(Laenge1 - Abstand1, Laenge1, segments1, segments2)
    End Sub

    ''' <summary>
    ''' Variant 3: square-cut plates Laenge1 high, widened by Breite3 on both sides.
    ''' </summary>
    Private Sub KonfiguriereBlechFormVariante3(segments1 As Integer, segments2 As Integer)
        KonfiguriereBleche(Laenge1, Laenge1, segments1, segments2, Breite3)
    End Sub

    ''' <summary>
    ''' AnzahlBlech plates, Tiefe2 thick, spread evenly over Breite1 and standing on the base
    ''' plate, hoeheLinks high at x = -zugabe and hoeheRechts at x = Breite2 + zugabe; dowels of
    ''' Durchmesser run across all plates at Abstand1 above the base, then every Abstand2 (one row
    ''' when Abstand2 is 0) up to Laenge2 or the lower plate edge.
    ''' </summary>
    Private Sub KonfiguriereBleche(hoeheLinks As Double, hoeheRechts As Double, segments1 As Integer, segments2 As Integer, Optional zugabe As Double = 0)
        Dim z As Double
        For i As Integer = 1 To AnzahlBlech
            z = i * Breite1 / (AnzahlBlech + 1) - Tiefe2 / 2
            AddQuader(-zugabe, Breite2 + zugabe, Tiefe1, Tiefe1 + hoeheLinks, Tiefe1 + hoeheRechts, z, z + Tiefe2, segments1, segments2)
        Next
        If Durchmesser <= 0 Then Exit Sub
        Dim yMax As Double = Math.Min(hoeheLinks, hoeheRechts)
        If Laenge2 > 0 Then yMax = Math.Min(yMax, Laenge2)
        Dim y As Double = Abstand1
        Do While y <= yMax
            Dim stift As New ZylinderBeliebig(Durchmesser / 2, New Point3D(Breite2 / 2, Tiefe1 + y, 0), New Point3D(Breite2 / 2, Tiefe1 + y, Breite1), BrushAussen, MainViewport)
            stift.KonfiguriereForm(segments1, segments2)
            Add(stift.Model)
            If Abstand2 <= 0 Then Exit Do
            y += Abstand2
        Loop
    End Sub

    ''' <summary>
    ''' Block from x1 to x2, z1 to z2, bottom at y0, top at yLinks (x1) falling or rising to yRechts
    ''' (x2).
    ''' </summary>
    Private Sub AddQuader(x1 As Double, x2 As Double, y0 As Double, yLinks As Double, yRechts As Double, z1 As Double, z2 As Double, segments1 As Integer, segments2 As Integer)
        Dim quader As New ParallelepipedWithTriangles(New Point3D(x1, y0, z1), New Point3D(x2, y0, z1), New Point3D(x2, y0, z2), New Point3D(x1, y0, z2),
                                                      New Point3D(x1, yLinks, z1), New Point3D(x2, yRechts, z1), New Point3D(x2, yRechts, z2), New Point3D(x1, yLinks, z2),
                                                      BrushAussen, MainViewport)
        quader.KonfiguriereForm(segments1, segments2)
        Add(quader.Model)
    End Sub

End Class
