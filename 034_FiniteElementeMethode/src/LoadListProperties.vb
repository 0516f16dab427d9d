''' <summary>
''' Plain data holder for one entry of a load list: load, type and group identifiers, a description,
''' the extent from x_li to x_re with its start and end values and a Multiplikator, and the data of
''' the associated action, including EinwirkungKLED and the values Psi0, Psi1 and Psi2. The full
''' constructor copies each argument into the public field of the same name; KLEDGrpID is not among
''' its parameters and stays 0 unless set directly. The empty constructor leaves every field at its
''' default.
''' </summary>
Public Class LoadListProperties
    Public ID As Integer
    Public LastTypID As Integer
    Public Beschreibung As String
    Public KLEDGrpID As Integer
    Public LastGrpID As Integer
    'Geometrie der Last
    Public x_li As Single
    Public x_re As Single
    Public val_li As Single
    Public val_re As Single
    Public Multiplikator As Single
    'Einwirkungen
    Public EinwirkungID As Integer
    Public EinwirkungText As String
    Public EinwirkungKLED As Integer
    Public Psi0 As Single
    Public Psi1 As Single
    Public Psi2 As Single

    Public Sub New()

    End Sub

    Public Sub New(ByVal ID As Integer, ByVal LastTypID As Integer, ByVal Beschreibung As String, ByVal LastGrpID As Integer, _
                   ByVal x_li As Single, ByVal x_re As Single, ByVal val_li As Single, ByVal val_re As Single, ByVal Multiplikator As Single, _
                   ByVal EinwirkungID As Integer, ByVal EinwirkungText As String, ByVal EinwirkungKLED As Integer, _
                   ByVal Psi0 As Single, ByVal Psi1 As Single, ByVal Psi2 As Single)
        Me.ID = ID
        Me.LastTypID = LastTypID
        Me.Beschreibung = Beschreibung
        Me.LastGrpID = LastGrpID
        Me.x_li = x_li
        Me.x_re = x_re
        Me.val_li = val_li
        Me.val_re = val_re
        Me.Multiplikator = Multiplikator
        Me.EinwirkungID = EinwirkungID
        Me.EinwirkungText = EinwirkungText
        Me.EinwirkungKLED = EinwirkungKLED
        Me.Psi0 = Psi0
        Me.Psi1 = Psi1
        Me.Psi2 = Psi2
    End Sub
End Class
