''' <summary>
''' Two connector types, TypeConnector632 and TypeConnectorBB, fill in code-dependent values on a
''' TypeConnector that the caller passes in and that they write in place. Each keeps the DB control
''' given to its constructor, so that TimberCode can steer get_kax and the spacing setup. Both mark
''' an element's axial capacity "ToShort" when its effective fastener length is under 4 × d_1. Both
''' read ConnectionTyp to pick element-aware or plain standard spacings for the head and body sides.
''' TypeConnector632 then overwrites the minimum spacings with fixed multiples of d_1 and mirrors
''' them to the body side, while TypeConnectorBB returns 1 for kax and kla.
''' </summary>
Public Class TypeConnector632
    Inherits TypeConnector
    Implements TypeConnectorInterface
    ''' <summary>
    ''' Keeps the constructor's DB control so get_FastenerSpacing can read TimberCode from it;
    ''' get_kax reads the code through MyDBControl instead.
    ''' </summary>
    Private CurDBControl As MyDBCom.DBManagement
    Public Sub New(ByVal DBControl As MyDBCom.DBManagement)
        MyBase.New(DBControl)
        CurDBControl = DBControl

    End Sub

#Region "Properties"
    Public Sub set_LoadCapicityThread_HWS(ByVal CurElement As StatikElemente.TimberElement, ByVal MyTypeConnector As TypeConnector, ByRef CurConnectionParameter As ConnectionParamtersDowelTypeFasteners, ByVal HeadElement As Boolean) Implements TypeConnectorInterface.set_LoadCapicityThread_HWS
    End Sub

    Public Function get_kax(ByVal ALFA_RAD As Single) As Single Implements TypeConnectorInterface.get_kax
        ' The code is compared as an exact string. Worked: at ALFA_RAD = 0 the DIN branch gives
        ' 1/(4/3) = 0.75 and the other branch 1/1.2 ≈ 0.833; at π/2 the cosine term vanishes and
        ' both give 1.
        If MyDBControl.TimberCode = "DIN1052:2008-12" Then
            Return 1 / (Math.Sin(ALFA_RAD) ^ 2 + 4 / 3 * Math.Cos(ALFA_RAD) ^ 2)
        Else
            Return 1 / (Math.Sin(ALFA_RAD) ^ 2 + 1.2 * Math.Cos(ALFA_RAD) ^ 2)
        End If
    End Function

    Public Function get_kla(ByVal ALFA_RAD As Single) As Single Implements TypeConnectorInterface.get_kla

    End Function

    Public Sub get_SlipModulus(ByRef MyTypeConnector As TypeConnector) Implements TypeConnectorInterface.get_SlipModulus

    End Sub

    ''' <summary>
    ''' Sets LengthCheckError only for elements that are present; an absent element's capacity keeps
    ''' whatever marker it had. Example: d_1 = 0.8 gives a limit of 3.2, so l_ef_Fastener = 3.0 is
    ''' marked "ToShort" and 3.2 gets "LEER".
    ''' </summary>
    Public Sub Check_AnchoringDepth(ByRef MyTypeConnector As TypeConnector) Implements TypeConnectorInterface.Check_AnchoringDepth
        If Not IsNothing(MyTypeConnector.HeadElement) Then
            ' Only the head side is exempt when its material has HWS set; body and point are
            ' flagged whenever the length is short. And evaluates both operands, so
            ' HeadElement.MaterialProperties must not be Nothing here.
            If MyTypeConnector.HeadElement.MaterialProperties.HWS = False And MyTypeConnector.AxialLoadCapacityHead.l_ef_Fastener < (4 * MyTypeConnector.d_1) Then
                MyTypeConnector.AxialLoadCapacityHead.LengthCheckError = "ToShort"
            Else
                MyTypeConnector.AxialLoadCapacityHead.LengthCheckError = "LEER"
            End If
        End If
        If Not IsNothing(MyTypeConnector.BodyElement) Then
            If MyTypeConnector.AxialLoadCapacityBody.l_ef_Fastener < (4 * MyTypeConnector.d_1) Then
                MyTypeConnector.AxialLoadCapacityBody.LengthCheckError = "ToShort"
            Else
                MyTypeConnector.AxialLoadCapacityBody.LengthCheckError = "LEER"
            End If
        End If
        If Not IsNothing(MyTypeConnector.PointElement) Then
            If MyTypeConnector.AxialLoadCapacityPoint.l_ef_Fastener < (4 * MyTypeConnector.d_1) Then
                MyTypeConnector.AxialLoadCapacityPoint.LengthCheckError = "ToShort"
            Else
                MyTypeConnector.AxialLoadCapacityPoint.LengthCheckError = "LEER"
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' A ConnectionTyp starting with "H" sends the head element to the element-aware overload, with
    ''' a flag that is True when "S" appears anywhere in the string. Any other start uses the plain
    ''' overload with only the code and d_1. A missing HeadElement skips the head call entirely.
    ''' </summary>
    Public Sub get_FastenerSpacing(ByRef MyTypeConnector As TypeConnector) Implements TypeConnectorInterface.get_FastenerSpacing
        'Richte die Einschraubmöglichkeiten des Stabdübels auf das Verbindungsmittel ein
        If MyTypeConnector.ShearConnection.ConnectionTyp.StartsWith("H") Then
            If Not IsNothing(MyTypeConnector.HeadElement) Then
                MyTypeConnector.HeadElementSpacing.get_StandardSpacings(CurDBControl.TimberCode, MyTypeConnector.ShearConnection.ConnectionTyp.Contains("S"), MyTypeConnector.HeadElement, MyTypeConnector.d_1)
            End If
        Else
            MyTypeConnector.HeadElementSpacing.get_StandardSpacings(CurDBControl.TimberCode, MyTypeConnector.d_1)
        End If
        ' AndAlso keeps Substring from throwing on a one-character type. A second character "H"
        ' with length exactly 2 feeds the point element into BodyElementSpacing, and longer
        ' strings feed the body element. Example: "HH" uses the point element, "HHS" uses the body
        ' element with the S flag True.
        If MyTypeConnector.ShearConnection.ConnectionTyp.Length > 1 AndAlso MyTypeConnector.ShearConnection.ConnectionTyp.Substring(1, 1) = "H" Then
            If MyTypeConnector.ShearConnection.ConnectionTyp.Length = 2 Then
                'Die Habento-Verbindung ist an der Pointseite
                If Not IsNothing(MyTypeConnector.PointElement) Then
                    MyTypeConnector.BodyElementSpacing.get_StandardSpacings(CurDBControl.TimberCode, MyTypeConnector.ShearConnection.ConnectionTyp.Contains("S"), MyTypeConnector.PointElement, MyTypeConnector.d_1)
                End If
            Else
                'Die Habento-Verbindung ist auf der Bodyseite
                If Not IsNothing(MyTypeConnector.BodyElement) Then
                    MyTypeConnector.BodyElementSpacing.get_StandardSpacings(CurDBControl.TimberCode, MyTypeConnector.ShearConnection.ConnectionTyp.Contains("S"), MyTypeConnector.BodyElement, MyTypeConnector.d_1)
                End If
            End If
        Else
            MyTypeConnector.BodyElementSpacing.get_StandardSpacings(CurDBControl.TimberCode, MyTypeConnector.d_1)
        End If

        ' These assignments must stay after the standard-spacing calls, because they replace
        ' whatever those calls set for the same fields. Example d_1 = 1.0: a_1G = a_1cG = a_2G =
        ' 5, a_2cG = 3, a_2G_X = 1.5, a_2G_Min = 2.5.
        MyTypeConnector.HeadElementSpacing.a_1G = 5 * MyTypeConnector.d_1
        MyTypeConnector.HeadElementSpacing.a_1cG = 5 * MyTypeConnector.d_1
        MyTypeConnector.HeadElementSpacing.a_2G = 5 * MyTypeConnector.d_1
        ' Two diameters matched by exact equality get fixed values: 0.65 gives a_2cG 1.5 and
        ' a_2G_X 0.975, and 0.82 gives 2.4 and 1.2. Every other d_1 uses 3 × d_1 and 1.5 × d_1.
        Select Case MyTypeConnector.d_1
            Case 0.65
                MyTypeConnector.HeadElementSpacing.a_2cG = 1.5
                MyTypeConnector.HeadElementSpacing.a_2G_X = 1.5 * MyTypeConnector.d_1
            Case 0.82
                MyTypeConnector.HeadElementSpacing.a_2cG = 2.4
                MyTypeConnector.HeadElementSpacing.a_2G_X = 1.2
            Case Else
                MyTypeConnector.HeadElementSpacing.a_2cG = 3 * MyTypeConnector.d_1
                MyTypeConnector.HeadElementSpacing.a_2G_X = 1.5 * MyTypeConnector.d_1
        End Select
        MyTypeConnector.HeadElementSpacing.a_2G_Min = 2.5 * MyTypeConnector.d_1
        ' The body side mirrors the head side. Its a_1G_X is taken from the head's a_1G, so it
        ' ends at 5 × d_1.
        MyTypeConnector.BodyElementSpacing.a_1G = MyTypeConnector.HeadElementSpacing.a_1G
        MyTypeConnector.BodyElementSpacing.a_1cG = MyTypeConnector.HeadElementSpacing.a_1cG
        MyTypeConnector.BodyElementSpacing.a_2G = MyTypeConnector.HeadElementSpacing.a_2G
        MyTypeConnector.BodyElementSpacing.a_2cG = MyTypeConnector.HeadElementSpacing.a_2cG
        MyTypeConnector.BodyElementSpacing.a_1G_X = MyTypeConnector.HeadElementSpacing.a_1G
        MyTypeConnector.BodyElementSpacing.a_2G_X = MyTypeConnector.HeadElementSpacing.a_2G_X
        MyTypeConnector.BodyElementSpacing.a_2G_Min = MyTypeConnector.HeadElementSpacing.a_2G_Min

    End Sub
End Class

''' <summary>
''' Same layout as TypeConnector632, but without fixed overrides after the standard spacings, so the
''' values from get_StandardSpacings stand on both sides.
''' </summary>
Public Class TypeConnectorBB
    Inherits TypeConnector
    Implements TypeConnectorInterface
    Private CurDBControl As MyDBCom.DBManagement
    Public Sub New(ByVal DBControl As MyDBCom.DBManagement)
        MyBase.New(DBControl)
        CurDBControl = DBControl

    End Sub

#Region "Properties"
    Public Sub set_LoadCapicityThread_HWS(ByVal CurElement As StatikElemente.TimberElement, ByVal MyTypeConnector As TypeConnector, ByRef CurConnectionParameter As ConnectionParamtersDowelTypeFasteners, ByVal HeadElement As Boolean) Implements TypeConnectorInterface.set_LoadCapicityThread_HWS
    End Sub

    Public Function get_kax(ByVal ALFA_RAD As Single) As Single Implements TypeConnectorInterface.get_kax
        Return 1
    End Function

    Public Function get_kla(ByVal ALFA_RAD As Single) As Single Implements TypeConnectorInterface.get_kla
        Return 1
    End Function

    Public Sub get_SlipModulus(ByRef MyTypeConnector As TypeConnector) Implements TypeConnectorInterface.get_SlipModulus

    End Sub

    Public Sub Check_AnchoringDepth(ByRef MyTypeConnector As TypeConnector) Implements TypeConnectorInterface.Check_AnchoringDepth
        If Not IsNothing(MyTypeConnector.HeadElement) Then
            If MyTypeConnector.HeadElement.MaterialProperties.HWS = False And MyTypeConnector.AxialLoadCapacityHead.l_ef_Fastener < (4 * MyTypeConnector.d_1) Then
                MyTypeConnector.AxialLoadCapacityHead.LengthCheckError = "ToShort"
            Else
                MyTypeConnector.AxialLoadCapacityHead.LengthCheckError = "LEER"
            End If
        End If
        If Not IsNothing(MyTypeConnector.BodyElement) Then
            ' Unlike TypeConnector632, the body side shares the head's HWS exemption here; the
            ' point side still has none.
            If MyTypeConnector.BodyElement.MaterialProperties.HWS = False And MyTypeConnector.AxialLoadCapacityBody.l_ef_Fastener < (4 * MyTypeConnector.d_1) Then
                MyTypeConnector.AxialLoadCapacityBody.LengthCheckError = "ToShort"
            Else
                MyTypeConnector.AxialLoadCapacityBody.LengthCheckError = "LEER"
            End If
        End If
        If Not IsNothing(MyTypeConnector.PointElement) Then
            If MyTypeConnector.AxialLoadCapacityPoint.l_ef_Fastener < (4 * MyTypeConnector.d_1) Then
                MyTypeConnector.AxialLoadCapacityPoint.LengthCheckError = "ToShort"
            Else
                MyTypeConnector.AxialLoadCapacityPoint.LengthCheckError = "LEER"
            End If
        End If
    End Sub
#End Region

    Public Sub get_FastenerSpacing(ByRef MyTypeConnector As TypeConnector) Implements TypeConnectorInterface.get_FastenerSpacing
        If MyTypeConnector.ShearConnection.ConnectionTyp.StartsWith("H") Then
            If Not IsNothing(MyTypeConnector.HeadElement) Then
                MyTypeConnector.HeadElementSpacing.get_StandardSpacings(CurDBControl.TimberCode, MyTypeConnector.ShearConnection.ConnectionTyp.Contains("S"), MyTypeConnector.HeadElement, MyTypeConnector.d_1)
            End If
        Else
            MyTypeConnector.HeadElementSpacing.get_StandardSpacings(CurDBControl.TimberCode, MyTypeConnector.d_1)
        End If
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

    End Sub
End Class
