''' <summary>
''' Screw side view of the Iso modules: the drawing of GrafikGrundelementeBauteileTeil2, with
''' head and thread taken from the connector in Fastener; without one, from the firm's rule.
''' </summary>
Public Class GrafikFastenersIso

    Private Display As Graphics
    Private Firm As String

    Public Property Fastener As StatikVerbindungsmittelAllgemein.TypeConnector

    Public Sub New(ByVal Display As Graphics, ByVal Firm As String)
        Me.Display = Display
        Me.Firm = Firm
    End Sub

    Public Sub draw_SchraubenAnsicht(ByVal InsPnt As PointF, ByVal GradAngle As Double, ByVal L As Double, ByVal d As Double, _
                                     Optional ByVal AnteilSichtbar As Single = 1, Optional ByVal CurScale As Single = 1)
        GrafikGrundelementeBauteileTeil2.draw_Schraube(Display, InsPnt, GradAngle, L, d, Firm, AnteilSichtbar, Fastener, CurScale)
    End Sub

End Class
