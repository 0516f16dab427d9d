' Sizes a timber-to-timber connection between the elements TimberElementSp and TimberElementKb,
' using two groups of axially loaded fasteners, one for the force V_d and one for the force N_d
' acting along the inclined direction. Nachweis_M05_ForAllScrews sets the material properties
' once, then pairs the entries of ConnectorListV and ConnectorListN by index, runs CalculateM05 on
' each pair and writes a summary tooltip. CalculateM05 checks the fastener lengths and computes
' the axial capacities, then searches row counts, spacings and vertical rows until the summed
' capacities exceed the design forces. check_erf_b tests whether a row arrangement fits both
' cross-section widths, storing its results in erf_b, erf_bKb and erf_bSp.
Imports MyDBCom
Imports MaterialVerwalten
Imports StatikVerbindungsmittelAllgemein
Imports StatikStrukturenDefinieren
Imports StatikElemente


Public Class StatikM05_BerechnungIso
#Region "Variablen"
    ''' <summary>
    ''' One database connection is created in the constructor and shared by both material managers,
    ''' both connector lists and the output object.
    ''' </summary>
    Dim CurDBConnect As DBManagement

    'Zum Bemessen vorgegeben:
    Public NKL_ID As Integer 'ID der Nutzungsklasse je nach EC 5
    Public KLED_ID As Integer ' ID der Lasteinwirkungsdauer je nach EC 5
    Public NKL_Text As String 'ID zum Text der Nutzungsklasse je nach EC 5
    Public LED_Text As String ' ID zum Text der Lasteinwirkungsdauer je nach EC 5
    ''' <summary>
    ''' Set by the caller before a calculation; DN_Rad is derived from it again on every
    ''' CalculateM05 call.
    ''' </summary>
    Public DN_GRAD As Single 'Dachneigung in Grad
    Public DN_Rad As Single 'Dachneigung in Radians
    ''' <summary>
    ''' Overwritten by every check_erf_b call, so it holds the result of whichever call ran last.
    ''' </summary>
    Public erf_b As Single 'erf. Mindestbreite des Holzes insgesamt
    ''' <summary>
    ''' The required width including edge distances in the Kb section; erf_bSp is the same for the
    ''' Sp section.
    ''' </summary>
    Private erf_bKb As Single
    Private erf_bSp As Single
    Public Max_L_VM As Single 'Maximal zulässige Fastener Länge
    Public L_Frei As Single 'Stützweite zwischen den Verbindungsmitteln
    Public h_red As Single 'reduzierte Höhe des rechteckigen Kopfholzes bei konstantem Fastener-Achsabstand
    ''' <summary>
    ''' Computed as Ceiling(F_axEd_N / R_ax_td) of the N connector.
    ''' </summary>
    Public erf_n_N As Integer ' erforderliche Anzahl von Verbindungsmitteln für Vertikal- bzw. Normalkraft
    Public Min_L_SchrV As Single 'Minimale einschraubbare Länge des VM
    Public Min_L_SchrN As Single 'Minimale einschraubbare Länge des VM

    Public V_d As Single 'Bemessungswert der Querkraft in kN
    Public N_d As Single 'Bemessungswert der Normalkraft in kN

    ''' <summary>
    ''' F_axEd_V takes the largest of |V_d|, |V_d - F_res_N| and |F_res_N|.
    ''' </summary>
    Public F_axEd_V As Single 'Bemessungswerte der axialen Fastener Belastung
    Public F_axEd_N As Single 'Bemessungswerte der axialen Fastener Belastung infolge N


    Public F_res_V As Single 'Resultierende Kraft im VM 
    Public F_res_N As Single 'Resultierende Kraft im VM

    Public Kombinieren As Boolean 'Wenn alle Verbindungsmittel nach unterschiedlichen Winkeln gerechnet werden


    'TimberElements
    Public MatKeyTimberElementSp As String
    ''' <summary>
    ''' Each MatKey/FKLKey pair is passed to set_MaterialProperties before every run over the lists.
    ''' </summary>
    Public FKLKeyTimberElementSp As String
    ''' <summary>
    ''' Sp is the point element of the V connectors and the head element of the N connectors; for Kb
    ''' the roles are reversed.
    ''' </summary>
    Public TimberElementSp As New TimberElement
    Public MatKeyTimberElementKb As String
    Public FKLKeyTimberElementKb As String
    Public TimberElementKb As New TimberElement

    Public sFastener As Single = 0 'Fastener-Spacing des Verbindungsmittels als Zeichenwert


    ''' <summary>
    ''' These hold the pair being checked and are reassigned in the loop before each CalculateM05
    ''' call.
    ''' </summary>
    Dim CurConnectorV As TypeConnector
    Dim CurConnectorN As TypeConnector
    Public ConnectorListV As ConnectorListManagement
    Public ConnectorListN As ConnectorListManagement
    ''' <summary>
    ''' Starts as the largest minimum spacing, then is recomputed for every row count in the search.
    ''' </summary>
    Dim a_2 As Single 'der größte Abstand zum Hirnholzende eines Verbindungsmittels
    Private a_2x As Single
    Private a_2min As Single

    Public OutputObj As StatikM05_AusgabeIso

#End Region
    ''' <summary>
    ''' Every helper object receives the same DBManagement, and both connector lists use the module
    ''' key "Modul05".
    ''' </summary>
    Public Sub New(ByVal MyFirm As String, ByVal MyKennungSpracheInput As String, ByVal MyKennungSpracheOutput As String, ByVal MyKennungKatalog As String, ByVal MyKennungTimberCode As String, _
                   ByVal MyKennungTimberNA As String, ByVal MyKennungLoadsCode As String, ByVal MyKennungLoadsNA As String)
        CurDBConnect = New DBManagement(MyFirm, MyKennungSpracheInput, MyKennungSpracheOutput, MyKennungKatalog, MyKennungTimberCode, MyKennungTimberNA, MyKennungLoadsCode, MyKennungLoadsNA)
        TimberElementSp.MaterialProperties = New MaterialManagement(CurDBConnect)
        TimberElementKb.MaterialProperties = New MaterialManagement(CurDBConnect)

        'Ausgabe
        ConnectorListV = New ConnectorListManagement(CurDBConnect, "Modul05")
        ConnectorListN = New ConnectorListManagement(CurDBConnect, "Modul05")
        OutputObj = New StatikM05_AusgabeIso(CurDBConnect)

    End Sub

    Public Sub Nachweis_M05_ForAllScrews()
        Dim i As Integer

        ' ROH and the section dimensions must be loaded before CalculateM05 reads them.
        get_MaterialparameterM05()

        For i = 0 To ConnectorListV.ConnectorList.Count - 1
            CurConnectorV = ConnectorListV.ConnectorList(i)
            ' ConnectorListN is read at the same index, so it needs at least as many entries as
            ' ConnectorListV.
            CurConnectorN = ConnectorListN.ConnectorList(i)
            CurConnectorV.VM_Okay = CalculateM05()

            If CurConnectorV.VM_Okay = True Then
                ' Builds "N total + V total x type dxl", where each total is the product of the
                ' first two stored parameters; for example ii=2 and iN=3 with iV=2 and n=4 gives
                ' "6 + 8 x ...", and d_1=0.8 is shown as "8.0".
                ConnectorListV.ConnectorList(i).ToolTipText = CStr(CInt(CurConnectorN.SingleParamterList1(0) * CurConnectorN.SingleParamterList1(1))) + " + " + _
                    CStr(CInt(CurConnectorV.SingleParamterList1(0) * CurConnectorV.SingleParamterList1(1))) + " x " + CurConnectorV.VM_Typ + " " + (CurConnectorV.d_1 * 10).ToString("0.0") + "x" + (CurConnectorV.l_s * 10).ToString("0")
            Else
                ' Cleared on failure so that text from an earlier run does not remain.
                ConnectorListV.ConnectorList(i).ToolTipText = ""
            End If
        Next

    End Sub

    Private Sub get_MaterialparameterM05()
        'Setzen der Timberelement-Eigenschaften
        TimberElementSp.set_MaterialProperties(MatKeyTimberElementSp, FKLKeyTimberElementSp)
        TimberElementKb.set_MaterialProperties(MatKeyTimberElementKb, FKLKeyTimberElementKb)
    End Sub

    ''' <summary>
    ''' Returns True at the first passing combination and stops there; returns False if a length is
    ''' out of range or the search finds nothing.
    ''' </summary>
    Private Function CalculateM05() As Boolean
        Dim a As Single
        Dim i As Integer
        Dim ii As Integer
        Dim iV As Integer
        Dim [iN] As Integer
        Dim iReihe As Integer
        Dim n As Integer
        Dim iMin As Integer
        Dim h1 As Single
        Dim h2 As Single
        Dim bSchrauben As Boolean

        ' A length beyond b + bKopf selects the screw branch, e.g. l_s=30, b=12, bKopf=14 leaves 4
        ' > 0.
        If CurConnectorV.l_s - (CurConnectorV.b + CurConnectorV.bKopf) > 0 Then
            bSchrauben = True
        Else : bSchrauben = False
        End If

        ' For example, 30 degrees gives about 0.5236 rad.
        DN_Rad = DN_GRAD / 180 * Math.PI 'Umrechnen in Radians

        CurConnectorV.MY_KLED_ID = KLED_ID
        CurConnectorV.MY_NKL_ID = NKL_ID
        CurConnectorV.ShearConnection.ConnectionTyp = "HH"
        CurConnectorV.Check_MyAnchoringDepth()
        ' Element roles are assigned before get_MyFastenerSpacing so the spacings refer to the
        ' correct head and point timber.
        CurConnectorV.HeadElement = TimberElementKb
        CurConnectorV.PointElement = TimberElementSp
        CurConnectorV.get_MyFastenerSpacing()


        CurConnectorN.MY_KLED_ID = KLED_ID
        CurConnectorN.MY_NKL_ID = NKL_ID
        CurConnectorN.ShearConnection.ConnectionTyp = "HH"
        CurConnectorN.Check_MyAnchoringDepth()
        CurConnectorN.HeadElement = TimberElementSp
        CurConnectorN.PointElement = TimberElementKb
        CurConnectorN.get_MyFastenerSpacing()

        ' The Max with 0 keeps L_Frei non-negative when the fastener is shorter than b + bKopf.
        L_Frei = Math.Max(0, CurConnectorV.l_s - (CurConnectorV.b + CurConnectorV.bKopf))
        ' For example, h=20, d_1=0.8 at 30 degrees gives 20 - 0.4*0.577 ≈ 19.77.
        h_red = TimberElementKb.Querschnittswerte.h - (CurConnectorV.d_1 / 2) * Math.Tan(DN_Rad)

        'Minimum und Maximum
        If bSchrauben Then
            ' In the screw case each side receives half the length, and the minimum lengths are
            ' four times the governing spacing term.
            h1 = CurConnectorN.l_s / 2
            h2 = CurConnectorN.l_s / 2
            Min_L_SchrN = 4 * Math.Max(CurConnectorN.PointElementSpacing.a_1cG / Math.Sin(DN_Rad), CurConnectorN.PointElementSpacing.a_2cG / Math.Cos(DN_Rad))
            Min_L_SchrV = 4 * Math.Max(CurConnectorV.PointElementSpacing.a_1cG * Math.Tan(DN_Rad), CurConnectorV.PointElementSpacing.a_2cG)

        Else

            ' Otherwise the head-side length h1 and h2 follow from twice the governing spacing
            ' term, the minimum effective length or the remaining embedment, whichever is larger.
            h1 = Math.Max(2 * Math.Max(CurConnectorN.PointElementSpacing.a_1cG / Math.Sin(DN_Rad), CurConnectorN.PointElementSpacing.a_2cG / Math.Cos(DN_Rad)), Math.Max(CurConnectorN.Min_lef, CurConnectorN.l_s - TimberElementSp.Querschnittswerte.h))
            h2 = Math.Max(CurConnectorV.Min_lef, 2 * Math.Max(CurConnectorV.PointElementSpacing.a_1cG * Math.Tan(DN_Rad), CurConnectorV.PointElementSpacing.a_2cG))
            Min_L_SchrN = TimberElementSp.Querschnittswerte.h + 2 * Math.Max(CurConnectorN.PointElementSpacing.a_1cG / Math.Sin(DN_Rad), CurConnectorN.PointElementSpacing.a_2cG / Math.Cos(DN_Rad))
            Min_L_SchrV = TimberElementKb.Querschnittswerte.h + 2 * Math.Max(CurConnectorV.PointElementSpacing.a_1cG * Math.Tan(DN_Rad), CurConnectorV.PointElementSpacing.a_2cG)

        End If

        ' MinL1 and MinL2 are the lengths available for N rows and V rows; the search divides them
        ' into spacings.
        Dim MinL1 As Single = (TimberElementKb.Querschnittswerte.h) / Math.Sin(DN_Rad) - (CurConnectorN.d_1 / 2 + h1 / Math.Tan(DN_Rad))
        Dim MinL2 As Single = TimberElementKb.Querschnittswerte.h / Math.Tan(DN_Rad) - (CurConnectorV.d_1 / 2 + h2 / Math.Tan(DN_Rad))

        'Max_l_Vm
        Max_L_VM = Math.Min(TimberElementKb.Querschnittswerte.h + TimberElementSp.Querschnittswerte.h / Math.Cos(DN_Rad), TimberElementKb.Querschnittswerte.h / Math.Cos(DN_Rad) + TimberElementSp.Querschnittswerte.h)

        ' A length outside [Min_L_Schr, Max_L_VM] ends the check before any capacities are
        ' computed.
        If CurConnectorN.l_s < Min_L_SchrN Or CurConnectorN.l_s > Max_L_VM Then Return False
        If CurConnectorV.l_s < Min_L_SchrV Or CurConnectorV.l_s > Max_L_VM Then Return False

        'Axiale Tragfähigkeit
        '1. Berechnung für die Kraft Senkrecht zur Sparren bzw. Binderachse

        CurConnectorV.PointElement.ALFA_RAD_FastenerGrain = (90 - DN_GRAD) / 180 * Math.PI
        ' The point side is at (90 - DN_GRAD) degrees to the grain, and f_axk is scaled by the
        ' squared density ratio, e.g. ROH 420 against 350 gives a factor of 1.44.
        CurConnectorV.AxialLoadCapacityPoint.k_ax = CurConnectorV.get_My_kax(CurConnectorV.PointElement.ALFA_RAD_FastenerGrain)
        CurConnectorV.AxialLoadCapacityPoint.f_axk_ROH = CurConnectorV.f_axk * (TimberElementSp.MaterialProperties.ROH / CurConnectorV.ref_ROH_ax) ^ 2
        '2.Konventioneller angewinkelter Kopf für senkrecht zur Sparren
        CurConnectorV.HeadElement.ALFA_RAD_FastenerGrain = 0.5 * Math.PI 'senkrechten Kraft
        ' The head side is taken at 90 degrees to the grain and uses the density of the timber it
        ' sits in.
        CurConnectorV.AxialLoadCapacityHead.k_ax = CurConnectorV.get_My_kax(CurConnectorV.HeadElement.ALFA_RAD_FastenerGrain)
        CurConnectorV.AxialLoadCapacityHead.f_axk_ROH = CurConnectorV.f_axk * (TimberElementKb.MaterialProperties.ROH / CurConnectorV.ref_ROH_ax) ^ 2

        CurConnectorN.HeadElement.ALFA_RAD_FastenerGrain = 0.5 * Math.PI 'senkrechten Kraft
        CurConnectorN.AxialLoadCapacityHead.k_ax = CurConnectorN.get_My_kax(CurConnectorN.HeadElement.ALFA_RAD_FastenerGrain)
        CurConnectorN.AxialLoadCapacityHead.f_axk_ROH = CurConnectorN.f_axk * (TimberElementSp.MaterialProperties.ROH / CurConnectorN.ref_ROH_ax) ^ 2

        'Normalkraft Kopfseitig
        CurConnectorN.PointElement.ALFA_RAD_FastenerGrain = (90 - DN_GRAD) / 180 * Math.PI 'Senkrechten Kraft
        ' The N point sits in Kb, so the Kb density is used here.
        CurConnectorN.AxialLoadCapacityPoint.k_ax = CurConnectorN.get_My_kax(CurConnectorN.PointElement.ALFA_RAD_FastenerGrain)
        CurConnectorN.AxialLoadCapacityPoint.f_axk_ROH = CurConnectorN.f_axk * (TimberElementKb.MaterialProperties.ROH / CurConnectorN.ref_ROH_ax) ^ 2


        'Axialkraft in Achsrichtung für Kopfseitige Normalkraft
        F_axEd_N = N_d / Math.Sin(DN_Rad)
        'Senkrechte Resultierende Kraft im VM infolge Kraft N infolge Neigung des Sparrens oder des Binders
        F_res_N = N_d / Math.Tan(DN_Rad)

        'Axialkraft in Achsrichtung
        F_axEd_V = Math.Max(Math.Abs(V_d), Math.Max(Math.Abs(V_d - F_res_N), Math.Abs(F_res_N)))

        F_res_V = 0
        ' Screws split l_s in half with effective lengths bKopf and b; otherwise the head passes
        ' through the full Sp height and the remainder anchors in Kb.
        If bSchrauben Then
            CurConnectorN.AxialLoadCapacityHead.l_Fastener = CurConnectorN.l_s / 2
            CurConnectorN.AxialLoadCapacityHead.l_ef_Fastener = CurConnectorN.bKopf
            CurConnectorN.AxialLoadCapacityPoint.l_Fastener = CurConnectorN.l_s / 2
            CurConnectorN.AxialLoadCapacityPoint.l_ef_Fastener = CurConnectorN.b
        Else
            CurConnectorN.AxialLoadCapacityHead.l_Fastener = TimberElementSp.Querschnittswerte.h
            CurConnectorN.AxialLoadCapacityHead.l_ef_Fastener = TimberElementSp.Querschnittswerte.h
            CurConnectorN.AxialLoadCapacityPoint.l_Fastener = CurConnectorN.l_s - TimberElementSp.Querschnittswerte.h
            CurConnectorN.AxialLoadCapacityPoint.l_ef_Fastener = CurConnectorN.l_s - TimberElementSp.Querschnittswerte.h
        End If

        ' The anchorage check runs again because the lengths changed, and the two flags are set
        ' before the R_ax values are read.
        CurConnectorN.Check_MyAnchoringDepth()
        CurConnectorN.Rax_Head = True
        CurConnectorN.Rax_Point = True

        ' The governing capacity is the smaller of the head-side and point-side values.
        CurConnectorN.AxialLoadCapacity.R_ax_tk = Math.Min(CurConnectorN.AxialLoadCapacityHead.R_ax_tk, CurConnectorN.AxialLoadCapacityPoint.R_ax_tk)
        CurConnectorN.AxialLoadCapacity.R_ax_td = Math.Min(CurConnectorN.AxialLoadCapacityHead.R_ax_td, CurConnectorN.AxialLoadCapacityPoint.R_ax_td)
        'Max Anzahlen
        erf_n_N = Math.Ceiling(F_axEd_N / CurConnectorN.AxialLoadCapacity.R_ax_td) ' Die erforderliche Anzahl hängt von Rax_td-Kopf- und Spitzenseitig ab

        'iMinN als erster Schleifenwert wenn erf_n Kleiner ist.
        Dim iMinN As Integer = Math.Ceiling(MinL1 / Math.Max(CurConnectorN.HeadElementSpacing.a_1Gx2G / (2 * CurConnectorN.HeadElementSpacing.a_2G_X), CurConnectorN.PointElementSpacing.a_1Gx2G / (2 * CurConnectorN.PointElementSpacing.a_2G_X)))
        'iMax auf den größten a1-Abstand umrechnen um die Spaltbreite zu berücksichtigen
        Dim iMaxN As Integer = Math.Ceiling(MinL1 / Math.Max(CurConnectorN.HeadElementSpacing.a_1G, CurConnectorN.PointElementSpacing.a_1G))

        ' Recomputed for each ii from the spacing a then in effect.
        Dim iMaxV As Integer

        ' The larger of the V head and N point values is used, so both groups are satisfied.
        a_2x = Math.Max(CurConnectorV.HeadElementSpacing.a_2G_X, CurConnectorN.PointElementSpacing.a_2G_X)

        a_2 = Math.Max(Math.Max(Math.Max(CurConnectorV.HeadElementSpacing.a_2G_Min, CurConnectorN.HeadElementSpacing.a_2G_Min), Math.Max(CurConnectorV.PointElementSpacing.a_2G_Min, CurConnectorN.PointElementSpacing.a_2G_Min)), 2 * a_2x)
        a_2min = a_2
        ' The result is at least 1 and never above erf_n_N, e.g. erf_n_N=5 and iMinN=3 give 3; if
        ' it exceeds iMaxN the loop is skipped and False is returned.
        iMin = Math.Max(1, Math.Min(erf_n_N, iMinN))

        ' ii is the number of N rows along MinL1, with Ceiling(erf_n_N / ii) fasteners per row,
        ' e.g. 5/2 gives 3.
        For ii = iMin To iMaxN

            'für die Normalkraft-Reihen
            [iN] = Math.Ceiling(erf_n_N / ii)
            ' A single row has no spacing to divide by, which avoids dividing by ii - 1 = 0.
            If ii = 1 Then
                a = MinL1
            Else
                a = MinL1 / (ii - 1) 'Achsabstand der Verbindungsmittel in Normalkraftrichtung
            End If

            'mit minimalen a2 a_2x ermitteln
            a_2 = Math.Max(CurConnectorN.HeadElementSpacing.a_1Gx2G / a, 2 * a_2x)
            ' a_2 is at least a_1Gx2G / a, so this leaves a unchanged or shrinks it to keep a*a_2
            ' = a_1Gx2G; e.g. a_1Gx2G=50, a=10 and 2*a_2x=6 give a_2=6 and a≈8.33.
            a = Math.Min(a, CurConnectorN.HeadElementSpacing.a_1Gx2G / a_2)
            a_2min = a_2

            'Anzahl der Verbindungsmittel insgesamt bei größtem Abstand a
            n = 0
            ' n is increased while check_erf_b still fits, then stepped back one, so it is the
            ' largest row count that fits both widths, or 0 if none fits.
            n = n + 1
            While check_erf_b(n, [iN])
                n = n + 1
            End While
            n = n - 1

            'Maximale Anzahl Vertikal
            iMaxV = Math.Ceiling(MinL2 / a)

            ' The list is cleared for each ii and then receives one block of eight values per
            ' vertical row iV.
            CurConnectorV.SingleDataList1.Clear()

            'für die vertikal-Kraft-Reihen
            For iV = 1 To iMaxV

                ' Screws reuse the N connector's split; otherwise the head length drops by a*tan
                ' per row, e.g. 19.77 - 8.33*0.577 ≈ 14.96 for iV=2.
                If bSchrauben Then
                    'L_free_min Kopf für Schrauben 'Kopf senkrechte Kraft und Spitze der Normalkraft
                    CurConnectorV.AxialLoadCapacityHead.l_Fastener = CurConnectorN.l_s / 2
                    CurConnectorV.AxialLoadCapacityHead.l_ef_Fastener = CurConnectorN.bKopf
                    CurConnectorV.AxialLoadCapacityPoint.l_Fastener = CurConnectorN.l_s / 2
                    CurConnectorV.AxialLoadCapacityPoint.l_ef_Fastener = CurConnectorN.b
                Else
                    CurConnectorV.AxialLoadCapacityHead.l_Fastener = h_red - (iV - 1) * a * Math.Tan(DN_Rad)
                    CurConnectorV.AxialLoadCapacityHead.l_ef_Fastener = CurConnectorV.AxialLoadCapacityHead.l_Fastener
                    CurConnectorV.AxialLoadCapacityPoint.l_Fastener = CurConnectorN.l_s - CurConnectorV.AxialLoadCapacityHead.l_Fastener
                    CurConnectorV.AxialLoadCapacityPoint.l_ef_Fastener = CurConnectorV.AxialLoadCapacityPoint.l_Fastener
                End If

                ' The anchorage is rechecked for the new lengths before the capacities are read.
                CurConnectorV.Check_MyAnchoringDepth()
                CurConnectorV.Rax_Head = 1
                CurConnectorV.Rax_Point = 1

                ' The governing compression and tension capacities are the minimum of the
                ' head-side and point-side values.
                CurConnectorV.AxialLoadCapacity.R_ax_cd = Math.Min(CurConnectorV.AxialLoadCapacityHead.R_ax_cd, CurConnectorV.AxialLoadCapacityPoint.R_ax_cd)
                CurConnectorV.AxialLoadCapacity.R_ax_td = Math.Min(CurConnectorV.AxialLoadCapacityHead.R_ax_td, CurConnectorV.AxialLoadCapacityPoint.R_ax_td)

                'Eingaben Datenlisten für den Iterationslauf
                'SingleDataList1 = 'For Kopf- und Spitzenseitig  'Senkrechte Kraft / Normalkraft
                'pside_ef, pside_rd_t, pside_rd_c, phead_ef, phead_rd_t, phead_rd_c, pax_rd_t, pax_rd_c
                CurConnectorV.SingleDataList1.Add(CurConnectorV.AxialLoadCapacityPoint.l_ef_Fastener)
                ' Each block holds, in order, the point ef, td and cd values, the head ef, td and
                ' cd values, then the governing td and cd values.
                CurConnectorV.SingleDataList1.Add(CurConnectorV.AxialLoadCapacityPoint.R_ax_td)
                CurConnectorV.SingleDataList1.Add(CurConnectorV.AxialLoadCapacityPoint.R_ax_cd)
                CurConnectorV.SingleDataList1.Add(CurConnectorV.AxialLoadCapacityHead.l_ef_Fastener)
                CurConnectorV.SingleDataList1.Add(CurConnectorV.AxialLoadCapacityHead.R_ax_td)
                CurConnectorV.SingleDataList1.Add(CurConnectorV.AxialLoadCapacityHead.R_ax_cd)
                'Maximale Tragfähigkeit aus Kopf- und Spitzenseitig
                CurConnectorV.SingleDataList1.Add(CurConnectorV.AxialLoadCapacity.R_ax_td)
                CurConnectorV.SingleDataList1.Add(CurConnectorV.AxialLoadCapacity.R_ax_cd)

                ' The sums are not reset per iReihe, so after k rows they equal k times the block
                ' totals, e.g. blocks of 5 and 4 give 27 after three rows.
                Dim VertiKraftEd As Single = 0 'Axialkraft in Achsrichtung des VMAchsrichtung
                Dim resNormalKraft As Single = 0 'Senkrechte Resultierende Kraft im VM infolge Kraft N infolge Neigung
                For iReihe = 1 To n   'Schleife für die Reihen
                    ' Step 8 walks the blocks, and offsets 6 and 7 pick the governing td and cd
                    ' values.
                    For i = 0 To CurConnectorV.SingleDataList1.Count - 8 Step 8
                        'Schleife für alle Vertikal-Reihen
                        VertiKraftEd += CurConnectorV.SingleDataList1(i + 6) 'R_ax_td
                        resNormalKraft += CurConnectorV.SingleDataList1(i + 7) 'R_ax_cd
                    Next i
                    ' Both sums must strictly exceed their forces.
                    If VertiKraftEd > F_axEd_V And resNormalKraft > F_res_N Then
                        'Ausgabekraft kraft
                        CurConnectorN.SingleParamterList1.Clear()
                        ' The tooltip multiplies the first two entries of each list to give the
                        ' fastener totals.
                        CurConnectorN.SingleParamterList1.Add(CSng(ii))
                        CurConnectorN.SingleParamterList1.Add(CSng([iN]))
                        CurConnectorN.SingleParamterList1.Add(a)
                        CurConnectorN.SingleParamterList1.Add(a_2)
                        CurConnectorN.SingleParamterList1.Add(a_2x)
                        CurConnectorN.SingleParamterList1.Add(erf_b)

                        CurConnectorV.SingleParamterList1.Clear()
                        ' The stored row count is n, the largest count that fits, not iReihe.
                        CurConnectorV.SingleParamterList1.Add(CSng(iV))
                        CurConnectorV.SingleParamterList1.Add(CSng(n))
                        CurConnectorV.SingleParamterList1.Add(a)
                        CurConnectorV.SingleParamterList1.Add(a_2)
                        CurConnectorV.SingleParamterList1.Add(a_2x)
                        'SingleParamterList1 = 'Senkrechte Kraft / Normalkraft
                        'iV, n, a,a_2, a_2x und VertiKraftEd, resNormalKraft
                        CurConnectorV.SingleParamterList1.Add(VertiKraftEd)
                        CurConnectorV.SingleParamterList1.Add(resNormalKraft)

                        ' The return value is ignored; the call only updates the width fields for
                        ' the accepted row count.
                        check_erf_b(iReihe, [iN])
                        Return True
                    End If

                Next iReihe
            Next iV
        Next ii
        ' Reached when no ii, iV and row count reaches both forces.
        Return False

    End Function


    ''' <summary>
    ''' For example, nV=3, nN=2 and a_2=6 give a base width of (3-1)*6=12, before the edge distances
    ''' are added.
    ''' </summary>
    Private Function check_erf_b(ByVal nV As Integer, ByVal nN As Integer) As Boolean
        'Die Anzahl der zwei Befestigungsquerschnitte hängt von den großen Abständen-a1 und a2 ab.
        erf_b = (Math.Max(nV, nN) - 1) * a_2

        'Die Anzahl Befestigung = abmessungen der Querschnittsflächen
        If nV = nN Then
            ' Equal counts offset the groups by a_2x and add one edge distance from each group;
            ' otherwise the larger group's edge distance is added on both sides.
            erf_b += a_2x
            erf_bKb = erf_b + CurConnectorV.HeadElementSpacing.a_2cG + CurConnectorN.PointElementSpacing.a_2cG
            erf_bSp = erf_b + CurConnectorV.PointElementSpacing.a_2cG + CurConnectorN.HeadElementSpacing.a_2cG
        ElseIf nV > nN Then
            erf_bKb = erf_b + 2 * CurConnectorV.HeadElementSpacing.a_2cG
            erf_bSp = erf_b + 2 * CurConnectorV.PointElementSpacing.a_2cG
        Else
            erf_bKb = erf_b + 2 * CurConnectorN.PointElementSpacing.a_2cG
            erf_bSp = erf_b + 2 * CurConnectorN.HeadElementSpacing.a_2cG
        End If

        ' Both widths must be strictly smaller than the section widths for the arrangement to fit.
        If erf_bKb < TimberElementKb.Querschnittswerte.b And erf_bSp < TimberElementSp.Querschnittswerte.b Then
            Return True
        End If
        Return False 'beide müssen kleiner sein
    End Function
End Class
