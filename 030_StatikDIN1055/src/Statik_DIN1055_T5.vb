' Computes snow-load values into a parameter structure that the caller passes ByRef. get_sk turns
' the zone string and ground height A into a characteristic load, which is scaled down by 10000
' into sk. SchneelastTeilflaechen then fills coefficients for the two roof surfaces and for a
' middle surface that uses their mean pitch, before the remaining factors are set. LoadContextMenu
' separately fills a three-level menu from database table T5.
Imports System.Math

Public Class Statik_DIN1055_T5
    Public Shared Sub get_Schneelast_DIN1055T5_2005(ByRef Schnee As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterDIN1055T5_2005)
        ' = PDF DIN 1055-5 / H.2.1
        Schnee.sk = get_sk(Schnee.Zone, Schnee.A) / 10000
        SchneelastTeilflaechen(Schnee.sk, Schnee.DF_1)
        SchneelastTeilflaechen(Schnee.sk, Schnee.DF_2)
        ' The mean pitch uses DF_1 and DF_2, so those must already hold their pitches; for
        ' example, 20 and 40 give 30.
        Schnee.DF_M.ALFA_Grad = (Schnee.DF_1.ALFA_Grad + Schnee.DF_2.ALFA_Grad) / 2
        SchneelastTeilflaechen(Schnee.sk, Schnee.DF_M)
        ' Runs after DF_M is computed, because SchneelastTeilflaechen would overwrite mue2.
        ' Example: h_TraufFirst 200, sk*10000 0.85, mue1 0.8 gives 2*2/0.85+0.8, about 5.5, so a
        ' mue2 of 1.6 stays.
        Schnee.DF_M.mue2 = Min(Schnee.DF_M.mue2, 2 * (Schnee.h_TraufFirst / 100) / (Schnee.sk * 10000) + Schnee.DF_M.mue1)

        ' At a ratio of 0.18 the first branch gives 0.2 + 1.8 = 2, so mue3 rises linearly up to
        ' the else value; a ratio of 0.1 gives 1.2.
        If Schnee.h_TraufFirst / Schnee.b_Tonnendach < 0.18 Then
            Schnee.mue3 = 0.2 + 10 * Schnee.h_TraufFirst / Schnee.b_Tonnendach
        Else
            Schnee.mue3 = 2
        End If


        If Schnee.DF_1.ALFA_Grad <= 15 Then
            Schnee.mueS = 0
        Else
            Schnee.mueS = 0.5 * Schnee.DF_1.mue1
        End If
        'Horizontale Schneelast:
        Schnee.mueW = Min(((Schnee.b1 + Schnee.b2) / (2 * Schnee.h_Hoehensprung)), (2 * (Schnee.h_Hoehensprung / 100) / (Schnee.sk * 10000)))
        ' 2*h/100 is clamped to 5..15: h 400 gives 8, h 100 gives 5 and h 1000 gives 15.
        Schnee.ls = Min(Max(2 * Schnee.h_Hoehensprung / 100, 5), 15)

    End Sub


    ''' <summary>
    ''' Each zone uses base + factor * ((A + 140) / 760)^2 with a lower bound; 1a and 2a are 1.25
    ''' times zones 1 and 2. Example: zone 2 with A 400 gives 0.25 + 1.91 * 0.505, about 1.21, which
    ''' is above 0.85.
    ''' </summary>
    Private Shared Function get_sk(ByVal SchneelastZone As String, ByVal A As Single) As Single
        'Berechnen der Schneelast sk, der Zone 1 und 1a pp.29 DIN 1055.5 2005-07
        Select Case SchneelastZone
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
    ''' <summary>
    ''' The coefficients must be set first because si uses mue1. In Fs the *100 and /100 cancel,
    ''' leaving si*10000*b_Fanggitter*sin(pitch), with the pitch converted from degrees to radians.
    ''' </summary>
    Private Shared Sub SchneelastTeilflaechen(ByVal sk As Single, ByRef TeilFlaeche As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterDIN1055T5_2005_Teilflaechen)
        'ALFA_Grad Neigung des Daches
        get_DachflaechenFormbeiwerte(TeilFlaeche)
        With TeilFlaeche
            .si = sk * .mue1
            .Se = (.si * 10000) ^ 2 / 3 / 100
            'Fs Umrechnung in m2 notwendig da si in kN/m2
            .Fs = .si * 10000 * .b_Fanggitter * 100 * Math.Sin(.ALFA_Grad * Math.PI / 180) / 100
        End With
    End Sub

    ''' <summary>
    ''' Up to 30 degrees mue1 is 0.8 and mue2 climbs from 0.8 to 1.6; from 30 to 60 degrees mue1
    ''' falls linearly to 0. A snow guard lifts both to at least 0.8, so 45 degrees gives mue1 0.4,
    ''' or 0.8 with a guard.
    ''' </summary>
    Private Shared Sub get_DachflaechenFormbeiwerte(ByRef Flaeche As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterDIN1055T5_2005_Teilflaechen)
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
    ''' <summary>
    ''' The menu is cleared first, so repeated calls do not duplicate entries. Top items come from
    ''' T5 rows joined to Lev01 with Lev02ID 1. Each top item gets submenus from rows with its
    ''' Lev01ID and Lev03ID 1 or null, sorted by Lev02Text. Those get items from rows that also
    ''' match Lev02ID, with Lev04ID 1 or null, sorted by Lev03Text.
    ''' </summary>
    Private Shared Sub LoadContextMenu(ByVal CurContextMenu As Windows.Forms.ContextMenu, ByVal DBCom As MyDBCom.DBCommands)
        CurContextMenu.MenuItems.Clear()
        Dim dtLev01, dtLev02, dtLev03 As New DataTable
        Dim strSQL As String
        Dim mySheet As String = "T5"
        strSQL = "SELECT Lev01.Lev01Text, " & mySheet & ".* FROM " & mySheet & " INNER JOIN Lev01 ON T5.Lev01ID = Lev01.Lev01ID WHERE Lev02ID=1;"
        dtLev01 = MyDBCom.DBCommands.getDataTableFromDB(strSQL, DBCom.ConNormLastannahmenDB)
        Dim Lev01MenuItem, Lev02MenuItem, Lev03MenuItem As Windows.Forms.MenuItem
        Dim Lev01Dr, Lev02Dr, Lev03Dr As DataRow
        Dim Lev01ID, Lev02ID As String

        For Each Lev01Dr In dtLev01.Rows
            Lev01MenuItem = CurContextMenu.MenuItems.Add(Lev01Dr("Lev01Text"))

            Lev01ID = Lev01Dr("Lev01ID").ToString
            strSQL = "SELECT * FROM " & mySheet & " WHERE (Lev01ID=" & Lev01ID & " AND (Lev03ID = 1 OR (Lev03ID Is Null))) ORDER BY Lev02Text;"
            dtLev02 = MyDBCom.DBCommands.getDataTableFromDB(strSQL, DBCom.ConNormLastannahmenDB)
            For Each Lev02Dr In dtLev02.Rows
                If dtLev02.Rows.Count <> 0 Then
                    Lev02MenuItem = Lev01MenuItem.MenuItems.Add(Lev02Dr("Lev02Text"))
                    Lev02ID = Lev02Dr("Lev02ID").ToString
                    strSQL = "SELECT * FROM " & mySheet & " WHERE (Lev01ID=" & Lev01ID & " AND Lev02ID=" & Lev02ID & " AND (Lev04ID = 1 OR (Lev04ID Is Null))) ORDER BY Lev03Text;"
                    dtLev03 = MyDBCom.DBCommands.getDataTableFromDB(strSQL, DBCom.ConNormLastannahmenDB)
                    For Each Lev03Dr In dtLev03.Rows
                        If dtLev03.Rows.Count <> 0 Then
                            Lev03MenuItem = Lev02MenuItem.MenuItems.Add(Lev03Dr("Lev03Text"))
                        End If
                    Next
                End If
            Next
        Next
    End Sub
End Class
