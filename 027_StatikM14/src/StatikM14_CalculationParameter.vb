''' <summary>
''' Every Single field starts at 0 until a caller sets it; no value is checked here.
''' </summary>
Public Class StatikM14_CalculationParameter
    Public LoadsAndStresses As List(Of StatikM14_LoadsAndStresses)           'Liste mit Einw.Ort im RAster
    Public a1c As Single                  'Verankerungsabstand Rand, Rasterfreier Bereich + Ausklinkung
    Public a1 As Single                   'Verankerungsabstand Rand
    Public a1x As Single
    Public h_ef_Fasteners As Single                '// lt. bauteilbestätigung
    Public Max_aVM As Single
    Public GAMMA_f As Single
    Public Xi As Single
    Public CombinatedLoad As Single
    Public max_wq_inst As Single
    Public max_w_fin1 As Single
    Public max_w_fin2 As Single
    Public Sub New()
        ' Both constructors start an empty list, so loads can be added at once.
        LoadsAndStresses = New System.Collections.Generic.List(Of StatikM14_LoadsAndStresses)           'Liste mit Einw.Ort im RAster

    End Sub
    Public Sub New(MySteelConstructionCode As String)
        LoadsAndStresses = New System.Collections.Generic.List(Of StatikM14_LoadsAndStresses)           'Liste mit Einw.Ort im RAster

    End Sub
    
End Class
