''' <summary>
''' Turns the load bean's loads into a permutation table. startLoadManager creates a LoadManager,
''' permutes the loads, registers the bean's rules plus two built-in rules, applies them and stores
''' the manager's perm back in the bean. SetLoadBean has to be called before startLoadManager, since
''' its steps read from and write to LBean.
''' </summary>
Public Class Controler
    Dim debug As Boolean = False

    Friend ind As Integer
    Friend name As String
    Dim rules As New Dictionary(Of Integer, Rule)
    Dim lm As LoadManager
    Dim lm1 As LoadManager
    Dim erg_list As New List(Of Single(,))

    Private SSBean As FiniteElementeMethode.SystemSessionBean
    Private LBean As LoadBean


    Public Sub New(ByVal ind As Integer, ByVal name As String)

        Me.ind = ind
        Me.name = name

    End Sub

    Private Sub initLoadFac()
    End Sub

    Public Sub changeLoad(ByVal ind As Integer, ByVal load As Load)

    End Sub

    Public Sub startLoadManager()

        lm = New LoadManager(0, "pos1")
        lm.setLoads(LBean.getLoads)
        lm.permutation()

        ' The field is replaced by the bean's dictionary, so the loop below registers exactly the
        ' bean's rules.
        Me.rules = LBean.getRules()

        For Each r As Rule In Me.rules.Values
            lm.setRule(r)
        Next

        'Rule manager
        Dim ind_rule As Integer = lm.getRules().Count
        ' The built-in rules get indices after the existing ones; with 3 rules registered,
        ' multi_entry gets 4 and zero_out gets 5.
        ind_rule += 1
        Dim pp_temp() As Single = {0, 0} 'gleich null
        ' Both built-in rules receive the same pp_temp array instance.
        Dim rule_multi_entry As New Rule(ind_rule, "multi_entry", True, "multi_entry", pp_temp) ' müsste eigentlich gar keinen eigenen speicher haben
        Dim rule_zero_out As New Rule(ind_rule + 1, "zero_out", True, "zero_out", pp_temp)
        Dim rules As New Dictionary(Of Integer, Rule)
        lm.setRule(rule_multi_entry)   'durch die Verwendung von einem Index für mehrere Beziehungen funktioniert das auch
        lm.setRule(rule_zero_out)


        'manually enter rules
        'rules übergeben für die Permutations berchnung 
        lm.applyRules()
        LBean.setPerm(lm.perm)

    End Sub


    Public Sub SetSessionBean(ByRef SSBean As FiniteElementeMethode.SystemSessionBean)
        Me.SSBean = SSBean
    End Sub

    Public Sub SetLoadBean(ByRef LBean As LoadBean)

        Me.LBean = LBean

    End Sub


    Public Sub setErgListe(ByVal erg_list As List(Of Single(,)))

        Me.erg_list = erg_list
    End Sub


End Class
