''' <summary>
''' Filters the columns of a Single matrix, keeping only the columns that pass one named rule. Rows
''' are loads, addressed by Load.ind or by raw row numbers, and each column is a candidate.
''' apply_rule uses the rule string to pick a check, and that check rebuilds the shared cols list
''' with the column indexes to drop. del_cols then copies the remaining columns into a narrower
''' matrix. A check must always run before del_cols, because del_cols reads cols, and an unmatched
''' rule string leaves cols as the previous call set it.
''' </summary>
Public Class Rule

    Dim debug As Boolean = False

    Friend ind As Integer
    Dim name As String
    Dim glob As Boolean
    Dim rule As String

    ''' <summary>
    ''' Rule parameters: two row indexes for and and nand, one for subset, group or origin indexes
    ''' for the g_ and o_ rules, and a count then a value for height; they are converted with CInt
    ''' where integers are needed.
    ''' </summary>
    Dim ar() As Single

    ''' <summary>
    ''' Column indexes marked for removal by the last check; del_cols reads this list to size and
    ''' fill its result.
    ''' </summary>
    Dim cols As List(Of Integer)

    Sub New(ByVal ind As Integer, ByVal name As String, ByVal glob As Boolean, ByVal rule As String, ByVal ar() As Single)
        Me.ind = ind
        Me.name = name
        Me.glob = glob
        Me.rule = rule
        Me.ar = ar
    End Sub

    ''' <summary>
    ''' Returns a new matrix instead of editing mat; the row count stays the same and only columns
    ''' are removed.
    ''' </summary>
    Friend Function apply_rule(ByVal mat(,) As Single,
                               ByRef loads As Dictionary(Of Integer, Load)) As Single(,)
        Select Case rule
            Case "and"
                rulel_and(CInt(ar(0)), CInt(ar(1)), mat)
            Case "g_and"
                ruleg_and(ar, mat, loads)
            Case "nand"
                rulel_nand(CInt(ar(0)), CInt(ar(1)), mat)
            Case "g_nand"
                ruleg_nand(ar, mat, loads)
            Case "subset"
                rulel_subset(CInt(ar(0)), mat)
            Case "g_subset"
                ruleg_subset(ar, mat, loads)
            Case "o_subset"
                ruleo_subset(ar, mat, loads)
            Case "height"
                rule_height(CInt(ar(0)), ar(1), mat, loads)
            Case "g_sync"
                ruleg_sync_val(mat, loads)
            Case "g_sync_15"
                ruleg_sync_15(mat, loads)
            Case "multi_entry"
                multi_entry(mat)
            Case "zero_out"
                zero_out(mat)
        End Select
        Return del_cols(mat)
    End Function

    Dim sw_mat As System.IO.StreamWriter
    Dim sw_cols As System.IO.StreamWriter
    Dim sw_tmp As System.IO.StreamWriter

    ''' <summary>
    ''' Precondition: cols holds distinct, in-range column indexes, because the result width is the
    ''' old width minus cols.Count. Example: 5 columns with cols {1,3} give max2 = 2, and columns 0,
    ''' 2 and 4 become 0, 1 and 2.
    ''' </summary>
    Private Function del_cols(ByRef mat(,) As Single) As Single(,)
        Dim ind As Integer
        Dim max1 As Integer = mat.GetUpperBound(0)
        Dim max2 As Integer = mat.GetUpperBound(1) - cols.Count
        Dim strRow As String

        Dim newmat(max1, max2) As Single

        ind = 0

        ' Each dump line is one column, listing its row values separated by semicolons; the file
        ' is overwritten on every call.
        sw_mat = New System.IO.StreamWriter(System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) + "\mat.txt")
        For ind = 0 To mat.GetUpperBound(1)
            strRow = " "
            For ind2 = 0 To mat.GetUpperBound(0)
                strRow += mat(ind2, ind) & "; "
            Next
            sw_mat.WriteLine(strRow)
        Next
        sw_mat.Close()

        ' Writes the dropped column indexes, one per line.
        sw_cols = New System.IO.StreamWriter(System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) + "\col.txt")
        For Each i As Integer In cols
            sw_cols.WriteLine(i.ToString)
        Next
        sw_cols.Close()

        ' ind now counts the next free column in newmat, so kept columns keep their original
        ' order.
        ind = 0
        For ind3 = 0 To mat.GetUpperBound(1)
            If Not cols.Contains(ind3) Then
                For ind2 = 0 To max1
                    newmat(ind2, ind) = mat(ind2, ind3)
                Next
                ind += 1
            End If
        Next

        ' Dumps the filtered matrix in the same column-per-line layout as mat.txt.
        sw_tmp = New System.IO.StreamWriter(System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) + "\tmp.txt")
        For ind = 0 To newmat.GetUpperBound(1)
            strRow = " "
            For ind2 = 0 To newmat.GetUpperBound(0)
                strRow += newmat(ind2, ind) & "; "
            Next
            sw_tmp.WriteLine(strRow)
        Next
        sw_tmp.Close()

        Return newmat
    End Function

    ''' <summary>
    ''' Keeps only the columns where rows i and j are both positive; a zero or negative entry in
    ''' either row drops the column.
    ''' </summary>
    Private Sub rulel_and(ByVal i As Integer,
                          ByVal j As Integer,
                          ByRef mat(,) As Single)
        cols = New List(Of Integer)
        For k = 0 To mat.GetUpperBound(1)
            If Not (mat(i, k) > 0 And mat(j, k) > 0) Then
                cols.Add(k)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Drops a column if any load whose group is listed in ar has a zero there; negative entries
    ''' count as present, since only equality with 0 is tested.
    ''' </summary>
    Private Sub ruleg_and(ByVal ar() As Single,
                             ByRef mat(,) As Single,
                             ByRef loads As Dictionary(Of Integer, Load))
        Dim gr As Integer
        Dim del As Boolean

        Dim groups As New List(Of Integer)
        For k = 0 To (ar.Count - 1)
            groups.Add(CInt(ar(k)))
        Next

        cols = New List(Of Integer)
        For ind2 = 0 To mat.GetUpperBound(1)
            del = False
            For Each i As Load In loads.Values
                If groups.Contains(i.group) Then
                    gr = CInt(mat(i.ind, ind2))
                    If mat(i.ind, ind2) = 0 Then del = True
                End If
            Next
            If del Then cols.Add(ind2)
        Next
    End Sub

    ''' <summary>
    ''' Opposite of rulel_and: drops a column where rows i and j are both positive, so at most one
    ''' of the two may be active.
    ''' </summary>
    Private Sub rulel_nand(ByVal i As Integer,
                        ByVal j As Integer,
                        ByRef mat(,) As Single)
        cols = New List(Of Integer)
        For k = 0 To mat.GetUpperBound(1)
            If mat(i, k) > 0 And mat(j, k) > 0 Then
                cols.Add(k)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Allows active (positive) loads from only one of the listed groups per column. delgr records
    ''' the group of the first active load met, and any active load of a different listed group sets
    ''' del. Example: groups {1,2} with active loads of groups 1, 1 and 2 give del = True, while
    ''' three active loads of group 1 keep the column.
    ''' </summary>
    Private Sub ruleg_nand(ByVal ar() As Single,
                           ByRef mat(,) As Single,
                           ByRef loads As Dictionary(Of Integer, Load))
        Dim gr As Integer

        Dim del As Boolean
        Dim groups As New List(Of Integer)
        Dim delgr As New List(Of Integer)

        For k = 0 To (ar.Count - 1)
            groups.Add(CInt(ar(k)))
        Next

        cols = New List(Of Integer)
        For ind2 = 0 To mat.GetUpperBound(1)
            del = False
            delgr.Clear()
            For Each i As Load In loads.Values
                If groups.Contains(i.group) And mat(i.ind, ind2) > 0 Then
                    If delgr.Contains(i.group) Or delgr.Count = 0 Then
                        delgr.Add(i.group)
                    Else
                        del = True
                    End If
                    gr = CInt(mat(i.ind, ind2))
                End If
            Next
            If del Then cols.Add(ind2)
        Next
    End Sub

    ''' <summary>
    ''' Keeps only the columns where row i is nonzero.
    ''' </summary>
    Private Sub rulel_subset(ByVal i As Integer,
                          ByRef mat(,) As Single)
        cols = New List(Of Integer)
        For k = 0 To mat.GetUpperBound(1)
            If mat(i, k) = 0 Then
                cols.Add(k)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Drops a column if any load of a listed group is zero there, which selects the same columns
    ''' as ruleg_and.
    ''' </summary>
    Private Sub ruleg_subset(ByVal ar() As Single,
                          ByRef mat(,) As Single,
                          ByRef loads As Dictionary(Of Integer, Load))


        Dim gr As Integer
        Dim del As Boolean
        Dim groups As New List(Of Integer)
        For k = 0 To (ar.Count - 1)
            groups.Add(CInt(ar(k)))
        Next

        cols = New List(Of Integer)
        For ind2 = 0 To mat.GetUpperBound(1)
            del = False
            For Each i As Load In loads.Values
                gr = CInt(mat(i.ind, ind2))
                If groups.Contains(i.group) And mat(i.ind, ind2) = 0 Then del = True
            Next
            If del Then cols.Add(ind2)
        Next
    End Sub
    ''' <summary>
    ''' Like ruleg_subset, but picks loads by the index of their origin rather than by their group.
    ''' </summary>
    Private Sub ruleo_subset(ByVal ar() As Single,
                             ByRef mat(,) As Single,
                             ByRef loads As Dictionary(Of Integer, Load))


        Dim del As Boolean
        Dim groups As New List(Of Integer)
        For k = 0 To (ar.Count - 1)
            groups.Add(CInt(ar(k)))
        Next

        cols = New List(Of Integer)
        For ind2 = 0 To mat.GetUpperBound(1)
            del = False
            For Each i As Load In loads.Values
                If groups.Contains(i.origin.ind) And mat(i.ind, ind2) = 0 Then del = True
            Next
            If del Then cols.Add(ind2)
        Next
    End Sub

    ''' <summary>
    ''' Drops a column in which more than n entries equal val exactly. Example: n = 2 and val = 1.5
    ''' with a column holding 1.5 three times gives cnt = 3 &gt; 2, so the column is dropped.
    ''' </summary>
    Private Sub rule_height(ByVal n As Integer,
                            ByVal val As Single,
                            ByRef mat(,) As Single,
                            ByRef dict As Dictionary(Of Integer, Load))
        cols = New List(Of Integer)
        For ind3 = 0 To mat.GetUpperBound(1)
            Dim cnt As Single = 0
            For ind2 = 0 To mat.GetUpperBound(0)
                If mat(ind2, ind3) = val Then
                    cnt += 1
                End If
            Next
            If cnt > n Then
                cols.Add(ind3)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Drops a column when two loads with the same group and the same origin index hold different
    ''' values there. Loads are looked up with the row number as dictionary key, so loads needs a
    ''' key for every row number compared, counting from 0.
    ''' </summary>
    Private Sub ruleg_sync_val(ByRef mat(,) As Single,
                               ByRef loads As Dictionary(Of Integer, Load))
        cols = New List(Of Integer)
        For ind3 = 0 To mat.GetUpperBound(1)
            Dim log_OK As Boolean = True
            For ind = 0 To mat.GetUpperBound(0) - 2
                For ind2 = ind + 1 To mat.GetUpperBound(0) - 1
                    If loads(ind).group = loads(ind2).group And Not (mat(ind, ind3) = mat(ind2, ind3)) And
                            loads(ind).origin.getInd = loads(ind2).origin.getInd Then
                        log_OK = False
                    End If
                Next
            Next
            If Not log_OK Then
                cols.Add(ind3)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Drops a column when two loads from different groups both hold exactly 1.5 there; pairs from
    ''' the same group at 1.5 are allowed. Row numbers again serve as dictionary keys.
    ''' </summary>
    Private Sub ruleg_sync_15(ByRef mat(,) As Single,
                              ByRef loads As Dictionary(Of Integer, Load))
        cols = New List(Of Integer)
        For ind3 = 0 To mat.GetUpperBound(1)
            Dim log_OK As Boolean = True
            For ind = 0 To mat.GetUpperBound(0) - 2
                For ind2 = ind + 1 To mat.GetUpperBound(0) - 1
                    If Not (loads(ind).group = loads(ind2).group) And mat(ind, ind3) = 1.5 And mat(ind2, ind3) = 1.5 Then
                        log_OK = False
                    End If
                Next
            Next
            If Not log_OK Then
                cols.Add(ind3)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Removes duplicate columns and keeps the last copy: column ind is dropped if some later
    ''' column matches it in every row. Example: identical columns 0, 2 and 4 drop 0 (it matches 2)
    ''' and 2 (it matches 4), while 4 has no later column and stays.
    ''' </summary>
    Private Sub multi_entry(ByRef mat(,) As Single)
        cols = New List(Of Integer)
        For ind = 0 To mat.GetUpperBound(1)
            Dim mult As Boolean = True
            For ind_o = ind + 1 To mat.GetUpperBound(1)
                Dim diff As Boolean = False
                For ind_i = 0 To mat.GetUpperBound(0)
                    If mat(ind_i, ind) <> mat(ind_i, ind_o) Then diff = True
                Next
                If Not diff And Not cols.Contains(ind_o) Then
                    mult = False
                End If
            Next
            If Not mult Then
                cols.Add(ind)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Drops an all-zero column only when at least one later column exists, because the zero test
    ''' runs inside the loop over later columns; the last column is kept even if all its entries are
    ''' zero. Writes a marker line and each index pair to the console.
    ''' </summary>
    Private Sub zero_out(ByRef mat(,) As Single)
        Console.WriteLine("blablub")
        cols = New List(Of Integer)
        For ind = 0 To mat.GetUpperBound(1)
            Dim mult As Boolean = True
            For ind_o = ind + 1 To mat.GetUpperBound(1)
                Console.WriteLine(ind.ToString + "," + ind_o.ToString)
                Dim diff As Boolean = False
                For ind_i = 0 To mat.GetUpperBound(0)
                    ' Only column ind is tested here; ind_o just makes the test run once per later
                    ' column.
                    If mat(ind_i, ind) <> 0 Then diff = True
                Next
                If Not diff And Not cols.Contains(ind_o) Then
                    mult = False
                End If
            Next
            If Not mult Then
                cols.Add(ind)
            End If
        Next
    End Sub

End Class
