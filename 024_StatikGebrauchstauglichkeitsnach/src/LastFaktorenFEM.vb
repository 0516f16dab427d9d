''' <summary>
''' Supplies four fixed tables of load factors, each as a list of 18 rows with four Single values
''' per row. Each property builds its table anew on every read, so a caller can change the returned
''' lists without affecting later reads or other callers. Within every row the first value equals
''' the row's position, 0 to 17, and the second is 0. The third and fourth values vary by row. The
''' last three properties return identical numbers row for row. The first property differs from them
''' only in rows 0 to 4.
''' </summary>
Public Class LastFaktorenFEM
    ''' <summary>
    ''' Declares no As clause, so under Visual Basic rules callers receive an Object and must
    ''' convert it to List(Of List(Of Single)) before indexing rows or columns.
    ''' </summary>
    Public ReadOnly Property LastFaktoren_charakt_A
        Get
            ' A new outer list on each Get means repeated reads return separate but equal tables,
            ' and building one costs 18 small allocations.
            Dim faktoren As New List(Of List(Of Single))
            ' In this table, row 0 is all zeros, so scaling by its third or fourth value gives
            ' zero.
            faktoren.Add(New List(Of Single)(New Single() {0, 0, 0, 0}))
            faktoren.Add(New List(Of Single)(New Single() {1, 0, 1, 0}))
            faktoren.Add(New List(Of Single)(New Single() {2, 0, 1, 0}))
            ' Worked lookup: converting the result and reading element 3 gives {3, 0, 1, 0.2}, so
            ' the third value is 1 and the fourth is 0.2. Rows 1, 2 and 4 instead carry 1 and 0.
            faktoren.Add(New List(Of Single)(New Single() {3, 0, 1, 0.2}))
            faktoren.Add(New List(Of Single)(New Single() {4, 0, 1, 0}))
            ' From row 5 to row 17, this table matches the other three properties value for value,
            ' so a change here must be repeated there to keep them equal.
            faktoren.Add(New List(Of Single)(New Single() {5, 0, 1.5, 1.05}))
            faktoren.Add(New List(Of Single)(New Single() {6, 0, 1.5, 1.05}))
            faktoren.Add(New List(Of Single)(New Single() {7, 0, 1.5, 1.05}))
            faktoren.Add(New List(Of Single)(New Single() {8, 0, 1.5, 1.05}))
            ' Row 9 is the only row in any table whose third and fourth values are both 1.5.
            faktoren.Add(New List(Of Single)(New Single() {9, 0, 1.5, 1.5}))
            faktoren.Add(New List(Of Single)(New Single() {10, 0, 1.5, 1.05}))
            faktoren.Add(New List(Of Single)(New Single() {11, 0, 1.5, 1.05}))
            ' Rows 4 and 12 have a fourth value of 0 in the second, third and fourth tables, and
            ' here both rows do too.
            faktoren.Add(New List(Of Single)(New Single() {12, 0, 1.5, 0}))
            faktoren.Add(New List(Of Single)(New Single() {13, 0, 1.5, 1.05}))
            faktoren.Add(New List(Of Single)(New Single() {14, 0, 1.5, 1.2}))
            faktoren.Add(New List(Of Single)(New Single() {15, 0, 1.5, 1.05}))
            faktoren.Add(New List(Of Single)(New Single() {16, 0, 1.5, 1.05}))
            faktoren.Add(New List(Of Single)(New Single() {17, 0, 1.5, 1.2}))
            ' Exactly 18 rows are returned, so valid row indexes are 0 to 17 and any higher index
            ' raises an ArgumentOutOfRangeException.
            Return faktoren
        End Get
    End Property
    ''' <summary>
    ''' Its rows 0 to 4 differ from the first property's, starting from a third value of 0.9 or 1.5
    ''' and a nonzero fourth value in all but row 4.
    ''' </summary>
    Public ReadOnly Property LastFaktoren_charakt_B
        Get
            Dim faktoren As New List(Of List(Of Single))
            ' Row 0 here has a third value of 0.9 and a fourth of 1.35, unlike the all-zero row 0
            ' of the first table.
            faktoren.Add(New List(Of Single)(New Single() {0, 0, 0.9, 1.35}))
            faktoren.Add(New List(Of Single)(New Single() {1, 0, 1.5, 0.9}))
            faktoren.Add(New List(Of Single)(New Single() {2, 0, 1.5, 0.75}))
            faktoren.Add(New List(Of Single)(New Single() {3, 0, 1.5, 1.05}))
            faktoren.Add(New List(Of Single)(New Single() {4, 0, 1.5, 0}))
            faktoren.Add(New List(Of Single)(New Single() {5, 0, 1.5, 1.05}))
            faktoren.Add(New List(Of Single)(New Single() {6, 0, 1.5, 1.05}))
            faktoren.Add(New List(Of Single)(New Single() {7, 0, 1.5, 1.05}))
            faktoren.Add(New List(Of Single)(New Single() {8, 0, 1.5, 1.05}))
            faktoren.Add(New List(Of Single)(New Single() {9, 0, 1.5, 1.5}))
            faktoren.Add(New List(Of Single)(New Single() {10, 0, 1.5, 1.05}))
            faktoren.Add(New List(Of Single)(New Single() {11, 0, 1.5, 1.05}))
            faktoren.Add(New List(Of Single)(New Single() {12, 0, 1.5, 0}))
            faktoren.Add(New List(Of Single)(New Single() {13, 0, 1.5, 1.05}))
            faktoren.Add(New List(Of Single)(New Single() {14, 0, 1.5, 1.2}))
            faktoren.Add(New List(Of Single)(New Single() {15, 0, 1.5, 1.05}))
            faktoren.Add(New List(Of Single)(New Single() {16, 0, 1.5, 1.05}))
            faktoren.Add(New List(Of Single)(New Single() {17, 0, 1.5, 1.2}))
            Return faktoren
        End Get
    End Property
    ''' <summary>
    ''' Returns the same 18 rows as LastFaktoren_charakt_B, built separately, so editing one table
    ''' does not change the other.
    ''' </summary>
    Public ReadOnly Property LastFaktoren_QuasiStaendig
        Get
            Dim faktoren As New List(Of List(Of Single))
            faktoren.Add(New List(Of Single)(New Single() {0, 0, 0.9, 1.35}))
            faktoren.Add(New List(Of Single)(New Single() {1, 0, 1.5, 0.9}))
            faktoren.Add(New List(Of Single)(New Single() {2, 0, 1.5, 0.75}))
            faktoren.Add(New List(Of Single)(New Single() {3, 0, 1.5, 1.05}))
            faktoren.Add(New List(Of Single)(New Single() {4, 0, 1.5, 0}))
            faktoren.Add(New List(Of Single)(New Single() {5, 0, 1.5, 1.05}))
            faktoren.Add(New List(Of Single)(New Single() {6, 0, 1.5, 1.05}))
            faktoren.Add(New List(Of Single)(New Single() {7, 0, 1.5, 1.05}))
            faktoren.Add(New List(Of Single)(New Single() {8, 0, 1.5, 1.05}))
            faktoren.Add(New List(Of Single)(New Single() {9, 0, 1.5, 1.5}))
            faktoren.Add(New List(Of Single)(New Single() {10, 0, 1.5, 1.05}))
            faktoren.Add(New List(Of Single)(New Single() {11, 0, 1.5, 1.05}))
            faktoren.Add(New List(Of Single)(New Single() {12, 0, 1.5, 0}))
            faktoren.Add(New List(Of Single)(New Single() {13, 0, 1.5, 1.05}))
            faktoren.Add(New List(Of Single)(New Single() {14, 0, 1.5, 1.2}))
            faktoren.Add(New List(Of Single)(New Single() {15, 0, 1.5, 1.05}))
            faktoren.Add(New List(Of Single)(New Single() {16, 0, 1.5, 1.05}))
            faktoren.Add(New List(Of Single)(New Single() {17, 0, 1.5, 1.2}))
            Return faktoren
        End Get
    End Property
    ''' <summary>
    ''' Holds the same values as the two properties above it, again built as a new list on each
    ''' read.
    ''' </summary>
    Public ReadOnly Property LastFaktoren_Schwingung
        Get
            Dim faktoren As New List(Of List(Of Single))
            faktoren.Add(New List(Of Single)(New Single() {0, 0, 0.9, 1.35}))
            faktoren.Add(New List(Of Single)(New Single() {1, 0, 1.5, 0.9}))
            faktoren.Add(New List(Of Single)(New Single() {2, 0, 1.5, 0.75}))
            faktoren.Add(New List(Of Single)(New Single() {3, 0, 1.5, 1.05}))
            faktoren.Add(New List(Of Single)(New Single() {4, 0, 1.5, 0}))
            faktoren.Add(New List(Of Single)(New Single() {5, 0, 1.5, 1.05}))
            faktoren.Add(New List(Of Single)(New Single() {6, 0, 1.5, 1.05}))
            faktoren.Add(New List(Of Single)(New Single() {7, 0, 1.5, 1.05}))
            faktoren.Add(New List(Of Single)(New Single() {8, 0, 1.5, 1.05}))
            faktoren.Add(New List(Of Single)(New Single() {9, 0, 1.5, 1.5}))
            faktoren.Add(New List(Of Single)(New Single() {10, 0, 1.5, 1.05}))
            faktoren.Add(New List(Of Single)(New Single() {11, 0, 1.5, 1.05}))
            faktoren.Add(New List(Of Single)(New Single() {12, 0, 1.5, 0}))
            faktoren.Add(New List(Of Single)(New Single() {13, 0, 1.5, 1.05}))
            faktoren.Add(New List(Of Single)(New Single() {14, 0, 1.5, 1.2}))
            faktoren.Add(New List(Of Single)(New Single() {15, 0, 1.5, 1.05}))
            faktoren.Add(New List(Of Single)(New Single() {16, 0, 1.5, 1.05}))
            ' The last row, index 17, has a third value of 1.5 and a fourth value of 1.2, the same
            ' as row 14 in every table.
            faktoren.Add(New List(Of Single)(New Single() {17, 0, 1.5, 1.2}))
            Return faktoren
        End Get
    End Property



End Class
