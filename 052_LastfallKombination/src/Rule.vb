' Selects matrix columns to drop by a rule named "and", "subset", "nand" or "height". Each rule_
' helper replaces cols with the indices of the columns that fail its test. del_cols then copies
' the other columns into a narrower array, so a helper must run first, because cols is Nothing
' until one sets it.
Imports System.Console
Public Class Rule
    Dim debug As Boolean = False
    Private ind As Integer
    Private name As String
    Private glob As Boolean
    Private rule As String
    Private ar As Single()
    Private cols As List(Of Integer)
    Public Sub New(ByVal ind As Integer, ByVal name As String, ByVal glob As Boolean, ByVal rule As String, ByVal ar As Single())
        If debug Then WriteLine("Public Sub New(); Rule")
        Me.ind = ind
        Me.name = name
        Me.glob = glob
        Me.rule = rule
        Me.ar = ar
    End Sub
    Public Function apply_rule(ByVal mat As Single(,)) As Single(,)
        If debug Then WriteLine("Public Function apply_rule(); Rule")
        Select Case rule
            Case "and"
            Case "subset"
            Case "nand"
            Case "height"
        End Select
    End Function
    Private Function del_cols(ByRef mat As Single(,)) As Single(,)
        ' Keeps every row, and the width is the original minus the dropped ones: with 5 columns
        ' and cols {1,3}, the upper bound is 2, giving three columns.
        Dim i, j As Integer, buff(mat.GetUpperBound(0), mat.GetUpperBound(1) - cols.Count) As Single
        j = 0
        For i = 0 To mat.GetUpperBound(1)
            If Not cols.Contains(i) Then
                For lop = 0 To mat.GetUpperBound(0)
                    buff(lop, j) = mat(lop, i)
                Next
                ' j advances only for kept columns, so they stay in their original order.
                j += 1
            End If
        Next
        Return buff
    End Function
    Private Sub rule_and(ByVal i As Integer, ByVal j As Integer, ByRef mat As Single(,))
        Dim lop As Integer
        cols = New List(Of Integer)
        For lop = 0 To mat.GetUpperBound(1)
            ' With row i (1,0,2) and row j (3,4,0), columns 1 and 2 are dropped because both rows
            ' are not positive there.
            If Not (mat(i, lop) > 0 And mat(j, lop) > 0) Then
                cols.Add(lop)
            End If
        Next
    End Sub
    Private Sub rule_subset(ByVal i As Integer, ByRef mat As Single(,))
        Dim lop As Integer
        cols = New List(Of Integer)
        For lop = 0 To mat.GetUpperBound(1)
            ' Only exact zeros in row i drop a column; negative values are kept.
            If mat(i, lop) = 0 Then
                cols.Add(lop)
            End If
        Next
    End Sub
    Private Sub rule_height(ByVal n As Integer, ByVal val As Single, ByRef mat As Single(,))
        Dim lop, lap As Integer
        Dim e As Single
        cols = New List(Of Integer)
        For lop = 0 To mat.GetUpperBound(1)
            e = 0
            For lap = 0 To mat.GetUpperBound(0)
                If mat(lap, lop) = val Then e += 1
                ' With n=1, val=0 and column (0,0,5), the second zero makes e=2, so the column is
                ' added once.
                If e > n AndAlso Not cols.Contains(lop) Then cols.Add(lop)
            Next
        Next
    End Sub

    Private Sub rule_nand(ByVal i As Integer, ByVal j As Integer, ByRef mat As Single(,))
        Dim lop As Integer
        cols = New List(Of Integer)
        For lop = 0 To mat.GetUpperBound(1)
            ' This is the reverse of rule_and: it drops the columns where both rows are positive.
            If mat(i, lop) > 0 And mat(j, lop) > 0 Then
                cols.Add(lop)
            End If
        Next
    End Sub
End Class
