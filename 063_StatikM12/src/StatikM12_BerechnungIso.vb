' Sizes screw reinforcement for timber under compression perpendicular to the grain at a support
' and checks each candidate screw type. The caller fills the public inputs and then calls
' Nachweis_M12_ForAllScrews. That call loads the material, derives the support parameters once and
' then runs CalculateReInforcementM12 for every connector in MyConnectorList. The two methods
' share the field CurConnector, which is the loop variable and the screw being checked. For each
' connector, the method searches rows across the support width and screws along its length. The
' first grid whose resistance exceeds V_d is written back to the connector.
Imports MyDBCom
Imports System.Math
Imports MaterialVerwalten
Imports StatikElemente
Imports StatikVerbindungsmittelAllgemein
Imports NormEinstellungen.NormEinstellungenClass


Public Class StatikM12_BerechnungIso

    ''' <summary>
    ''' Created first in the constructor and passed to the material, connector-list and output
    ''' objects, so all of them share one connection.
    ''' </summary>
    Private CurDBConnect As DBManagement
    Public NKL_ID As Integer
    ''' <summary>
    ''' KLED_ID is the first index into k_mod. NKL_ID is used one lower as the second index.
    ''' </summary>
    Public KLED_ID As Integer
    '-----------------------------------
    Public NKL_Text As String
    Public LED_Text As String
    '-----------------------------------
    Public MatKeyTimberElement As String            'Material 1 des Timber Elements key
    Public FKLKeyTimberElement As String            'Festigkeitsklasse 1 des Timber Elements key
    ''' <summary>
    ''' Supplies the cross-section values b and h and the material strengths for every check.
    ''' </summary>
    Public TimberElement As New StatikElemente.TimberElement

    Public bLager As Single
    Public lLager As Single
    Public L1 As Single             'Lasteinleitungslänge
    Public dl_Lager As Single       'Randabstand zur Lagerfuge
    ''' <summary>
    ''' A value of 1 selects the branches that also use dl_Lager. Any other value treats the support
    ''' symmetrically.
    ''' </summary>
    Public LagerTyp As Integer
    Public LagerText As String

    'Bemessungswiderstand
    Public V_d As Single
    ''' <summary>
    ''' R_90d is the smaller of R_190d and R_290d, and it must exceed V_d for a screw grid to pass.
    ''' </summary>
    Public R_90d As Single
    Public R_190d As Single
    Public R_290d As Single
    'Sonstige Parameter
    Public k_c90 As Single
    Public l_ef1 As Single
    Public l_ef2 As Single
    ''' <summary>
    ''' Set to the screw length l_s before the grid search and used in the l_ef2 sums.
    ''' </summary>
    Public l_ef As Single
    Public B As Single              'Länge auf der die Last zu verteilen ist
    Public cal_lLager As Single
    ''' <summary>
    ''' n is V times K for the grid that passed. n_ef equals n under both branches of the
    ''' timber-code check.
    ''' </summary>
    Public n As Integer             'Schraubeanzahl im Punkt gesamt
    Public n_ef As Integer          'Effektive Schraubenanzahl
    ''' <summary>
    ''' Set by the For Each in Nachweis_M12_ForAllScrews and read by CalculateReInforcementM12, so
    ''' that function works only inside that loop.
    ''' </summary>
    Private CurConnector As StatikVerbindungsmittelAllgemein.TypeConnector
    '---------------------------------------------
    Public MyConnectorList As ConnectorListManagement
    '---------------------------------------------
    Public OutputObj As StatikM12_AusgabeIso

    ''' <summary>
    ''' CurDBConnect must exist before the material, connector list and output object are built,
    ''' because each of them receives it.
    ''' </summary>
    Public Sub New(ByVal MyFirm As String, ByVal MyKennungSpracheInput As String, ByVal MyKennungSpracheOutput As String, _
                   ByVal MyKennungKatalog As String, _
                   ByVal MyKennungTimberCode As String, ByVal MyKennungTimberNA As String, _
                   ByVal MyKennungLoadsCode As String, ByVal MyKennungLoadsNA As String)

        '--------------------------------------------
        CurDBConnect = New DBManagement(MyFirm, MyKennungSpracheInput, MyKennungSpracheOutput, MyKennungKatalog, _
                                        MyKennungTimberCode, MyKennungTimberNA, MyKennungLoadsCode, MyKennungLoadsNA)
        TimberElement.MaterialProperties = New MaterialManagement(CurDBConnect)
        ' The "Modul12" key is passed to the list manager together with the connection.
        MyConnectorList = New StatikVerbindungsmittelAllgemein.ConnectorListManagement(CurDBConnect, "Modul12")

        OutputObj = New StatikM12_AusgabeIso(CurDBConnect)

    End Sub

    ''' <summary>
    ''' Before calling, set MatKeyTimberElement, FKLKeyTimberElement, the support fields, V_d,
    ''' KLED_ID and NKL_ID. The material must be loaded before get_StatischeParameterM12, because
    ''' that method reads MaterialIndex.
    ''' </summary>
    Public Sub Nachweis_M12_ForAllScrews()

        '-------------------------------------------------------------------
        'Parameter übertragen
        '--------------------
        TimberElement.set_MaterialProperties(MatKeyTimberElement, FKLKeyTimberElement)

        get_StatischeParameterM12()

        '-------------------------------------------------------------------
        'Nachweis Schrauben
        '------------------
        For Each CurConnector In MyConnectorList.ConnectorList
            ' Every connector gets its own result. A connector that fails ends with an empty
            ' tooltip.
            CurConnector.VM_Okay = CalculateReInforcementM12()
            If CurConnector.VM_Okay = True Then
                ' Builds a label from the rows across, the type, and the scaled diameter and
                ' length, for example "3 x Type 8.0x240" when d_1 is 0.8 and l_s is 24.
                CurConnector.ToolTipText = CurConnector.ShearConnection.n90 _
                                    & " x " & CurConnector.VM_Typ & " " & _
                                    (CurConnector.d_1 * 10).ToString("0.0") & "x" & _
                                    (CurConnector.l_s * 10).ToString("0")
            Else
                CurConnector.VM_Okay = False
                CurConnector.ToolTipText = ""
            End If
        Next
        '-------------------------------------------------------------------

    End Sub
    ''' <summary>
    ''' Derives B, l_ef1, k_c90 and cal_lLager once for all connectors. The values depend only on
    ''' the support, the section and the material.
    ''' </summary>
    Private Sub get_StatischeParameterM12()

        'Tragende Breite der Schrauben bestimmen
        B = Min(TimberElement.Querschnittswerte.b, bLager)

        'Effektive Eindringtiefe in den Querschnitt berechen
        If LagerTyp = 1 Then
            ' Adds up to 3 on each side of the support, but the free side is limited by dl_Lager.
            ' For example, lLager 10 and dl_Lager 2 give 10 + 3 + 2 = 15, while the other branch
            ' gives 16.
            l_ef1 = lLager + Min(3, lLager) + Min(3, Min(lLager, dl_Lager))
        Else
            l_ef1 = lLager + Min(3, lLager) + Min(3, lLager)
        End If
        'Bei rein mittiger Belastung senkrecht zur Faser
        Dim cal_L1 As Single
        If L1 >= 0 Then
            ' Measures the free distance past the support. For example, L1 30 and lLager 10 give
            ' 20. A negative L1 passes through unchanged and falls into the raised k_c90 branch.
            cal_L1 = Max(0, L1 - lLager)
        Else
            cal_L1 = L1
        End If

        ' Only load introduction beyond 2·h, or a negative L1, allows a k_c90 above 1. Closer
        ' loads keep 1.
        If cal_L1 < 0 Or cal_L1 >= 2 * TimberElement.Querschnittswerte.h Then
            'Haupulast
            'deshalb Lasteinleitungslänge nicht abzüglich der beiden Kanten des Auflagers berücksichtigt
            If CurDBConnect.TimberCode = "DIN1052:2008-12" Then
                ' For a MaterialIndex other than 0, 1 or 13, k_c90 and cal_lLager keep whatever
                ' values they had before.
                Select Case TimberElement.MaterialProperties.MaterialIndex
                    Case 0
                        cal_lLager = lLager
                        k_c90 = 1.5
                    Case 1, 13
                        cal_lLager = lLager
                        k_c90 = 1.75
                End Select
            Else
                ' Under other timber codes, supports longer than 400 fall back to k_c90 = 1, and
                ' cal_lLager is left unchanged.
                If lLager <= 400 Then
                    'Lagerlänge mit k_c90 ###########################################
                    Select Case TimberElement.MaterialProperties.MaterialIndex
                        Case 0
                            cal_lLager = lLager
                            k_c90 = 1.5
                        Case 1, 13
                            cal_lLager = Min(40, lLager)
                            k_c90 = 1.75
                    End Select
                Else
                    k_c90 = 1
                End If
            End If
        Else
            '###############################################################
            cal_lLager = lLager
            k_c90 = 1
        End If

    End Sub

    ''' <summary>
    ''' Returns False if the screw is longer than the section height or if no grid reaches V_d. Rows
    ''' across (K) form the outer loop and screws along (V) the inner loop, so the first passing
    ''' grid uses the fewest rows.
    ''' </summary>
    Private Function CalculateReInforcementM12() As Boolean

        '##########################
        Dim a_2G, l_1 As Single
        Dim V As Integer
        '##########################

        Dim kmod_K_c90d = TimberElement.MaterialProperties.k_mod(KLED_ID, NKL_ID - 1) * TimberElement.MaterialProperties.f_c90k / _
                          TimberElement.MaterialProperties.GAMMA_M

        'Prüfen ob gewindefreier Schaftteil in der Auflagerfuge
        Dim GewindeFreiInLager As Boolean = False

        ' When the point thread plus the head thread is shorter than the screw, the head thread is
        ' also counted in the same timber element.
        If CurConnector.b + CurConnector.bKopf < CurConnector.l_s Then
            GewindeFreiInLager = True
        End If

        'Schrauben länger als Elementhöhe? -> n !=VM_Okay
        If CurConnector.l_s > TimberElement.Querschnittswerte.h Then
            Return False
        End If

        'Schraubenanzahl im B-Rand pro Quader
        Dim KLEDBegin As Integer                'Kleinster Wert in V
        Dim KLed As Integer                     'Laufvariable KLed=1....n
        Dim cal_a_1cG, a_1G As Single
        '###############################################
        'Fester Wert: lLager, dl_Lager, LagerTyp
        '###############################################
        Dim Kleinwert As Integer                'Kleinster Wert in W
        Dim K As Integer                        'Laufvariable K=1....n
        Dim a_2AKleinwert As Single             'Abstand a_2a, der dafür sorgt, das KLed schrauben im Raster passen
        '##############################################
        'Fester Wert: bLager
        '##############################################

        'Randabstand zwischen Schrauben im Punkt und Elementkante ##############################################################
        Dim a_2cGCompare As Single

        Dim KLEDEnd As Integer                        'Anzahl in V-Richtung REIHE
        ' One firm identifier runs the whole search twice. The loop variable KLed is not used
        ' inside it, so the second pass repeats the first.
        If CurDBConnect.KennungFirma = "TORDETRO" Then
            KLEDEnd = 2
        Else
            KLEDEnd = 1
        End If
        'Alle Kombinationen durchlaufen und jeweils passende Diagonale bestimmen

        'Berechnungsreihenfolge a_1G, a_2G, KLED, KLed
        '################################################

        CurConnector.MY_KLED_ID = KLED_ID
        CurConnector.MY_NKL_ID = NKL_ID
        CurConnector.PointElement = TimberElement
        CurConnector.AxialLoadCapacityPoint.l_Fastener = CurConnector.l_s
        CurConnector.AxialLoadCapacityPoint.l_ef_Fastener = CurConnector.b
        ' A point thread shorter than 4·d_1 counts as no effective length. For example, with d_1 =
        ' 0.8 a thread of 3 is zeroed.
        If CurConnector.AxialLoadCapacityPoint.l_ef_Fastener < 4 * CurConnector.d_1 Then CurConnector.AxialLoadCapacityPoint.l_ef_Fastener = 0
        If GewindeFreiInLager = True Then
            CurConnector.HeadElement = TimberElement
            CurConnector.AxialLoadCapacityHead.l_Fastener = CurConnector.l_s
            CurConnector.AxialLoadCapacityHead.l_ef_Fastener = CurConnector.bKopf
            If CurConnector.AxialLoadCapacityHead.l_ef_Fastener < 4 * CurConnector.d_1 Then CurConnector.AxialLoadCapacityHead.l_ef_Fastener = 0
        End If
        '#####################################
        'Lasteinleitungsbereich ist 2,0 * Bauteilhöhe
        CurConnector.ShearConnection.ConnectionTyp = "HH"
        ' Called after the elements and lengths are assigned and before the axial capacities are
        ' read.
        CurConnector.Check_MyAnchoringDepth()
        CurConnector.Rax_Point = True


        'Eventuell Tragfähigkeit der Schrauben auf Zug begrenzen
        If GewindeFreiInLager = True Then
            CurConnector.Rax_Head = True
            ' Compressive capacity is the lesser of point buckling and the sum of the head and
            ' point thread resistances.
            CurConnector.AxialLoadCapacity.R_ax_ck = Min(CurConnector.AxialLoadCapacityPoint.R_bucklingk, CurConnector.AxialLoadCapacityHead.R_threat_tk + _
                                                     CurConnector.AxialLoadCapacityPoint.R_threat_tk)
            CurConnector.AxialLoadCapacity.R_ax_cd = Min(CurConnector.AxialLoadCapacityPoint.R_bucklingd, CurConnector.AxialLoadCapacityHead.R_threat_td + _
                                                     CurConnector.AxialLoadCapacityPoint.R_threat_td)
        Else
            CurConnector.AxialLoadCapacity.R_ax_ck = Min(CurConnector.AxialLoadCapacityPoint.R_bucklingk, CurConnector.AxialLoadCapacityPoint.R_threat_tk)
            CurConnector.AxialLoadCapacity.R_ax_cd = Min(CurConnector.AxialLoadCapacityPoint.R_bucklingd, CurConnector.AxialLoadCapacityPoint.R_threat_td)
        End If
        ' Called before any PointElementSpacing value is read below.
        CurConnector.get_MyFastenerSpacing()
        l_ef = CurConnector.l_s
        ' Abstände werden hier erst bestimmt - älles weitere siehe weiter unten
        a_2cGCompare = TimberElement.Querschnittswerte.b - bLager
        'Rand zu den Schrauben kleiner als Min d_k/2# in Richtung EL. Rand 
        a_2AKleinwert = Max((CurConnector.PointElementSpacing.a_2cG - a_2cGCompare / 2), (CurConnector.d_k / 2))

        'Anzahl in W-Richtung
        Kleinwert = (Floor((bLager - 2 * a_2AKleinwert) / CurConnector.PointElementSpacing.a_2G) + 1)
        'Randabstand bis alle schrauben den gleichen Abstand von einander haben
        If LagerTyp = 1 Then
            cal_a_1cG = Max((CurConnector.PointElementSpacing.a_1cG - dl_Lager), (CurConnector.PointElementSpacing.a_1G / 2))
        Else
            cal_a_1cG = (CurConnector.PointElementSpacing.a_1G / 2)
        End If

        ' Anzahl in V-Richtung
        KLEDBegin = Ceiling((lLager - cal_a_1cG - CurConnector.d_k / 2) / CurConnector.PointElementSpacing.a_1G)

        ' Jetz wird verzweigt
        For KLed = 1 To KLEDEnd Step 1

            For K = 1 To Kleinwert Step 1
                'Sicherstellen das der Abstand 2CG immer >= d_k/2 ist 
                If a_2AKleinwert < bLager / K / 2 Then a_2cGCompare = bLager / K / 2
                'Wenn K= 1 (nur eine Reihe) dann Abstand nicht anpassen
                If K = 1 Then 'Nur eine Reihe
                    a_2G = CurConnector.PointElementSpacing.a_2G
                Else
                    'wenn Abstand vorher & Anzahl das Lager passgenau Überspannt wollen wir diesen Abstand verwenden
                    If CurConnector.PointElementSpacing.a_2G < (bLager - 2 * a_2cGCompare) / (K - 1) Then
                        ' Spreads the rows so they span the support between the edges, but only
                        ' when that gives more than the minimum spacing. For example, bLager 20,
                        ' edge 4 and K = 3 give 12/2 = 6.
                        a_2G = (bLager - 2 * a_2cGCompare) / (K - 1)    'Abstand 2G anpassen
                    Else
                        a_2G = CurConnector.PointElementSpacing.a_2G
                    End If
                End If

                ' Centres the K rows on the support. For example, bLager 20, K = 3 and a_2G 6
                ' leave an edge of (20 − 12)/2 = 4.
                a_2cGCompare = (bLager - (K - 1) * a_2G) / 2
                ' in diesem Stadium noch kein Randabstand zu den schrauben in EL Richtung
                For V = 1 To KLEDBegin Step 1
                    If V = 1 Then
                        a_1G = CurConnector.PointElementSpacing.a_1G
                        ' A single screw sits in the middle of the support length.
                        l_1 = lLager / 2
                    Else
                        If LagerTyp = 1 Then
                            l_1 = Max((CurConnector.PointElementSpacing.a_1cG - dl_Lager), (CurConnector.PointElementSpacing.a_1G / 2))
                            ' The first screw sits at l_1 from the support edge, and the rest
                            ' share the remaining length. For example, lLager 20, l_1 3 and a_1G 5
                            ' with V = 3 give (20 − 3 − 2.5)/2 = 7.25.
                            a_1G = (lLager - l_1 - CurConnector.PointElementSpacing.a_1G / 2) / (V - 1)
                        Else
                            a_1G = (lLager - 2 * CurConnector.PointElementSpacing.a_1G / 2) / (V - 1)
                            l_1 = (CurConnector.PointElementSpacing.a_1G / 2)
                        End If
                    End If
                    '#########################################################################################
                    'Abstände fertig- alle Kombinationen durchgehen und prüfen ob tragfähig
                    '##########################################################################################
                    If LagerTyp = 1 Then 'Der Kessel vorhanden
                        ' Effective length at the level of the screw tips: l_ef on one side, the
                        ' spread of the screws, and on the edge side at most l_1 + dl_Lager.
                        l_ef2 = l_ef + (V - 1) * a_1G + Min(l_ef, (l_1 + dl_Lager))
                    Else
                        l_ef2 = (2 * l_ef) + (V - 1) * a_1G
                    End If

                    If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                        ' Contact pressure resistance plus K·V screws, each limited by the lesser
                        ' of its tensile and buckling design values.
                        R_190d = k_c90 * B * l_ef1 * kmod_K_c90d + (K * V) * Min(CurConnector.AxialLoadCapacityPoint.R_ax_td, _
                                                                                      CurConnector.AxialLoadCapacityPoint.R_bucklingd)
                    Else
                        R_190d = k_c90 * B * l_ef1 * kmod_K_c90d + ((K * V) ^ 1) * Min(CurConnector.AxialLoadCapacityPoint.R_ax_td, _
                                                                                            CurConnector.AxialLoadCapacityPoint.R_bucklingd)
                    End If
                    ' Resistance of the full section width over the load spread at the screw tips.
                    R_290d = TimberElement.Querschnittswerte.b * (l_ef2) * kmod_K_c90d
                    R_90d = Min(R_190d, R_290d)

                    ' Strict comparison, so a resistance exactly equal to V_d moves on to the next
                    ' grid.
                    If R_90d > V_d Then 'Dann war diese Kombination zulässig, sonst weiter
                        ' The spacings found here are stored in HeadElementSpacing, and the row
                        ' counts go to ShearConnection, which the tooltip reads.
                        CurConnector.HeadElementSpacing.a_1cG = l_1
                        CurConnector.HeadElementSpacing.a_1G = a_1G
                        CurConnector.HeadElementSpacing.a_2cG = a_2cGCompare
                        CurConnector.HeadElementSpacing.a_2G = a_2G
                        CurConnector.ShearConnection.n0 = V
                        CurConnector.ShearConnection.n90 = K
                        n = (V * K)
                        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                            n_ef = n
                        Else
                            n_ef = (n ^ 1)
                        End If
                        Return True
                    End If
                Next V
            Next K
        Next KLed
        ' Reached when every K and V combination stays at or below V_d. The connector keeps the
        ' values from its last checks.
        Return False
    End Function

End Class
