Imports StatikM0601.StatikM0601_Berechnung
Imports StatikVerbindungsmittelAllgemein
Imports FiniteElementeMethode
Imports StatikGebrauchstauglichkeitsnachweise
''' <summary>
''' Runs the composite beam design: material and section setup, pre-dimensioning, connector
''' placement, truss analysis and capacity checks.
''' </summary>
Public Class StatikM0601_Berechnung
    ' Projektinformation
    Public My_NKL_ID As Integer = 1

    ' Systeminformaiton
    Public StatSystem As String
    ''' <summary>
    ''' Index 1 is the span used by all calculations here.
    ''' </summary>
    Public LBeam(5) As Single     ' Spannweiten [0] -- kein Balken an der Stelle, [1] -- Balken in y Richtung, weiter lauft
    Public dX_Con_le(5) As Single
    Public dX_Con_ri(5) As Single
    Public dX_Plate_le(5) As Single
    Public dX_Plate_ri(5) As Single
    Public LSup(4) As Single      ' Überstände der Auflager [0] -- y+, [1] -- x+, usw linksrum
    Public SupDirekt(4) As Boolean   ' Indikator -- ob ein Balken über das gleiche Auflager geht, [0] -- y+, [1] -- x+, usw linksrum

    ' Holzbalken Informaitonen
    Public dxWall As Single = 30
    Private dx_Concrete As Single
    Public e_Beam As Single
    Public b_Deckenfeld As Single
    Public MatKeyBeam, FKLKeyBeam As String


    ' Holzdielen oder Holzplatte
    Public TimberElement As New StatikElemente.TimberElement
    Public MatKeyBoarding, FKLKeyBoarding As String
    Public InterlayerElement As New StatikElemente.TimberElement


    ' Betonplatte
    Public ConcreteElement As New StatikElemente.ConcreteELement

    ' Einwirkungen
    Public TextLastTyp11 As String
    Public TextLastTyp21 As String
    Public TextLastTyp31 As String

    ' Deckenvariante
    Public DeckenVar As Integer

    ' Verbundvariante
    Public VerbundVar As Integer
    Public ALFA_ConnectorGrad As Single
    Public ALFA_ConnectorRad As Single
    Public SLasten As New List(Of LoadListProperties)

    ' Systemparameter
    Public SysHight As Single
    Public a1c_le As Single
    Public a1c_re As Single
    Public a2c As Single

    Public nSchrauben As Integer
    ''' <summary>
    ''' True when the last run passed the checks of the screws and of the timber.
    ''' </summary>
    Public allesOkay As Boolean

    Public iSchraubenListe As New List(Of Single())
    Public kSchraubenListe As New List(Of Single())
    ''' <summary>
    ''' Slip modulus of one screw. A row's spring is this times its screw count.
    ''' </summary>
    Private CurKser As Single = 1000

    Public SchwingungsNachweis As New Schwingungsnachweis

    ' Private Properties
    Private max_n0i, max_n0k, max_n90 As Integer
    Private min_a90, min_a0 As Single
    Private CurConnector As TypeConnector
    Private MyConnectorList As ConnectorListManagement
    Private SysLasten As New List(Of Single())

    Private HBViFaceBalken As New HBV.HBVSchnittstelle
    Private HBViFaceSystem As New HBV.HBVSchnittstelle

    Private ProfileResults(,) As StatikEC5.DesignedBeamElement
    Private CurDBConnect As MyDBCom.DBManagement
    Private MyListeDerEinwirkungen As StatikEC5.Statik_EC5_Abs2

    Private KombinationsMatrix(,) As Single
    Private KLEDs As New List(Of Single)

    ' Gettersetter
    Public ReadOnly Property MyDBCom As MyDBCom.DBManagement
        Get
            Return Me.CurDBConnect
        End Get
    End Property

    ''' <summary>
    ''' The connector of the last run, rated for the load case its screw check ended on.
    ''' </summary>
    Public ReadOnly Property Connector As TypeConnector
        Get
            Return Me.CurConnector
        End Get
    End Property


    Public Sub New(ByVal MyFirm As String, ByVal MyKennungSpracheInput As String, ByVal MyKennungSpracheOutput As String, ByVal MyKennungKatalog As String, ByVal MyKennungTimberCode As String, ByVal MyKennungTimberNA As String, ByVal MyKennungLoadsCode As String, ByVal MyKennungLoadsNA As String)
        CurDBConnect = New MyDBCom.DBManagement(MyFirm, MyKennungSpracheInput, MyKennungSpracheOutput, MyKennungKatalog, MyKennungTimberCode, MyKennungTimberNA, MyKennungLoadsCode, MyKennungLoadsNA)
        MyListeDerEinwirkungen = New StatikEC5.Statik_EC5_Abs2(Me.CurDBConnect)

        TimberElement.MaterialProperties = New MaterialVerwalten.MaterialManagement(CurDBConnect)
        InterlayerElement.MaterialProperties = New MaterialVerwalten.MaterialManagement(CurDBConnect)
        MyConnectorList = New ConnectorListManagement(CurDBConnect, "Modul0601_FT")
    End Sub


    ''' <summary>
    ''' Each step relies on fields set by the one before. The vibration data is only filled
    ''' after both capacity checks pass.
    ''' </summary>
    Public Sub StartCalculation()
        Dim myI As Integer
        Dim EI_eff, Sc_y As Single
        Dim V_Area As Single

        ' Initialisierung
        ' Each run starts on new models and empty lists: a model takes its lists only once, and
        ' the loads, k_mod values and vibration data of an earlier run would stay in this one.
        HBViFaceBalken = New HBV.HBVSchnittstelle
        HBViFaceSystem = New HBV.HBVSchnittstelle
        SysLasten.Clear()
        KLEDs.Clear()
        SchwingungsNachweis = New Schwingungsnachweis
        allesOkay = True
        CurConnector = MyConnectorList.ConnectorList(4)
        ' Order matters: cross-sections need the materials, MaximaleAnzahl reads the concrete
        ' depth, and pre-dimensioning uses the angle and a1c from MaximaleAnzahl.
        MaterialParameterZuweisen()
        QuerschnittwerteGenerieren()
        MaximaleAnzahl()
        LastenZuweisen()

        ' statisches System vordimensionieren
        SystemVordimensionieren()
        ' The last row of the combination matrix (below one row of factors per load) holds the
        ' load-duration key for k_mod. There is one k_mod per column, and it must exist before
        ' the shear-coverage evaluation receives the list.
        KombinationsMatrix = HBViFaceBalken.contr.LBean.getPerm
        For myI = 0 To UBound(KombinationsMatrix, 2)
            KLEDs.Add(TimberElement.MaterialProperties.k_mod(KombinationsMatrix(UBound(KombinationsMatrix, 1), myI), 0))
        Next
        HBViFaceBalken.erg_UG.AuswertungenSchubkraftdeckungsLinie(KLEDs)
        VerbindungsmittelInitialisieren()

        ' Nachweis der Schubkraftübertragung
        ' Querschnittswerte
        EI_eff = TimberElement.Querschnittswerte.Iy + ConcreteElement.Querschnittswerte.Iy + Math.Pow(SysHight, 2) * (TimberElement.Querschnittswerte.A + ConcreteElement.Querschnittswerte.A)
        Sc_y = SysHight * ConcreteElement.Querschnittswerte.A

        ' Verhältniszahl
        ' Maximale Querkraft
        V_Area = HBViFaceBalken.erg_UG.V_AreaMax * Sc_y / EI_eff * KLEDs(HBViFaceBalken.erg_UG.AreaMaxLoadCaseNr)
        ' Called before R_l_0 is read, so the capacity belongs to service class My_NKL_ID and
        ' the load-duration class of the governing load case (last matrix row).
        CurConnector.get_R_ax(My_NKL_ID, KombinationsMatrix(UBound(KombinationsMatrix, 1), HBViFaceBalken.erg_UG.AreaMaxLoadCaseNr))

        ' Screw count from the shear flow divided by the capacity of one screw. It is rounded
        ' up and then capped by how many fit at spacing min_a0.
        nSchrauben = Math.Ceiling(V_Area / CurConnector.ShearLoadCapacity.R_l_0)

        ' maxmale Anzahl der Verbindungsmittel in dem Plattenbalken
        max_n0i = Math.Floor(HBViFaceBalken.erg_UG.xi / min_a0) + 1
        ' Rows that fit between the end of the zone at xk and the span end, e.g. a 100 long
        ' zone with min_a0 = 8 gives floor(12.5) + 1 = 13.
        max_n0k = Math.Floor((LBeam(1) - HBViFaceBalken.erg_UG.xk) / min_a0) + 1
        ' benötigte Anzahl der Verbindungsmittel im Plattenbalken reduziren
        nSchrauben = Math.Min(nSchrauben, Math.Min(max_n0i, max_n0k))

        ' wurde erfolgreich mit den Koordinaten des "Fachwerkes" getestet
        VerbindungsmittelKoordiantenBerechnen()

        ' Vorbereiten der iterierten Systems in HBViFaceSystem
        FachwerkParameterGenerieren()
        FachwerkSchraubenListeGenerieren()

        HBViFaceSystem.setStreckenlasten(SysLasten)
        ' The second run uses the truss model with the connector rows placed above.
        ' Pre-dimensioning ran as a bending beam.
        HBViFaceSystem.biegebalken = False
        HBViFaceSystem.start()

        ' Nachweis der Tragfähigkeit der Schrauben
        allesOkay = TragfaehigkeitDerSchraubenNachweisen()
        If Not allesOkay Then Exit Sub

        ' Nachweis der Tragfähigkeit des Holzes
        allesOkay = TragfaehigkeitDesHolzesNachweisen()
        If Not allesOkay Then Exit Sub

        SchwingungsNachweis.EA_1 = ConcreteElement.E_cm * ConcreteElement.Querschnittswerte.A
        SchwingungsNachweis.EI_1 = ConcreteElement.E_cm * ConcreteElement.Querschnittswerte.Iy
        SchwingungsNachweis.EA_2 = TimberElement.MaterialProperties.E_0mean * TimberElement.Querschnittswerte.A
        SchwingungsNachweis.EI_2 = TimberElement.MaterialProperties.E_0mean * TimberElement.Querschnittswerte.Iy
        SchwingungsNachweis.e_Balken = e_Beam
        SchwingungsNachweis.b_Feld = b_Deckenfeld
        SchwingungsNachweis.L_0 = LBeam(1)


    End Sub


    Private Sub SystemInitialisieren()
        MaterialParameterZuweisen()
        QuerschnittwerteGenerieren()
        MaximaleAnzahl()
        LastenZuweisen()
    End Sub


    Private Sub MaterialParameterZuweisen()
        TimberElement.set_MaterialProperties(MatKeyBeam, FKLKeyBeam)
        InterlayerElement.set_MaterialProperties(MatKeyBoarding, FKLKeyBoarding)
    End Sub


    Private Sub QuerschnittwerteGenerieren()
        Dim CWidth As Single
        Dim LSpan As Single
        Dim BoardingOverhang As Single

        ' Only variant 0 narrows the concrete width. Every other variant keeps the full beam
        ' spacing.
        ConcreteElement.Querschnittswerte.b = e_Beam

        ' der Betonquerschnitt wird erstelt, wenn die Variante "0" oder "1"ist
        Select Case DeckenVar
            Case 0
                TimberElement.Querschnittswerte.Set_RechteckQuerschnitt()
                LSpan = LBeam(1)
                BoardingOverhang = (e_Beam - TimberElement.Querschnittswerte.b) / 2
                ' Concrete flange width per side is the least of 0.2·overhang + 0.1·span,
                ' 0.2·span and the overhang. Example: e_Beam 62.5, b 12.5, span 500 gives
                ' overhang 25, so min(55, 100, 25) = 25 and a width of 62.5.
                CWidth = Math.Min(0.2 * BoardingOverhang + 0.1 * LSpan, Math.Min(0.2 * LSpan, BoardingOverhang))
                ConcreteElement.Querschnittswerte.b = 2 * CWidth + TimberElement.Querschnittswerte.b

            Case 1
                TimberElement.Querschnittswerte.Set_RechteckQuerschnitt()
            Case 2
                TimberElement.Querschnittswerte.Set_HalbKreisQuerschnitt()
            Case 3
                ' Holz-Beton-Verbunddiele
        End Select

        ' der Betonquerschnitt wird vollständig erstelt
        ' wegen der Vordimensionierug
        ConcreteElement.Querschnittswerte.Set_RechteckQuerschnitt()

    End Sub


    ''' <summary>
    ''' Sets the screw angle, first-row distances, edge distance and spacings for the composite
    ''' variant. Deck variants 2 and 3 leave the previous values.
    ''' </summary>
    Private Sub MaximaleAnzahl()
        ' Werte nach NA DIN EN 1995 / NCI zu Abschnitt 7.3.4 / (2)

        ' der Neigungswinkel des Verbindungsmittels
        Select Case DeckenVar
            Case 0, 1
                Select Case VerbundVar
                    Case 0 ' SPAX
                        ALFA_ConnectorGrad = 90
                        ALFA_ConnectorRad = 90 / 180 * Math.PI
                        ' der einfluss der Dicke des Betonblattes
                        dx_Concrete = 0
                        ' Abstand in der ersten Reihe berechnen
                        a1c_le = LSup(0) / 2 + dX_Plate_le(1) + 3
                        a1c_re = LSup(1) / 2 + dX_Plate_ri(1) + 3
                        ' Quer zum EInschraubwinel => Schraubenmittenabstand 20*d, wenn kein Vorbohren
                        ' bei Holzdielen, quer zum Faserverlauf => Schraubenabstand 20*d
                        a2c = 2.5

                        ' Abstand der Verbindungsmittel
                        min_a0 = 8
                        min_a90 = 2.5
                    Case 1 ' SPAX
                        ALFA_ConnectorGrad = 45
                        ALFA_ConnectorRad = 45 / 180 * Math.PI
                        ' der einfluss der Dicke des Betonblattes
                        dx_Concrete = 0.5 * ConcreteElement.Querschnittswerte.h * Math.Cos(ALFA_ConnectorRad)
                        ' Abstand in der ersten Reihe berechnen
                        a1c_le = LSup(0) / 2 + Math.Max(dX_Plate_le(1) + 3 + 3.5, dX_Con_le(1) + CurConnector.l_s * Math.Cos(Math.PI / 4))
                        a1c_re = LSup(1) / 2 + Math.Max(dX_Plate_ri(1) + 3 + 3.5, dX_Con_ri(1) + CurConnector.l_s * Math.Cos(Math.PI / 4))
                        ' Bei Dielen oder Parallelgurtbinder quer zum Faserverlauf 3*d
                        ' bei Sparren parallel zum Faserverlauf 10*d
                        a2c = 2.5

                        ' Abstand der Verbindungsmittel
                        min_a0 = 8
                        min_a90 = 2.5
                    Case 2, 3 ' HBV 30 FT, HBV 30
                        ALFA_ConnectorGrad = 30
                        ALFA_ConnectorRad = 30 / 180 * Math.PI
                        ' der einfluss der Dicke des Betonblattes
                        dx_Concrete = 0.5 * ConcreteElement.Querschnittswerte.h * Math.Cos(ALFA_ConnectorRad)
                        ' Abstand in der ersten Reihe berechnen
                        a1c_le = LSup(0) / 2 + Math.Max(dX_Plate_le(1) + 3 + 7.8, dX_Con_le(1) + CurConnector.l_s * Math.Cos(30 / 180 * Math.PI))
                        a1c_re = LSup(1) / 2 + Math.Max(dX_Plate_ri(1) + 3 + 7.8, dX_Con_ri(1) + CurConnector.l_s * Math.Cos(30 / 180 * Math.PI))
                        ' Bei Dielen 3*d, quer zum Faserverlauf
                        If DeckenVar = 0 Then
                            a2c = 3
                        Else
                            ' bei Parallelgurtbindern 5*d
                            a2c = 5
                        End If

                        ' Abstand der Verbindungsmittel
                        min_a0 = 12
                        min_a90 = 6
                End Select
            Case 2
            Case 3
        End Select

        ' Screws that fit across the fastener width after the edge distance a2c on both sides,
        ' at spacing min_a90. Example: b_Fastener 12, a2c 2.5, min_a90 2.5 gives 1 +
        ' floor(2.8) - 1 = 2.
        max_n90 = 1 + Math.Floor((TimberElement.Querschnittswerte.b_Fastener - 2 * a2c) / min_a90) - 1


    End Sub


    Private Function TragfaehigkeitDesHolzesNachweisen() As Boolean
        ReDim ProfileResults(UBound(KombinationsMatrix, 2), HBViFaceSystem.erg_UG.Count - 1)
        Dim myJ, myI As Integer
        Dim nachweisAbs6 As StatikEC5.Statik_EC5_Abs6
        For myJ = 0 To UBound(KombinationsMatrix, 2)
            For myI = 0 To HBViFaceSystem.erg_UG.Count - 1
                ' The i and k ends of each element are filled from the same internal forces.
                ' Only the flag differs.
                ProfileResults(myJ, myI).i_Node.Loads.FillValueByStructOut(HBViFaceSystem.erg_UG.InternalForces(myI), myJ, True)
                ' Returns at the first node that fails. The last matrix row is passed as the
                ' combination key.
                If Not ProfileResults(myJ, myI).i_Node.StressAnalysisOkay(My_NKL_ID, KombinationsMatrix(UBound(KombinationsMatrix, 1), myJ), TimberElement, 0, 0, 0) Then
                    Return False
                End If
                nachweisAbs6 = New StatikEC5.Statik_EC5_Abs6
                ProfileResults(myJ, myI).k_Node.Loads.FillValueByStructOut(HBViFaceSystem.erg_UG.InternalForces(myI), myJ, False)
                If Not ProfileResults(myJ, myI).k_Node.StressAnalysisOkay(My_NKL_ID, KombinationsMatrix(UBound(KombinationsMatrix, 1), myJ), TimberElement, 0, 0, 0) Then
                    Return False
                End If
            Next
        Next
        Return True

    End Function


    Private Function TragfaehigkeitDerSchraubenNachweisen() As Boolean
        Dim myJ, myI As Integer
        ' Screws per connector member, in the order of the truss: left rows, then right rows by x.
        Dim nReihe As List(Of Single) = iSchraubenListe.Concat(Enumerable.Reverse(kSchraubenListe)).Select(Function(r) r(1)).ToList()
        For myJ = 0 To UBound(KombinationsMatrix, 2)
            CurConnector.get_R_ax(My_NKL_ID, KombinationsMatrix(UBound(KombinationsMatrix, 1), myJ))
            For myI = 0 To HBViFaceSystem.erg_D.Count - 1
                ' Each connector member stands for its row: the axial force at its start, shared
                ' by the row's screws, is compared with one screw's tensile capacity R_ax_td.
                If HBViFaceSystem.erg_D.InternalForces(myI).iN_x(myJ) / nReihe(myI) > CurConnector.AxialLoadCapacity.R_ax_td Then
                    Return False
                End If
            Next
        Next
        Return True
    End Function


    Private Sub VerbindungsmittelInitialisieren()

        Select Case VerbundVar
            Case 0
                ' SPAX unter 90 Grad
                CurConnector.ShearConnection.ConnectionTyp = "HBV90"
                ' Setztiefe
                CurConnector.Setztiefe = -5
            Case 1
                ' SPAX unter 45 Grad
                CurConnector.ShearConnection.ConnectionTyp = "HBV45"
                ' Setztiefe
                CurConnector.Setztiefe = -5
            Case 2
                ' HBVs unter 30 Grad
                CurConnector.ShearConnection.ConnectionTyp = "HBV30"
                CurConnector.Setztiefe = -9
            Case 3
                ' HBVs unter 30 Grad
                CurConnector.ShearConnection.ConnectionTyp = "HBV30FT"
                CurConnector.Setztiefe = -9
        End Select

        ' Assigned after the Select, so every variant anchors in the timber beam.
        CurConnector.PointElement = TimberElement

    End Sub


    ''' <summary>
    ''' Places screw rows on each half so that their count follows the accumulated shear. Rows
    ''' are capped by max_n90, and the total per side aims at nSchrauben.
    ''' </summary>
    Private Sub VerbindungsmittelKoordiantenBerechnen()
        ' Anordnung der Verbindungsmitteln, man betrachtet nur die halben Einflusslinie dar,
        ' wegen der Symetrie
        ' 1) Verhältnis zwischen maximaler Querlast in der Einflusslinie und der Querlast des
        ' DMS sowie das Moment der Trägheit bestimmen

        Dim indexI, indexK As Integer
        Dim countT As Integer
        Dim sumVariable As Single
        Dim overshoot As Boolean
        Dim abstandListI, abstandListK As Single
        Dim abstandSchraubeiorK As Single
        Dim krI, krK As Single

        ' Ratios of the maximum shear area to the area up to xi and from xk. They scale the
        ' partial sums on each side so that they are measured against V_AreaMax.
        krI = HBViFaceBalken.erg_UG.V_AreaMax / HBViFaceBalken.erg_UG.xi_V_Area
        krK = HBViFaceBalken.erg_UG.V_AreaMax / HBViFaceBalken.erg_UG.xk_V_Area

        overshoot = False
        indexI = 0
        abstandListI = a1c_le
        sumVariable = 0
        countT = 0
        abstandSchraubeiorK = 0
        iSchraubenListe.Clear()

        ' Anordnung in die linke Seite vom Träger
        While HBViFaceBalken.erg_UG.InternalForces(indexI).x1 <= HBViFaceBalken.erg_UG.xi
            ' A new row is only considered once the element start lies more than half the
            ' minimum spacing beyond the current row position.
            If HBViFaceBalken.erg_UG.InternalForces(indexI).x1 > abstandListI + min_a0 / 2 Then
                ' Screws still owed at this row: the share of the accumulated shear in
                ' V_AreaMax times nSchrauben, minus those already placed. Example: 30 % of
                ' V_AreaMax, nSchrauben = 10, countT = 1 gives 2.
                abstandSchraubeiorK = Math.Abs(sumVariable) / HBViFaceBalken.erg_UG.V_AreaMax * nSchrauben - countT
                If abstandSchraubeiorK >= 1 Then
                    If overshoot Then
                        ' der Abstand zum Mittelpunkt liegt im bereich der Verbindungsmittelabstände
                        ' a2 wirkt => 1 Schraube
                        iSchraubenListe.Add({abstandListI, 1, ALFA_ConnectorGrad})
                        countT = countT + 1
                    Else
                        ' zu nahe am Querklraftmaximum => mehr als zwei Schraubenreihen werden benötigt
                        ' a2 wirkt nicht
                        If Math.Ceiling(abstandSchraubeiorK) > max_n90 Then

                            iSchraubenListe.Add({abstandListI, max_n90, ALFA_ConnectorGrad})
                            countT = countT + max_n90
                        Else

                            iSchraubenListe.Add({abstandListI, Math.Ceiling(abstandSchraubeiorK), ALFA_ConnectorGrad})
                            countT = countT + Math.Ceiling(abstandSchraubeiorK)
                        End If

                    End If
                    ' The next row is at least min_a0 further on and never before the
                    ' rounded-up start of the current element.
                    abstandListI = Math.Max(abstandListI + min_a0, Math.Ceiling(HBViFaceBalken.erg_UG.InternalForces(indexI).x0))
                    overshoot = False
                Else
                    '??? das duerfte eigentlich nicht sein
                    overshoot = True
                End If
            End If
            ' The shear is added after the row test, so a row is sized from the shear summed
            ' over the elements before it. krI scales each part against V_AreaMax.
            sumVariable = sumVariable + krI * HBViFaceBalken.erg_UG.InternalForces(indexI).V_AreaPos(HBViFaceBalken.erg_UG.AreaMaxLoadCaseNr)
            indexI = indexI + 1
        End While

        ' Screws not yet placed at the end of the zone go into the last row position, at most
        ' max_n90 of them.
        If countT < nSchrauben Then
            iSchraubenListe.Add({abstandListI, Math.Min(max_n90, nSchrauben - countT), ALFA_ConnectorGrad})
        End If

        ' Anordnung in die rechte Seite vom Träger
        overshoot = False
        indexK = HBViFaceBalken.erg_UG.InternalForces.Count - 1
        abstandListK = LBeam(1) - a1c_re
        sumVariable = 0
        countT = 0
        abstandSchraubeiorK = 0
        kSchraubenListe.Clear()
        ' The right side mirrors the left: it walks from the last element inward, compares x0
        ' with the row position, moves by -min_a0 and stores a negative angle so the screws
        ' incline the other way.
        While HBViFaceBalken.erg_UG.InternalForces(indexK).x0 >= HBViFaceBalken.erg_UG.xk
            If HBViFaceBalken.erg_UG.InternalForces(indexK).x0 < abstandListK - min_a0 / 2 Then
                abstandSchraubeiorK = Math.Abs(sumVariable) / HBViFaceBalken.erg_UG.V_AreaMax * nSchrauben - countT

                If abstandSchraubeiorK >= 1 Then
                    If overshoot Then
                        ' der Abstand zum Mittelpunkt liegt im bereich der Verbindungsmittelabstände
                        ' a2 wirkt => 1 Schraube
                        kSchraubenListe.Add({abstandListK, 1, -ALFA_ConnectorGrad})
                        countT = countT + 1
                    Else
                        ' zu nahe am Querklraftmaximum => mehr als zwei Schraubenreihen werden benötigt
                        ' a2 wirkt nicht
                        If Math.Ceiling(abstandSchraubeiorK) > max_n90 Then

                            kSchraubenListe.Add({abstandListK, max_n90, -ALFA_ConnectorGrad})
                            countT = countT + max_n90
                        Else
                            kSchraubenListe.Add({abstandListK, Math.Ceiling(abstandSchraubeiorK), -ALFA_ConnectorGrad})
                            countT = countT + Math.Ceiling(abstandSchraubeiorK)
                        End If

                    End If
                    ' Floor of x1 mirrors the ceiling of x0 used on the left side.
                    abstandListK = Math.Min(abstandListK - min_a0, Math.Floor(HBViFaceBalken.erg_UG.InternalForces(indexK).x1))
                    overshoot = False
                Else
                    '??? das duerfte eigentlich nicht sein
                    overshoot = True
                End If
            End If
            sumVariable = sumVariable + krK * HBViFaceBalken.erg_UG.InternalForces(indexK).V_AreaNeg(HBViFaceBalken.erg_UG.AreaMaxLoadCaseNr)
            indexK = indexK - 1
        End While

        If countT < nSchrauben Then
            kSchraubenListe.Add({abstandListK, Math.Min(max_n90, nSchrauben - countT), -ALFA_ConnectorGrad})
        End If

    End Sub


    Private Sub SystemVordimensionieren()
        VordimensionierungSystemGenerieren()
        HBViFaceBalken.setStreckenlasten(SysLasten)
        HBViFaceBalken.biegebalken = True
        HBViFaceBalken.start()

    End Sub


    ''' <summary>
    ''' Builds the bending-beam model with one connector at each end plus the support and end
    ''' points.
    ''' </summary>
    Private Sub VordimensionierungSystemGenerieren()
        Dim LVariable As Single

        ' Horizontal projection of concrete plus interlayer depth at the screw angle. Example:
        ' 10 + 2.5 at 30° gives 10.83. It shifts the pre-dimensioning connection points toward
        ' the supports.
        LVariable = (ConcreteElement.Querschnittswerte.h + InterlayerElement.Querschnittswerte.h) * Math.Cos(ALFA_ConnectorRad)

        ' Querschnitte übersetzen
        HBViFaceBalken.setQuerschnitte(0, New FiniteElementeMethode.Querschnitt(2, 1, 1, 1))
        HBViFaceBalken.setQuerschnitte(1, New FiniteElementeMethode.Querschnitt(3, TimberElement.Querschnittswerte.b, TimberElement.Querschnittswerte.h, TimberElement.Querschnittswerte.Iy, TimberElement.MaterialProperties.E_0mean, TimberElement.MaterialProperties.E_90mean, 0))

        ' Systemhöhe bestimmen
        SysHight = (TimberElement.Querschnittswerte.h + ConcreteElement.Querschnittswerte.h) / 2 + InterlayerElement.Querschnittswerte.h
        HBViFaceBalken.setHoehe(SysHight)

        ' Schraubenliste generieren
        Dim schraubenListe As New List(Of Single())
        schraubenListe.Add({0, 0, 0})   ' kein Balken bei y = 0
        ' Vereinfacht: die Unterkante vom Beton gilt als Verbindungspunkt mit dem Holz
        ' In Wirlichkeit muss man das Verbindunsmittel entsprechend des Winkels kürzen
        ' um die Bereich in der Druckzone zu vermeiden
        ' in dem Computerprogramm mindestens theoretisch eingenommene Fachkraft wurde um
        ' nur redundante bzw. nicht tragende Querkrafterübergang ausgeschlossen.
        ' einfluss des Winkels wird hier erstmal vernachlässigt

        ' Schraube links 
        If dX_Plate_le(1) = 0 Then
            ' Without a plate, the point lies halfway between the beam start and the first
            ' connector.
            schraubenListe.Add({(a1c_le - LVariable) / 2, 0, 0})
        Else
            schraubenListe.Add({dX_Plate_le(1) - LVariable, 0, 0})
        End If
        ' der Winkel der Schraube changiert von -X auf +X Richtung
        schraubenListe.Add({a1c_le - LVariable, ALFA_ConnectorGrad, 1})
        schraubenListe.Add({LBeam(1) - (a1c_re - LVariable), -ALFA_ConnectorGrad, 1})
        If dX_Plate_ri(1) = 0 Then
            schraubenListe.Add({LBeam(1) - (a1c_re - LVariable) / 2, 0, 0})
        Else
            schraubenListe.Add({LBeam(1) - (dX_Plate_ri(1) - LVariable), 0, 0})
        End If
        schraubenListe.Add({LBeam(1), 0, 0})    ' ein imaginerer Punkt ist gesetzt, damit das Ende von Überstand validiert wird

        ' Schraubenliste zuweisen
        HBViFaceBalken.setSchraubenliste(schraubenListe)

    End Sub


    Public Sub get_Auflagerkraefte()
        Dim myI As Integer
        Dim auflagerI, auflagerK As New List(Of Single)
        For myI = 0 To UBound(KombinationsMatrix, 2)
            auflagerI.Add(HBViFaceBalken.erg_UG.InternalForces(0).iV_z(myI))
            auflagerK.Add(HBViFaceBalken.erg_UG.InternalForces(HBViFaceBalken.erg_UG.Count - 1).kV_z(myI))
        Next

    End Sub


    Private Sub FachwerkParameterGenerieren()
        ' Der Beton bekommt die Indexierung 0, da dieser Querschnitt länger ist
        ' aber die statisch wirksamen Längen, die seitlich Ausklippen nicht beinhalten => ProfilIndex 3000 
        HBViFaceSystem.setQuerschnitte(0, New FiniteElementeMethode.Querschnitt(0, ConcreteElement.Querschnittswerte.A, ConcreteElement.Querschnittswerte.Iy, 3000))
        ' der Holzquerschnitt bekommt die Indexierung 1
        HBViFaceSystem.setQuerschnitte(1, New FiniteElementeMethode.Querschnitt(1, TimberElement.Querschnittswerte.b, TimberElement.Querschnittswerte.h, TimberElement.Querschnittswerte.Iy, TimberElement.MaterialProperties.E_0mean, TimberElement.MaterialProperties.E_90mean, 0))

        ' Systemhöhe bestimmen
        HBViFaceSystem.setHoehe(SysHight)

    End Sub


    ''' <summary>
    ''' Builds the truss point list in increasing x: start, pole, left rows, right rows, pole,
    ''' end.
    ''' </summary>
    Private Sub FachwerkSchraubenListeGenerieren()
        ' Schraubenliste generieren
        Dim schraubenListe As New List(Of Single())
        Dim myI As Integer
        schraubenListe.Add({0, 0, 0})   ' kein Balken bei y = 0
        ' Vereinfacht: die Unterkante vom Beton gilt als Verbindungspunkt mit dem Holz
        ' In Wirlichkeit muss man das Verbindunsmittel entsprechend des Winkels kürzen
        ' um die Bereich in der Druckzone zu vermeiden
        ' in dem Computerprogramm mindestens theoretisch eingenommene Fachkraft wurde um
        ' nur redundante bzw. nicht tragende Querkrafterübergang ausgeschlossen.
        ' einfluss des Winkels wird hier erstmal vernachlässigt

        ' Schraube links
        ' Diese Schraube ist die Schraube, die nach dem imaginaeren Pol kommt
        schraubenListe.Add({LSup(0) / 2 + dX_Plate_le(1), 0, 0})
        ' es wird Maximum + Alle Nebenwerte überprüft
        For myI = 0 To iSchraubenListe.Count - 1
            ' bei CurKser wird ausgegangen, dass alle Verbindungsmittel in einer Ebene liegen
            schraubenListe.Add({iSchraubenListe(myI)(0) - dx_Concrete, iSchraubenListe(myI)(2), iSchraubenListe(myI)(1) * CurKser})
        Next
        ' es wird Maximum + Alle Nebenwerte überprüft
        ' die Liste ist bereits absteigend sortiert worden, deshalb werden die Pol Schrauben zuerst gelesen
        ' Danach wird die Pol Schraube hier gelesen
        For myI = kSchraubenListe.Count - 1 To 0 Step -1
            schraubenListe.Add({kSchraubenListe(myI)(0) + dx_Concrete, kSchraubenListe(myI)(2), kSchraubenListe(myI)(1) * CurKser})
        Next
        ' Diese Schraube ist der imaginäre Pol
        schraubenListe.Add({LBeam(1) - (LSup(1) / 2 + dX_Plate_ri(1)), 0, 0})
        ' Das Ende vom Struktur
        schraubenListe.Add({LBeam(1), 0, 0})
        HBViFaceSystem.setSchraubenliste(schraubenListe)

    End Sub


    Private Sub IteriertesSystemGenerieren()

    End Sub


    Private Sub LastenZuweisen()
        SLasten.Clear()
        GleichstreckenLastenZuweisen()
    End Sub


    ''' <summary>
    ''' Every text record becomes a full-span uniform load. Its action data comes from the
    ''' action list by ID.
    ''' </summary>
    Private Sub GleichstreckenLastenZuweisen()
        Dim QStringTeile() As String
        Dim qStringSubTeile() As String
        Dim mySLast As LoadListProperties
        Dim indexI As Integer
        Dim curEinwirkung As StatikEC5.Statik_EC5_Abs2_Einwirkungen

        ' Records are split by "§§" and fields by "##". Each record needs at least 13 fields,
        ' so an empty text still yields one record and fails on the missing fields. Val turns
        ' non-numeric fields into 0.
        QStringTeile = Split(Me.TextLastTyp11, "§§")
        For indexI = 0 To UBound(QStringTeile)
            mySLast = New LoadListProperties
            qStringSubTeile = Split(QStringTeile(indexI), "##")
            mySLast.LastTypID = Val(qStringSubTeile(0))
            mySLast.Beschreibung = qStringSubTeile(5)

            mySLast.LastGrpID = Val(qStringSubTeile(3))
            mySLast.x_li = 0
            mySLast.x_re = LBeam(1)
            ' Area load times beam spacing, scaled by 1/10000. Example: 20000 with e_Beam 62.5
            ' gives 125, acting uniformly over the whole span.
            mySLast.val_li = Val(qStringSubTeile(7)) / 10000 * e_Beam
            mySLast.val_re = Val(qStringSubTeile(7)) / 10000 * e_Beam
            mySLast.Multiplikator = Val(qStringSubTeile(12))
            mySLast.EinwirkungID = Val(qStringSubTeile(2))
            curEinwirkung = MyListeDerEinwirkungen.get_EinwirkungByID(mySLast.EinwirkungID)
            mySLast.EinwirkungText = curEinwirkung.EinwirkungText
            mySLast.EinwirkungKLED = curEinwirkung.KLED_ID
            mySLast.KLEDGrpID = curEinwirkung.LastGruppenID
            mySLast.Psi0 = curEinwirkung.Xi0
            mySLast.Psi1 = curEinwirkung.Xi1
            mySLast.Psi2 = curEinwirkung.Xi2

            SLasten.Add(mySLast)
            ' Layout {index, x_li, x_re, val_li, val_re, KLEDGrpID, LastGrpID}, as handed to
            ' setStreckenlasten.
            SysLasten.Add({indexI, mySLast.x_li, mySLast.x_re, mySLast.val_li, mySLast.val_re, mySLast.KLEDGrpID, mySLast.LastGrpID})
        Next
    End Sub

End Class

Public Class StatikM0601_Grafik
    Private _StatikM_BerechnungObj As StatikM0601_Berechnung
    Private _FIRM As String

    Public ReadOnly Property FIRM As String
        Get
            Return _FIRM
        End Get
    End Property

End Class
