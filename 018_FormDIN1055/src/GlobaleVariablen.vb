Namespace Global.GlobaleVariablen
    ''' <summary>
    ''' Values the forms hand to each other: the answer of a selection dialog (GlobalString01), the
    ''' place a dialog opens at (GLobalLocation) and the current clerk.
    ''' </summary>
    Public Class GlobaleVariablenClass
        Public Shared GlobalString01 As String = ""
        Public Shared GLobalLocation As Point
        Public Shared CurSachbearbeiter As StructurenDefinieren.SructurenDefInterface.PrivatePropertiesSachbearbeiter
    End Class
End Namespace
