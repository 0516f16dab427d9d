Imports StatikStrukturenDefinieren.StatikStructurenDefInterface

''' <summary>
''' Stabwerk (Knoten und Stäbe) und Schnittgrößen für die Lastfallkombination: jeder Stab wird in
''' AnzIntervalle gleich lange Intervalle geteilt, die Schnittgrößen liegen an den Intervallgrenzen
''' 0 bis AnzIntervalle. Einheiten wie beim Aufrufer (kN, cm).
''' </summary>
Namespace Global.StatikVV

    Public Module Statik_SystemDefinition
        ''' <summary>
        ''' Das aktuelle statische System; Stäbe werden ab Index 1 gezählt.
        ''' </summary>
        Public StatischesSystem As StatikPropertiesStatischesSystem
    End Module

    Public Module Statik_VV
        ''' <summary>
        ''' Anzahl der Intervalle je Stab (Intervallgrenzen 0 bis AnzIntervalle).
        ''' </summary>
        Public AnzIntervalle As Integer = 10
        ''' <summary>
        ''' Gesamtsteifigkeitsmatrix des Stabwerks (3 Freiheitsgrade u, w, phi je Knoten), von
        ''' Steifigkeitsmatrix aufgestellt.
        ''' </summary>
        Public K_Gesamt(,) As Double

        ''' <summary>
        ''' Stellt K_Gesamt aus den Stäben 1 bis nStaebe auf: Stabsteifigkeit (EA/l, 12EI/l³, 6EI/l²,
        ''' 4EI/l, 2EI/l) mit E_0mean, A und Iy, um die Neigung gedreht und an den Knotennummern
        ''' KnotenI/KnotenK eingetragen.
        ''' </summary>
        Public Sub Steifigkeitsmatrix(ByVal vvStaebe() As StatikVVStabParameter, ByVal nStaebe As Integer, ByVal nKnoten As Integer)
            ReDim K_Gesamt(3 * (nKnoten + 1) - 1, 3 * (nKnoten + 1) - 1)
            For s As Integer = 1 To nStaebe
                With vvStaebe(s)
                    Dim l As Double = .Laenge
                    Dim EA As Double = .MaterialParameter.charWerte.E_0mean * .Querschnitt.A
                    Dim EI As Double = .MaterialParameter.charWerte.E_0mean * .Querschnitt.Iy
                    Dim k(,) As Double = {{EA / l, 0, 0, -EA / l, 0, 0},
                                          {0, 12 * EI / l ^ 3, 6 * EI / l ^ 2, 0, -12 * EI / l ^ 3, 6 * EI / l ^ 2},
                                          {0, 6 * EI / l ^ 2, 4 * EI / l, 0, -6 * EI / l ^ 2, 2 * EI / l},
                                          {-EA / l, 0, 0, EA / l, 0, 0},
                                          {0, -12 * EI / l ^ 3, -6 * EI / l ^ 2, 0, 12 * EI / l ^ 3, -6 * EI / l ^ 2},
                                          {0, 6 * EI / l ^ 2, 2 * EI / l, 0, -6 * EI / l ^ 2, 4 * EI / l}}
                    Dim c As Double = Math.Cos(.Neigung)
                    Dim sn As Double = Math.Sin(.Neigung)
                    Dim T(5, 5) As Double
                    For b As Integer = 0 To 3 Step 3
                        T(b, b) = c : T(b, b + 1) = sn
                        T(b + 1, b) = -sn : T(b + 1, b + 1) = c
                        T(b + 2, b + 2) = 1
                    Next
                    Dim pos() As Integer = {3 * .KnotenI.KnotenNr, 3 * .KnotenK.KnotenNr}
                    For i As Integer = 0 To 5
                        For j As Integer = 0 To 5
                            Dim kg As Double = 0
                            For m As Integer = 0 To 5
                                For n As Integer = 0 To 5
                                    kg += T(m, i) * k(m, n) * T(n, j)
                                Next
                            Next
                            K_Gesamt(pos(i \ 3) + i Mod 3, pos(j \ 3) + j Mod 3) += kg
                        Next
                    Next
                End With
            Next
        End Sub
    End Module

    Public Module Statik_Einfeldtraeger
        ''' <summary>
        ''' Einfeldträger der Spannweite L unter der Gleichstreckenlast q, eingetragen in Stab 1 von
        ''' SG an den Stellen x = i*L/AnzIntervalle: M = q*x*(L-x)/2, Q = q*(L/2-x), N = 0 und
        ''' f = EI*w = q*x*(L³-2*L*x²+x³)/24 (Durchbiegung vor Division durch EI).
        ''' </summary>
        Public Sub SchnittgroessenEinfeldbalkenAusGleichstreckenlast(ByVal q As Single, ByVal L As Single, ByVal SG(,) As StatikVVStabSchnittgroessen, ByVal AnzIntervalle As Integer)
            For i As Integer = 0 To AnzIntervalle
                Dim x As Double = i * L / AnzIntervalle
                SG(1, i).N_Stab = 0
                SG(1, i).Q_Stab = q * (L / 2 - x)
                SG(1, i).M_Stab = q * x * (L - x) / 2
                SG(1, i).f_Stab = q * x * (L ^ 3 - 2 * L * x ^ 2 + x ^ 3) / 24
            Next
        End Sub
    End Module

End Namespace
