''' <summary>
''' Output object of Modul 05 as the factory wires it: it carries the calculation object, the
''' clerk and the formula output. frm_Modul05_SOLLAVO takes AusgabeFormelObj from it and fills
''' OutputVariables through StatikM05_AusgabeIso.
''' </summary>
Public Class StatikM05_Ausgabe
    Public Property StatikM_Berechnung_Obj As StatikM05_Berechnung
    Public Property AusgabeFormelObj As Ausgabe.AusgabeFormel
    Public Property CurSachbearbeiter As StructurenDefinieren.SructurenDefInterface.PrivatePropertiesSachbearbeiter
End Class
