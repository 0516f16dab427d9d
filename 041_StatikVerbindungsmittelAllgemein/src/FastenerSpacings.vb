' Computes minimum fastener spacings and end and edge distances as multiples of the fastener
' diameter d, and stores them in public fields that callers read after the call. The first
' overload picks a formula set from the timber code string, the element's predrilling flag, its
' density and material index, and the load-to-grain angle. It then optionally changes the spacings
' for a steel-plate connection, and finally lets the material index override selected values. The
' second overload fills the same six fields with fixed multiples of d. Fields that a call does not
' assign keep whatever was stored in them before.
Imports StatikElemente
Public Class FastenerSpacings

    Public a_1 As Single
    Public a_1c As Single
    Public a_1t As Single
    Public a_2 As Single
    Public a_2c As Single
    Public a_2t As Single
    Public min_t_Axial As Single
    Public a_1G As Single
    Public a_1cG As Single
    Public a_2G As Single
    Public a_2cG As Single
    Public a_1Gx2G As Single
    Public a_1G_X As Single
    Public a_2G_X As Single
    Public a_2G_Min As Single


    Public min_tM01 As Single
    Public a_2cM01 As Single
    Public a_1M01 As Single
    Public min_t90 As Single
    Public min_t90_byTimberCode As Boolean = False

    ''' <summary>
    ''' Spalte labels the chosen formula set, and the same label means different sets in the two
    ''' code branches: "4" is the predrilled set under DIN1052:2008-12 but the densest unpredrilled
    ''' set otherwise.
    ''' </summary>
    Public Spalte As String
    Public Zusatz As String
    Public NormVerweis As String

    ''' <summary>
    ''' Every path assigns all six spacing fields from scratch, but Zusatz is set only in the
    ''' DIN1052:2008-12 branch, and only when the steel-plate step or a listed material case runs.
    ''' The angle is taken in radians, and the Double results of Math.Cos and Math.Sin are narrowed
    ''' to Single on assignment.
    ''' </summary>
    Public Sub get_StandardSpacings(TimberCode As String, StahlBlechHolzVerbindung As Boolean, CurTimberElement As TimberElement, d As Single)

        ' BlechDicke stays 0.0, so the "+ BlechDicke" terms below leave the d multiples unchanged.
        Dim BlechDicke As Single = 0.0F
        Dim a As Single
        Dim A_net As Single

        ' This is an exact string match; any other code value takes the Else formulas.
        If TimberCode = "DIN1052:2008-12" Then
            If CurTimberElement.Predrilled Then
                Spalte = "4"
                ' With d = 0.4 and the angle 0, this gives a_1 = 2.0, a_2 = 1.2, a_1t = 4.8, a_1c
                ' = 2.8, a_2t = 1.2 and a_2c = 1.2.
                a_1 = (3 + 2 * Math.Cos(CurTimberElement.ALFA_RAD_LoadGrain)) * d
                a_2 = 3 * d
                a_1t = (7 + 5 * Math.Cos(CurTimberElement.ALFA_RAD_LoadGrain)) * d
                a_1c = 7 * d

                a_2t = (3 + 4 * Math.Sin(CurTimberElement.ALFA_RAD_LoadGrain)) * d
                a_2c = 3 * d

            ElseIf CurTimberElement.MaterialProperties.ROH <= 420 Or CurTimberElement.MaterialProperties.MaterialIndex = 1 Or CurTimberElement.MaterialProperties.MaterialIndex = 13 Then
                Spalte = "2"
                If d < 0.5 Then
                    a_1 = (5 + 5 * Math.Cos(CurTimberElement.ALFA_RAD_LoadGrain)) * d
                    a_2 = 5 * d
                    a_1t = (7 + 5 * Math.Cos(CurTimberElement.ALFA_RAD_LoadGrain)) * d
                    a_1c = 7 * d

                    a_2t = (5 + 2 * Math.Sin(CurTimberElement.ALFA_RAD_LoadGrain)) * d
                    a_2c = 5 * d

                Else
                    a_1 = (5 + 7 * Math.Cos(CurTimberElement.ALFA_RAD_LoadGrain)) * d
                    a_2 = 5 * d
                    a_1t = (10 + 5 * Math.Cos(CurTimberElement.ALFA_RAD_LoadGrain)) * d
                    a_1c = 10 * d

                    a_2t = (5 + 5 * Math.Sin(CurTimberElement.ALFA_RAD_LoadGrain)) * d
                    a_2c = 5 * d

                End If
            Else
                Spalte = "3"
                a_1 = (7 + 8 * Math.Cos(CurTimberElement.ALFA_RAD_LoadGrain)) * d
                a_2 = 7 * d
                a_1t = (15 + 5 * Math.Cos(CurTimberElement.ALFA_RAD_LoadGrain)) * d
                a_1c = 15 * d

                If d < 0.5 Then
                    a_2t = (7 + 2 * Math.Sin(CurTimberElement.ALFA_RAD_LoadGrain)) * d
                Else
                    a_2t = (7 + 5 * Math.Sin(CurTimberElement.ALFA_RAD_LoadGrain)) * d
                End If
                a_2c = 7 * d
            End If

            If StahlBlechHolzVerbindung Then
                Zusatz = "12.5.4(5)"
                ' A_net and a must be captured before a_1 and a_2 are overwritten. For example,
                ' with d = 0.4, the angle 0 and the middle set, a_1 = 4.0 and a_2 = 2.0 give A_net
                ' = 4.0. The new a_1 is max(2.8, 2.0) = 2.8, and the new a_2 is max(1.0, 4.0/2.8)
                ' ≈ 1.43.
                A_net = (0.5 * a_1 * a_2)
                a = a_2
                a_1 = Math.Max(0.7 * a_1, 5 * d)
                a_2 = Math.Max(0.5 * a, A_net / a_1)
            End If

            ' This runs after the steel-plate step, so the 0.85 factor scales the already reduced
            ' spacings. Edge distances are replaced whichever branch ran above, and cases 14 and
            ' 22 replace a_1 outright with 20d. The listed no-op indices, and any index not
            ' listed, keep the values computed so far.
            Select Case CurTimberElement.MaterialProperties.MaterialIndex
                Case 5, 21
                    Zusatz = "12.5.3(11)+(14)"
                    a_1 = 0.85 * a_1
                    a_2 = 0.85 * a_2
                    a_1c = 3 * d + BlechDicke
                    a_1t = 4 * d + BlechDicke
                    a_2c = 3 * d + BlechDicke
                    a_2t = 4 * d + BlechDicke
                Case 7, 9, 11, 20
                    Zusatz = "12.5.3(14)"
                    a_1c = 3 * d + BlechDicke
                    a_1t = 7 * d + BlechDicke
                    a_2c = 3 * d + BlechDicke
                    a_2t = 7 * d + BlechDicke
                Case 14, 22
                    Zusatz = "12.5.3(12)+(14)"
                    a_1 = 20 * d
                    a_1c = 7 * d + BlechDicke
                    a_1t = 10 * d + BlechDicke
                    a_2c = 7 * d + BlechDicke
                    a_2t = 10 * d + BlechDicke
                Case 6, 8, 10, 12, 13, 15, 16, 17, 18, 19
            End Select
        Else

            If CurTimberElement.Predrilled Then
                Spalte = "5"
                ' Math.Abs keeps a_1 and a_2 at no less than 4d and 3d for any angle. At an angle
                ' of π, this set gives a_1 = 5d, while the DIN predrilled formula gives (3 − 2)d =
                ' d.
                a_1 = (4 + Math.Abs(Math.Cos(CurTimberElement.ALFA_RAD_LoadGrain))) * d
                a_2 = (3 + Math.Abs(Math.Sin(CurTimberElement.ALFA_RAD_LoadGrain))) * d

                a_1t = (7 + 5 * Math.Cos(CurTimberElement.ALFA_RAD_LoadGrain)) * d
                a_1c = 7 * d
                If d < 0.5 Then
                    a_2t = (3 + 2 * Math.Sin(CurTimberElement.ALFA_RAD_LoadGrain)) * d
                Else
                    a_2t = (3 + 4 * Math.Sin(CurTimberElement.ALFA_RAD_LoadGrain)) * d
                End If
                a_2c = 3 * d
            ElseIf CurTimberElement.MaterialProperties.ROH <= 420 Or CurTimberElement.MaterialProperties.MaterialIndex = 1 Or CurTimberElement.MaterialProperties.MaterialIndex = 13 Then
                Spalte = "3"
                If d < 0.5 Then
                    a_1 = (5 + 5 * Math.Abs(Math.Cos(CurTimberElement.ALFA_RAD_LoadGrain))) * d
                    a_2 = 5 * d
                    a_1t = (10 + 5 * Math.Cos(CurTimberElement.ALFA_RAD_LoadGrain)) * d
                    a_1c = 10 * d

                    a_2t = (5 + 2 * Math.Sin(CurTimberElement.ALFA_RAD_LoadGrain)) * d
                    a_2c = 5 * d

                Else
                    a_1 = (5 + 7 * Math.Abs(Math.Cos(CurTimberElement.ALFA_RAD_LoadGrain))) * d
                    a_2 = 5 * d
                    a_1t = (10 + 5 * Math.Cos(CurTimberElement.ALFA_RAD_LoadGrain)) * d
                    a_1c = 10 * d

                    a_2t = (5 + 5 * Math.Sin(CurTimberElement.ALFA_RAD_LoadGrain)) * d
                    a_2c = 5 * d

                End If
            Else
                Spalte = "4"
                a_1 = (7 + 8 * Math.Abs(Math.Cos(CurTimberElement.ALFA_RAD_LoadGrain))) * d
                a_2 = 7 * d
                a_1t = (15 + 5 * Math.Cos(CurTimberElement.ALFA_RAD_LoadGrain)) * d
                a_1c = 15 * d

                If d < 0.5 Then
                    a_2t = (7 + 2 * Math.Sin(CurTimberElement.ALFA_RAD_LoadGrain)) * d
                Else
                    a_2t = (7 + 5 * Math.Sin(CurTimberElement.ALFA_RAD_LoadGrain)) * d
                End If
                a_2c = 7 * d
            End If

            ' In this branch both spacings are simply scaled by 0.7, with no 5d lower bound and no
            ' net-area check.
            If StahlBlechHolzVerbindung Then
                A_net = (0.5 * a_1 * a_2)
                a_1 = 0.7 * a_1
                a_2 = 0.7 * a_2
            End If

            ' These overrides never touch Zusatz. In cases 5 and 21 the edge distances still
            ' depend on the angle, whereas the DIN branch uses fixed multiples for them.
            Select Case CurTimberElement.MaterialProperties.MaterialIndex
                Case 5, 21
                    a_1 = 0.85 * a_1
                    a_2 = 0.85 * a_2
                    a_1c = 3 * d
                    a_1t = (3 + 4 * Math.Cos(CurTimberElement.ALFA_RAD_LoadGrain)) * d
                    a_2c = 3 * d
                    a_2t = (3 + 4 * Math.Sin(CurTimberElement.ALFA_RAD_LoadGrain)) * d
                Case 7, 9, 11, 20
                    a_1 = 0.85 * a_1
                    a_2 = 0.85 * a_2
                Case 14, 22
                    a_1 = 20 * d
                    a_1c = 7 * d
                    a_1t = 10 * d
                    a_2c = 7 * d
                    a_2t = 10 * d
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Both code branches are identical, so the result depends only on d. For example, d = 0.6
    ''' gives a_1 = a_2 = a_1t = a_2t = 1.8 and a_1c = a_2c = 0.9. Spalte and Zusatz are left as
    ''' they were.
    ''' </summary>
    Public Sub get_StandardSpacings(TimberCode As String, d As Single)

        If TimberCode = "DIN1052:2008-12" Then
            a_1 = 3 * d
            a_2 = 3 * d
            a_1t = 3 * d
            a_1c = 1.5 * d
            a_2t = 3 * d
            a_2c = 1.5 * d

        Else
            a_1 = 3 * d
            a_2 = 3 * d
            a_1t = 3 * d
            a_1c = 1.5 * d
            a_2t = 3 * d
            a_2c = 1.5 * d

        End If

    End Sub

End Class
