' Keeps load and stress data in public fields for other code to read and write: two EC5
' section-force objects, one DIN 18800 stress object and several numbers.
Imports StatikEC5
Imports StatikDIN18800

Public Class StatikM14_LoadsAndStresses
    ''' <summary>
    ''' Neither constructor sets anything, so each field starts from its own initializer.
    ''' </summary>
    Public Sub New(ByVal MySteelConstructionCode As String)

    End Sub

    Public Sub New()

    End Sub

    Public CurForcesOld As New Statik_EC5_Abs6
    'Schnittgrößen nach Theorie I-Ordnung
    Public CurForcesReI As New Statik_EC5_Abs6
    'Spannungen in Querschnitt
    Public SteelElementStresses As New Statik_DIN18800_Abs7_5

    Public KLED As Integer
    Public F_90 As Single
    Public max_M_ReI As Single
    Public M_old_m As Single
    Public max_M_old As Single
    Public x As Single

End Class
