' Looks up a wind velocity pressure from a fixed table and derives external pressure coefficients
' for a roof from a database table. The indexer q picks its value from a wind zone, a site
' category and a height band computed by HoehenID. set_cpe_Werte reads the rows for one roof form,
' fills the arrays c_pe01 and c_pe10 for the given pitch and stores the roof form. It then calls
' five private routines that reduce those arrays to the summary fields, so those fields only hold
' results after set_cpe_Werte has run.
Imports System.Math

Public Class Statik_DIN1055_T4Iso
    ''' <summary>
    ''' Written only through set_cpe_Werte: cpe_Rand, cpe_Eck and cpe_Normal are minima over c_pe01
    ''' entries chosen by roof form, while cpe_Sog and cpe_Druck are the smallest and largest
    ''' nonzero c_pe10 entries.
    ''' </summary>
    Public cpe_Druck, cpe_Sog, cpe_Rand, cpe_Eck, cpe_Normal As Single
    ''' <summary>
    ''' Upper bound 10 gives indices 0 to 10, one per column pair c_pe{z}_01 and c_pe{z}_10 read
    ''' from the table.
    ''' </summary>
    Public c_pe01(10), c_pe10(10) As Single

    Public Sub New(ByVal CurDBControl As MyDBCom.DBManagement)
        'Dabei Bauteilhöhe von oben bis Nullebene und nicht Mittelebene des Satteldachs!!!
        MyDBControl = CurDBControl
        'Windlastvariation in Abhänigkeit der Bauteilhöhe
    End Sub
    Private MyDBControl As MyDBCom.DBManagement
    Private DachFormID As Integer
    ''' <summary>
    ''' Any combination not listed falls through to the default 0, for example a wind zone outside 1
    ''' to 4 or a site category other than 1 to 3 in zone 4. Zone 1 ignores the site category, and
    ''' zones 2 and 3 treat every category other than 1 alike. Example: WLZ 2, StandortID 2, hFirst
    ''' 15 gives band 2 and returns 1.
    ''' </summary>
    Default Public ReadOnly Property q(ByVal WLZ As Integer, ByVal StandortID As Integer, ByVal hFirst As Integer) As Single
        Get
            Select Case WLZ
                Case 1
                    Select Case HoehenID(hFirst)
                        Case 1
                            Return 0.5
                        Case 2
                            Return 0.65
                        Case 3
                            Return 0.75
                    End Select
                Case 2
                    If StandortID = 1 Then
                        Select Case HoehenID(hFirst)
                            Case 1
                                Return 0.65
                            Case 2
                                Return 0.8
                            Case 3
                                Return 0.9
                        End Select
                    Else
                        Select Case HoehenID(hFirst)
                            Case 1
                                Return 0.85
                            Case 2
                                Return 1
                            Case 3
                                Return 1.1
                        End Select
                    End If
                Case 3
                    If StandortID = 1 Then
                        Select Case HoehenID(hFirst)
                            Case 1
                                Return 0.8
                            Case 2
                                Return 0.95
                            Case 3
                                Return 1.1
                        End Select
                    Else
                        Select Case HoehenID(hFirst)
                            Case 1
                                Return 1.05
                            Case 2
                                Return 1.2
                            Case 3
                                Return 1.3
                        End Select
                    End If
                Case 4
                    Select Case StandortID
                        Case 1

                            Select Case HoehenID(hFirst)
                                Case 1
                                    Return 0.95
                                Case 2
                                    Return 1.15
                                Case 3
                                    Return 1.3
                            End Select
                        Case 2
                            Select Case HoehenID(hFirst)
                                Case 1
                                    Return 1.25
                                Case 2
                                    Return 1.4
                                Case 3
                                    Return 1.55
                            End Select
                        Case 3
                            Select Case HoehenID(hFirst)
                                Case 1
                                    Return 1.4
                                Case 2
                                    Return 0
                                Case 3
                                    Return 0
                            End Select
                    End Select
            End Select
        End Get
    End Property


    ''' <summary>
    ''' Rows come back sorted by DN ascending, and the scan stops at the first row whose DN reaches
    ''' DN_GRAD. If that is the first row its values are copied, so pitches below the lowest DN take
    ''' the lowest row. If DN_GRAD is above every DN, the last row is copied. Otherwise each column
    ''' is interpolated between the previous and the current row. An empty result leaves the arrays
    ''' unchanged, and the summary fields are recomputed from them anyway.
    ''' </summary>
    Public Sub set_cpe_Werte(ByVal DN_GRAD As Single, ByVal MyDachFormID As Integer)
        DachFormID = MyDachFormID
        Dim z As Integer
        Dim strSQL As String
        Dim idc_pe As Integer

        strSQL = "SELECT * FROM Tab_DIN1055_cp WHERE Dachform=" & DachFormID & " ORDER BY DN;"
        Dim dt As DataTable = MyDBControl.getDataTableFromDB(strSQL, MyDBControl.DB_HolzbauNorm)
        Dim cur_cpe01, cur_cpe10, last_cpe01, last_cpe10 As Single
        Dim drLast, drcur As DataRow


        drLast = Nothing
        For Each drcur In dt.Rows
            idc_pe = idc_pe + 1
            If drcur("DN") >= DN_GRAD Then
                If IsNothing(drLast) Then
                    For z = 0 To 10
                        c_pe10(z) = drcur("c_pe" & z & "_10")
                        c_pe01(z) = drcur("c_pe" & z & "_01")
                    Next
                Else
                    'Lineare InterpoLation
                    For z = 0 To 10
                        last_cpe10 = drLast("c_pe" & z & "_10")
                        cur_cpe10 = drcur("c_pe" & z & "_10")


                        ' Interpolation happens only between values of equal sign; Sign of 0 is 0,
                        ' so a zero next to a nonzero value also takes the else branch.
                        If Sign(last_cpe10) = Sign(cur_cpe10) Then
                            ' Example: previous row DN 15 with -0.9, current row DN 30 with -0.5,
                            ' DN_GRAD 20 gives -0.9 + 0.4 * 5 / 15, about -0.77.
                            c_pe10(z) = last_cpe10 + (cur_cpe10 - last_cpe10) * (DN_GRAD - drLast("DN")) / (drcur("DN") - drLast("DN"))
                        Else
                            ' With mixed signs c_pe10 keeps the larger value, so 0.2 and -0.3 give
                            ' 0.2.
                            c_pe10(z) = Math.Max(cur_cpe10, last_cpe10)
                        End If

                        last_cpe01 = drLast("c_pe" & z & "_01")
                        cur_cpe01 = drcur("c_pe" & z & "_01")

                        If Sign(last_cpe01) = Sign(cur_cpe01) Then
                            c_pe01(z) = last_cpe01 + (cur_cpe01 - last_cpe01) * (DN_GRAD - drLast("DN")) / (drcur("DN") - drLast("DN"))
                        Else
                            ' c_pe01 keeps the smaller value instead, so 0.2 and -0.3 give -0.3.
                            c_pe01(z) = Math.Min(cur_cpe01, last_cpe01)
                        End If
                    Next
                End If
                Exit For
            Else
                drLast = drcur
                ' idc_pe counts visited rows, so this runs only when the last row is still below
                ' DN_GRAD.
                If idc_pe = dt.Rows.Count Then 'letzer Wert in der Tabelle
                    For z = 0 To 10
                        c_pe10(z) = drcur("c_pe" & z & "_10")
                        c_pe01(z) = drcur("c_pe" & z & "_01")
                    Next
                End If
            End If
        Next
        ' Each routine reads only the arrays and DachFormID set above, so they must run after the
        ' loop.
        set_cpe_Normal()
        set_cpe_Rand()
        set_cpe_Eck()
        set_cpe_Sog()
        set_cpe_Druck()
    End Sub
    ''' <summary>
    ''' Minimum over a fixed set of c_pe01 indices that differs between roof forms 0 and 1; other
    ''' forms leave the field unchanged, as in the next two routines.
    ''' </summary>
    Private Sub set_cpe_Rand()
        Select Case DachFormID
            Case 0 'Sattel
                cpe_Rand = Min(c_pe01(1), c_pe01(2), c_pe01(3), c_pe01(4), c_pe01(6), c_pe01(7), c_pe01(8))

            Case 1 'Pult
                cpe_Rand = Min(c_pe01(1), c_pe01(4), c_pe01(8), c_pe01(2), c_pe01(5), c_pe01(9), c_pe01(10))
        End Select

    End Sub
    Private Sub set_cpe_Eck()
        Select Case DachFormID
            Case 0 'Sattel
                cpe_Eck = Min(c_pe01(0), c_pe01(2), c_pe01(3), c_pe01(4), c_pe01(5), c_pe01(8))
            Case 1 'Pult
                cpe_Eck = Min(c_pe01(0), c_pe01(2), c_pe01(3), c_pe01(5), c_pe01(6), c_pe01(7), c_pe01(10))
        End Select
    End Sub
    Private Sub set_cpe_Normal()

        Select Case DachFormID
            Case 0 'Sattel
                cpe_Normal = Min(c_pe01(2), c_pe01(3), c_pe01(7), c_pe01(8))

            Case 1 'Pult
                cpe_Normal = Min(c_pe01(2), c_pe01(5), c_pe01(9), c_pe01(10))
        End Select
    End Sub
    ''' <summary>
    ''' CurSubg starts at 0, takes the first nonzero entry and then any smaller nonzero one, so
    ''' zeros are skipped and an all-zero array gives 0. Example: 0, -0.6, 0.2, -1.1 gives -1.1.
    ''' </summary>
    Private Sub set_cpe_Sog()
        Dim z As Integer
        Dim CurSubg As Single
        For z = 0 To 10
            If c_pe10(z) <> 0 And CurSubg = 0 Then
                CurSubg = c_pe10(z)
            End If
            If c_pe10(z) <> 0 And CurSubg > c_pe10(z) Then
                CurSubg = c_pe10(z)
            End If
        Next
        cpe_Sog = CurSubg
    End Sub
    ''' <summary>
    ''' Mirror of set_cpe_Sog keeping the largest nonzero entry: 0, -0.6, 0.2, -1.1 gives 0.2, and
    ''' all-negative input such as -0.6, -1.1 gives -0.6.
    ''' </summary>
    Private Sub set_cpe_Druck()
        Dim z As Integer
        Dim CurSubg As Single
        For z = 0 To 10
            If c_pe10(z) <> 0 And CurSubg = 0 Then
                CurSubg = c_pe10(z)
            End If

            If c_pe10(z) <> 0 And CurSubg < c_pe10(z) Then
                CurSubg = c_pe10(z)
            End If
        Next
        cpe_Druck = CurSubg
    End Sub
    ''' <summary>
    ''' Inside this class this Min hides the imported Math.Min, so the multi-argument calls above
    ''' resolve here. The first element seeds the running minimum, so at least one argument is
    ''' required.
    ''' </summary>
    Private Function Min(ByVal ParamArray x() As Single) As Single
        Dim z As Integer
        Dim hp As Single = Val(x(LBound(x)))

        For z = LBound(x) To UBound(x)
            If Val(x(z)) < hp Then
                hp = Val(x(z))
            End If
        Next
        Return hp
    End Function

    ''' <summary>
    ''' Up to 10 gives band 1, above 10 up to 18 gives band 2, anything higher gives band 3; for
    ''' example, 12 gives 2.
    ''' </summary>
    Private Function HoehenID(ByVal CurHeight As Single) As Integer
        Select Case CurHeight
            Case Is <= 10
                Return 1
            Case Is <= 18
                Return 2
            Case Else
                Return 3
        End Select

    End Function

End Class
