' Holds property sets for timber, steel and concrete structural elements, each with its own
' Standardwerte cross-section instance; only the timber class has behaviour, passing material
' lookup on to MaterialManagement.
Imports System.Math
Imports MaterialVerwalten
Imports StatikQuerschnittswerte

<CLSCompliant(True)> Public Class TimberElement
    <CLSCompliant(False)> Public MaterialProperties As MaterialManagement
    Public Querschnittswerte As New Standardwerte
    Public ALFA_RAD_FastenerElement As Single
    Public ALFA_RAD_FastenerGrain As Single
    Public ALFA_RAD_LoadGrain As Single
    Public Predrilled As Boolean
    ''' <summary>
    ''' MaterialProperties has no initializer, so it must be assigned before this call; the lookup
    ''' also receives the current section height h, so Querschnittswerte should be filled in first.
    ''' </summary>
    Public Sub set_MaterialProperties(ByVal MatKey As String, ByVal FKLKey As String)
        MaterialProperties.set_MaterialProperties(MatKey, FKLKey, Me.Querschnittswerte.h)
    End Sub
End Class

Public Class SteelELement
    Public Querschnittswerte As New Standardwerte
    Public ALFA_RAD_FastenerElement As Single
    Public Bezeichnung As String
    Public ProfilName As String
    Public FlachStahl As Boolean
    Public f_yk As Single = 24 '[kN/cm??]
    Public E As Single = 21000
    Public ALFA_L As Single
    Public R_lk As Single
    Public R_ld As Single
    Public GAMMA_M As Single

End Class
Public Class ConcreteELement
    Public Querschnittswerte As New Standardwerte
    Public Bezeichnung As String
    'C30/37,25,2;31,8 
    Public f_ck As Single '[kN / cm¿]
    Public f_ctm As Single '[kN / cm¿]
    Public E_cm As Single '[kN / cm¿]
    Public k_def_NKL1 As Single
    Public k_def_NKL2 As Single
End Class
