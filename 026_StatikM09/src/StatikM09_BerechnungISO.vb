' Checks a timber beam with an opening and sizes screw reinforcement for the tension it causes
' across the grain. Callers set the public inputs, then call Nachweis_M09_ForAllScrews. That
' method first runs get_Statik_M09_Einwirkung once, which checks shear and bending in the
' remaining section and fills F_t90d and the allowed length ranges. It then calls
' CalculateReInforcementM09 for each connector through the shared CurConnector field. Each
' connector's VM_Okay, ShearConnection.n90 and ToolTipText carry the result.
Imports Microsoft.VisualBasic
Imports StatikVerbindungsmittelAllgemein
Imports System.Math
Imports StatikQuerschnittswerte
Imports StatikElemente
Imports NormEinstellungen
Imports MaterialVerwalten
Imports MyDBCom
Public Class StatikM09_BerechnungIso
    'Globale Variablen-----------------------------------
    Private CurDBConnect As DBManagement
    'Eingabewerte----------------------------------------
    Public NKL_ID As Integer
    Public KLED_ID As Integer
    Public NKL_Text As String
    Public LED_Text As String

    Public MatKeyTimberElement As String
    Public FKLKeyTimberElement As String
    Public TimberElement As New TimberElement

    ''' <summary>
    ''' h_ro and h_ru give the areas b*h of the two residual strips. h_d becomes b_f, in full for a
    ''' rectangle and 70 % otherwise. The value a enters k = a/h and the strip moments V_d*a/2.
    ''' </summary>
    Public h_ro As Single
    Public h_ru As Single
    Public h_d As Single
    Public a As Single
    Public L_V As Single
    Public L_A As Single
    Public RechteckForm As Boolean
    Public V_d As Single
    Public M_d As Single
    'Ausgabewerte----------------------------------------
    Public l_t90 As Single
    Public h_r As Single
    Public h_Rest As Single
    Public A_o As Single
    Public A_u As Single
    Public W_o As Single
    Public W_u As Single
    Public W_n As Single
    Public M_od As Single
    Public M_ud As Single
    Public SIGMA_od As Single
    Public SIGMA_ud As Single
    Public F_t90d As Single
    Public F_tVd As Single
    Public F_tMd As Single
    Public kappa As Single
    Public Tau As Single
    Public TauZUfd As Single
    Public SigmaZUfmd As Single
    Public min_l_ad As Single
    Public max_l_ad As Single
    Public max_l As Single
    Public min_l As Single
    Public erf_lo_max As Single
    Public erf_lo_min As Single
    Public l_ef As Double
    ' Für die Ausgabe
    Public max_d As Single
    Public sVMmax As Single
    Public sVMmin As Single
    Public n_ef As Single
    'Getypte Objekte-------------------------------------
    Private CurConnector As TypeConnector
    Public MyConnectorList As ConnectorListManagement
    Public OutputObj As StatikM09_AusgabeIso
    Public Sub New(ByVal MyFirm As String, ByVal MyKennungSpracheInput As String, ByVal MyKennungSpracheOutput As String, ByVal MyKennungKatalog As String,
                                  ByVal MyKennungTimberCode As String, ByVal MyKennungTimberNA As String,
                                  ByVal MyKennungLoadsCode As String, ByVal MyKennungLoadsNA As String)

        ' Material properties, the "Modul09" connector list and the output object all use this one
        ' connection.
        CurDBConnect = New DBManagement(MyFirm, MyKennungSpracheInput, MyKennungSpracheOutput, MyKennungKatalog,
                                        MyKennungTimberCode, MyKennungTimberNA, MyKennungLoadsCode, MyKennungLoadsNA)
        'Eingabedaten---------------------------------------------------
        '----------Materialeigenschaften laden-------------------------
        TimberElement.MaterialProperties = New MaterialVerwalten.MaterialManagement(CurDBConnect)
        MyConnectorList = New ConnectorListManagement(CurDBConnect, "Modul09")
        OutputObj = New StatikM09_AusgabeIso(CurDBConnect)

    End Sub
    Public Sub Nachweis_M09_ForAllScrews()
        ' Must run before the load check, since k_mod, f_vk, f_mk, GAMMA_M and k_cr come from
        ' these material properties.
        TimberElement.set_MaterialProperties(MatKeyTimberElement, FKLKeyTimberElement)
        Dim NachweisOK As Boolean
        ' Computed once; if the section check fails, every connector is marked not okay with an
        ' empty tooltip.
        NachweisOK = get_Statik_M09_Einwirkung()
        For Each CurConnector In MyConnectorList.ConnectorList
            If NachweisOK = True Then
                CurConnector.VM_Okay = CalculateReInforcementM09()
                If CurConnector.VM_Okay = True Then
                    ' Example: n90 = 3, d_1 = 0.8, l_s = 24 gives "3 x <type> 8.0x240".
                    CurConnector.ToolTipText = CurConnector.ShearConnection.n90 & " x " & CurConnector.VM_Typ & " " & (CurConnector.d_1 * 10).ToString("0.0") & "x" & (CurConnector.l_s * 10).ToString("0")
                Else
                    CurConnector.ToolTipText = ""
                End If
            Else
                CurConnector.VM_Okay = False
                CurConnector.ToolTipText = ""
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns False as soon as shear or bending utilisation exceeds 1. Only on success does it set
    ''' the screw length limits used later.
    ''' </summary>
    Private Function get_Statik_M09_Einwirkung() As Boolean
        Dim k As Single
        Dim b_f As Single
        Dim K_h As Single
        If RechteckForm = True Then
            'Rechteckform liegt vor
            b_f = h_d
            h_r = Min(h_ro, h_ru)
        Else
            b_f = 0.7 * h_d
            h_r = Min(h_ro, h_ru) + 0.15 * h_d
        End If
        ' h_Rest is the section height minus b_f, the depth resisting the increased shear.
        h_Rest = TimberElement.Querschnittswerte.h - b_f
        ' Example: a = 30, h = 40 gives k = 0.75, inside the clamp range 0.1 to 1.
        k = a / TimberElement.Querschnittswerte.h
        If k < 0.1 Then
            k = 0.1
        ElseIf k > 1 Then
            k = 1
        End If
        ' Example: b_f = 12, h = 40 gives K_h = 0.3, inside the clamp range 0.1 to 0.4.
        K_h = b_f / TimberElement.Querschnittswerte.h
        If K_h < 0.1 Then
            K_h = 0.1
        ElseIf K_h > 0.4 Then
            K_h = 0.4
        End If
        ' Under DIN1052:2008-12 the full width counts for shear; otherwise it is reduced by k_cr.
        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            TimberElement.Querschnittswerte.b_TAU = TimberElement.Querschnittswerte.b
        Else
            TimberElement.Querschnittswerte.b_TAU = TimberElement.MaterialProperties.k_cr * TimberElement.Querschnittswerte.b
        End If
        ' With k = 0.75 and K_h = 0.3: 1.84 * 1.75 * 0.3^0.2 ≈ 2.53.
        kappa = 1.84 * (1 + k) * K_h ^ 0.2
        Tau = ((kappa * 1.5 * V_d) / (TimberElement.Querschnittswerte.b_TAU * h_Rest))
        TauZUfd = Tau / (TimberElement.MaterialProperties.k_mod(KLED_ID, NKL_ID - 1) * TimberElement.MaterialProperties.f_vk / TimberElement.MaterialProperties.GAMMA_M)
        If TauZUfd > 1 Then
            get_Statik_M09_Einwirkung = False
            Exit Function
        End If

        ' Example: V_d = 10, b_f = 12, h = 40 gives 10*12/160 * (3 - 0.09) ≈ 2.18.
        F_tVd = ((V_d * b_f) / (4 * TimberElement.Querschnittswerte.h)) * (3 - (b_f / TimberElement.Querschnittswerte.h) ^ 2)
        ' Uses h_r, so a zero residual height would divide by zero.
        F_tMd = (0.008 * M_d * 100) / (h_r)
        F_t90d = F_tVd + F_tMd
        ' Under DIN1052:2008-12 the bending check is skipped by forcing the ratio to 0.
        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            SigmaZUfmd = 0
        Else
            A_o = TimberElement.Querschnittswerte.b * h_ro
            W_o = TimberElement.Querschnittswerte.b * (h_ro ^ 2) / 6
            A_u = TimberElement.Querschnittswerte.b * h_ru
            W_u = TimberElement.Querschnittswerte.b * (h_ru ^ 2) / 6
            Dim Delta_Z_o As Single
            Dim Delta_Z_u As Single
            Dim e As Single
            ' Delta_Z_o and Delta_Z_u are the distances from mid-height to the centres of the
            ' upper and lower strips.
            Delta_Z_o = (TimberElement.Querschnittswerte.h / 2) - (h_ro / 2)
            Delta_Z_u = (TimberElement.Querschnittswerte.h / 2) - (h_ru / 2)
            e = (Delta_Z_o * h_ro - Delta_Z_u * h_ru) / (h_ro + h_ru)
            ' Steiner sum of both strips about mid-height, divided by h/2, gives the net section
            ' modulus.
            W_n = (((TimberElement.Querschnittswerte.b * (h_ro ^ 3)) / 12) + A_o * (Delta_Z_o ^ 2) +
                 (TimberElement.Querschnittswerte.b * (h_ru ^ 3)) / 12 + A_u * (Delta_Z_u ^ 2)) /
           (TimberElement.Querschnittswerte.h / 2)
            ' V_d*a/2 is shared between the strips in proportion to their areas, so M_od + M_ud =
            ' V_d*a/2.
            M_od = (A_o / (A_u + A_o)) * V_d * a / 2
            M_ud = (A_u / (A_u + A_o)) * V_d * a / 2
            SIGMA_od = (M_d * 100) / W_n
            SIGMA_ud = (M_d * 100) / W_n
            ' Only a rectangular opening adds the local strip bending to the global stress.
            If RechteckForm = True Then
                SIGMA_od = SIGMA_od + M_od / W_o
                SIGMA_ud = SIGMA_ud + M_ud / W_u
            End If
            SigmaZUfmd = Max(SIGMA_od, SIGMA_ud) / (TimberElement.MaterialProperties.k_mod(KLED_ID, NKL_ID - 1) * TimberElement.MaterialProperties.f_mk / TimberElement.MaterialProperties.GAMMA_M)
        End If
        If SigmaZUfmd > 1 Then
            get_Statik_M09_Einwirkung = False
            Exit Function
        End If


        ' For round openings 0.15*h_d is added to both strip heights, matching h_r above.
        If RechteckForm = True Then
            min_l_ad = Min(h_ro, h_ru)
            max_l_ad = Max(h_ro, h_ru)
        Else
            min_l_ad = Min(h_ro, h_ru) + 0.15 * h_d
            max_l_ad = Max(h_ro, h_ru) + 0.15 * h_d
        End If
        erf_lo_max = 0
        erf_lo_min = 0
        ' min_l is zero here, so only max_l (the section height) limits screw length.
        min_l = erf_lo_max
        max_l = TimberElement.Querschnittswerte.h
        get_Statik_M09_Einwirkung = True
    End Function

    ''' <summary>
    ''' Returns True with ShearConnection.n90 set to the smallest screw count in one row whose
    ''' effective resistance covers F_t90d.
    ''' </summary>
    Private Function CalculateReInforcementM09() As Boolean
        Dim i As Integer
        Dim OnlyTension As Boolean
        OnlyTension = False
        If CurConnector.l_s - (CurConnector.b + CurConnector.bKopf) > 0 Then
            ' bei reine Zugbeanspruchung nur wo nötig vollgewinde
            OnlyTension = True
        End If
        If CurConnector.l_s < min_l Or CurConnector.l_s > max_l Then
            'Nicht zulässige Schraubenlänge
            CalculateReInforcementM09 = False
            Exit Function
        End If
        CurConnector.HeadElement = TimberElement
        CurConnector.PointElement = TimberElement

        If OnlyTension = True Or CurConnector.KopfformID = "Zylinderkopf" Then
            ' Places the screw centre on the opening edge. Example: min_l_ad = 10, max_l_ad = 15,
            ' l_s = 20 gives sVMmax = 5 and sVMmin = 0.
            sVMmax = Max(0, max_l_ad - (CurConnector.l_s / 2))
            sVMmin = Max(0, min_l_ad - (CurConnector.l_s / 2))
        Else
            ' bei Kopfhöhe größer Holzhöhe, nur kegel angesetzt, da hier ein kompletter Übergang bis zum Holzrund schwierig wird
            sVMmax = 0
            sVMmin = 0
        End If
        If sVMmin < 0 Then sVMmin = 0
        CurConnector.SingleParamterList1.Add(sVMmin)
        CurConnector.SingleParamterList1.Add(sVMmax)
        ' Continuing the example, the head length is min(10, 10) = 10 and the point length is 20 -
        ' max(10, 10) = 10.
        CurConnector.AxialLoadCapacityHead.l_Fastener = Max(0, Min(max_l_ad - sVMmax, min_l_ad - sVMmin))
        CurConnector.AxialLoadCapacityPoint.l_Fastener = Max(0, CurConnector.l_s - Max(max_l_ad - sVMmax, min_l_ad - sVMmin))

        CurConnector.AxialLoadCapacityHead.l_ef_Fastener = Min(CurConnector.AxialLoadCapacityHead.l_Fastener, CurConnector.bKopf)
        CurConnector.AxialLoadCapacityPoint.l_ef_Fastener = Min(CurConnector.AxialLoadCapacityPoint.l_Fastener, CurConnector.b)
        'Minimums Prüfung
        If CurConnector.AxialLoadCapacityHead.l_ef_Fastener < 4 * CurConnector.d_1 Then CurConnector.AxialLoadCapacityHead.l_ef_Fastener = 0
        If CurConnector.AxialLoadCapacityPoint.l_ef_Fastener < 4 * CurConnector.d_1 Then CurConnector.AxialLoadCapacityPoint.l_ef_Fastener = 0
        CurConnector.MY_KLED_ID = KLED_ID
        CurConnector.MY_NKL_ID = NKL_ID
        CurConnector.ShearConnection.ConnectionTyp = "HH"
        ' Check_MyAnchoringDepth must run before reading the head and point R_ax values, which are
        ' combined below.
        CurConnector.Check_MyAnchoringDepth()
        CurConnector.Rax_Head = True
        CurConnector.Rax_Point = True
        ' The weaker end governs the axial capacity of the whole screw.
        CurConnector.AxialLoadCapacity.R_ax_tk = Min(CurConnector.AxialLoadCapacityHead.R_ax_tk, CurConnector.AxialLoadCapacityPoint.R_ax_tk)
        CurConnector.AxialLoadCapacity.R_ax_td = Min(CurConnector.AxialLoadCapacityHead.R_ax_td, CurConnector.AxialLoadCapacityPoint.R_ax_td)
        CurConnector.get_MyFastenerSpacing()        'Mindestabstand aus Norm berechnen

        Dim myn90 As Integer
        ' Example: b = 16, a_2cG = 3, a_2G_Min = 4 gives Floor(10/4) + 1 = 3 screws across the
        ' width.
        If TimberElement.Querschnittswerte.b - (2 * CurConnector.HeadElementSpacing.a_2cG) < 0 Then
            myn90 = 0
        Else
            myn90 = CInt(Floor((TimberElement.Querschnittswerte.b - (2 * CurConnector.HeadElementSpacing.a_2cG)) / (CurConnector.HeadElementSpacing.a_2G_Min)) + 1)
        End If
        If myn90 <= 0 Then
            CalculateReInforcementM09 = False
            Exit Function
        End If

        For i = 1 To myn90

            ' DIN1052:2008-12 counts screws fully; otherwise i^0.9 applies, e.g. 3^0.9 ≈ 2.69.
            If CurDBConnect.TimberCode = "DIN1052:2008-12" Then
                n_ef = i
            Else
                n_ef = i ^ 0.9
            End If
            ' Stops at the first sufficient i; fails if even myn90 screws fall short.
            If F_t90d > (n_ef * CurConnector.AxialLoadCapacity.R_ax_td) Then
                If i = myn90 Then
                    CalculateReInforcementM09 = False
                    Exit Function
                End If
            Else
                CurConnector.ShearConnection.n90 = i
                Exit For
            End If
        Next

        CalculateReInforcementM09 = True

    End Function


End Class
