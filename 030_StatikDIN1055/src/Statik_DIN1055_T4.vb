Imports System.Math

''' <summary>
''' Wind loads to DIN 1055-4 for the parameter-structure callers: velocity pressure q by wind zone,
''' site and height band, and the external pressure coefficients of Tab_DIN1055_cp. Same rules as
''' Statik_DIN1055_T4Iso.
''' </summary>
Public Class Statik_DIN1055_T4

    ''' <summary>
    ''' q in kN/m² for WLZ 1-4, StandortID (1 inland, 2 coast, 3 North Sea islands) and the height
    ''' band hID (1: h ≤ 10 m, 2: ≤ 18 m, 3: ≤ 25 m). Combinations without a value return 0.
    ''' </summary>
    Public Shared Function get_Geschwindigkeitsdruck(ByVal WLZ As Integer, ByVal StandortID As Integer, ByVal hID As Integer) As Single
        Dim Werte() As Single
        Select Case WLZ
            Case 1
                Werte = {0.5, 0.65, 0.75}
            Case 2
                Werte = If(StandortID = 1, New Single() {0.65, 0.8, 0.9}, New Single() {0.85, 1, 1.1})
            Case 3
                Werte = If(StandortID = 1, New Single() {0.8, 0.95, 1.1}, New Single() {1.05, 1.2, 1.3})
            Case 4
                Select Case StandortID
                    Case 1
                        Werte = {0.95, 1.15, 1.3}
                    Case 2
                        Werte = {1.25, 1.4, 1.55}
                    Case 3
                        Werte = {1.4, 0, 0}
                    Case Else
                        Return 0
                End Select
            Case Else
                Return 0
        End Select
        If hID < 1 Or hID > 3 Then Return 0
        Return Werte(hID - 1)
    End Function

    ''' <summary>
    ''' Interpolates c_pe,10 and c_pe,1 of the 11 roof zones linearly by pitch DN (gable roof
    ''' DachFormID 0, mono-pitch 1) and derives Druck, Sog, Rand, Eck and Normal as T4Iso does.
    ''' </summary>
    Public Shared Sub get_cpe_Werte(ByVal DN As Single, ByVal DachFormID As Integer, ByRef cp As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterWindbeiwerte, ByVal DBCom As MyDBCom.DBCommands)
        Dim z As Integer
        Dim dt As DataTable = MyDBCom.DBCommands.getDataTableFromDB("SELECT * FROM Tab_DIN1055_cp WHERE Dachform=" & DachFormID & " ORDER BY DN;", DBCom.ConNormDB)
        Dim drLast As DataRow = Nothing
        Dim drCur As DataRow = Nothing
        ReDim cp.c_pe01(10)
        ReDim cp.c_pe10(10)
        For Each drCur In dt.Rows
            If drCur("DN") >= DN Then Exit For
            drLast = drCur
        Next
        If drCur Is Nothing Then Exit Sub
        For z = 0 To 10
            If drLast Is Nothing Or drLast Is drCur Then
                cp.c_pe10(z) = drCur("c_pe" & z & "_10")
                cp.c_pe01(z) = drCur("c_pe" & z & "_01")
            Else
                cp.c_pe10(z) = Interpoliere(drLast, drCur, "c_pe" & z & "_10", DN, True)
                cp.c_pe01(z) = Interpoliere(drLast, drCur, "c_pe" & z & "_01", DN, False)
            End If
        Next
        With cp
            Select Case DachFormID
                Case 0 'Sattel
                    .Normal = MinWert(.c_pe01, 2, 3, 7, 8)
                    .Rand = MinWert(.c_pe01, 1, 2, 3, 4, 6, 7, 8)
                    .Eck = MinWert(.c_pe01, 0, 2, 3, 4, 5, 8)
                Case 1 'Pult
                    .Normal = MinWert(.c_pe01, 2, 5, 9, 10)
                    .Rand = MinWert(.c_pe01, 1, 4, 8, 2, 5, 9, 10)
                    .Eck = MinWert(.c_pe01, 0, 2, 3, 5, 6, 7, 10)
            End Select
            ' Sog and Druck are the smallest and largest nonzero c_pe,10.
            .Sog = 0
            .Druck = 0
            For z = 0 To 10
                If .c_pe10(z) <> 0 And (.Sog = 0 Or .c_pe10(z) < .Sog) Then .Sog = .c_pe10(z)
                If .c_pe10(z) <> 0 And (.Druck = 0 Or .c_pe10(z) > .Druck) Then .Druck = .c_pe10(z)
            Next
        End With
    End Sub

    ''' <summary>
    ''' Between rows of equal sign the value is interpolated; across a sign change c_pe,10 takes
    ''' the larger and c_pe,1 the smaller value.
    ''' </summary>
    Private Shared Function Interpoliere(ByVal drLast As DataRow, ByVal drCur As DataRow, ByVal Spalte As String, ByVal DN As Single, ByVal Groesser As Boolean) As Single
        Dim wLast As Single = drLast(Spalte)
        Dim wCur As Single = drCur(Spalte)
        If Sign(wLast) = Sign(wCur) Then
            Return wLast + (wCur - wLast) * (DN - drLast("DN")) / (drCur("DN") - drLast("DN"))
        ElseIf Groesser Then
            Return Max(wCur, wLast)
        Else
            Return Math.Min(wCur, wLast)
        End If
    End Function

    Private Shared Function MinWert(ByVal Werte() As Single, ByVal ParamArray Index() As Integer) As Single
        Dim hp As Single = Werte(Index(0))
        For Each i As Integer In Index
            hp = Math.Min(hp, Werte(i))
        Next
        Return hp
    End Function

End Class
