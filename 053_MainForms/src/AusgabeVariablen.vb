''' <summary>
''' Fills the shared AusgabeKonstruktor.OutputVariables, a ReadOnly property, with the variables a
''' module's output object built for the selected screw.
''' </summary>
Friend Module AusgabeVariablen
    Friend Sub OutputVariablesSetzen(ByVal Werte As Specialized.StringDictionary)
        Ausgabe.AusgabeKonstruktor.OutputVariables.Clear()
        For Each Eintrag As DictionaryEntry In Werte
            Ausgabe.AusgabeKonstruktor.OutputVariables.Add(Eintrag.Key, Eintrag.Value)
        Next
    End Sub
End Module
