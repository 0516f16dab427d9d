''' <summary>
''' Output object of the timber-concrete composite beam (Modul0601): holds what the report
''' needs beside the calculation, the clerk, the formula output and the load case combination.
''' </summary>
Public Class StatikM0601_Ausgabe
    Private _AusgabeFormelObj As Ausgabe.AusgabeFormel
    Private _CurSachbearbeiter As StructurenDefinieren.SructurenDefInterface.PrivatePropertiesSachbearbeiter
    Private _LastfallKombinationObj As LastfallKombination.LastfallKombinationClass

    Public Property AusgabeFormelObj As Ausgabe.AusgabeFormel
        Get
            Return _AusgabeFormelObj
        End Get
        Set(value As Ausgabe.AusgabeFormel)
            _AusgabeFormelObj = value
        End Set
    End Property
    Public Property CurSachbearbeiter As StructurenDefinieren.SructurenDefInterface.PrivatePropertiesSachbearbeiter
        Get
            Return _CurSachbearbeiter
        End Get
        Set(value As StructurenDefinieren.SructurenDefInterface.PrivatePropertiesSachbearbeiter)
            _CurSachbearbeiter = value
        End Set
    End Property
    Public Property LastfallKombinationObj As LastfallKombination.LastfallKombinationClass
        Get
            Return _LastfallKombinationObj
        End Get
        Set(value As LastfallKombination.LastfallKombinationClass)
            _LastfallKombinationObj = value
        End Set
    End Property
End Class
