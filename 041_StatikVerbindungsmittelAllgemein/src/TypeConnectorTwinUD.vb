''' <summary>
''' Implements TypeConnectorInterface for a fastener family whose spacings end as fixed numbers
''' rather than multiples of d_1. Thread capacity grows with l_ef_Fastener minus k and drops to zero
''' when the fastener-to-grain angle is under π/4 or LengthCheckError is not "LEER".
''' Check_AnchoringDepth tests only the point part and always marks head and body "LEER".
''' get_FastenerSpacing loads standard spacings first and then overwrites the head and body fields.
''' </summary>
Public Class TypeConnectorTwinUD
    Inherits TypeConnector
    Implements TypeConnectorInterface
    ''' <summary>
    ''' Supplies the TimberCode passed to get_StandardSpacings in get_FastenerSpacing.
    ''' </summary>
    Private CurDBControl As MyDBCom.DBManagement
    Sub New(ByVal DBControl As MyDBCom.DBManagement)
        MyBase.New(DBControl)
        CurDBControl = DBControl
    End Sub
    Public Sub set_LoadCapicityThread_HWS(ByVal CurElement As StatikElemente.TimberElement, ByVal MyTypeConnector As TypeConnector, ByRef CurConnectionParameter As ConnectionParamtersDowelTypeFasteners, ByVal HeadElement As Boolean) Implements TypeConnectorInterface.set_LoadCapicityThread_HWS
        Dim CurD_1 As Single
        If HeadElement Then
            CurD_1 = MyTypeConnector.d_1head
        Else
            CurD_1 = MyTypeConnector.d_1
        End If

        Dim Kmod As Single
        ' KLED_ID 0 leaves Kmod at 1; otherwise k_mod(KLED_ID, NKL_ID − 1) / GAMMA_M scales the
        ' td/cd values.
        If MyTypeConnector.KLED_ID = 0 Then
            Kmod = 1
        Else
            Kmod = CurElement.MaterialProperties.k_mod(MyTypeConnector.KLED_ID, MyTypeConnector.NKL_ID - 1) / CurElement.MaterialProperties.GAMMA_M
        End If

        CurConnectionParameter.k_ax = 1.0

        Dim f_hk As Single
        If MyDBControl.TimberCode = "DIN1052:2008-12" Then
            f_hk = 2
        Else
            f_hk = 0.8
        End If

        ' Angles under π/4 (45°) zero the strength value and so the capacity; from π/4 up the
        ' value is 1.
        If CurElement.ALFA_RAD_FastenerGrain < Math.PI / 4 Then
            CurConnectionParameter.f_axk_ROH = 0
        Else
            CurConnectionParameter.f_axk_ROH = 1
        End If

        If CurConnectionParameter.LengthCheckError = "LEER" Then
            ' Computes k_ax × f_axk_ROH × CurD_1 × (l_ef_Fastener − k) with no clamping; e.g.
            ' CurD_1 0.8, l_ef_Fastener 6 and k 1 give 0.8 × 5 = 4.0, while an l_ef_Fastener below
            ' k gives a negative value.
            CurConnectionParameter.R_threat_tk = CurConnectionParameter.k_ax * CurConnectionParameter.f_axk_ROH * CurD_1 * (CurConnectionParameter.l_ef_Fastener - MyTypeConnector.k)
            CurConnectionParameter.R_threat_ck = CurConnectionParameter.R_threat_tk
        Else
            CurConnectionParameter.R_threat_tk = 0
            CurConnectionParameter.R_threat_ck = 0
        End If

        CurConnectionParameter.R_threat_td = Kmod * CurConnectionParameter.R_threat_tk
        CurConnectionParameter.R_threat_cd = Kmod * CurConnectionParameter.R_threat_ck
    End Sub
    ''' <summary>
    ''' For α = π/3 this gives 1 / (0.75 + 4/3 × 0.25) ≈ 0.923 under "DIN1052:2008-12" and 1 / (0.75
    ''' + 0.3) ≈ 0.952 otherwise.
    ''' </summary>
    Function get_kax(ByVal ALFA_RAD As Single) As Single Implements TypeConnectorInterface.get_kax
        If MyDBControl.TimberCode = "DIN1052:2008-12" Then
            Return 1 / (Math.Sin(ALFA_RAD) ^ 2 + 4 / 3 * Math.Cos(ALFA_RAD) ^ 2)
        Else
            Return 1 / (Math.Sin(ALFA_RAD) ^ 2 + 6 / 5 * Math.Cos(ALFA_RAD) ^ 2)
        End If

    End Function
    Function get_kla(ByVal ALFA_RAD As Single) As Single Implements TypeConnectorInterface.get_kla

    End Function
    Public Sub get_SlipModulus(ByRef MyTypeConnector As TypeConnector) Implements TypeConnectorInterface.get_SlipModulus
    End Sub
    ''' <summary>
    ''' Head and body always pass. Only the point is checked, against an absolute 4 that is not
    ''' scaled by d_1, so l_ef_Fastener 3.9 fails whatever d_1 is.
    ''' </summary>
    Public Sub Check_AnchoringDepth(ByRef MyTypeConnector As TypeConnector) Implements TypeConnectorInterface.Check_AnchoringDepth
        If Not IsNothing(MyTypeConnector.HeadElement) Then
            MyTypeConnector.AxialLoadCapacityHead.LengthCheckError = "LEER"
        End If

        If Not IsNothing(MyTypeConnector.BodyElement) Then
            MyTypeConnector.AxialLoadCapacityBody.LengthCheckError = "LEER"
        End If

        If Not IsNothing(MyTypeConnector.PointElement) Then
            If MyTypeConnector.AxialLoadCapacityPoint.l_ef_Fastener < 4 Then
                MyTypeConnector.AxialLoadCapacityPoint.LengthCheckError = "ToShort"
            Else
                MyTypeConnector.AxialLoadCapacityPoint.LengthCheckError = "LEER"
            End If
        End If

    End Sub
    ''' <summary>
    ''' A leading "H" picks the element overload for the head, and a second-character "H" does so
    ''' for the body. In two-character types PointElement stands in for the body.
    ''' </summary>
    Public Sub get_FastenerSpacing(ByRef MyTypeConnector As TypeConnector) Implements TypeConnectorInterface.get_FastenerSpacing
        'Bodyvariabels set MA_BLATT_FG_11_11
        'Head Element
        If MyTypeConnector.ShearConnection.ConnectionTyp.StartsWith("H") Then
            If Not IsNothing(MyTypeConnector.HeadElement) Then
                MyTypeConnector.HeadElementSpacing.get_StandardSpacings(CurDBControl.TimberCode, MyTypeConnector.ShearConnection.ConnectionTyp.Contains("S"), MyTypeConnector.HeadElement, MyTypeConnector.d_1)
            End If
        Else
            MyTypeConnector.HeadElementSpacing.get_StandardSpacings(CurDBControl.TimberCode, MyTypeConnector.d_1)
        End If

        'Body Element
        If MyTypeConnector.ShearConnection.ConnectionTyp.Length > 1 AndAlso MyTypeConnector.ShearConnection.ConnectionTyp.Substring(1, 1) = "H" Then
            If MyTypeConnector.ShearConnection.ConnectionTyp.Length = 2 Then
                If Not IsNothing(MyTypeConnector.PointElement) Then
                    MyTypeConnector.BodyElementSpacing.get_StandardSpacings(CurDBControl.TimberCode, MyTypeConnector.ShearConnection.ConnectionTyp.Contains("S"), MyTypeConnector.PointElement, MyTypeConnector.d_1)
                End If
            Else
                If Not IsNothing(MyTypeConnector.BodyElement) Then
                    MyTypeConnector.BodyElementSpacing.get_StandardSpacings(CurDBControl.TimberCode, MyTypeConnector.ShearConnection.ConnectionTyp.Contains("S"), MyTypeConnector.BodyElement, MyTypeConnector.d_1)
                End If
            End If
        Else
            MyTypeConnector.BodyElementSpacing.get_StandardSpacings(CurDBControl.TimberCode, MyTypeConnector.d_1)
        End If

        'Head Spacings überschreiben
        MyTypeConnector.HeadElementSpacing.a_1G = 4.25
        ' These fixed values replace whatever get_StandardSpacings set and do not depend on d_1;
        ' fields not listed keep their standard values.
        MyTypeConnector.HeadElementSpacing.a_1cG = 8.5
        MyTypeConnector.HeadElementSpacing.a_2G = 4.25
        MyTypeConnector.HeadElementSpacing.a_2cG = 3

        MyTypeConnector.HeadElementSpacing.a_2G_X = 2.125
        ' a_2 is not set here, so the head's a_2G_Min takes whatever value get_StandardSpacings
        ' left in a_2.
        MyTypeConnector.HeadElementSpacing.a_2G_Min = MyTypeConnector.HeadElementSpacing.a_2
        MyTypeConnector.HeadElementSpacing.min_tM01 = 4
        MyTypeConnector.HeadElementSpacing.min_t_Axial = 4
        MyTypeConnector.HeadElementSpacing.min_t90 = 4
        MyTypeConnector.HeadElementSpacing.a_2cM01 = 3
        MyTypeConnector.HeadElementSpacing.a_1M01 = 4.25

        'Body Spacings überschreiben
        MyTypeConnector.BodyElementSpacing.a_1G = 3.5
        MyTypeConnector.BodyElementSpacing.a_1cG = 7
        MyTypeConnector.BodyElementSpacing.a_2G = 3.5
        MyTypeConnector.BodyElementSpacing.a_2cG = 3
        MyTypeConnector.BodyElementSpacing.a_2G_X = 1.75

        ' Copies the head's a_2G_Min, so it must stay after the head assignment above and ends
        ' equal to the head's a_2.
        MyTypeConnector.BodyElementSpacing.a_2G_Min = MyTypeConnector.HeadElementSpacing.a_2G_Min
    End Sub
End Class
