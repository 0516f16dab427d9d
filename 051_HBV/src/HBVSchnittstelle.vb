' Builds a plane frame of two chords: a lower chord at y = 0 and an upper chord at y = h, joined
' by vertical struts every dx and by inclined screw members. It hands this frame, with unit loads,
' to the controller's finite-element solver and superposes the per-load results into
' internal-force collections for each member group. start fixes the order: setLoadandSystem builds
' keypoints, nodes, Structs, loads, joints and supports and writes a model text file. setLoadfac,
' setOrigins, setLoads and setRules then fill the controller's load bean, contr.Solution solves,
' and setErgLists reads the results back. The x-keyed dictionaries kpud and kpod tie geometry,
' loads and supports together, and they are only appended to, so one instance is meant for one
' start.
Imports System.IO
Imports FiniteElementeMethode

Public Class HBVSchnittstelle : Implements HBVIface

  Dim debug As Boolean = True

  ''' <summary>
  ''' Carries the two beans used for all exchange: SSBean takes sections, the system and nodal load
  ''' groups and returns per-load results; LBean holds load factors, origins, loads, rules and the
  ''' combination matrix.
  ''' </summary>
  Public contr As HBVControler

  'Liste aller Schraubenstellen
  Public srliste As New List(Of Single())

  'Liste mit Stellen der Druckstreben
  Public ds As New List(Of Single)

  'Liste der Streckenlasten
  Public slasten As New List(Of Single())

  'Liste der Einzellasten
  Public elasten As New List(Of Single())

  'Liste mit Lastfaktoren
  Public lfaktoren As New List(Of List(Of Single))

  ''' <summary>
  ''' setErgLists fills these four: erg_UG from strunten, erg_OG from stroben, erg_D from zstruc
  ''' (screw members) and erg_V from dstruc (vertical struts).
  ''' </summary>
  Public erg_UG As New FiniteElementeMethode.InternalForceCollection
  Public erg_OG As New FiniteElementeMethode.InternalForceCollection
  Public erg_D As New FiniteElementeMethode.InternalForceCollection
  Public erg_V As New FiniteElementeMethode.InternalForceCollection

  'Zuordnung von x-Wert zu Keypoints und Nodes
  Dim kpud As New Dictionary(Of Single, Keypoint)
  ''' <summary>
  ''' kpud holds lower-chord keypoints at y = 0 and kpod upper-chord keypoints at y = h, keyed by
  ''' raw Single x. A station is reused only on an exact float match, so a ds value reached by
  ''' repeated += dx must equal a screw x bit for bit to share its keypoint.
  ''' </summary>
  Dim kpod As New Dictionary(Of Single, Keypoint)
  Dim kplp As New Dictionary(Of Single, Keypoint)
  ''' <summary>
  ''' nud and nod map x directly to Nodes and are filled only by setLoadandSystem2.
  ''' </summary>
  Dim nud As New Dictionary(Of Single, Node)
  Dim nod As New Dictionary(Of Single, Node)

  ''' <summary>
  ''' Member groups as Structs: strunten lower chord segments, stroben upper chord segments, zstruc
  ''' screw members, dstruc vertical struts.
  ''' </summary>
  Dim strunten As New List(Of Struct)
  Dim stroben As New List(Of Struct)
  Dim zstruc As New List(Of Struct)
  Dim dstruc As New List(Of Struct)

  ''' <summary>
  ''' Beam2d counterparts of the Struct groups, filled only by setLoadandSystem2.
  ''' </summary>
  Dim elunten As New List(Of Beam2d)
  Dim eloben As New List(Of Beam2d)
  Dim zel As New List(Of Beam2d)
  Dim del As New List(Of Beam2d)

  ''' <summary>
  ''' Flat lists handed to SSBean.setSystem. A node and its keypoint are always appended together in
  ''' setLoadandSystem, so a keypoint's index equals its node's index and position.
  ''' </summary>
  Dim keypoints As New List(Of Keypoint)
  Dim structures As New List(Of Struct)
  Dim nodes As New List(Of Node)
  Dim elements As New List(Of Beam2d)
  Dim joints As New List(Of Joint)
  Dim loads As New List(Of Load)
  Dim bcs As New List(Of BC)

  ''' <summary>
  ''' Strut spacing and also the tributary length used when a distributed load is turned into nodal
  ''' loads of magnitude dx each.
  ''' </summary>
  Dim dx As Single = 5

  ''' <summary>
  ''' Chord spacing; set it through setHoehe before start, since with h = 0 every upper node lands
  ''' on the lower chord.
  ''' </summary>
  Private h As Single

  ''' <summary>
  ''' When True, screws, struts and the upper chord get fixed Querschnitt(k, 1, 1, 1) sections
  ''' instead of computed ones, and loads go to the lower chord instead of the upper.
  ''' </summary>
  Public biegebalken As Boolean

  ''' <summary>
  ''' Each instance starts with its own controller; registerControler can swap it before start.
  ''' </summary>
  Public Sub New()
    registerControler(New HBVControler)
  End Sub

  Public Sub registerControler(ByRef contr As HBVControler) Implements HBVIface.registerControler
    Me.contr = contr
  End Sub

  Public Function getControler() As HBVControler
    Return contr
  End Function

  Public Sub setHoehe(ByVal h As Single)
    Me.h = h
  End Sub

  Public Sub setQuerschnitte(ByVal ind As Integer, ByVal qs As Querschnitt)
    contr.SSBean.setQuerschnitt(qs)
  End Sub

  ''' <summary>
  ''' These setters keep the caller's list reference. setLoadandSystem appends strut stations to ds,
  ''' so those stations also appear in the list the caller passed in.
  ''' </summary>
  Public Sub setSchraubenliste(ByVal srliste As List(Of Single()))
    Me.srliste = srliste
  End Sub

  Public Sub setDruckstrebenliste(ByVal ds As List(Of Single))
    Me.ds = ds
  End Sub

  Public Sub setStreckenlasten(ByVal lasten As List(Of Single()))
    slasten = lasten
  End Sub

  Public Sub setEinzellasten(ByVal lasten As List(Of Single()))
    elasten = lasten
  End Sub

  Public Sub setLastfaktoren(ByVal lfaktoren As List(Of List(Of Single)))
    Me.lfaktoren = lfaktoren

  End Sub

  ''' <summary>
  ''' Before start, set h, both sections, srliste (at least two entries and one at x = 0), elasten
  ''' and slasten.
  ''' </summary>
  Public Sub start()

    setLoadandSystem()

    ' Each row holds four factors, with the row number in the first slot. Row i becomes LBean
    ' factor entry i via setLoadfac, and setOrigins binds origin k to row k − 1, with origins 0
    ' and 1 both on row 0.
    Dim lfacs As New List(Of List(Of Single))

    lfacs.Add(New List(Of Single)(New Single() {0, 0, 0.9, 1.35}))
    lfacs.Add(New List(Of Single)(New Single() {1, 0, 1.5, 0.9}))
    lfacs.Add(New List(Of Single)(New Single() {2, 0, 1.5, 0.75}))
    lfacs.Add(New List(Of Single)(New Single() {3, 0, 1.5, 1.05}))
    lfacs.Add(New List(Of Single)(New Single() {4, 0, 1.5, 0}))
    lfacs.Add(New List(Of Single)(New Single() {5, 0, 1.5, 1.05}))
    lfacs.Add(New List(Of Single)(New Single() {6, 0, 1.5, 1.05}))
    lfacs.Add(New List(Of Single)(New Single() {7, 0, 1.5, 1.05}))
    lfacs.Add(New List(Of Single)(New Single() {8, 0, 1.5, 1.05}))
    lfacs.Add(New List(Of Single)(New Single() {9, 0, 1.5, 1.5}))
    lfacs.Add(New List(Of Single)(New Single() {10, 0, 1.5, 1.05}))
    lfacs.Add(New List(Of Single)(New Single() {11, 0, 1.5, 1.05}))
    lfacs.Add(New List(Of Single)(New Single() {12, 0, 1.5, 0}))
    lfacs.Add(New List(Of Single)(New Single() {13, 0, 1.5, 1.05}))
    lfacs.Add(New List(Of Single)(New Single() {14, 0, 1.5, 1.2}))
    lfacs.Add(New List(Of Single)(New Single() {15, 0, 1.5, 1.05}))
    lfacs.Add(New List(Of Single)(New Single() {16, 0, 1.5, 1.05}))
    lfacs.Add(New List(Of Single)(New Single() {17, 0, 1.5, 1.2}))

    ' Replaces any list given earlier through setLastfaktoren.
    setLastfaktoren(lfacs)

    ' The order matters: setOrigins reads factor entries 0..17, and setLoads looks up origins by
    ' id, so each must follow the step that fills what it reads.
    setLoadfac()

    setOrigins()

    setLoads()

    setRules()

    contr.Solution()
    ' Must follow Solution, because fillStructOut reads SSBean.getErgList and LBean.getPerm.
    setErgLists()


  End Sub

  ''' <summary>
  ''' Each srliste row is read as x in (0), angle in degrees in (1) and a value used as C by
  ''' getAfromC in (2). An angle of 0 gives only a lower keypoint at x. Otherwise the lower keypoint
  ''' sits at x + h·tan(angle) and the upper at x, joined by a screw Struct; for example, x = 100,
  ''' 45°, h = 20 gives lower 120 and upper 100.
  ''' </summary>
  Public Sub setLoadandSystem() Implements HBVIface.setLoadandSystem
    Dim sq As Querschnitt = contr.SSBean.getQuerschnitt(0)
    Dim smq As Querschnitt = contr.SSBean.getQuerschnitt(0)
    Dim usq As Querschnitt = contr.SSBean.getQuerschnitt(0)
    Dim oq As Querschnitt = contr.SSBean.getQuerschnitt(1)

    ' stindex numbers Structs, indndex keypoints and eindex nodes; the last two always advance
    ' together.
    Dim stindex As Integer = 0
    Dim indndex As Integer = 0


    Dim eindex As Integer = 0

    For Each s As Single() In srliste

      If s(1) = 0 Then
        nodes.Add(New Node(eindex, s(0)))

        ' Dictionary.Add throws ArgumentException if two rows land on the same lower x.
        kpud.Add(s(0), New Keypoint(indndex, s(0), 0, nodes.Last))
        indndex += 1
        eindex += 1
        keypoints.Add(kpud.Item(s(0)))
      Else
        nodes.Add(New Node(eindex, s(0) + h * Math.Tan(s(1) * Math.PI / 180)))
        kpud.Add(s(0) + h * Math.Tan(s(1) * Math.PI / 180), New Keypoint(indndex, s(0) + h * Math.Tan(s(1) * Math.PI / 180), 0, nodes.Last))
        keypoints.Add(kpud.Item(s(0) + h * Math.Tan(s(1) * Math.PI / 180)))
        eindex += 1
        indndex += 1

        nodes.Add(New Node(eindex, s(0), h))
        kpod.Add(s(0), New Keypoint(indndex, s(0), h, nodes.Last))
        keypoints.Add(kpod.Item(s(0)))
        eindex += 1
        indndex += 1

        Dim kpl(1) As Keypoint
        ' The lower and upper keypoints just added become the start and end of the screw member,
        ' in that order.
        kpl(0) = kpud.Last.Value
        kpl(1) = kpod.Last.Value

        Dim klst As New List(Of Keypoint)(kpl)
        If biegebalken Then
          sq = New Querschnitt(0, 1, 1, 1)
        Else
          ' Sizes the screw so its axial stiffness equals C; see getAfromC.
          sq = getAfromC(klst, s(2), 21000)
        End If

        zstruc.Add(New Struct(stindex, klst, "Beam2d", sq.getI, sq.getE, sq.getA, 2))
        stindex += 1
      End If
    Next

    ' Strut stations run from the second srliste x to the second-to-last one in steps of dx,
    ' closed by that last value. For x values 0, 10, …, 200, this gives 10, 15, …, 185 and then
    ' 190; a range not divisible by dx ends with a shorter gap.
    Dim si As Single = srliste(1)(0)

    Dim l As Single = srliste(srliste.Count - 2)(0) - srliste(1)(0)
    While si < srliste(srliste.Count - 2)(0)
      ds.Add(si)
      si += dx
    End While
    ds.Add(srliste(srliste.Count - 2)(0))

    ' Each station reuses existing chord keypoints at its x or creates them, then gets a vertical
    ' strut Struct from lower to upper.
    For Each di As Single In ds
      If Not kpud.Keys.Contains(di) Then
        nodes.Add(New Node(eindex, di))
        kpud.Add(di, New Keypoint(indndex, di, 0, nodes.Last))
        eindex += 1
        indndex += 1
        keypoints.Add(kpud.Item(di))
      End If

      If Not kpod.Keys.Contains(di) Then
        nodes.Add(New Node(eindex, di, h))
        kpod.Add(di, New Keypoint(indndex, di, h, nodes.Last))
        eindex += 1
        indndex += 1
        keypoints.Add(kpod.Item(di))
      End If

      Dim kpl(1) As Keypoint
      kpl(0) = kpud.Item(di)
      kpl(1) = kpod.Item(di)

      Dim klst As New List(Of Keypoint)(kpl)

      If biegebalken Then
        smq = New Querschnitt(1, 1, 1, 1)
      Else
        smq = getAfromE90(klst)
      End If


      dstruc.Add(New Struct(stindex, klst, "Beam2d", smq.getI, smq.getE, smq.getA, 2))
      stindex += 1

    Next

    ' A point load row gives its position in el(1). It gets a new upper node only if it lies
    ' strictly between the outermost upper x values; a load outside that range has no kpod entry,
    ' and dealWithLoads' lookup then throws KeyNotFoundException.
    For Each el As Single() In elasten
      If Not kpod.Keys.Contains(el(1)) And el(1) > kpod.Keys.Min And el(1) < kpod.Keys.Max Then
        nodes.Add(New Node(eindex, el(1), h))
        kpod.Add(el(1), New Keypoint(indndex, el(1), 0, nodes.Last))
        eindex += 1
        indndex += 1
        keypoints.Add(kpod.Item(el(1)))
      End If
    Next

    ' A distributed load runs from sl(1) to sl(2). The start gets an upper node if it lies above
    ' the smallest upper x and the end also does; the end gets one if it lies below the largest
    ' upper x and the start also does.
    For Each sl As Single() In slasten
      If Not kpod.Keys.Contains(sl(1)) And sl(1) > kpod.Keys.Min And sl(2) > kpod.Keys.Min Then
        nodes.Add(New Node(eindex, sl(1), h))
        kpod.Add(sl(1), New Keypoint(indndex, sl(1), h, nodes.Last))
        eindex += 1
        indndex += 1
        keypoints.Add(kpod.Item(sl(1)))
      End If

      If Not kpod.Keys.Contains(sl(2)) And sl(2) < kpod.Keys.Max And sl(1) < kpod.Keys.Max Then
        nodes.Add(New Node(eindex, sl(2), h))
        kpod.Add(sl(2), New Keypoint(indndex, sl(2), h, nodes.Last))
        eindex += 1
        indndex += 1
        keypoints.Add(kpod.Item(sl(2)))
      End If
    Next

    ' Consecutive sorted lower keys become chord segments, so keys 0, 10 and 15 give segments 0–10
    ' and 10–15.
    Dim keysud As List(Of Single) = kpud.Keys.ToList
    keysud.Sort()

    For i As Integer = 0 To keysud.Count - 2
      Dim kpl(1) As Keypoint
      kpl(0) = kpud.Item(keysud(i))
      kpl(1) = kpud.Item(keysud(i + 1))

      Dim klst As New List(Of Keypoint)(kpl)

      strunten.Add(New Struct(stindex, klst, "Beam2d", oq.getI, oq.getE, oq.getA, 2))
      stindex += 1
    Next

    Dim keysod As List(Of Single) = kpod.Keys.ToList

    keysod.Sort()

    For i As Integer = 0 To keysod.Count - 2
      Dim kpl(1) As Keypoint
      kpl(0) = kpod.Item(keysod(i))
      kpl(1) = kpod.Item(keysod(i + 1))

      Dim klst As New List(Of Keypoint)(kpl)

      ' Without biegebalken the upper chord keeps usq, which is section 0 from SSBean.
      If biegebalken Then
        usq = New Querschnitt(2, 1, 1, 1)
      End If

      stroben.Add(New Struct(stindex, klst, "Beam2d", usq.getI, usq.getE, usq.getA, 2))
      stindex += 1
    Next


    ' This order (lower chord, struts, screws, upper chord) decides element numbering in
    ' generateSystem. An element's index therefore equals its Struct's position here, not the
    ' Struct's stindex, which numbered screws first.
    For Each s As Struct In strunten
      structures.Add(s)
    Next

    For Each s As Struct In dstruc
      structures.Add(s)
    Next

    For Each s As Struct In zstruc
      structures.Add(s)
    Next


    For Each s As Struct In stroben
      structures.Add(s)
    Next


    ' Load placement has to exist before generateSystem, and the nodal load groups go to SSBean in
    ' elasten-then-slasten order.
    If biegebalken Then
      dealWithLoadsUnten()
    Else
      dealWithLoads()
    End If

    ' Joints below need each Struct's element, which exists only after generateSystem.
    generateSystem()

    Dim jindex As Integer = 0

    ' Every strut and screw gets a code-2 Joint at both end nodes, matching the two HINGES entries
    ' per member that plotForStab2d writes.
    For Each s As Struct In dstruc
      joints.Add(New Joint(jindex, 2, s.getElement()(0).nodes(0), s.getElement()(0)))
      jindex += 1
      joints.Add(New Joint(jindex, 2, s.getElement()(0).nodes(1), s.getElement()(0)))
      jindex += 1
    Next

    For Each s As Struct In zstruc
      joints.Add(New Joint(jindex, 2, s.getElement()(0).nodes(0), s.getElement()(0)))
      jindex += 1
      joints.Add(New Joint(jindex, 2, s.getElement()(0).nodes(1), s.getElement()(0)))
      jindex += 1
    Next

    ' Supports go on the lower keypoint at x = 0 (codes 0 and 1) and on the lower keypoint with
    ' the largest x (code 3). kpud.Item(0) throws if no lower keypoint sits exactly at 0.
    bcs.Add(New BC(0, 0, kpud.Item(0).getNode))
    bcs.Add(New BC(1, 1, kpud.Item(0).getNode))
    bcs.Add(New BC(3, 1, kpud.Item(kpud.Keys.Max).getNode))

    plotForStab2d()

  End Sub

  ''' <summary>
  ''' Builds only the lower chord as a single beam of section q, with stations and point-load nodes
  ''' on kpud. Loads here get magnitudes +1 and +dx, whereas dealWithLoadsUnten uses −1 and −dx;
  ''' joints follow only for Structs already in dstruc or zstruc.
  ''' </summary>
  Private Sub getBiegebalken(ByVal q As Querschnitt)
    Dim stindex As Integer = 0
    Dim indndex As Integer = 0
    Dim si As Single = srliste(1)(0)
    Dim l As Single = srliste(srliste.Count - 2)(0) - srliste(1)(0)
    Dim eindex As Integer = 0

    For Each s As Single() In srliste

      If s(1) = 0 Then
        nodes.Add(New Node(eindex, s(0)))
        kpud.Add(s(0), New Keypoint(indndex, s(0), 0, nodes.Last))
        indndex += 1
        eindex += 1
        keypoints.Add(kpud.Item(s(0)))
      End If
    Next

    While si < srliste(srliste.Count - 2)(0)
      ds.Add(si)
      si += dx
    End While
    ds.Add(srliste(srliste.Count - 2)(0))

    For Each di As Single In ds
      If Not kpud.Keys.Contains(di) Then
        nodes.Add(New Node(eindex, di))
        kpud.Add(di, New Keypoint(indndex, di, 0, nodes.Last))
        eindex += 1
        indndex += 1
        keypoints.Add(kpud.Item(di))
      End If
    Next

    For Each el As Single() In elasten
      If Not kpud.Keys.Contains(el(1)) And el(1) > kpud.Keys.Min And el(1) < kpud.Keys.Max Then
        nodes.Add(New Node(eindex, el(1), h))
        kpud.Add(el(1), New Keypoint(indndex, el(1), 0, nodes.Last))
        eindex += 1
        indndex += 1
        keypoints.Add(kpud.Item(el(1)))
      End If
    Next

    For Each sl As Single() In slasten
      If Not kpud.Keys.Contains(sl(1)) And sl(1) > kpud.Keys.Min And sl(2) > kpud.Keys.Min Then
        nodes.Add(New Node(eindex, sl(1), h))
        kpud.Add(sl(1), New Keypoint(indndex, sl(1), h, nodes.Last))
        eindex += 1
        indndex += 1
        keypoints.Add(kpud.Item(sl(1)))
      End If
    Next

    Dim keysud As List(Of Single) = kpud.Keys.ToList
    keysud.Sort()

    For i As Integer = 0 To keysud.Count - 2
      Dim kpl(1) As Keypoint
      kpl(0) = kpud.Item(keysud(i))
      kpl(1) = kpud.Item(keysud(i + 1))

      Dim klst As New List(Of Keypoint)(kpl)

      strunten.Add(New Struct(stindex, klst, "Beam2d", q.getI, q.getE, q.getA, 2))
      stindex += 1
    Next

    For Each s As Struct In strunten
      structures.Add(s)
    Next

    Dim el_nl As New List(Of List(Of Load))

    For Each el As Single() In elasten
      Dim ll As New List(Of Load)
      Dim nl As New NodalLoad(loads.Count, 1, 1, kpud.Item(el(1)).node)
      loads.Add(nl)
      ll.Add(nl)
      kpud.Item(el(1)).addLoad(nl)
      el_nl.Add(ll)
    Next


    For Each sl As Single() In slasten
      Dim ll As New List(Of Load)
      Dim kysd As List(Of Single) = kpud.Keys.ToList
      For k As Integer = 0 To kysd.Count - 1
        If kysd(k) > sl(1) - dx And kysd(k) < sl(2) + dx Then
          If ds.Contains(kysd(k)) Then
            Dim nl As New NodalLoad(loads.Count, 1 * dx, 1, kpud.Item(kysd(k)).node)
            loads.Add(nl)
            ll.Add(nl)
            kpud.Item(kysd(k)).addLoad(nl)
          End If
        End If
      Next
      el_nl.Add(ll)
    Next

    contr.SSBean.setLoads(el_nl)

    generateSystem()

    Dim jindex As Integer = 0

    For Each s As Struct In dstruc
      joints.Add(New Joint(jindex, 2, s.getElement()(0).nodes(0), s.getElement()(0)))
      jindex += 1
      joints.Add(New Joint(jindex, 2, s.getElement()(0).nodes(1), s.getElement()(0)))
      jindex += 1
    Next

    For Each s As Struct In zstruc
      joints.Add(New Joint(jindex, 2, s.getElement()(0).nodes(0), s.getElement()(0)))
      jindex += 1
      joints.Add(New Joint(jindex, 2, s.getElement()(0).nodes(1), s.getElement()(0)))
      jindex += 1
    Next

    bcs.Add(New BC(0, 0, kpud.Item(0).getNode))
    bcs.Add(New BC(1, 1, kpud.Item(0).getNode))
    bcs.Add(New BC(3, 1, kpud.Item(kpud.Keys.Max).getNode))

  End Sub

  Private Function getAfromC(ByRef klst As List(Of Keypoint), ByVal C As Single, ByVal E As Single) As Querschnitt

    Dim [As] As Single

    Dim k1 As Keypoint = klst.First
    Dim k2 As Keypoint = klst(1)

    Dim l As Single = Math.Sqrt((k2.x - k1.x) ^ 2 + (k2.y - k1.y) ^ 2)

    [As] = C * l / E

    Return New Querschnitt(-1, [As], contr.SSBean.getQuerschnitt(0).getI, 21000)

  End Function

  ''' <summary>
  ''' Sets A = b·dx·l/h from section 1, so with modulus E90 the axial stiffness E90·A/l equals
  ''' E90·b·dx/h whatever the strut length.
  ''' </summary>
  Private Function getAfromE90(ByRef klst As List(Of Keypoint)) As Querschnitt
    Dim [As] As Single

    Dim k1 As Keypoint = klst.First
    Dim k2 As Keypoint = klst(1)

    Dim l As Single = Math.Sqrt((k2.x - k1.x) ^ 2 + (k2.y - k1.y) ^ 2)

    Dim q As Querschnitt = contr.SSBean.getQuerschnitt(1)
    [As] = q.getb * dx * l / q.geth
    Return New Querschnitt(-1, [As], contr.SSBean.getQuerschnitt(1).getI, q.getE90)

  End Function

  ''' <summary>
  ''' Each member group is converted separately; perm and the per-load result list are read once and
  ''' shared by all calls.
  ''' </summary>
  Private Sub setErgLists()

    Dim erglist As New List(Of Single(,))


    erglist = contr.SSBean.getErgList()
    Dim perm As Single(,) = contr.LBean.getPerm

    Dim cur As StructOut = New StructOut

    For Each s As Struct In strunten
      erg_UG.Add(fillStructOut(s, perm, erglist))
    Next

    For Each s As Struct In stroben
      erg_OG.Add(fillStructOut(s, perm, erglist))
    Next

    For Each s As Struct In zstruc
      erg_D.Add(fillStructOut(s, perm, erglist))
    Next

    For Each s As Struct In dstruc
      erg_V.Add(fillStructOut(s, perm, erglist))
    Next
  End Sub

  ''' <summary>
  ''' Turns the start-end force vector (si) of each combination into beam-axis values: N = −(Fx·cosφ
  ''' + Fy·sinφ), V = −Fx·sinφ + Fy·cosφ, M = third component. For a vertical member (φ = π/2) this
  ''' gives N = −Fy and V = −Fx; the end-force vector (sk) is not used.
  ''' </summary>
  Private Function SET_StrucOut_IN_InternalForce(CurStrucOut As StructOut) As InternalForcesPerBeam
    Dim CurBeamForces As New InternalForcesPerBeam

    Dim x As Integer

    Dim list As New List(Of InternalForce)
    With CurBeamForces
      .x_i = CurStrucOut.x0
      .z_i = CurStrucOut.y0
      .x_k = CurStrucOut.x1
      .z_k = CurStrucOut.y1
      .L_Beam = CurStrucOut.l
      .ALFA_RAD = CurStrucOut.phi

      Dim E As InternalForce
      For x = 0 To CurStrucOut.si.Count - 1
        E = New InternalForce
        E.N_x = -CurStrucOut.si(x)(0) * Math.Cos(CurStrucOut.phi) - CurStrucOut.si(x)(1) * Math.Sin(CurStrucOut.phi)
        E.V_z = -CurStrucOut.si(x)(0) * Math.Sin(CurStrucOut.phi) + CurStrucOut.si(x)(1) * Math.Cos(CurStrucOut.phi)
        E.M_y = CurStrucOut.si(x)(2)
        .iNodeAddItem(E)
        list.Add(E)
      Next

    End With

    Return CurBeamForces

  End Function

  ''' <summary>
  ''' For each combination column i of perm, every result vector is the sum over loads n of perm(n,
  ''' i)·mag(n)·erg_list(n)(row, element index). Because the loads were applied as unit magnitudes,
  ''' scaling by mag here gives the real contribution.
  ''' </summary>
  Private Function fillStructOut(ByRef s As Struct, ByRef perm As Single(,), ByVal erg_list As List(Of Single(,))) As StructOut
    Dim curstruct As StructOut = New StructOut
    Dim curel As Beam2d = s.getElement(0)
    Dim loads As Dictionary(Of Integer, Lastenmanagement.Load) = contr.LBean.getLoads

    curstruct.x0 = curel.x0
    curstruct.x1 = curel.x1
    curstruct.y0 = curel.y0
    curstruct.y1 = curel.y1

    curstruct.l = curel.l
    ' A member whose x extent rounds to zero hundredths counts as vertical. For example, x0 = 100
    ' and x1 = 100.004 give Round(0.4) = 0, so φ = π/2.
    If Math.Round(100 * (curstruct.x1 - curstruct.x0)) * 100 = 0 Then
      curstruct.phi = Math.PI / 2
    Else
      curstruct.phi = Math.Atan((curstruct.y1 - curstruct.y0) / (curstruct.x1 - curstruct.x0))
    End If

    ' For a member running toward smaller x, adding π points φ from start to end. A screw from
    ' (120, 0) to (100, 20) gives Atan(−1) = −π/4, turned into 3π/4; a near-vertical member with
    ' x1 slightly below x0 ends at 3π/2.
    If curstruct.x1 < curstruct.x0 Then
      curstruct.phi += Math.PI
    End If

    For i As Integer = 0 To perm.GetUpperBound(1)
      Dim ui As Single() = New Single(2) {}
      For j As Integer = 0 To 2
        ' loads(n) is looked up by keys 0..Count−1, so load ids must be exactly 0..N−1. Row n of
        ' perm and erg_list(n) must refer to the same load.
        For n As Integer = 0 To loads.Values.Count - 1
          ' Rows 1–3 of a load's result matrix feed ui, 4–6 uk, 7–9 si and 10–12 sk; the column is
          ' the element index.
          ui(j) += perm(n, i) * loads(n).mag * erg_list(n)(j + 1, curel.ind)
        Next
      Next
      curstruct.ui.Add(ui)

      Dim uk As Single() = New Single(2) {}
      For j As Integer = 0 To 2
        For n As Integer = 0 To loads.Values.Count - 1
          uk(j) += perm(n, i) * loads(n).mag * erg_list(n)(j + 3 + 1, curel.ind)
        Next
      Next

      curstruct.uk.Add(uk)

      Dim si As Single() = New Single(2) {}
      For j As Integer = 0 To 2
        For n As Integer = 0 To loads.Values.Count - 1
          si(j) += perm(n, i) * loads(n).mag * erg_list(n)(j + 6 + 1, curel.ind)
        Next
      Next

      curstruct.si.Add(si)

      Dim sk As Single() = New Single(2) {}
      For j As Integer = 0 To 2
        For n As Integer = 0 To loads.Values.Count - 1
          sk(j) += perm(n, i) * loads(n).mag * erg_list(n)(j + 9 + 1, curel.ind)
        Next
      Next
      curstruct.sk.Add(sk)

    Next

    Return curstruct
  End Function

  ''' <summary>
  ''' Registers one ElementLoad on every element whose two nodes both have y = 20.
  ''' </summary>
  Private Sub loadtest()
    loads.Add(New ElementLoad(0, 1, 1))
    For Each el As Beam2d In elements
      If el.nodes(0).y = 20 And el.nodes(1).y = 20 Then
        CType(loads.Last, ElementLoad).registerElement(el)
      End If
    Next

  End Sub

  ''' <summary>
  ''' Each point load becomes its own group with one NodalLoad of −1 at its upper node. Each
  ''' distributed load becomes a group of −dx loads at every upper station inside (start − dx, end +
  ''' dx). A load from 50 to 70 with dx = 5 thus gets five loads at 50, 55, 60, 65 and 70, totalling
  ''' −25.
  ''' </summary>
  Private Sub dealWithLoads()
    Dim el_nl As New List(Of List(Of Load))

    For Each el As Single() In elasten
      Dim ll As New List(Of Load)
      Dim nl As New NodalLoad(loads.Count, -1, 1, kpod.Item(el(1)).node)
      loads.Add(nl)
      ll.Add(nl)
      kpod.Item(el(1)).addLoad(nl)
      el_nl.Add(ll)
    Next

    For Each sl As Single() In slasten
      Dim ll As New List(Of Load)
      Dim kysd As List(Of Single) = kpod.Keys.ToList
      For k As Integer = 0 To kysd.Count - 1
        If kysd(k) > sl(1) - dx And kysd(k) < sl(2) + dx Then
          ' Only x values that are strut stations take load; screw or load-boundary nodes that are
          ' not in ds are skipped.
          If ds.Contains(kysd(k)) Then
            Dim nl As New NodalLoad(loads.Count, -1 * dx, 1, kpod.Item(kysd(k)).node)
            loads.Add(nl)
            ll.Add(nl)
            kpod.Item(kysd(k)).addLoad(nl)
          End If
        End If
      Next
      el_nl.Add(ll)
    Next

    contr.SSBean.setLoads(el_nl)
  End Sub

  ''' <summary>
  ''' Same grouping as dealWithLoads, applied to lower-chord keypoints for the single-beam case.
  ''' </summary>
  Private Sub dealWithLoadsUnten()
    Dim el_nl As New List(Of List(Of Load))

    For Each el As Single() In elasten
      Dim ll As New List(Of Load)
      Dim nl As New NodalLoad(loads.Count, -1, 1, kpud.Item(el(1)).node)
      loads.Add(nl)
      ll.Add(nl)
      kpud.Item(el(1)).addLoad(nl)
      el_nl.Add(ll)
    Next

    For Each sl As Single() In slasten
      Dim ll As New List(Of Load)
      Dim kysd As List(Of Single) = kpud.Keys.ToList
      For k As Integer = 0 To kysd.Count - 1
        If kysd(k) > sl(1) - dx And kysd(k) < sl(2) + dx Then
          If ds.Contains(kysd(k)) Then
            Dim nl As New NodalLoad(loads.Count, -1 * dx, 1, kpud.Item(kysd(k)).node)
            loads.Add(nl)
            ll.Add(nl)
            kpud.Item(kysd(k)).addLoad(nl)
          End If
        End If
      Next
      el_nl.Add(ll)
    Next

    contr.SSBean.setLoads(el_nl)
  End Sub

  ''' <summary>
  ''' Creates one Beam2d per Struct, numbered on from the current element count, and links it back
  ''' to the Struct. Every load stored on a Struct is cast to ElementLoad, so any other Load type
  ''' there throws InvalidCastException.
  ''' </summary>
  Public Sub generateSystem()
    Dim x0 As Single
    Dim y0 As Single
    ' This local dx shadows the strut-spacing field inside this method.
    Dim dx As Single
    Dim dy As Single
    Dim I As Single
    Dim E As Single
    Dim A As Single

    Dim sti As Integer = 0
    Dim eti As Integer = 0
    Dim ein As Integer = 0

    Dim oldn As Integer = nodes.Count
    Dim olde As Integer = elements.Count - 1

    For Each st As Struct In structures
      sti = st.kps(0).ind
      eti = st.kps(1).ind
      x0 = st.kps(0).x
      y0 = st.kps(0).y
      dx = st.kps(1).x - st.kps(0).x
      dy = st.kps(1).y - st.kps(0).y
      I = st.I
      E = st.E
      A = st.A

      Dim n0 As Node = st.kps(0).node
      Dim n1 As Node = st.kps(1).node

      olde += 1

      elements.Add(New Beam2d(olde, I, E, A, n0, n1))

      st.addElement(elements.Item(elements.Count - 1))
      For Each lo As Load In st.getLoads
        CType(lo, ElementLoad).registerElement(elements.Item(elements.Count - 1))
        elements.Item(elements.Count - 1).appendLoad(CType(lo, ElementLoad))
      Next
    Next


  End Sub

  ''' <summary>
  ''' Passes the system to SSBean, then writes a model text file and a readable coordinate listing
  ''' to the user's desktop. IDs are written one-based and y is negated.
  ''' </summary>
  Private Sub plotForStab2d()

    contr.SSBean.setSystem(keypoints, structures, nodes, elements, joints, bcs)

    Dim poststr As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)

    Dim proto As New StreamWriter(poststr & "\stab2d.ssy")

    Dim sw As New StreamWriter(poststr & "\proto.txt")
    proto.WriteLine("NODES")
    proto.WriteLine(keypoints.Count.ToString)

    For Each n As Node In nodes
      proto.WriteLine(n.ind + 1 & " " & n.x.ToString & " " & -n.y & " 0 0 0 0")
    Next

    proto.WriteLine("BEAMS")
    proto.WriteLine(structures.Count.ToString)
    Dim mtype As Integer

    ' The material number is chosen by matching the Struct's area against the first Struct of each
    ' group. Later matches override earlier ones, so groups with equal areas all get the last
    ' matching number. Each group needs at least one member, because First throws on an empty
    ' list.
    For Each s As Struct In structures
      If s.A = stroben.First.A Then
        mtype = 1
      End If
      If s.A = strunten.First.A Then
        mtype = 2
      End If
      If s.A = zstruc.First.A Then
        mtype = 3
      End If

      If s.A = dstruc.First.A Then
        mtype = 4
      End If

      proto.WriteLine(s.ind + 1 & " " & s.kps(0).ind + 1 & " " & s.kps(1).ind + 1 & " " & mtype & "  0 5")
      sw.WriteLine(s.ind + 1 & ": " & "n0(" & Str(s.kps(0).x) & "," & Str(s.kps(0).y) & ")" & "; " & "n1(" & Str(s.kps(1).x) & "," & Str(s.kps(1).y) & ")" & vbTab & s.kps(0).ind + 1 & " " & s.kps(1).ind + 1)
    Next

    proto.WriteLine("MATERIALS")
    proto.WriteLine("4")
    proto.WriteLine("1 " & stroben.First.E & " " & stroben.First.I & " " & stroben.First.A.ToString("00000.00000") & " 0.00000000000000e+00 0.00000000000000e+00")
    proto.WriteLine("2 " & strunten.First.E & " " & strunten.First.I & " " & strunten.First.A.ToString("00000.00000") & " 0.00000000000000e+00 0.00000000000000e+00")
    proto.WriteLine("3 " & zstruc.First.E & " " & zstruc.First.I & " " & zstruc.First.A.ToString("00000.00000") & " 0.00000000000000e+00 0.00000000000000e+00")
    proto.WriteLine("4 " & dstruc.First.E & " " & dstruc.First.I & " " & dstruc.First.A.ToString("00000.00000") & " 0.00000000000000e+00 0.00000000000000e+00")

    proto.WriteLine("HINGES")
    Dim inin As Integer = 0
    ' Two entries per strut and screw, at relative positions 0 and 1 along the member, matching
    ' the joints added in setLoadandSystem.
    proto.WriteLine(CStr((zstruc.Count + dstruc.Count) * 2))
    For Each s As Struct In dstruc
      proto.WriteLine(inin + 1 & " " & s.ind + 1 & " 0.00000000000000e+00 2")
      inin += 1
      proto.WriteLine(inin + 1 & " " & s.ind + 1 & " 1.00000000000000e+00 2")
      inin += 1
    Next

    For Each s As Struct In zstruc

      proto.WriteLine(inin + 1 & " " & s.ind + 1 & " 0.00000000000000e+00 2")
      inin += 1
      proto.WriteLine(inin + 1 & " " & s.ind + 1 & " 1.00000000000000e+00 2")
      inin += 1
    Next

    sw.Flush()
    sw.Close()
    proto.Flush()
    proto.Close()
  End Sub

  ''' <summary>
  ''' The position of each factor list in lfaktoren becomes its key.
  ''' </summary>
  Public Sub setLoadfac() Implements HBVIface.setLoadfac
    Dim lfacs As New Dictionary(Of Integer, List(Of Single))

    For i As Integer = 0 To lfaktoren.Count - 1
      lfacs.Add(i, lfaktoren(i))
    Next

    contr.LBean.setLoadFacs(lfacs)

  End Sub

  ''' <summary>
  ''' Replaces the entry at ind, or adds it if missing.
  ''' </summary>
  Private Sub setLoadfac(ByVal ind As Integer, ByVal fact As List(Of Single))
    If contr.LBean.getLoadFacs.Keys.Contains(ind) Then
      contr.LBean.getLoadFacs.Item(ind) = fact
    Else
      contr.LBean.getLoadFacs.Add(ind, fact)
    End If

  End Sub

  ''' <summary>
  ''' Creates origins 0–18, where origin k uses factor entry k − 1 and origins 0 and 1 both use
  ''' entry 0. Factor entries 0..17 must exist, or Item throws KeyNotFoundException.
  ''' </summary>
  Public Sub setOrigins() Implements HBVIface.setOrigins
    Dim lfacs As Dictionary(Of Integer, List(Of Single)) = contr.LBean.getLoadFacs
    Dim origins As New Dictionary(Of Integer, Lastenmanagement.Origin)
    origins.Add(0, New Lastenmanagement.Origin(0, "XXX", 1, lfacs.Item(0), 0))
    origins.Add(1, New Lastenmanagement.Origin(1, "Eigengewicht", 1, lfacs.Item(0), 1))
    origins.Add(2, New Lastenmanagement.Origin(2, "Wind", 1, lfacs.Item(1), 4))
    origins.Add(3, New Lastenmanagement.Origin(3, "Schnee(kurz)", 1, lfacs.Item(2), 4))
    origins.Add(4, New Lastenmanagement.Origin(4, "Schnee(mittel)", 1, lfacs.Item(3), 3))
    origins.Add(5, New Lastenmanagement.Origin(5, "Mannlast", 1, lfacs.Item(4), 4))
    origins.Add(6, New Lastenmanagement.Origin(6, "Nutzlasten_1", 1, lfacs.Item(5), 3))
    origins.Add(7, New Lastenmanagement.Origin(7, "Nutzlasten_2", 1, lfacs.Item(6), 3))
    origins.Add(8, New Lastenmanagement.Origin(8, "Nutzlasten_3", 1, lfacs.Item(7), 4))
    origins.Add(9, New Lastenmanagement.Origin(9, "Nutzlasten_4", 1, lfacs.Item(8), 3))
    origins.Add(10, New Lastenmanagement.Origin(10, "Nutzlasten_5", 1, lfacs.Item(9), 2))
    origins.Add(11, New Lastenmanagement.Origin(11, "Nutzlasten_6", 1, lfacs.Item(10), 3))
    origins.Add(12, New Lastenmanagement.Origin(12, "Nutzlasten_7", 1, lfacs.Item(11), 3))
    origins.Add(13, New Lastenmanagement.Origin(13, "Nutzlasten_8", 1, lfacs.Item(12), 4))
    origins.Add(14, New Lastenmanagement.Origin(14, "Nutzlasten_9", 1, lfacs.Item(13), 4))
    origins.Add(15, New Lastenmanagement.Origin(15, "Nutzlasten_10", 1, lfacs.Item(14), 4))
    origins.Add(16, New Lastenmanagement.Origin(16, "Nutzlasten_11", 1, lfacs.Item(15), 4))
    origins.Add(17, New Lastenmanagement.Origin(17, "Nutzlasten_12", 1, lfacs.Item(16), 4))
    origins.Add(18, New Lastenmanagement.Origin(18, "H-Lasten", 1, lfacs.Item(17), 4))

    contr.LBean.setOrigins(origins)

  End Sub

  ''' <summary>
  ''' Replaces the origin at ind, or adds it if missing.
  ''' </summary>
  Private Sub setOrigins(ByVal ind As Integer, ByVal org As Lastenmanagement.Origin)
    If contr.LBean.getOrigins.Keys.Contains(ind) Then
      contr.LBean.getOrigins.Item(ind) = org
    Else
      contr.LBean.getOrigins.Add(ind, org)
    End If
  End Sub

  ''' <summary>
  ''' A point load row gives its id in (0), magnitude in (2), origin id in (3) and a further value
  ''' in (4). A distributed load row gives its id in (0), magnitude in (3), origin id in (5) and a
  ''' further value in (6). Ids become Integer keys, so duplicate ids throw on Add.
  ''' </summary>
  Public Sub setLoads() Implements HBVIface.setLoads
    Dim orgs As Dictionary(Of Integer, Lastenmanagement.Origin) = contr.LBean.getOrigins

    Dim loads As New Dictionary(Of Integer, Lastenmanagement.Load)

    For Each ellast As Single() In elasten
      loads.Add(ellast(0), New Lastenmanagement.Load(ellast(0), ellast(2), 1, orgs.Item(ellast(3)), 0, ellast(0), ellast(4)))

    Next

    For Each slast As Single() In slasten
      loads.Add(slast(0), New Lastenmanagement.Load(slast(0), slast(3), 1, orgs.Item(slast(5)), 0, slast(0), slast(6)))
    Next

    contr.LBean.setLoads(loads)

  End Sub

  ''' <summary>
  ''' Installs an empty rule set, replacing any rules already in LBean.
  ''' </summary>
  Public Sub setRules() Implements HBVIface.setRules
    Dim rules As New Dictionary(Of Integer, Lastenmanagement.Rule)

    contr.LBean.setRules(rules)
  End Sub

  ''' <summary>
  ''' Replaces the rule at ind, or adds it if missing.
  ''' </summary>
  Private Sub setRules(ByVal ind As Integer, ByVal rule As Lastenmanagement.Rule)

    If contr.LBean.getRules.Keys.Contains(ind) Then
      contr.LBean.getRules.Item(ind) = rule
    Else
      contr.LBean.getRules.Add(ind, rule)
    End If

  End Sub

  ''' <summary>
  ''' Builds the same frame directly as Beam2d elements, with fixed h = 20 and one fixed section for
  ''' every member. The screw angle goes straight into Math.Tan, so it is taken in radians, and the
  ''' right support is looked up at x = 200.
  ''' </summary>
  Private Sub setLoadandSystem2()

    Dim h As Single = 20
    Dim si As Single = 4096
    Dim se As Single = 1000
    Dim sA As Single = 192

    Dim dx As Single
    Dim l As Single
    Dim i As Integer = 0

    Dim sti As Integer = 0

    Dim lunten As Single


    For Each st As Single() In srliste
      If st(1) = 0 Then
        nodes.Add(New Node(i, st(0)))
        nud.Add(st(0), nodes.Last)
        i += 1
      Else
        nodes.Add(New Node(i, st(0) + h * Math.Tan(st(1)), 0))
        nud.Add(st(0) + h * Math.Tan(st(1)), nodes.Last)
        i += 1
        nodes.Add(New Node(i, st(0), h))
        nod.Add(st(0), nodes.Last)
        i += 1

        zel.Add(New Beam2d(sti, si, se, sA, nodes(nodes.Count - 2), nodes(nodes.Count - 1)))
        sti += 1

      End If
    Next

    dx = 5

    l = srliste(1)(0)
    lunten = srliste(srliste.Count - 2)(0) - srliste(1)(0)
    While l < srliste(srliste.Count - 2)(0)
      ds.Add(l)
      l += dx
    End While
    ds.Add(srliste(srliste.Count - 2)(0))

    For Each sds As Single In ds

      If Not nud.Keys.Contains(sds) Then
        nodes.Add(New Node(i, sds))
        nud.Add(sds, nodes.Last)
        i += 1
      End If

      If Not nod.Keys.Contains(sds) Then
        nodes.Add(New Node(i, sds, h))
        nod.Add(sds, nodes.Last)
        i += 1
      End If

      del.Add(New Beam2d(sti, si, se, sA, nodes(nodes.Count - 2), nodes(nodes.Count - 1)))
      sti += 1

    Next

    For Each sl As Single() In elasten

      If Not nod.Keys.Contains(sl(1)) Then
        nodes.Add(New Node(i, sl(1), h))
        nod.Add(sl(1), nodes.Last)
        i += 1
      End If

    Next

    Dim keysud As List(Of Single) = nud.Keys.ToList
    keysud.Sort()

    For i2 As Integer = 0 To keysud.Count - 2
      elunten.Add(New Beam2d(sti, si, se, sA, nud(keysud(i2)), nud(keysud(i2 + 1))))
      sti += 1
    Next

    Dim keysod As List(Of Single) = nod.Keys.ToList
    keysod.Sort()

    For i2 As Integer = 0 To keysod.Count - 2
      eloben.Add(New Beam2d(sti, si, se, sA, nod(keysod(i2)), nod(keysod(i2 + 1))))
      sti += 1
    Next


    For Each e As Beam2d In elunten
      elements.Add(e)
    Next

    For Each e As Beam2d In del
      elements.Add(e)
    Next

    For Each e As Beam2d In zel
      elements.Add(e)
    Next


    For Each e As Beam2d In eloben
      elements.Add(e)
    Next

    dealWithLoadsUnten()

    Dim jointindex As Integer

    For Each e As Beam2d In del
      joints.Add(New Joint(jointindex, 2, e.nodes(0), e))
      jointindex += 1
      joints.Add(New Joint(jointindex, 2, e.nodes(1), e))
      jointindex += 1
    Next

    For Each e As Beam2d In zel
      joints.Add(New Joint(jointindex, 2, e.nodes(0), e))
      jointindex += 1
      joints.Add(New Joint(jointindex, 2, e.nodes(1), e))
      jointindex += 1
    Next

    bcs.Add(New BC(0, 0, nud.Item(0)))
    bcs.Add(New BC(1, 1, nud.Item(0)))
    bcs.Add(New BC(3, 1, nud.Item(200)))

    Dim sys As New FiniteElementeMethode.System(nodes, elements, loads, bcs, joints)

    plotForStab2d2()

  End Sub

  ''' <summary>
  ''' Writes every element with material 1 and a single material line, to a fixed directory instead
  ''' of the desktop.
  ''' </summary>
  Private Sub plotForStab2d2()

    contr.SSBean.setSystem(keypoints, structures, nodes, elements, joints, bcs)
    Dim poststr As String = "D:\projekte\software\test_box_fuer_vb\TestBox" & "\"

    Dim proto As New StreamWriter(poststr & "stab2d.ssy")

    Dim sw As New StreamWriter(poststr & "proto.txt")
    proto.WriteLine("NODES")
    proto.WriteLine(nodes.Count.ToString)

    For Each n As Node In nodes
      proto.WriteLine(n.ind + 1 & " " & n.x.ToString & " " & -n.y & " 0 0 0 0")
    Next

    proto.WriteLine("BEAMS")
    proto.WriteLine(elements.Count.ToString)

    For Each e As Beam2d In elements
      proto.WriteLine(e.ind + 1 & " " & e.nodes(0).ind + 1 & " " & e.nodes(1).ind + 1 & " 1 0 5")
      sw.WriteLine(e.ind + 1 & ": " & "n0(" & Str(e.nodes(0).x) & "," & Str(e.nodes(0).y) & ")" & "; " & "n1(" & Str(e.nodes(1).x) & "," & Str(e.nodes(1).y) & ")" & vbTab & e.nodes(0).ind + 1 & " " & e.nodes(1).ind + 1)
    Next

    proto.WriteLine("MATERIALS")
    proto.WriteLine("1")
    proto.WriteLine("1 1.00000000000000e+03 4.09600000000000e+03 1.92000000000000e+02 0.00000000000000e+00 0.00000000000000e+00")

    proto.WriteLine("HINGES")
    Dim i As Integer = 0
    proto.WriteLine(CStr((zel.Count + del.Count) * 2))
    For Each e As Beam2d In del
      proto.WriteLine(i + 1 & " " & e.ind + 1 & " 0.00000000000000e+00 2")
      i += 1
      proto.WriteLine(i + 1 & " " & e.ind + 1 & " 1.00000000000000e+00 2")
      i += 1
    Next

    For Each e As Beam2d In zel
      proto.WriteLine(i + 1 & " " & e.ind + 1 & " 0.00000000000000e+00 2")
      i += 1
      proto.WriteLine(i + 1 & " " & e.ind + 1 & " 1.00000000000000e+00 2")
      i += 1
    Next


    sw.Flush()
    sw.Close()
    proto.Flush()
    proto.Close()

  End Sub

  ''' <summary>
  ''' Returns the upper chord Structs lying completely between the load's start and end. Both bounds
  ''' are first converted to Integer, so 12.5 to 30 checks against 12 and 30.
  ''' </summary>
  Private Function getAffectedStructs(ByVal sload As Single()) As List(Of Struct)
    Dim al As New List(Of Struct)
    Dim x As Integer = sload(1)
    Dim y As Integer = sload(2)

    For Each s As Struct In stroben
      If s.kps(0).x >= x And s.kps(1).x <= y Then
        al.Add(s)
      End If
    Next
    Return al

  End Function

End Class
