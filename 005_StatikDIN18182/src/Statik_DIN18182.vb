' Checks values d_n, d_k, l_s and b against fixed limit tables chosen by VM_ID. The public entry
' sends IDs 4 and 6 to the two private table checks, rejects 5 and accepts any other ID. Each
' table check returns False at the first limit that fails and True otherwise.
Imports System.Math

Public Class Statik_DIN18182

    ''' <summary>
    ''' ID 6 ignores b. In both table checks, a value equal to an l_s bound passes.
    ''' </summary>
    Public Shared Function check_VM18182_okay(ByVal VM_ID As Integer, ByVal d_n As Single, ByVal d_k As Single, ByVal l_s As Single, ByVal b As Single) As Boolean
        Select Case VM_ID
            Case 4
                Return Auswertung_Tabelle1_DIN18182_T4(d_n, d_k, l_s, b)

            Case 5
                Return False

            Case 6
                Return Auswertung_Tabelle1_DIN18182_T3(d_n, d_k, l_s)

            Case Else
                Return True
        End Select
    End Function

    ''' <summary>
    ''' Cases are tested from the top, so each Is &lt; band covers the values from the band above it
    ''' up to its own limit. d_n equal to exactly 0.28 has its own limits, and any larger value is
    ''' rejected. A positive b lowers the minimum l_s. Example: d_n 0.24, d_k 0.5 and l_s 3.0 fail
    ''' with b 0, which needs 3.7, but pass with b 0.1, which needs 2.8.
    ''' </summary>
    Private Shared Function Auswertung_Tabelle1_DIN18182_T4(ByVal d_n As Single, ByVal d_k As Single, ByVal l_s As Single, ByVal b As Single) As Boolean
        Select Case d_n
            Case Is < 0.22F
                Return False
            Case Is < 0.25F
                If d_k < 0.5F Then Return False
                If b > 0 Then
                    If l_s < 2.8F Or l_s > 5 Then Return False
                Else
                    If l_s < 3.7F Or l_s > 5 Then Return False
                End If
            Case Is < 0.28F
                If d_k < 0.55F Then Return False
                If b > 0 Then
                    If l_s < 3 Or l_s > 7 Then Return False
                Else
                    If l_s < 4 Or l_s > 7 Then Return False
                End If
            Case 0.28F
                If d_k < 0.6F Then Return False
                If b > 0 Then
                    If l_s < 4.1F Or l_s > 7 Then Return False
                Else
                    If l_s < 5.2F Or l_s > 7 Then Return False
                End If
            Case Else
                Return False
        End Select
        Return True
    End Function

    ''' <summary>
    ''' The d_n bands run up to 0.13 inclusive, below 0.15, and up to 0.16 inclusive. In the first
    ''' band, a d_k from 0.85 to 1.15 raises the l_s ceiling from 3.2 to 4.
    ''' </summary>
    Private Shared Function Auswertung_Tabelle1_DIN18182_T3(ByVal d_n As Single, ByVal d_k As Single, ByVal l_s As Single) As Boolean

        Select Case d_n
            Case Is < 0.1F
                Return False
            Case Is <= 0.13F
                If d_k < 0.5F Then
                    Return False
                Else
                    If d_k < 0.85F Then
                        If l_s < 2.9F Or l_s > 3.2F Then Return False
                    ElseIf d_k <= 1.15F Then
                        If l_s < 2.9F Or l_s > 4 Then Return False
                    Else
                        Return False
                    End If
                End If
            Case Is < 0.15F
                If d_k < 0.9F Or d_k > 1.15F Or l_s < 3.5F Or l_s > 4 Then Return False
            Case Is <= 0.16F
                If d_k < 0.9F Or d_k > 1.2F Or l_s < 3.7F Or l_s > 6.5F Then Return False
            Case Else
                Return False
        End Select
        Return True
    End Function


End Class
