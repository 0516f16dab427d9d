' Names the callers use for the Integer TabCell.MyInputType (0 = number, 1 = text). The load
' rows use Integer_positive for their description cell (tc_0, up to MyFormat = 15 characters,
' the length TabCell checks for text), so it names the text type.
Public Class cMyCell
    Public Enum InputTypes
        Integer_positive = 1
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
