' Holds fastener capacity results in parallel arrays; each is declared with upper bound 5, so it
' has six slots, indices 0 to 5.
Imports StatikVerbindungsmittelAllgemein

Public Class StatikM13_Parameter
    Public AxialLoadCapacityHead(5) As ConnectionParamtersDowelTypeFasteners
    Public AxialLoadCapacityBody(5) As ConnectionParamtersDowelTypeFasteners
    Public AxialLoadCapacityPoint(5) As ConnectionParamtersDowelTypeFasteners
    Public AxialLoadCapacity(5) As ConnectionParamtersDowelTypeFasteners
    ''' <summary>
    ''' Each slot holds a list, so one slot can carry several shear capacity entries, and every slot
    ''' stays Nothing until a list is assigned.
    ''' </summary>
    Public ShearLoadCapacityPerExtension(5) As List(Of TypeClassLoadCapicityFasteners)
    Public ShearLoadCapacity(5) As TypeClassLoadCapicityFasteners
    ''' <summary>
    ''' Single elements start at 0 until they are assigned.
    ''' </summary>
    Public F_Rd_horizontal(5) As Single

    Public Sub set_FastenerCapacity(ByVal KLED As Integer, ByVal CurFastener As TypeConnector)


    End Sub


End Class
