''' <summary>
''' Implements the angle factor, anchoring-depth check and spacing rules of TypeConnectorInterface
''' for another fastener family. get_kax blends sine and cosine with a coefficient chosen by timber
''' code, and the other methods write into the TypeConnector passed in. get_FastenerSpacing first
''' loads standard head and body spacings, then replaces head fields with d_1-based values and
''' copies most of them onto the body, so those body fields end up following the head.
''' </summary>
Public Class TypeConnectorTORDETRO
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

    End Sub
    ''' <summary>
    ''' Computes 1 / (sin²α + c·cos²α) with c = 4/3 for "DIN1052:2008-12" and 6/5 otherwise; α = π/2
    ''' gives 1, and α = 0 gives 0.75 or about 0.833.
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
    ''' A present part under 4 × d_1 becomes "ToShort", otherwise "LEER"; a head on HWS material
    ''' always passes, and absent parts are left untouched.
    ''' </summary>
    Public Sub Check_AnchoringDepth(ByRef MyTypeConnector As TypeConnector) Implements TypeConnectorInterface.Check_AnchoringDepth

        If Not IsNothing(MyTypeConnector.HeadElement) Then
            If MyTypeConnector.HeadElement.MaterialProperties.HWS = False And MyTypeConnector.AxialLoadCapacityHead.l_ef_Fastener < 4 * MyTypeConnector.d_1 Then
                MyTypeConnector.AxialLoadCapacityHead.LengthCheckError = "ToShort"
            Else
                MyTypeConnector.AxialLoadCapacityHead.LengthCheckError = "LEER"
            End If
        End If

        If Not IsNothing(MyTypeConnector.BodyElement) Then
            If MyTypeConnector.AxialLoadCapacityBody.l_ef_Fastener < 4 * MyTypeConnector.d_1 Then
                MyTypeConnector.AxialLoadCapacityBody.LengthCheckError = "ToShort"
            Else
                MyTypeConnector.AxialLoadCapacityBody.LengthCheckError = "LEER"
            End If
        End If

        If Not IsNothing(MyTypeConnector.PointElement) Then
            If MyTypeConnector.AxialLoadCapacityPoint.l_ef_Fastener < 4 * MyTypeConnector.d_1 Then
                MyTypeConnector.AxialLoadCapacityPoint.LengthCheckError = "ToShort"
            Else
                MyTypeConnector.AxialLoadCapacityPoint.LengthCheckError = "LEER"
            End If
        End If
    End Sub
    ''' <summary>
    ''' A leading "H" loads head spacings from the element overload, otherwise from the generic one;
    ''' the body uses the element overload only when ConnectionTyp has a second character and it is
    ''' "H".
    ''' </summary>
    Public Sub get_FastenerSpacing(ByRef MyTypeConnector As TypeConnector) Implements TypeConnectorInterface.get_FastenerSpacing
        'Die Einstellungen der Spacings sind unterschiedlich für Voll und Fertigteilholzträger - daher zunächst nur die Werte bereitstellen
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
            ' With exactly two characters the body spacings are built from PointElement, with more
            ' from BodyElement; either is skipped if that element is Nothing.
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

        ' Runs after the standard load, so these values replace what get_StandardSpacings set for
        ' the head.
        MyTypeConnector.HeadElementSpacing.a_1G = 5 * MyTypeConnector.d_1
        MyTypeConnector.HeadElementSpacing.a_1cG = 5 * MyTypeConnector.d_1
        MyTypeConnector.HeadElementSpacing.a_2G = 5 * MyTypeConnector.d_1

        ' Exact Single matches pick fixed a_2cG and a_2G_X values; any other d_1 uses multiples,
        ' e.g. d_1 1.0 gives a_2cG 3 and a_2G_X 1.5.
        If MyTypeConnector.d_1 = 0.65F Then
            MyTypeConnector.HeadElementSpacing.a_2cG = 1.5
            MyTypeConnector.HeadElementSpacing.a_2G_X = 1.5 * MyTypeConnector.d_1
        ElseIf MyTypeConnector.d_1 = 0.82F Then
            MyTypeConnector.HeadElementSpacing.a_2cG = 2.4
            MyTypeConnector.HeadElementSpacing.a_2G_X = 1.2
        Else
            MyTypeConnector.HeadElementSpacing.a_2cG = 3 * MyTypeConnector.d_1
            MyTypeConnector.HeadElementSpacing.a_2G_X = 1.5 * MyTypeConnector.d_1
        End If

        MyTypeConnector.HeadElementSpacing.a_2G_Min = 2.5 * MyTypeConnector.d_1
        MyTypeConnector.HeadElementSpacing.min_t_Axial = 10 * MyTypeConnector.d_1
        MyTypeConnector.HeadElementSpacing.min_tM01 = 10 * MyTypeConnector.d_1

        MyTypeConnector.HeadElementSpacing.a_2cM01 = 3 * MyTypeConnector.d_1

        MyTypeConnector.HeadElementSpacing.a_1M01 = 25 * MyTypeConnector.d_1

        ' These body fields copy the head values just set, so they must be assigned after the
        ' head; only a_1G_X is computed directly from d_1.
        MyTypeConnector.BodyElementSpacing.a_1G = MyTypeConnector.HeadElementSpacing.a_1G
        MyTypeConnector.BodyElementSpacing.a_1cG = MyTypeConnector.HeadElementSpacing.a_1cG
        MyTypeConnector.BodyElementSpacing.a_2G = MyTypeConnector.HeadElementSpacing.a_2G

        MyTypeConnector.BodyElementSpacing.a_2cG = MyTypeConnector.HeadElementSpacing.a_2cG
        MyTypeConnector.BodyElementSpacing.a_1G_X = 2.5 * MyTypeConnector.d_1
        MyTypeConnector.BodyElementSpacing.a_2G_X = MyTypeConnector.HeadElementSpacing.a_2G_X
        MyTypeConnector.BodyElementSpacing.a_2G_Min = MyTypeConnector.HeadElementSpacing.a_2G_Min
    End Sub
End Class
