Imports System.IO

''' <summary>
''' Holds loads, origins, rules, factors and the permutation matrix for one session. The setters
''' store the passed references without copying.
''' </summary>
Public Class LoadBean


    Private debug As Boolean = False
    Private sessionid As Integer
    Private loadfacs As Dictionary(Of Integer, List(Of Single))
    Private loads As New Dictionary(Of Integer, Load)
    Private origins As New Dictionary(Of Integer, Origin)
    Private rules As New Dictionary(Of Integer, Rule)
    'die Permutationsmatrix.
    Private perm As Single(,)

    'Erstellt ein neues LoadBean.
    Public Sub New(ByVal id As Integer)
        debug = False
        sessionid = id
    End Sub
    'Getter des Attributes loadfacs
    Public Function getLoadFacs() As Dictionary(Of Integer, List(Of Single))
        Return loadfacs
    End Function
    'Setter des Attributes loadfacs
    Public Sub setLoadFacs(ByRef loadfacs As Dictionary(Of Integer, List(Of Single)))
        Me.loadfacs = loadfacs
    End Sub

    'Getter des Attributes loads
    Public Function getLoads() As Dictionary(Of Integer, Load)
        Return loads
    End Function
    'Setter des Attributes loads
    Public Sub setLoads(ByRef loads As Dictionary(Of Integer, Load))
        Me.loads = loads
    End Sub
    'Getter des Attributes origins
    Public Function getOrigins() As Dictionary(Of Integer, Origin)
        Return origins
    End Function
    'Setter des Attributes origins
    Public Sub setOrigins(ByRef origins As Dictionary(Of Integer, Origin))
        Me.origins = origins
    End Sub
    'Getter des Attributes rules
    Public Function getRules() As Dictionary(Of Integer, Rule)
        Return rules
    End Function
    'Setter des Attributes rules
    Public Sub setRules(ByRef rules As Dictionary(Of Integer, Rule))
        Me.rules = rules
    End Sub
    'Getter des Attributes perm
    Public Function getPerm() As Single(,)
        Return perm
    End Function
    'Setter des Attributes perm
    Public Sub setPerm(ByVal perm As Single(,))
        Me.perm = perm
    End Sub

End Class
''' <summary>
''' Builds the permutation matrix of load factors for its loads and filters it through the rules.
''' </summary>
Public Class LoadManager
    Private debug As Boolean = True
    Private ind As Integer
    Private name As String
    Private loads As New Dictionary(Of Integer, Load)
    Private rules As New Dictionary(Of Integer, Rule)
    'die Permutationsmatrix.
    Friend perm As Single(,)
    'Erstellt einen neuen LoadManager
    Public Sub New(ByVal ind As Integer, ByVal name As String)
        If debug Then
            Console.WriteLine("Public Sub New(); EC1")
        End If
        Me.ind = ind
        Me.name = name
    End Sub
    'Setter des Attributes loads
    Public Sub setLoads(ByRef loads As Dictionary(Of Integer, Load))
        Me.loads = loads
    End Sub
    'Getter des Attributes rules
    Public Function getRules() As Dictionary(Of Integer, Rule)
        Return rules
    End Function
    'Setter des Attributes rules
    Public Sub setRule(ByRef rule As Rule)
        ' A second rule with the same ind throws ArgumentException.
        rules.Add(rule.ind, rule)
    End Sub
    'Erzeugt die Permutation von loads mit codes.Count stufen. Die Permutation wird in der Instanzvariable
    'perm abgelegt.
    Public Sub permutation()
        Dim lev As Integer
        ' Entry 0 of loadfac is skipped, so lim factors per load are used. Every load's origin
        ' needs at least lim + 1 entries.
        Dim lim As Integer = loads.Item(0).origin.loadfac.Count - 1
        Dim l As Integer
        Dim m As Integer = loads.Count
        ' Rows 0 to m-1 hold factors and row m holds the governing category. Example: 3 loads with
        ' 3 loadfac entries give lim = 2 and 2^3 = 8 columns.
        ReDim perm(m, CInt(Math.Pow(lim, m) - 1))
        For i As Integer = 1 To m
            ' Load 0 changes slowest and the last load changes every column. Example: with lim 2
            ' and m 3, row 0 uses factor 1 for columns 0-3 and factor 2 for columns 4-7.
            lev = CInt(Math.Pow(lim, m) / Math.Pow(lim, i))
            Dim f As Integer = 1
            l = 0
            While l < Math.Pow(lim, m)
                ' Loads are read by keys 0 to m-1, so the keys must run consecutively from 0.
                perm(i - 1, l) = loads.Item(i - 1).origin.loadfac.Item(f)
                l = l + 1
                If l Mod lev = 0 Then
                    If f < lim + 1 Then
                        f = f + 1
                    End If
                    If f > lim Then
                        f = 1
                    End If
                End If
            End While
        Next
        For i As Double = 0 To Math.Pow(lim, m) - 1
            Dim bemessend As Integer = 0
            For Each curLoad As Load In loads.Values
                ' The governing category is the highest kled among loads with a positive factor in
                ' this column, or 0 if none is positive.
                If curLoad.getOrigin.getKled > bemessend And perm(curLoad.ind, CInt(i)) > 0 Then
                    bemessend = curLoad.getOrigin.getKled
                End If
            Next
            perm(m, CInt(i)) = bemessend
        Next

        'Ausgabe der Datei perm.txt.
        If debug Then
            ' debug is True in this class, so every call writes perm.txt to the desktop.
            Dim sw As New StreamWriter(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) + "\perm.txt")
            Dim s As String
            For j As Integer = 0 To perm.GetUpperBound(1)
                s = " "
                ' lim is reused as the row counter; its factor count is no longer needed here.
                For lim = 0 To perm.GetUpperBound(0)
                    s = s + CStr(perm(lim, j)) + "; "
                Next
                sw.WriteLine(s)
            Next
            sw.Close()
        End If
    End Sub
    ' Regeln können mit LoadManager festgelegt werden um eine Permutation bei der entsprechenden Regel nicht mehr zu nutzen.
    ' Dynamisches Regel generieren ist die Funktion, welche es ermöglicht eine neue Regel zu generieren.
    Friend Sub dynamicRuleGeneration()
        Dim r As Integer = rules.Count
    End Sub
    'Wendet die gespeicherten Regeln in rules auf die Permutationsmatrix an.
    Friend Sub applyRules()
        For Each r As KeyValuePair(Of Integer, Rule) In rules
            ' Each rule receives the matrix returned by the previous one, in dictionary
            ' enumeration order.
            perm = r.Value.apply_rule(perm, loads)
        Next
    End Sub
End Class
