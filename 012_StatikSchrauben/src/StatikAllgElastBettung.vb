Imports StatikStrukturenDefinieren.StatikStructurenDefInterface

Namespace Global.StatikAllgElastBettung

    ''' <summary>
    ''' Counter batten (b_GL × h_GL, E_GL) bedded on the insulation (Winkler bedding
    ''' k = b_GL / (d/E_Modul of the layers)), loaded by the line load q1d and by the point loads
    ''' q2d the screws put in at spacing eSr. Units cm and kN. Results: maxM (at the screw),
    ''' minM (midway between screws), maxQ, SigmaD (pressure on the insulation), maxEps (its
    ''' strain) and max_y (edge distance for the bending stress).
    ''' </summary>
    Public Class StatikAllg_ElastBettung

        ''' <summary>
        ''' Infinite batten: the Hetényi solutions of all screw loads at n·eSr are superposed.
        ''' </summary>
        Public Shared Sub UnEndlich_elastisch_gebetteter_Balken(ByVal q1d As Single, ByVal q2d As Single, ByRef Zhi As StatikParameterBalkenBettung)
            Dim k, lam As Double
            Kennwerte(Zhi, k, lam)
            Dim a As Double = Zhi.eSr
            Dim wP, wM, MP, MM As Double
            For n As Integer = 0 To 200
                ' load points at distance n·a (twice for n > 0) and (n + 0.5)·a from the point viewed
                Dim f As Integer = If(n = 0, 1, 2)
                wP += f * q2d * lam / (2 * k) * Eta(lam * n * a)
                MP += f * q2d / (4 * lam) * Mue(lam * n * a)
                wM += 2 * q2d * lam / (2 * k) * Eta(lam * (n + 0.5) * a)
                MM += 2 * q2d / (4 * lam) * Mue(lam * (n + 0.5) * a)
                If Math.Exp(-lam * n * a) < 0.000001 Then Exit For
            Next
            Ergebnis(Zhi, k, q1d / k + Math.Max(wP, wM), MP, MM, q2d / 2)
        End Sub

        ''' <summary>
        ''' Finite batten of length eSr with free ends and one screw load q2d in its middle
        ''' (Hetényi): centre moment and settlement; the free ends carry no moment.
        ''' </summary>
        Public Shared Sub Endlich_elastisch_gebetteter_Balken(ByVal q1d As Single, ByVal q2d As Single, ByRef Zhi As StatikParameterBalkenBettung)
            Dim k, lam As Double
            Kennwerte(Zhi, k, lam)
            Dim lL As Double = lam * Zhi.eSr
            Dim N As Double = Math.Sinh(lL) + Math.Sin(lL)
            Dim wMitte As Double = q2d * lam / (2 * k) * (2 + Math.Cosh(lL) + Math.Cos(lL)) / N
            Dim wEnde As Double = 2 * q2d * lam / k * Math.Cosh(lL / 2) * Math.Cos(lL / 2) / N
            Dim MMitte As Double = q2d / (4 * lam) * (Math.Cosh(lL) - Math.Cos(lL)) / N
            Ergebnis(Zhi, k, q1d / k + Math.Max(wMitte, wEnde), MMitte, 0, q2d / 2)
        End Sub

        Private Shared Sub Kennwerte(ByVal Zhi As StatikParameterBalkenBettung, ByRef k As Double, ByRef lam As Double)
            Dim dE As Double = Zhi.Daemmstoff1.d / Zhi.Daemmstoff1.E_Modul
            If Zhi.ZweiLagig Then dE += Zhi.Daemmstoff2.d / Zhi.Daemmstoff2.E_Modul
            k = Zhi.b_GL / dE
            lam = (k / (4 * Zhi.E_GL * Zhi.b_GL * Zhi.h_GL ^ 3 / 12)) ^ 0.25
        End Sub

        Private Shared Sub Ergebnis(ByRef Zhi As StatikParameterBalkenBettung, ByVal k As Double, ByVal w As Double, ByVal M1 As Double, ByVal M2 As Double, ByVal Q As Double)
            With Zhi
                .maxM = CSng(Math.Max(M1, M2))
                .minM = CSng(Math.Min(M1, M2))
                .maxQ = CSng(Q)
                .SigmaD = CSng(k * w / .b_GL)
                .maxEps = CSng(w / (.Daemmstoff1.d + If(.ZweiLagig, .Daemmstoff2.d, 0)))
                .max_y = .h_GL / 2
            End With
        End Sub

        Private Shared Function Eta(ByVal x As Double) As Double
            Return Math.Exp(-x) * (Math.Cos(x) + Math.Sin(x))
        End Function

        Private Shared Function Mue(ByVal x As Double) As Double
            Return Math.Exp(-x) * (Math.Cos(x) - Math.Sin(x))
        End Function

    End Class

End Namespace
