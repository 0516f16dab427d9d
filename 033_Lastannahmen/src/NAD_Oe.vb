Public Class NAD_Oe
    Inherits EC1
    ''' <summary>
    ''' False selects the formula path in computeWind and True the height table. exponiert sets it
    ''' for the next update.
    ''' </summary>
    Dim expo As Boolean
    Friend Sub New()
        If Me.debug = True Then Console.WriteLine("new instance of NAD_Oe")
    End Sub

    Protected Overrides Sub computeWind()
        If Me.debug = True Then Console.WriteLine("Protected Overrides Sub computeWind(); NAD_Oe")

        v_b0 = para("v_b0").value
        wlz = para("wlz").value
        z = para("z").value
        Dim A As Single = para("A").value

        'Ö3
        If expo = False Then
            'Önorm doesn't say anything about c_0 and c_r therefore set to 1 (it's just the initial wind speed field which increases with the scale of <z>)
            c_0 = 1
            c_r = 1
            v_m = c_r * c_0 * v_b0
            q_b0 = 0.5 * rho / 1000 * v_m ^ 2

            'Ö5

            'Following table for austria: gelaendekategorien I und II are not defined
            'Gelaendekategorien III - V show scales (z0 [m] , zMin [m]) {(0.2,5),(0.7,8),(2,16)}
            'lets reformulate 2 in 1.2 to get zMin = 8 (5 isn't defined for h > zMin)
            'we also got a profile exponent (kr) and topography factor (ct) for each         
            '          (kr, ct) {(0.16, 1.1),(0.19, 1.0),(0.24, 0.85)}
            '(taken from ? and "ÄNDERUNG der Normen ÖNORMEN B 3805, B 4012
            ' und B 4013 für Angabe der Windlasten eingeführt 01/2002")
            'ÄNDERUNG der Normen ÖNORMEN B 3805, B 4012,B 4013:
            'Angabe der Windlasten gemaess Eurocode 1 anstelle
            'der beiden ersten Seiten der Europaeischen Vornormen ENV 1991-2-4: 1995
            'nach Anpassung an die österreichischen Verhältnisse
            'gültig ab 1. Jänner 2002
            wlz -= 1
            ' wlz is now one below the input, so cases 2 to 4 are inputs 3 to 5. Case 3 at z 20
            ' gives 1.75·2^0.29 ≈ 2.14·q_b0.
            qp = 0
            If wlz < 2 Then
                Console.WriteLine("Gelaendekategorien I und II sind fuer Oesterreich nicht definiert")
            Else
                Select Case wlz
                    Case 2 ' IV
                        qp = 2.1 * (z / 10) ^ 0.24 * q_b0
                    Case 3 ' III
                        qp = 1.75 * (z / 10) ^ 0.29 * q_b0
                    Case 4 ' II
                        qp = 1.2 * (z / 10) ^ 0.38 * q_b0
                End Select
            End If
        Else

            ' z must be at most 300, else indexing throws; z up to 6 takes 0.4. At z 20: 0.54 +
            ' 0.09·5/10 = 0.585. For A from 800 to 1800, t moves linearly to 0.98, and A 2400
            ' gives 1.29.
            Dim i As Integer = 0
            Dim hoehe() As Integer = {6, 10, 15, 25, 50, 75, 100, 150, 200, 300}
            Dim qp_e() As Single = {0.4, 0.47, 0.54, 0.63, 0.79, 0.9, 0.99, 1.12, 1.23, 1.4}
            Dim t As Single
            Do Until z <= hoehe(i)
                i += 1
            Loop
            If i < 1 Then
                t = qp_e(0)
            Else
                t = (qp_e(i) - qp_e(i - 1)) / (hoehe(i) - hoehe(i - 1)) * (z - hoehe(i - 1)) + qp_e(i - 1)
            End If
            If A <= 800 Then
                qp = t
            ElseIf A > 800 And A <= 1800 Then
                qp = (0.98 - t) / 1000 * (A - 800) + t
            ElseIf A > 1800 Then
                qp = 0.0005166666666666668 * (A - 1800) + 0.98

            End If

        End If

        qp *= 0.0001 'kN/m² -> tkn/m^2

        ' cp is refreshed on each wind computation from the stored alpha1, Richtung and Typ.
        Me.get_cpe_Werte(Me.para("alpha1").value, CInt(Me.para("Richtung").value), CInt(Me.para("Typ").value))

        If Me.debug = True Then
            Console.WriteLine("v_b0 = " & v_b0)
            Console.WriteLine("wlz = " & wlz)
            Console.WriteLine("z = " & z)
            Console.WriteLine("q_b0 = " & q_b0)
            Console.WriteLine("qp = " & qp)
        End If

    End Sub

    Protected Overrides Sub getSk(ByVal R As Integer, ByVal A As Integer, ByVal Z As Single)
        If Me.debug = True Then

        End If

        Dim sk_n_g() As Single = {0, 1.6, 2.0, 3.0, 4.5}
        Dim sk_n As Single

        ' Z must be 0 to 4 after CInt. For example, Z 2 and A 728 give (1.284 + 0.009)·2 = 2.586,
        ' stored as 0.0002586.
        sk_n = sk_n_g(CInt(Z))
        sk = (0.642 * sk_n + 0.009) * (1 + (A / 728) ^ 2) * 0.0001

    End Sub

    Public Sub exponiert(ByVal yn As Boolean)
        If Me.debug = True Then Console.WriteLine("Public Sub exponiert(ByVal yn As Boolean); NAD_Oe")
        Me.expo = yn
    End Sub
    Public Overrides Sub update(ByVal key As String)
        If Me.debug = True Then Console.WriteLine("Public Overrides Sub update(ByVal key As String); NAD_Oe")

        MyBase.update(key)
    End Sub
End Class
