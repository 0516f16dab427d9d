Imports StatikStrukturenDefinieren.StatikStructurenDefInterface

''' <summary>
''' Values shared by the screw types of all firms.
''' </summary>
Public Class AllgemeineSchraubenBerechnungen

    ''' <summary>
    ''' Characteristic withdrawal parameter of the thread at density ROH: Typ 0 gives
    ''' f_axk·(ROH/ref_ROH_ax)², any other Typ the head pull-through parameter f_headk·(ROH/ref_ROH_head)².
    ''' Example: f_axk 1.1 at ref_ROH_ax 350 and ROH 420 gives 1.584.
    ''' </summary>
    Public Shared Function get_faxk(ByVal CurSr As PrivateVM_Parameter, ByVal ROH As Single, ByVal Typ As Integer) As Single
        If Typ = 0 Then
            Return CurSr.f_axk * (ROH / CurSr.ref_ROH_ax) ^ 2
        Else
            Return CurSr.f_headk * (ROH / CurSr.ref_ROH_head) ^ 2
        End If
    End Function

End Class
