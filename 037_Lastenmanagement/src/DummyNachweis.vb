' Combines result matrices into extreme stresses for each result column. For each permutation
' column, each of the first three loads' magnitudes is scaled by its factor and weighted by row 9
' (sigma) or row 8 (tau) of that load's result matrix, and the terms are summed. Per column, the
' value of largest magnitude over all permutations is kept, together with the sums divided by W
' and A. The constructor only stores references; getStresses does all the work and writes
' semicolon-separated text files.
Imports System.IO

Public Class DummyNachweis
    Private debug As Boolean = False
    Dim l As Single = 500
    Private perm As Single(,)
    Private loads As Dictionary(Of Integer, Load)
    Private erg_list As New List(Of Single(,))
    ''' <summary>
    ''' Divisor turning summed sigma into the ratio kept in stresses row 2; A does the same for tau
    ''' in row 3.
    ''' </summary>
    Private W As Single = 512
    Private A As Single = 192
    Public Sub New(ByVal perm As Single(,), ByVal loads As Dictionary(Of Integer, Load), ByVal erg_list As List(Of Single(,)))
        If debug Then
            Console.WriteLine("Public Sub New(); DummyNachweis")
        End If
        Me.perm = perm
        Me.loads = loads
        Me.erg_list = erg_list
    End Sub
    ''' <summary>
    ''' Needs loads keys 0, 1 and 2, at least three perm rows, and result matrices with rows 8 and 9
    ''' and as many columns as erg_list(0); with no perm columns the lists stay empty and Max
    ''' throws.
    ''' </summary>
    Public Function getStresses() As Single(,)
        Dim upper As Integer
        Dim strPath As String = "D:\example_dev\software\test_box_fuer_vb\TestBox\"
        Dim strPerm As String
        Dim sw As StreamWriter = New StreamWriter(strPath + "protocol.txt")
        Dim swMTest As StreamWriter = New StreamWriter(strPath + "mtest.txt")
        Try
        ' The first result matrix's column count sets how many columns jj runs over and the width
        ' of stresses.
        upper = erg_list.Item(0).GetUpperBound(1)
        Dim stresses(4, upper) As Single
        Dim sigma_ges As Single = 0
        Dim tau_ges As Single = 0
        Dim sigma_ges_rat As Single = 0
        Dim tau_ges_rat As Single = 0

        Dim sigma_list As New List(Of Single)
        Dim tau_list As New List(Of Single)
        Dim sigma_list_rat As New List(Of Single)
        Dim tau_list_rat As New List(Of Single)
        Dim strOutputLine As String
        Dim strAusgabe As String

        Dim jj As Integer, i As Integer, j As Integer

        For jj = 0 To upper
            strAusgabe = jj.ToString() + ";"
            sigma_list.Clear()
            tau_list.Clear()
            sigma_list_rat.Clear()
            tau_list_rat.Clear()
            For i = 0 To perm.GetUpperBound(1)
                ' Example: factors 1.35, 1.5 and 0, magnitudes 2, 4 and 5, and row-9 values 10, 3
                ' and 7 give 1.35*2*10 + 1.5*4*3 + 0 = 27 + 18 = 45.
                sigma_ges = perm(0, i) * loads.Item(0).mag * erg_list.Item(loads.Item(0).erg)(9, jj) + perm(1, i) * loads.Item(1).mag * erg_list.Item(loads.Item(1).erg)(9, jj) + perm(2, i) * loads.Item(2).mag * erg_list.Item(loads.Item(2).erg)(9, jj)
                tau_ges = perm(0, i) * loads.Item(0).mag * erg_list.Item(loads.Item(0).erg)(8, jj) + perm(1, i) * loads.Item(1).mag * erg_list.Item(loads.Item(1).erg)(8, jj) + perm(2, i) * loads.Item(2).mag * erg_list.Item(loads.Item(2).erg)(8, jj)
                sigma_ges_rat = sigma_ges / W
                tau_ges_rat = tau_ges / A

                sigma_list.Add(sigma_ges)
                tau_list.Add(tau_ges)
                sigma_list_rat.Add(sigma_ges_rat)
                tau_list_rat.Add(tau_ges_rat)

                strAusgabe = strAusgabe + sigma_ges.ToString() + ";"
            Next
            swMTest.WriteLine(strAusgabe)

            strOutputLine = jj.ToString() + ";" + sigma_list.Max.ToString() + ";" + sigma_list.Min.ToString() + ";" + tau_list.Max.ToString() + ";" + tau_list.Min.ToString() + ";" + _
            sigma_list_rat.Max.ToString() + ";" + sigma_list_rat.Min.ToString() + ";" + tau_list_rat.Max.ToString() + ";" + tau_list_rat.Min.ToString() + ";" + _
            sigma_list.IndexOf(sigma_list.Max).ToString() + ";" + sigma_list.IndexOf(sigma_list.Min).ToString()
            ' Keeps the extreme with the larger absolute value: max 30 and min -45 store -45; a
            ' tie such as 30 and -30 stores the min, because the test is strict.
            If Math.Abs(sigma_list.Max) > Math.Abs(sigma_list.Min) Then
                stresses(0, jj) = sigma_list.Max
            Else
                stresses(0, jj) = sigma_list.Min
            End If

            If Math.Abs(tau_list.Max) > Math.Abs(tau_list.Min) Then
                stresses(1, jj) = tau_list.Max
            Else
                stresses(1, jj) = tau_list.Min
            End If

            If Math.Abs(sigma_list_rat.Max) > Math.Abs(sigma_list_rat.Min) Then
                stresses(2, jj) = sigma_list_rat.Max
            Else
                stresses(2, jj) = sigma_list_rat.Min
            End If


            If Math.Abs(tau_list_rat.Max) > Math.Abs(tau_list_rat.Min) Then
                stresses(3, jj) = tau_list_rat.Max
            Else
                stresses(3, jj) = tau_list_rat.Min
            End If

            sw.WriteLine(strOutputLine)


        Next
        Dim swPerm As StreamWriter = New StreamWriter(strPath + "perm.txt")
        ' perm.txt gets one line per permutation column: its index, then that column's factor in
        ' every row.
        For i = 0 To perm.GetUpperBound(1)
            strPerm = i.ToString()
            For j = 0 To perm.GetUpperBound(0)
                strPerm = strPerm + ";" + perm(j, i).ToString()
            Next
            swPerm.WriteLine(strPerm)
        Next
        swMTest.Flush()
        swMTest.Close()
        sw.Flush()
        sw.Close()
        swPerm.Flush()
        swPerm.Close()
        Return stresses
        Finally
            swMTest.Dispose()
            sw.Dispose()
        End Try
    End Function
End Class
