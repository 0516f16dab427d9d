Imports FiniteElementeMethode

Public Class FiniteElementeTests

    ' Simply supported beam, L = 4 in four elements, uniform load q = 10 lumped on the nodes
    ' (q*a inside, q*a/2 on the supports). Lumped loads give the exact parabola at the nodes.
    <Fact>
    Public Sub Einfeldtraeger_Gleichlast_Feldmoment_und_Auflager()
        Dim q As Single = 10, a As Single = 1
        Dim nodes As New List(Of Node), elements As New List(Of Beam2d), loads As New List(Of Load), bcs As New List(Of BC)
        For i As Integer = 0 To 4
            nodes.Add(New Node(i, i * a))
            loads.Add(New NodalLoad(i, -q * a * If(i = 0 Or i = 4, 0.5F, 1.0F), 1, nodes(i)))
        Next
        For i As Integer = 0 To 3
            elements.Add(New Beam2d(i, 100, 1000, 10, nodes(i), nodes(i + 1)))
        Next
        bcs.Add(New BC(0, 0, nodes(0)))
        bcs.Add(New BC(1, 1, nodes(0)))
        bcs.Add(New BC(2, 1, nodes(4)))

        Dim sys As New FiniteElementeMethode.System(nodes, elements, loads, bcs, New List(Of Joint))

        ' Moment at mid-span (k end of element 1) = q*L^2/8 = 20.
        Assert.Equal(20.0, elements(1).f(5), 3)
        ' f_res is K*u: at a support row it holds the reaction plus the load lumped on that node.
        Assert.Equal(20.0, sys.f_res(1) + q * a / 2, 3)
        Assert.Equal(20.0, sys.f_res(13) + q * a / 2, 3)

        ' The same beam under q as an element load, its elements listed out of chain order so that
        ' the nodes' dof blocks don't follow one another: mid-span deflection 5*q*L^4/(384*E*I).
        Dim n As New List(Of Node)
        For i As Integer = 0 To 4
            n.Add(New Node(i, i * a))
        Next
        Dim el As New List(Of Beam2d) From {New Beam2d(0, 100, 1000, 10, n(0), n(1)), New Beam2d(1, 100, 1000, 10, n(3), n(4)),
                                             New Beam2d(2, 100, 1000, 10, n(1), n(2)), New Beam2d(3, 100, 1000, 10, n(2), n(3))}
        Dim ql As New ElementLoad(0, -q, 1)
        el.ForEach(Sub(e) ql.registerElement(e))
        Dim sys2 As New FiniteElementeMethode.System(n, el, New List(Of Load) From {ql},
                                                     New List(Of BC) From {New BC(0, 0, n(0)), New BC(1, 1, n(0)), New BC(2, 1, n(4))}, New List(Of Joint))
        Assert.Equal(-5 * q * 4 ^ 4 / (384 * 1000 * 100), el(2).u(4), 6)
    End Sub

    ' One element load on a simply supported beam L = 4 split at x = 1 into elements 1 and 3 long:
    ' each element takes its own share, deflection there q*x*(L^3 - 2*L*x^2 + x^3)/(24*E*I).
    <Fact>
    Public Sub Einfeldtraeger_Gleichlast_ungleich_lange_Elemente()
        Dim n As New List(Of Node) From {New Node(0, 0), New Node(1, 1), New Node(2, 4)}
        Dim el As New List(Of Beam2d) From {New Beam2d(0, 100, 1000, 10, n(0), n(1)), New Beam2d(1, 100, 1000, 10, n(1), n(2))}
        Dim ql As New ElementLoad(0, -10, 1)
        el.ForEach(Sub(e) ql.registerElement(e))
        Dim sys As New FiniteElementeMethode.System(n, el, New List(Of Load) From {ql},
                                                    New List(Of BC) From {New BC(0, 0, n(0)), New BC(1, 1, n(0)), New BC(2, 1, n(2))}, New List(Of Joint))
        Assert.Equal(-10 * 57 / (24 * 1000 * 100), el(0).u(4), 6)
    End Sub

    ' Cantilever L = 3, clamped at node 0, tip load P = -10: clamping moment P*L, tip deflection
    ' P*L^3/(3EI).
    <Fact>
    Public Sub Kragarm_Einspannmoment_und_Durchbiegung()
        Dim nodes As New List(Of Node) From {New Node(0, 0), New Node(1, 3)}
        Dim elements As New List(Of Beam2d) From {New Beam2d(0, 100, 1000, 10, nodes(0), nodes(1))}
        Dim loads As New List(Of Load) From {New NodalLoad(0, -10, 1, nodes(1))}
        Dim bcs As New List(Of BC) From {New BC(0, 0, nodes(0)), New BC(1, 1, nodes(0)), New BC(2, 2, nodes(0))}

        Dim sys As New FiniteElementeMethode.System(nodes, elements, loads, bcs, New List(Of Joint))

        Assert.Equal(30.0, sys.f_res(2), 3)
        Assert.Equal(-10 * 27 / (3 * 1000 * 100), elements(0).u(4), 6)
    End Sub

    ' The same cantilever read from XML in metres, I = 1E-4 below one: tip deflection P*L^3/(3EI).
    <Fact>
    Public Sub Kragarm_aus_XML_Flaechenmoment_unter_eins()
        Dim xdoc As New Xml.XmlDocument
        xdoc.LoadXml("<System title=""k"" id=""0""><Keypoint id=""0"" x=""0"" y=""0""><BC id=""0"" dof=""0""/><BC id=""1"" dof=""1""/><BC id=""2"" dof=""2""/></Keypoint>" &
                     "<Keypoint id=""1"" x=""3"" y=""0""><Nodalload id=""0"" dof=""1"">-10</Nodalload></Keypoint>" &
                     "<Struct id=""0""><KeypointID>0</KeypointID><KeypointID>1</KeypointID><type element=""beam2d"" I=""1E-4"" E=""1E7"" A=""1E-2"" div=""1""/></Struct></System>")
        Dim x As New XMLInterface
        x.systemFromXML(xdoc)
        x.generateSystem()
        Dim sys As New FiniteElementeMethode.System(x.getNodes, x.getElments, x.getLoads, x.getBC, x.getJoints)
        Assert.Equal(-10 * 27 / (3 * 10000000.0 * 0.0001), x.getElments(0).u(4), 6)
    End Sub

    ' Timber-concrete composite beam through HBV as the pre-dimensioning bending beam: L = 400,
    ' connectors at 40 and 360, unit load q = 0.01 (self-weight) on the struts from 20 to 380 every 5.
    <Fact>
    Public Sub HBV_Biegebalken_Kombinationen()
        IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
        Dim hbv As New HBV.HBVSchnittstelle
        hbv.setQuerschnitte(0, New Querschnitt(2, 1, 1, 1))
        hbv.setQuerschnitte(1, New Querschnitt(3, 10, 20, 6667, 1100, 37, 0))
        hbv.setHoehe(20)
        hbv.setSchraubenliste(New List(Of Single()) From {New Single() {0, 0, 0}, New Single() {20, 0, 0}, New Single() {40, 45, 1},
                                                           New Single() {360, -45, 1}, New Single() {380, 0, 0}, New Single() {400, 0, 0}})
        hbv.setStreckenlasten(New List(Of Single()) From {New Single() {0, 0, 400, 0.01, 0.01, 1, 0}})
        hbv.biegebalken = True
        hbv.start()

        ' Self-weight factors 0, 0.9 and 1.35; the rule zero_out drops the empty combination.
        Dim perm As Single(,) = hbv.contr.LBean.getPerm
        Assert.Equal(New Single() {0.9, 1.35}, Enumerable.Range(0, perm.GetLength(1)).Select(Function(i) perm(0, i)).ToArray())
        ' 73 loads of 0.05: reaction 1.825, moment at x = 200: 1.825*200 - 0.05*3330 = 198.5.
        Dim mitte As StructOut = hbv.erg_UG.InternalForces.First(Function(s) s.x1 = 200)
        Assert.Equal(1.35 * 198.5, CDbl(mitte.kM_y(1)), 0.05)
        Assert.Equal(1.35 * 1.825, CDbl(hbv.erg_UG.InternalForces(0).iV_z(1)), 0.001)
    End Sub

