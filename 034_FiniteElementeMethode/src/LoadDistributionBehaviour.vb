''' <summary>
''' Verteilt eine Elementlast auf die sechs Knotenkräfte des Elements (global).
''' </summary>
Public Interface LoadDistributionBehaviour
    Function getNodalForces() As Double()
End Interface

''' <summary>
''' Vorzeichen einer Querkraftfläche, wie Math.Sign es liefert.
''' </summary>
Public Enum AlgebraicSigns
    Null_Punkt = 0
End Enum
