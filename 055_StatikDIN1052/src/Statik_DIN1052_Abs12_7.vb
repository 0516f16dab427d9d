' Returns staple spacings and edge distances as multiples of d, chosen by MatId, BetaKlammer30 and
' the angles ALFA_RAD and BETA_RAD. It works like the nail spacings: a base row first, then
' per-material overrides of the edge distances.
Imports StatikStrukturenDefinieren.StatikStructurenDefInterface
Public Class Statik_DIN1052_Abs12_7
    Public Shared Function get_KlammerAbstaendeDIN1052(ALFA_RAD As Single, BETA_RAD As Single, MatId As Integer, d As Single, BetaKlammer30 As Boolean) As PrivateVM_Abstaende

        Dim KonsAbst As Single = 0
        ' MatId 1000 returns a fixed row before either angle is used.
        If MatId = 1000 Then
            get_KlammerAbstaendeDIN1052.a1 = 3 * d
            get_KlammerAbstaendeDIN1052.a2 = 3 * d
            get_KlammerAbstaendeDIN1052.a1t = 3 * d
            get_KlammerAbstaendeDIN1052.a1c = 1.5 * d
            get_KlammerAbstaendeDIN1052.a2t = 3 * d
            get_KlammerAbstaendeDIN1052.a2c = 1.5 * d
            Exit Function
        End If

        'Vornutzung
        If BetaKlammer30 Then
            ' For ALFA_RAD = 0 and d = 0.2, a1 is 15 * 0.2 = 3.0 here, against 20 * 0.2 = 4.0 in
            ' the other branch.
            get_KlammerAbstaendeDIN1052.a1 = (10 + 5 * Math.Cos(ALFA_RAD)) * d
            get_KlammerAbstaendeDIN1052.a2 = (5 + 10 * Math.Sin(BETA_RAD)) * d

        Else
            get_KlammerAbstaendeDIN1052.a1 = (15 + 5 * Math.Cos(ALFA_RAD)) * d
            get_KlammerAbstaendeDIN1052.a2 = 10 * d
        End If

        If MatId = 14 Or MatId = 22 Then            'Brettschichtholz GL24c oder GL28c
            get_KlammerAbstaendeDIN1052.a1 = 20 * d
        End If

        'Hauptnutzung ' a für Vornutzung!=a für Hauptnutzung
        get_KlammerAbstaendeDIN1052.a1t = (15 + 5 * Math.Cos(ALFA_RAD)) * d
        get_KlammerAbstaendeDIN1052.a1c = 15 * d
        ' a2c depends on BETA_RAD while a2t depends on ALFA_RAD. For MatIds 5, 7, 9, 11, 14, 20,
        ' 21 and 22, all four edge values are replaced below.
        get_KlammerAbstaendeDIN1052.a2c = (5 + 5 * Math.Sin(BETA_RAD)) * d
        get_KlammerAbstaendeDIN1052.a2t = (10 + 5 * Math.Sin(ALFA_RAD)) * d

        Select Case MatId
            Case 5, 21
                ' Nadelholz, Furnierschichtholz
                get_KlammerAbstaendeDIN1052.a1c = 3 * d + KonsAbst
                get_KlammerAbstaendeDIN1052.a1t = 4 * d + KonsAbst
                get_KlammerAbstaendeDIN1052.a2c = 3 * d + KonsAbst
                get_KlammerAbstaendeDIN1052.a2t = 4 * d + KonsAbst
            Case 7, 9, 11, 20
                ' Sortiertes Nadel-, Buchenholz, LSH, L30c Leimbinder
                get_KlammerAbstaendeDIN1052.a1c = 3 * d + KonsAbst
                get_KlammerAbstaendeDIN1052.a1t = 7 * d + KonsAbst
                get_KlammerAbstaendeDIN1052.a2c = 3 * d + KonsAbst
                get_KlammerAbstaendeDIN1052.a2t = 7 * d + KonsAbst
            Case 14, 22
                ' Laminated veneer lumber, Brettschichtholz
                get_KlammerAbstaendeDIN1052.a1 = 20 * d
                get_KlammerAbstaendeDIN1052.a1c = 7 * d + KonsAbst
                get_KlammerAbstaendeDIN1052.a1t = 10 * d + KonsAbst
                get_KlammerAbstaendeDIN1052.a2c = 7 * d + KonsAbst
                get_KlammerAbstaendeDIN1052.a2t = 10 * d + KonsAbst
        End Select
    End Function
End Class
