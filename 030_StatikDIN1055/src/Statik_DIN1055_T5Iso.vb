' Performs the same snow-load calculation as Statik_DIN1055_T5, but keeps inputs and results in
' public fields of the instance instead of a passed structure. A caller sets Zone, A, the
' dimensions and the pitch and snow-guard data of DF_1 and DF_2. It then calls
' get_Schneelast_DIN1055T5_2005, which fills sk, DF_M and the remaining factors.
Imports System.Math

Public Class Statik_DIN1055_T5Iso
    Public DachformID As Integer
    'Zum Berechnen der Schneelast (DIN 1055 als Eingabe) notwendig
    Public Zone As String
    Public SLZ_Text As String
    Public SLZ_ID, Region_ID As Integer
    Public RegionText As String
    Public WindgeschuetzteLage As Boolean

    Public A As Single 'Geländehöhe
    Public sk As Single 'Schneelast in kN/m2

    Public s_Ad As Single 'Schneelast außergewöhnliche Bemessungssituation

    ''' <summary>
    ''' As New on a multi-name declaration gives each name its own new instance, so the three
    ''' surfaces do not share state.
    ''' </summary>
    Public DF_1, DF_2, DF_M As New DachTeilFlaechen

    Public mue3, mue4 As Single
    Public mueW, mueS As Single
    Public b_Tonnendach, b1, b2, h_TraufFirst, h_Hoehensprung, h_Aufbau, ls As Single


    ''' <summary>
    ''' DF_1 and DF_2 are evaluated before DF_M, whose pitch is their mean. The cap on DF_M.mue2
    ''' comes after DF_M is computed because SchneelastTeilflaechen resets mue2.
    ''' </summary>
    Public Sub get_Schneelast_DIN1055T5_2005()
        ' = PDF DIN 1055-5 / H.2.1
        sk = get_sk() / 10000
        SchneelastTeilflaechen(DF_1)
        SchneelastTeilflaechen(DF_2)
        DF_M.ALFA_Grad = (DF_1.ALFA_Grad + DF_2.ALFA_Grad) / 2
        SchneelastTeilflaechen(DF_M)
        DF_M.mue2 = Min(DF_M.mue2, 2 * (h_TraufFirst / 100) / (sk * 10000) + DF_M.mue1)

        If h_TraufFirst / b_Tonnendach < 0.18 Then
            mue3 = 0.2 + 10 * h_TraufFirst / b_Tonnendach
        Else
            mue3 = 2
        End If


        If DF_1.ALFA_Grad <= 15 Then
            mueS = 0
        Else
            mueS = 0.5 * DF_1.mue1
        End If
        'Horizontale Schneelast:
        mueW = Min(((b1 + b2) / (2 * h_Hoehensprung)), (2 * (h_Hoehensprung / 100) / (sk * 10000)))
        ls = Min(Max(2 * h_Hoehensprung / 100, 5), 15)

    End Sub


    ''' <summary>
    ''' Reads the Zone and A fields; a zone string other than 1, 1a, 2, 2a or 3 leaves the result at
    ''' 0, which makes sk 0.
    ''' </summary>
    Private Function get_sk() As Single
        'Berechnen der Schneelast sk, der Zone 1 und 1a pp.29 DIN 1055.5 2005-07
        Select Case Zone
            Case "1"
                get_sk = Max(0.19 + 0.91 * ((A + 140) / 760) ^ 2, 0.65)
            Case "1a"
                get_sk = Max(1.25 * (0.19 + 0.91 * ((A + 140) / 760) ^ 2), 0.81)
            Case "2"
                get_sk = Max(0.25 + 1.91 * ((A + 140) / 760) ^ 2, 0.85)
            Case "2a"
                get_sk = Max(1.25 * (0.25 + 1.91 * ((A + 140) / 760) ^ 2), 1.06)
            Case "3"
                get_sk = Max(0.31 + 2.91 * ((A + 140) / 760) ^ 2, 1.1)
        End Select
    End Function
    Private Sub SchneelastTeilflaechen(ByRef TeilFlaeche As DachTeilFlaechen)
        'ALFA_Grad Neigung des Daches
        get_DachflaechenFormbeiwerte(TeilFlaeche)
        With TeilFlaeche
            .si = sk * .mue1
            .Se = (.si * 10000) ^ 2 / 3 / 100
            'Fs Umrechnung in m2 notwendig da si in kN/m2
            .Fs = .si * 10000 * .b_Fanggitter * 100 * Math.Sin(.ALFA_Grad * Math.PI / 180) / 100
        End With
    End Sub

    Private Sub get_DachflaechenFormbeiwerte(ByRef Flaeche As DachTeilFlaechen)
        With Flaeche
            If .ALFA_Grad <= 30 Then
                .mue1 = 0.8
                .mue2 = 0.8 + 0.8 * .ALFA_Grad / 30
            ElseIf .ALFA_Grad <= 60 Then
                .mue1 = 0.8 * (60 - .ALFA_Grad) / 30
                .mue2 = 1.6
            Else
                .mue1 = 0
                .mue2 = 1.6
            End If
            If .Schneefanggitter Then
                .mue1 = Max(0.8, .mue1)
                .mue2 = Max(0.8, .mue2)
            End If
        End With
    End Sub

End Class