End Class

Public Class StatikEC5Tests

    ' Rectangle 10/20 of C24 (kN, cm), NKL 1, KLED 2: k_mod 0.8, GAMMA_M 1.3, so f_md = 1.477,
    ' f_t0d = 0.862, f_vd = 0.246. N = 20 gives sigma_t0 = 0.1, V = 10 gives tau = 0.075.
    <Theory>
    <InlineData(500.0F, 0.6239F, True)>
    <InlineData(1000.0F, 1.1317F, False)>
    Public Sub Biegung_mit_Zug_und_Schub(M_y As Single, ETA_BiegeZug As Single, Okay As Boolean)
        Dim Holz As New StatikElemente.TimberElement
        Holz.Querschnittswerte.Set_RechteckQuerschnitt(10, 20)
        Holz.MaterialProperties = New MaterialVerwalten.MaterialManagement(Nothing)
        With Holz.MaterialProperties
            .f_mk = 2.4 : .f_t0k = 1.4 : .f_c0k = 2.1 : .f_vk = 0.4 : .E_005 = 740
            .k_h_My = 1 : .GAMMA_M = 1.3 : .k_mod(2, 0) = 0.8
        End With
        Dim Nachweis As New StatikEC5.Statik_EC5_Abs6("EC 5 NAD (D)")
        Nachweis.Loads.M_y = M_y
        Nachweis.Loads.N_x = 20
        Nachweis.Loads.V_z = 10

        Assert.Equal(Okay, Nachweis.StressAnalysisOkay(1, 2, Holz, 0, 0, 0))
        Assert.Equal(ETA_BiegeZug, Nachweis.ETA_BiegeZug, 3)
        Assert.Equal(0.3047F, Nachweis.ETA_vz, 3)
    End Sub

End Class
