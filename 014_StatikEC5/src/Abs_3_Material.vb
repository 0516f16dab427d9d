''' <summary>
''' Baustoffe nach EC5 Abschnitt 3.
''' </summary>
Public Class Statik_EC5_Abs3
    ''' <summary>
    ''' Mindestdicke [cm] des Bauteils der Materialgruppe IndexMatGrp; die Werte der nationalen
    ''' Anwendung entsprechen denen der DIN 1052.
    ''' </summary>
    Public Shared Function get_MaterialMindestdickeEC5(ByVal IndexMatGrp As Integer) As Single
        Return Statik_DIN.Statik_DIN_AnhangF.get_MaterialMindestdickeDIN1052(IndexMatGrp)
    End Function
End Class
