' Names the callers use for the Integer values of MyTextBox.InputTyp (0 = number, checked;
' 1 = text, not checked; 2 = parameter, set from an option button or list) and MyTextBox.ErrorNr
' (0 = no error, 1-3 = the checks of TextBoxVerwaltung, 4 and up = module checks; each value is a
' TextIndex of Tab_ErrProvider).
Public Enum ENUMTextBoxInputTyp
    Eingabe = 0
    Parameter = 1
    KeineEingabe = 2
End Enum

Public Enum eInputTyp
    Einzelwert = 0
    Comboliste = 1
    Kombiliste = 2
End Enum

Public Enum inpTyp
    SingleClick = 0
End Enum

Public Enum enumInputTyp
    Empty = 0
End Enum

Public Enum ValueTypes
    isSingle = 0
End Enum

Public Enum MyValidTyp
    Keine_Eingabepruefung = 1
End Enum

Public Enum ErrorTypes
    NoError = 0
    AllNull = 4
    PlatenDicke_C35 = 5
    Nachweis_Messblech = 6
End Enum

Partial Public Class MyTextBox
    Public Enum InputTypEnum
        Input_Allg = 0
    End Enum
    Public Enum inputType
        nurDouble = 0
        nurString = 1
        Auswahl = 2
    End Enum
    Public Enum TextBoxTyp
        doubleTyp = 0
    End Enum
    Public Enum clsMyInputTyp
        numbers = 0
        numberspoint = 0
    End Enum
End Class
