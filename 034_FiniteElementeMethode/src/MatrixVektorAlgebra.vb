''' <summary>
''' Matrizen- und Vektorrechnung für die Finite-Elemente-Berechnung (Double) und die
''' räumliche Geometrie der Verbindungsmittel (Single, Vektoren mit drei Komponenten).
''' </summary>
Namespace Global.MatrixVektorAlgebra

    ''' <summary>
    ''' Each function here builds and returns a new array; Matrix_Invertieren works on a copy, so
    ''' the input matrix is left unchanged.
    ''' </summary>
    Public Module MatrizenRechnung

        ''' <summary>
        ''' Inverse einer quadratischen Matrix nach Gauß-Jordan mit Spaltenpivotsuche.
        ''' </summary>
        Public Function Matrix_Invertieren(ByVal A(,) As Double) As Double(,)
            Dim n As Integer = A.GetLength(0)
            Dim M(n - 1, n - 1) As Double
            Dim Inv(n - 1, n - 1) As Double
            ' Array.Copy walks both 2-D arrays in row-major order, so M becomes an
            ' element-by-element copy of A.
            Array.Copy(A, M, A.Length)
            ' Inv starts as the identity and takes every row operation done on M, so once M is the
            ' identity, Inv is the inverse.
            For i As Integer = 0 To n - 1
                Inv(i, i) = 1
            Next
            ' The pivot is the row at or below j with the largest absolute entry in column j,
            ' which keeps small divisors out.
            For j As Integer = 0 To n - 1
                Dim p As Integer = j
                For i As Integer = j + 1 To n - 1
                    If Math.Abs(M(i, j)) > Math.Abs(M(p, j)) Then p = i
                Next
                If p <> j Then
                    For k As Integer = 0 To n - 1
                        Dim t As Double = M(j, k) : M(j, k) = M(p, k) : M(p, k) = t
                        t = Inv(j, k) : Inv(j, k) = Inv(p, k) : Inv(p, k) = t
                    Next
                End If
                ' d is saved first because M(j,j) itself is divided inside the loop; afterwards
                ' M(j,j) is 1.
                Dim d As Double = M(j, j)
                For k As Integer = 0 To n - 1
                    M(j, k) /= d
                    Inv(j, k) /= d
                Next
                ' Column j is cleared in every other row, above the pivot as well as below, so no
                ' back substitution follows; e.g. [[2,0],[0,4]] gives Inv = [[0.5,0],[0,0.25]].
                For i As Integer = 0 To n - 1
                    If i <> j AndAlso M(i, j) <> 0 Then
                        ' f is read before the loop because M(i,j) is overwritten when k reaches
                        ' j.
                        Dim f As Double = M(i, j)
                        For k As Integer = 0 To n - 1
                            M(i, k) -= f * M(j, k)
                            Inv(i, k) -= f * Inv(j, k)
                        Next
                    End If
                Next
            Next
            Return Inv
        End Function

        Public Function MatrixUndSkalar_Multiplizieren(ByVal A(,) As Double, ByVal s As Double) As Double(,)
            Dim B(A.GetLength(0) - 1, A.GetLength(1) - 1) As Double
            For i As Integer = 0 To A.GetLength(0) - 1
                For k As Integer = 0 To A.GetLength(1) - 1
                    B(i, k) = A(i, k) * s
                Next
            Next
            Return B
        End Function

        Public Function Matrix_Transponieren(ByVal A(,) As Double) As Double(,)
            ' B has the dimensions swapped, so a 2 by 3 A gives a 3 by 2 B with B(2,0) = A(0,2).
            Dim B(A.GetLength(1) - 1, A.GetLength(0) - 1) As Double
            For i As Integer = 0 To A.GetLength(0) - 1
                For k As Integer = 0 To A.GetLength(1) - 1
                    B(k, i) = A(i, k)
                Next
            Next
            Return B
        End Function

    End Module

    Public Module MatrixVektorRechnung

        Public Function MatrixUndVektor_Multiplizieren(ByVal A(,) As Double, ByVal v() As Double) As Double()
            ' r has one entry per row of A and starts at zero, so += sums the dot product of row i
            ' with v.
            Dim r(A.GetLength(0) - 1) As Double
            For i As Integer = 0 To A.GetLength(0) - 1
                For k As Integer = 0 To A.GetLength(1) - 1
                    r(i) += A(i, k) * v(k)
                Next
            Next
            Return r
        End Function

    End Module

    Public Module VektorenRechnung

        ''' <summary>
        ''' Ebene aus Stützvektor SV und den Richtungsvektoren RV1, RV2; NV ist ihr Normaleneinheitsvektor.
        ''' </summary>
        Public Structure VektorFlaeche
            Public SV() As Single
            Public RV1() As Single
            Public RV2() As Single
            Public NV() As Single
        End Structure

        ''' <summary>
        ''' Gerade aus Stützvektor SV und Richtungsvektor RV.
        ''' </summary>
        Public Structure VektorGerade
            Public SV() As Single
            Public RV() As Single
        End Structure

        Public Sub DefFlaeche3D(ByRef F As VektorFlaeche)
            ' Upper bound 2 gives three components; F is ByRef because the structure is a value
            ' type.
            ReDim F.SV(2)
            ReDim F.RV1(2)
            ReDim F.RV2(2)
            ReDim F.NV(2)
        End Sub

        Public Sub DefGearde3D(ByRef G As VektorGerade)
            ReDim G.SV(2)
            ReDim G.RV(2)
        End Sub

        ''' <summary>
        ''' Normiert v auf die Länge 1 (in place).
        ''' </summary>
        Public Sub VektorErstelleEinheitsVektor(ByVal v() As Single)
            ' The array is altered in place even with ByVal; a zero vector gives l = 0 and NaN
            ' components.
            Dim l As Single = CSng(Math.Sqrt(v(0) ^ 2 + v(1) ^ 2 + v(2) ^ 2))
            For i As Integer = 0 To 2
                v(i) = v(i) / l
            Next
        End Sub

        ''' <summary>
        ''' NV = RV1 x RV2, normiert.
        ''' </summary>
        Public Sub VektorenNormalenVektorAufEbene(ByRef F As VektorFlaeche)
            Dim n(2) As Single
            ' Cross product RV1 x RV2 by components; e.g. RV1 = (1,0,0) and RV2 = (0,1,0) give n =
            ' (0,0,1).
            n(0) = F.RV1(1) * F.RV2(2) - F.RV1(2) * F.RV2(1)
            n(1) = F.RV1(2) * F.RV2(0) - F.RV1(0) * F.RV2(2)
            n(2) = F.RV1(0) * F.RV2(1) - F.RV1(1) * F.RV2(0)
            VektorErstelleEinheitsVektor(n)
            F.NV = n
        End Sub

        ''' <summary>
        ''' Schnittpunkt P der Gerade G mit der Ebene F: SV_G + t*RV_G mit (P - SV_F)*N = 0.
        ''' </summary>
        Public Sub VektorSchnittpunktGeradeDurchEbene(ByVal G As VektorGerade, ByVal F As VektorFlaeche, ByVal P() As Single)
            ' The normal is recomputed unnormalised, so F.NV need not be set; its length cancels
            ' in t.
            Dim n(2) As Single
            n(0) = F.RV1(1) * F.RV2(2) - F.RV1(2) * F.RV2(1)
            n(1) = F.RV1(2) * F.RV2(0) - F.RV1(0) * F.RV2(2)
            n(2) = F.RV1(0) * F.RV2(1) - F.RV1(1) * F.RV2(0)
            ' From (SV_G + t·RV_G - SV_F)·n = 0 follows t = ((SV_F - SV_G)·n) / (RV_G·n).
            Dim zaehler, nenner As Double
            For i As Integer = 0 To 2
                zaehler += (F.SV(i) - G.SV(i)) * n(i)
                nenner += G.RV(i) * n(i)
            Next
            ' Example: plane through the origin with n = (0,0,1), line SV = (0,0,5), RV = (0,0,-1)
            ' gives zaehler = -5, nenner = -1, t = 5, P = (0,0,0).
            Dim t As Double = zaehler / nenner
            For i As Integer = 0 To 2
                P(i) = CSng(G.SV(i) + t * G.RV(i))
            Next
        End Sub

        Public Function VektorenAbstandPunkte(ByVal P1() As Single, ByVal P2() As Single) As Single
            Return CSng(Math.Sqrt((P2(0) - P1(0)) ^ 2 + (P2(1) - P1(1)) ^ 2 + (P2(2) - P1(2)) ^ 2))
        End Function

        ''' <summary>
        ''' Eingeschlossener Winkel zweier Vektoren im Bogenmaß (0 bis PI).
        ''' </summary>
        Public Function VektorenEinschlussWinkel(ByVal v1() As Single, ByVal v2() As Single) As Single
            Dim s As Double = v1(0) * v2(0) + v1(1) * v2(1) + v1(2) * v2(2)
            Dim l As Double = Math.Sqrt(v1(0) ^ 2 + v1(1) ^ 2 + v1(2) ^ 2) * Math.Sqrt(v2(0) ^ 2 + v2(1) ^ 2 + v2(2) ^ 2)
            ' The cosine is clamped to [-1, 1] because rounding can push it just past ±1, where
            ' Acos returns NaN; e.g. (1,0,0) and (0,1,0) give 0 and thus PI/2.
            Return CSng(Math.Acos(Math.Max(-1.0, Math.Min(1.0, s / l))))
        End Function

    End Module

End Namespace
