' Names the callers use for the Integer TabCell.MyInputType (0 = number, 1 = text).
Public Class cMyCell
    Public Enum InputTypes
        Integer_positive = 0
        Decimal_all = 0
    End Enum
End Class

Public Enum MyDataType
    Ganzzahl = 0
    [String] = 1
End Enum

Public Enum MyInputs
    Doubleneg = 0
End Enum
