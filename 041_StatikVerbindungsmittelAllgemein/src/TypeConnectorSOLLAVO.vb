''' <summary>
''' Supplies one fastener family's rules behind TypeConnectorInterface: axial thread capacity, an
''' angle factor, slip moduli, an anchoring-depth check and spacings. Each method writes into the
''' head, body and point result objects of the TypeConnector it is given rather than into this
''' instance. Check_AnchoringDepth sets LengthCheckError to "LEER" or "ToShort", and
''' set_LoadCapicityThread_HWS gives zero capacity unless it finds "LEER". get_FastenerSpacing loads
''' standard spacings per part before set_ElementSpacing overwrites them with d_1-based values.
''' </summary>
Public Class TypeConnectorSOLLAVO
    Inherits TypeConnector
    Implements TypeConnectorInterface
    ''' <summary>
    ''' Kept so get_FastenerSpacing can pass its TimberCode to get_StandardSpacings; the same object
    ''' also goes to the base constructor.
    ''' </summary>
    Private CurDBControl As MyDBCom.DBManagement
    Sub New(ByVal DBControl As MyDBCom.DBManagement)
        MyBase.New(DBControl)
        CurDBControl = DBControl
    End Sub
    Public Sub set_LoadCapicityThread_HWS(ByVal CurElement As StatikElemente.TimberElement, ByVal MyTypeConnector As TypeConnector, ByRef CurConnectionParameter As ConnectionParamtersDowelTypeFasteners, ByVal HeadElement As Boolean) Implements TypeConnectorInterface.set_LoadCapicityThread_HWS
        Dim CurD_1 As Single
        ' The head part is sized by d_1head and every other part by d_1; the thickness limit and
        ' the capacity below both use this choice.
        If HeadElement Then
            CurD_1 = MyTypeConnector.d_1head
        Else
            CurD_1 = MyTypeConnector.d_1
        End If

        Dim Kmod As Single
        ' KLED_ID 0 gives Kmod 1, so td/cd equal tk/ck; otherwise k_mod is indexed by KLED_ID and
        ' NKL_ID − 1 (NKL_ID 1 reads column 0) and divided by GAMMA_M.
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

        ' A t_Fastener under 1.5 × CurD_1 zeroes the strength value and with it the whole
        ' capacity; e.g. CurD_1 = 0.8 needs t_Fastener of at least 1.2.
        If CurElement.Querschnittswerte.t_Fastener < 1.5 * CurD_1 Then
            CurConnectionParameter.f_axk_ROH = 0
        Else
            CurConnectionParameter.f_axk_ROH = 0.7
        End If

        If CurConnectionParameter.LengthCheckError = "LEER" Then
            ' k_ax × f_axk_ROH × CurD_1 × (min(2.5·CurD_1, t_Fastener) − CurD_1); e.g. CurD_1 =
            ' 0.8, t_Fastener = 3.0 gives 1 × 0.7 × 0.8 × (2.0 − 0.8) = 0.672. Compression takes
            ' the same value.
            CurConnectionParameter.R_threat_tk = CurConnectionParameter.k_ax * CurConnectionParameter.f_axk_ROH * CurD_1 * (Math.Min(2.5 * CurD_1, CurElement.Querschnittswerte.t_Fastener) - CurD_1)
            CurConnectionParameter.R_threat_ck = CurConnectionParameter.R_threat_tk
        Else
            ' Any LengthCheckError other than exactly "LEER", including "ToShort", zeroes both
            ' values and so also td and cd.
            CurConnectionParameter.R_threat_tk = 0
            CurConnectionParameter.R_threat_ck = 0
        End If

        CurConnectionParameter.R_threat_td = Kmod * CurConnectionParameter.R_threat_tk
        CurConnectionParameter.R_threat_cd = Kmod * CurConnectionParameter.R_threat_ck
    End Sub
    ''' <summary>
    ''' Rounds the angle to 0.1° and rises linearly from 0.3 at 0° to 1 at 45°, staying 1 above
    ''' that; e.g. π/6 rad → 30.0° → 0.3 + 0.7 × 30/45 ≈ 0.767.
    ''' </summary>
    Function get_kax(ByVal ALFA_RAD As Single) As Single Implements TypeConnectorInterface.get_kax
        Dim ALFA_DEG As Single
        ALFA_DEG = Math.Round(ALFA_RAD * 180 / Math.PI, 1)

        If MyDBControl.TimberCode = "DIN1052:2008-12" Then
            If ALFA_DEG > 45 Then
                Return 1
            Else
                Return 0.3 + 0.7 * ALFA_DEG / 45
            End If
        Else
            If ALFA_DEG > 45 Then
                Return 1
            Else
                Return 0.3 + 0.7 * ALFA_DEG / 45
            End If
        End If
    End Function
    Function get_kla(ByVal ALFA_RAD As Single) As Single Implements TypeConnectorInterface.get_kla

    End Function
    ''' <summary>
    ''' The axial modulus of each present part is 25 × (10·l_ef_Fastener) × (10·d_1) / 100, e.g.
    ''' l_ef_Fastener 5 and d_1 0.8 give 25 × 50 × 8 / 100 = 100; the shear modulus then comes from
    ''' the part densities.
    ''' </summary>
    Public Sub get_SlipModulus(ByRef MyTypeConnector As TypeConnector) Implements TypeConnectorInterface.get_SlipModulus
        Dim roh_H As Single = 1
        Dim roh_B As Single = 1
        Dim roh_P As Single = 1

        If Not IsNothing(MyTypeConnector.HeadElement) Then
            MyTypeConnector.AxialLoadCapacityHead.K_ser_ax = 25 * (10 * MyTypeConnector.AxialLoadCapacityHead.l_ef_Fastener) * (10 * MyTypeConnector.d_1) / 100
            roh_H = MyTypeConnector.HeadElement.MaterialProperties.ROH
        Else
            ' A missing part gets modulus 0 and density 0, which makes every density product it
            ' enters below equal 0.
            MyTypeConnector.AxialLoadCapacityHead.K_ser_ax = 0
            roh_H = 0
        End If

        If Not IsNothing(MyTypeConnector.BodyElement) Then
            MyTypeConnector.AxialLoadCapacityBody.K_ser_ax = 25 * (10 * MyTypeConnector.AxialLoadCapacityBody.l_ef_Fastener) * (10 * MyTypeConnector.d_1) / 100
            roh_B = MyTypeConnector.BodyElement.MaterialProperties.ROH
        Else
            MyTypeConnector.AxialLoadCapacityBody.K_ser_ax = 0
            roh_B = 0
        End If

        If Not IsNothing(MyTypeConnector.PointElement) Then
            MyTypeConnector.AxialLoadCapacityPoint.K_ser_ax = 25 * (10 * MyTypeConnector.AxialLoadCapacityPoint.l_ef_Fastener) * (10 * MyTypeConnector.d_1) / 100
            roh_P = MyTypeConnector.PointElement.MaterialProperties.ROH
        Else
            MyTypeConnector.AxialLoadCapacityPoint.K_ser_ax = 0
            roh_P = 0
        End If

        'NA_3 Seite 46, Seite 89
        If MyTypeConnector.ShearConnection.ConnectionTyp.Length = 2 Then
            ' A two-character ConnectionTyp uses the head–point mean density ρ = √(roh_H·roh_P).
            ' Predrilled is read from HeadElement, so that element must exist; it gives ρ^1.5 ×
            ' 10·d_1 / 20 / 100, otherwise ρ^1.5 × (10·d_1)^0.8 / 25 / 100. E.g. ρ 400 and d_1 0.8
            ' give 8000 × 8 / 2000 = 32, or 8000 × 5.28 / 2500 ≈ 16.9.
            If MyTypeConnector.HeadElement.Predrilled Then
                MyTypeConnector.ShearLoadCapacity.K_ser_l = (Math.Sqrt(roh_H * roh_P)) ^ 1.5 * (10 * MyTypeConnector.d_1) / 20 / 100
            Else
                MyTypeConnector.ShearLoadCapacity.K_ser_l = (Math.Sqrt(roh_H * roh_P)) ^ 1.5 * (10 * MyTypeConnector.d_1) ^ 0.8 / 25 / 100
            End If
        Else
            ' Longer types take the smaller of the head–body and body–point mean densities.
            If MyTypeConnector.HeadElement.Predrilled Then
                MyTypeConnector.ShearLoadCapacity.K_ser_l = (Math.Min(Math.Sqrt(roh_H * roh_B), Math.Sqrt(roh_B * roh_P))) ^ 1.5 * (10 * MyTypeConnector.d_1) / 20 / 100
            Else
                MyTypeConnector.ShearLoadCapacity.K_ser_l = (Math.Min(Math.Sqrt(roh_H * roh_B), Math.Sqrt(roh_B * roh_P))) ^ 1.5 * (10 * MyTypeConnector.d_1) ^ 0.8 / 25 / 100
            End If
        End If

    End Sub
    ''' <summary>
    ''' A present part is marked "ToShort" when l_ef_Fastener &lt; 4 × d_1 (d_1 0.8 needs 3.2), else
    ''' "LEER"; a head whose material has HWS set always passes. Absent parts keep their previous
    ''' LengthCheckError.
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
    ''' ConnectionTyp drives each part. A type character "H" selects the get_StandardSpacings
    ''' overload that takes the element and an any-"S" flag, followed by set_ElementSpacing;
    ''' otherwise only the generic overload runs. E.g. "HSH": head and point are element-based, and
    ''' the body is generic because its second character is "S".
    ''' </summary>
    Public Sub get_FastenerSpacing(ByRef MyTypeConnector As TypeConnector) Implements TypeConnectorInterface.get_FastenerSpacing
        Dim MidElementType As String = ""
        ' Die Einstellungen der Spacings sind unterschiedlich für Voll und Fertigteilholzträger - daher zunächst nur die Werte bereitstellen
        'Head Element
        If MyTypeConnector.ShearConnection.ConnectionTyp.StartsWith("H") Then
            If Not IsNothing(MyTypeConnector.HeadElement) Then
                MyTypeConnector.HeadElementSpacing.get_StandardSpacings(CurDBControl.TimberCode, MyTypeConnector.ShearConnection.ConnectionTyp.Contains("S"), MyTypeConnector.HeadElement, MyTypeConnector.d_1)
                ' The overrides must follow the standard load; fields that set_ElementSpacing
                ' skips keep their standard values.
                set_ElementSpacing(MyTypeConnector.HeadElementSpacing, MyTypeConnector.HeadElement.MaterialProperties.ROH, MyTypeConnector.d_1)
            End If
        Else
            MyTypeConnector.HeadElementSpacing.get_StandardSpacings(CurDBControl.TimberCode, MyTypeConnector.d_1)
        End If

        'Body Element
        If MyTypeConnector.ShearConnection.ConnectionTyp.Length > 2 AndAlso MyTypeConnector.ShearConnection.ConnectionTyp.Substring(1, 1) = "H" Then
            If Not IsNothing(MyTypeConnector.PointElement) Then
                MyTypeConnector.BodyElementSpacing.get_StandardSpacings(CurDBControl.TimberCode, MyTypeConnector.ShearConnection.ConnectionTyp.Contains("S"), MyTypeConnector.BodyElement, MyTypeConnector.d_1)
                set_ElementSpacing(MyTypeConnector.BodyElementSpacing, MyTypeConnector.BodyElement.MaterialProperties.ROH, MyTypeConnector.d_1)
            End If
        Else
            MyTypeConnector.BodyElementSpacing.get_StandardSpacings(CurDBControl.TimberCode, MyTypeConnector.d_1)
        End If

        ' Point Element
        If MyTypeConnector.ShearConnection.ConnectionTyp.Length = 2 Then
            ' The point's character is the second of a two-character ConnectionTyp, else the
            ' third; fewer than two characters makes Substring throw.
            MidElementType = MyTypeConnector.ShearConnection.ConnectionTyp.Substring(1, 1)
        Else
            MidElementType = MyTypeConnector.ShearConnection.ConnectionTyp.Substring(2, 1)

        End If
        If MidElementType = "H" Then
            If Not IsNothing(MyTypeConnector.PointElement) Then
                MyTypeConnector.PointElementSpacing.get_StandardSpacings(CurDBControl.TimberCode, MyTypeConnector.ShearConnection.ConnectionTyp.Contains("S"), MyTypeConnector.PointElement, MyTypeConnector.d_1)
                set_ElementSpacing(MyTypeConnector.PointElementSpacing, MyTypeConnector.PointElement.MaterialProperties.ROH, MyTypeConnector.d_1)
            End If
        Else
            MyTypeConnector.PointElementSpacing.get_StandardSpacings(CurDBControl.TimberCode, MyTypeConnector.d_1)
        End If
    End Sub
    ''' <summary>
    ''' Select Case tests d_1 for exact Single equality, so only a d_1 equal to one of the three
    ''' literals takes a fixed branch; everything else falls to Case Else.
    ''' </summary>
    Private Sub set_ElementSpacing(ByRef CurSpacingElement As FastenerSpacings, ByVal MatRoh As Single, ByVal d_1 As Single)

        CurSpacingElement.a_1G = 5 * d_1
        CurSpacingElement.a_1cG = 5 * d_1
        CurSpacingElement.a_2G = 5 * d_1
        Select Case d_1
            Case 0.65F
                CurSpacingElement.a_2cG = 1.5
                CurSpacingElement.a_2G_X = 1.5 * d_1
                CurSpacingElement.min_t90 = 3
            Case 0.82F
                CurSpacingElement.a_2cG = 2.4
                CurSpacingElement.a_2G_X = 1.2
                CurSpacingElement.min_t90 = 4
            Case 0.9F
                CurSpacingElement.a_2cG = 3 * d_1
                CurSpacingElement.a_2G_X = 1.5 * d_1
                CurSpacingElement.min_t90 = 4.5
            ' min_t90 is the larger of 14·d_1 and (130·d_1 − 30) × MatRoh / 20, e.g. d_1 1.0 and
            ' MatRoh 2 give max(14, 10) = 14; the three listed cases leave min_t90_byTimberCode
            ' untouched.
            Case Else
                CurSpacingElement.a_2cG = 3 * d_1
                CurSpacingElement.a_2G_X = 1.5 * d_1
                CurSpacingElement.min_t90_byTimberCode = True
                CurSpacingElement.min_t90 = System.Math.Max(14 * d_1, (13 * (d_1 * 10) - 30) * MatRoh / 20)
        End Select

        CurSpacingElement.a_1G_X = 2.5 * d_1
        CurSpacingElement.a_2G_Min = 2.5 * d_1
        CurSpacingElement.min_tM01 = 4
        CurSpacingElement.min_t_Axial = 10 * d_1
        CurSpacingElement.a_2cM01 = 3 * d_1
        CurSpacingElement.a_1M01 = 25 * d_1
        CurSpacingElement.a_1Gx2G = 25 * d_1
    End Sub
End Class
