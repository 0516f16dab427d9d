Imports System.Xml
Imports MatrixVektorAlgebra

''' <summary>Namespace Finite Element Methode.</summary>
''' <summary>XMLInterface. Klasse übernimmt das Editieren im XML Dokument, sowie
''' den Export in ein brauchbares XML Format.</summary>
Public Class XMLInterface

    ''' <summary>Debug-Modus an/aus. An: Nachrichten auf Console.</summary>
    Dim debug As Boolean

    ''' <summary>Load-ID Variable.</summary>
    Dim loadid As Integer

    ''' <summary>System-ID Variable.</summary>
    Dim systemid As Integer

    ''' <summary>Load-Name Variable.</summary>
    Dim loadname As String

    ''' <summary>System-Name Variable.</summary>
    Dim systemname As String

    ''' <summary>Keypoint-ID Variable.</summary>
    Dim kpid As Integer

    ''' <summary>Bool. variable für in Keypoint.</summary>
    Dim iskp As Boolean

    ''' <summary>Struct-ID Variable.</summary>
    Dim structid As Integer

    ''' <summary>Bool. Variable für im gerade importierten Struktur.</summary>
    Dim isstruct As Boolean

    ''' <summary>Liste mit Keypoints.</summary>
    Dim kps As New List(Of Keypoint)

    ''' <summary>Liste mit Struktur-Objekten.</summary>
    Dim structs As New List(Of Struct)

    ''' <summary>Liste mit Node-Objekten.</summary>
    Dim nodes As New List(Of Node)

    ''' <summary>Liste mit Beam2d-Elementen.</summary>
    Dim elements As New List(Of Beam2d)

    ''' <summary>Liste mit Joint-Objekten.</summary>
    Dim joints As New List(Of Joint)

    ''' <summary>Liste mit Last-Objekten.</summary>
    Dim loads As New List(Of Load)

    ''' <summary>Liste mit Randbedingungsobjekten.</summary>
    Dim bcs As New List(Of BC)

    ''' <summary>XML-Objekt. Import und Export.</summary>
    Dim xmlobj As XmlDocument

    ''' <summary>Public Dictionary. Resultate als Displacement-Vektor.</summary>
    Public udict As New Dictionary(Of Integer, Single())

    ''' <summary>Public Dictionary. Resultate als Kraft-Vektor.</summary>
    Public fdict As New Dictionary(Of Integer, Single())


    ''' <summary>Konstruktor der Klasse.</summary>
    Public Sub New()
        debug = False
    End Sub

    ''' <summary>Konstruktor der Klasse.</summary>
    ''' <param name="SSBean">SystemSessionBean objekt mit allen Systemdaten
    ''' der jeweiligen Session.</param>
    Public Sub New(ByRef SSBean As SystemSessionBean)
        debug = False
    End Sub

    ''' <summary> Aufbauen des Gesamsystem. Einlesen der XML-Datei. Erstellen
    ''' aller notwendigen Objekte.</summary>
    ''' <param name="xdoc">XmlDocument. Eingabedokument. XML-Modell.</param>
    Public Sub systemFromXML(ByRef xdoc As XmlDocument)
        Dim level As Integer = 0

        ''root element
        Dim aNode As XmlNode = xdoc.DocumentElement

        ''check if valid system model
        If aNode.Name = "System" Then

            ''add attributes to the corresponding variables
            If aNode.Attributes Is Nothing Then
                Console.WriteLine("keine Attribute")
            Else
                ' A missing title or id attribute gives Nothing here, and the following .Value
                ' throws.
                Dim attr As XmlAttribute = aNode.Attributes("title")
                systemname = attr.Value
                attr = aNode.Attributes("id")
                systemid = attr.Value
            End If
            ' Evaluation starts at the root itself. "System" matches no case, so only its
            ' children are read.
            evalNode(aNode, level)

        Else
            Console.WriteLine("kein gültiges Modell")
        End If


    End Sub

    ''' <summary>Rekursive Funktion um Knoten aufzubereiten und in die
    ''' korrekten internen Objekte zu schreiben.</summary>
    ''' <param name="node">XmlNode. Gerade ausgewerteter Knoten.</param>
    ''' <param name="level">Integer. Zur Fehlersuche.</param>
    Private Sub evalNode(ByRef node As XmlNode, ByVal level As Integer)

        ''Tiefe erhöhen
        level = level + 1

        ''Attributes des aktuellen Knoten in Dictionary speichern
        Dim d As Dictionary(Of String, String) = Me.getAttributes(node)

        ''name des knotens als fallunterscheidung
        Dim nodename As String = node.Name
        Select Case nodename

            Case "Keypoint"
                Me.kpid = d.Item("id")
                ' The node index is the list count before adding, so keypoint nodes take
                ' indices 0 to n-1 in read order.
                Me.nodes.Add(New Node(Me.nodes.Count, d.Item("x"), d.Item("y")))
                Me.kps.Add(New Keypoint(Me.kpid, d.Item("x"), d.Item("y"), Me.nodes(Me.nodes.Count - 1)))
            Case "Struct"
                Me.structid = d.Item("id")
                Me.structs.Add(New Struct(Me.structid))
            Case "BC"
                d = Me.getAttributes(node)
                ' BC and Nodalload attach to the keypoint read most recently, because kpid
                ' keeps the id of the last Keypoint visited. The id is also used as a
                ' list index, so keypoint ids must equal their 0-based order in the document.
                Dim node_bc As Node = Me.kps(Me.kpid).node
                Me.bcs.Add(New BC(d.Item("id"), d.Item("dof"), node_bc))
                Me.kps(Me.kpid).addBc(Me.bcs(Me.bcs.Count - 1))
            Case "Nodalload"
                Dim id As Integer = d.Item("id")
                ' The magnitude comes from the element text, while id and dof come from
                ' attributes.
                Dim mag As Single = node.InnerText
                d = getAttributes(node)
                Dim node_load As Node = Me.kps(Me.kpid).node
                Me.loads.Add(New NodalLoad(id, mag, d.Item("dof"), node_load))
                Me.kps(Me.kpid).addLoad(Me.loads(Me.loads.Count - 1))

            Case "Elementload"

                Dim F As Single = node.InnerText
                d = getAttributes(node)
                Me.loads.Add(New ElementLoad(d.Item("id"), F, d.Item("dof")))
                ' Element loads attach to the struct read most recently, and the struct id is
                ' used as a list index, so struct ids must run 0, 1, 2... in document order.
                Me.structs(Me.structid).addLoad(Me.loads(Me.loads.Count - 1))

            Case "Joint"
                d = Me.getAttributes(node)
                Dim kp As Integer = d.Item("kp")
                Dim node_joint As Node = Me.kps(kp).node
                Me.joints.Add(New Joint(d.Item("id"), d.Item("dof"), node_joint))
                Me.kps(kp).addJoint(Me.joints(Me.joints.Count - 1))
            Case "KeypointID"

                Dim kpid_2add As Integer = node.InnerText
                ' The inner text is a keypoint id, again used directly as a list index. The
                ' first two KeypointIDs of a struct become its start and end for
                ' generateSystem.
                Me.structs(structid).addKp(Me.kps(kpid_2add))
            Case "type"
                Me.structs(Me.structid).type = d.Item("element")
                Me.structs(Me.structid).I() = CSng(d.Item("I"))
                Me.structs(Me.structid).E() = CSng(d.Item("E"))
                Me.structs(Me.structid).A() = d.Item("A")
                Me.structs(Me.structid).div() = d.Item("div")
            ' Text nodes match here but do nothing. Inner text values are read by their parent
            ' element through InnerText.
            Case "#text"

        End Select

        If node.ChildNodes Is Nothing Then
            ''kein kindknoten gefunden
        Else
            ''rekursiver aufruf aller kindknoten
            For Each child As XmlNode In node.ChildNodes
                ' Children are visited after the current node is handled, so a Keypoint or
                ' Struct sets the current id before its children are read.
                evalNode(child, level)
            Next
        End If

    End Sub


    Private Function evalInnerText(ByVal s As String) As Single
        ' s als Array aufteilen
        Dim str As String() = Split(s, ";")
        ' dof steht an 4ter Stelle im Array
        Dim dof As Integer = str(3)
        ' Inner Text nach Typ ( F/G ) aufteilen
        Select Case (str(2))
            Case "F"
                Return 1
            Case "G"
                Return 2
            Case Else
                Return 1
        End Select
    End Function

    ''' <summary> Attributes von einem Eingabeknoten in ein Dictionary laden.</summary>
    ''' <param name="node">XmlNode. Eingabeknoten.</param>
    Private Function getAttributes(ByRef node As XmlNode)
        Dim dict As New Dictionary(Of String, String)

        If node.Attributes Is Nothing Then
            ''keine Attribute ~> leeres Dictionary
        Else
            ''Alle Attribute in Dictionary schieben
            For Each attr As XmlAttribute In node.Attributes
                ' Attribute names in well-formed XML are unique, so Add does not meet a
                ' duplicate key.
                dict.Add(attr.Name, attr.Value)
            Next
        End If
        ''Ausgabe
        getAttributes = dict
    End Function

    ''' <summary> Attributes von einem Eingabeknoten auskommentieren. Debug - Funktion.
    ''' </summary>
    ''' <param name="node">XmlNode. Eingabeknoten .</param>
    Private Sub printAttributes(ByRef node As XmlNode)
        Console.WriteLine("     " + node.Name + " - Attributes")
        If node.Attributes Is Nothing Then
            Console.WriteLine("Keine Attribute")
        Else
            For Each attr As XmlAttribute In node.Attributes
                Console.WriteLine("     " + attr.Name + " = " + attr.Value)
            Next
        End If
    End Sub

    ''' <summary> Generieren des Gesamtsystems. Strukturdaten in Knoten umformen. </summary>
    Public Sub generateSystem()

        Dim dx, dy, E, A As Single
        Dim I As Single
        Dim ind_start As Integer = 0
        Dim ind_end As Integer = 0
        Dim ind_elem As Integer = 0

        Dim max_node As Integer = Me.nodes.Count
        ' Element indices start at the current element count, so with an empty list the first
        ' element is 0. Numbering runs on across all structs.
        Dim max_elem As Integer = Me.elements.Count - 1

        ''genrate nodes from keypoint-tags
        For Each s As Struct In Me.structs

            ' Only the first two keypoints of a struct are used, as start and end. Any further
            ' KeypointIDs are not used here.
            ind_start = s.kps(0).ind
            ind_end = s.kps(1).ind

            Dim xs As Single = s.kps(0).x
            Dim ys As Single = s.kps(0).y

            ' The member is cut into div equal segments. From (0,0) to (8,0) with div = 4 this
            ' gives dx = 2, intermediate nodes at x = 2, 4 and 6, and four elements.
            dx = (s.kps(1).x - s.kps(0).x) / s.div()
            dy = (s.kps(1).y - s.kps(0).y) / s.div()

            I = s.I
            E = s.E

            A = s.A

            If debug Then
                Console.WriteLine("ind_start: " + CStr(ind_start))
                Console.WriteLine("ind_end: " + CStr(ind_end))
                Console.WriteLine("max_node: " + CStr(max_node))
                Console.WriteLine("max_elem: " + CStr(max_elem))
                Console.WriteLine("xs: " + CStr(xs))
                Console.WriteLine("ys: " + CStr(ys))
                Console.WriteLine("dx: " + CStr(dx))
                Console.WriteLine("dy: " + CStr(dy))
            End If

            Dim node_new As Node = s.kps(0).node

            ' This creates div - 1 intermediate nodes. With div = 1 the loop is skipped and a
            ' single element joins the two keypoints directly.
            For k As Integer = 1 To s.div - 1

                If debug Then
                    Console.WriteLine("max_node: " + CStr(max_node))
                    Console.WriteLine("max_elem: " + CStr(max_elem))
                End If

                ' Intermediate node indices continue from the count taken before the loop and
                ' are incremented after use. With 4 keypoint nodes (0 to 3) the first new
                ' node gets index 4. The counter carries on from struct to struct.
                Me.nodes.Add(New Node(max_node, xs + k * dx, ys + k * dy))
                max_node = max_node + 1
                Dim node_old As Node = Me.nodes(Me.nodes.Count - 1)

                max_elem = max_elem + 1
                ' Each element runs from the previous node to the node just created, so the
                ' elements chain from the start keypoint towards the end keypoint.
                Me.elements.Add(New Beam2d(max_elem, I, E, A, node_new, node_old))
                ' Kraft aus BC an Element weitergeben
                s.addElement(Me.elements(Me.elements.Count - 1))

                ' Struct loads are only added in the Elementload case, so every load here is
                ' an ElementLoad. Each load is registered with every element of the member,
                ' and each element appends the load.
                For Each ld As Load In s.getLoads
                    CType(ld, ElementLoad).registerElement(Me.elements(Me.elements.Count - 1))
                    Me.elements(Me.elements.Count - 1).appendLoad(CType(ld, ElementLoad))
                Next

                node_new = Me.nodes(Me.nodes.Count - 1)

            Next k

            ' The last segment closes onto the end keypoint's own node rather than a new node,
            ' so members meeting at a keypoint share that node.
            Dim node_end As Node = s.kps(1).node
            max_elem = max_elem + 1

            Me.elements.Add(New Beam2d(max_elem, I, E, A, node_new, node_end))
            ' Kraft aus BC an Element weitergeben
            s.addElement(Me.elements(Me.elements.Count - 1))

            For Each ld As Load In s.getLoads
                CType(ld, ElementLoad).registerElement(Me.elements(Me.elements.Count - 1))
                Me.elements(Me.elements.Count - 1).appendLoad(CType(ld, ElementLoad))
            Next

        Next


    End Sub


    ''' <summary> XML-Export durchführen.</summary>
    Public Function generateXMLExport() As XmlDocument
        Dim xmltext As String = ""
        Dim xdoc As New XmlDocument
        Dim subelements As New List(Of XmlElement)
        Dim subsubelements As New List(Of XmlElement)

        Dim result As XmlElement
        result = xdoc.CreateElement("Results")
        ' The system id is written as "ind", not as "id" like in the input.
        result.SetAttribute("ind", CStr(Me.systemid))
        result.SetAttribute("title", Me.systemname)

        For Each kp As Keypoint In Me.kps
            Dim xElem As XmlElement
            xElem = xdoc.CreateElement("keypoint")
            xElem.SetAttribute("ind", CStr(kp.ind))
            xElem.SetAttribute("x", CStr(kp.x))
            xElem.SetAttribute("y", CStr(kp.y))
            Dim ele As XmlElement
            ele = xdoc.CreateElement("nodeid")
            ele.InnerText = kp.node.ind.ToString()
            xElem.AppendChild(ele)
            result.AppendChild(xElem)
        Next

        Dim item_elem As String() = {"keypoints", "elements"}

        For Each s As Struct In Me.structs
            Dim xElem As XmlElement
            xElem = xdoc.CreateElement("struct")
            xElem.SetAttribute("ind", CStr(s.ind))
            xElem.SetAttribute("A", CStr(s.A))
            xElem.SetAttribute("E", CStr(s.E))
            xElem.SetAttribute("I", CStr(s.I))

            For Each it As String In item_elem
                addSubelements(it, xElem, xdoc, s)
            Next
            result.AppendChild(xElem)

        Next

        For Each n As Node In Me.nodes
            Dim xElem As XmlElement
            xElem = xdoc.CreateElement("node")
            xElem.SetAttribute("ind", CStr(n.ind))
            xElem.SetAttribute("x", CStr(n.x))
            xElem.SetAttribute("y", CStr(n.y))

            'subelement loads
            Dim ele As XmlElement
            ele = xdoc.CreateElement("loads")
            ' An empty loads element is written even when the node has no loads.
            If (n.loads.Count > 0) Then
                Dim outstr As String = ""
                For Each ld As NodalLoad In n.loads
                    outstr = outstr + CStr(ld.ind) + ";"
                Next
                ele.InnerText = outstr
            End If
            xElem.AppendChild(ele)


            result.AppendChild(xElem)
        Next

        item_elem = {"loads", "nodes", "pos", "coords", "u", "f"}

        For Each el As Beam2d In Me.elements
            Dim xElem As XmlElement
            xElem = xdoc.CreateElement("element")
            xElem.SetAttribute("ind", CStr(el.ind))
            xElem.SetAttribute("A", CStr(el.A))
            xElem.SetAttribute("E", CStr(el.E))
            xElem.SetAttribute("l", CStr(el.l))

            For Each it As String In item_elem
                addSubelements(it, xElem, xdoc, el)
            Next
            result.AppendChild(xElem)
        Next


        For Each cond As BC In Me.bcs
            Dim xElem As XmlElement
            xElem = xdoc.CreateElement("bc")
            xElem.SetAttribute("ind", CStr(cond.ind))
            xElem.SetAttribute("dof", CStr(cond.dof))
            xElem.SetAttribute("nodeid", CStr(cond.node.ind))
            result.AppendChild(xElem)
        Next

        For Each jt As Joint In Me.joints
            Dim xElem As XmlElement
            xElem = xdoc.CreateElement("joint")
            xElem.SetAttribute("ind", jt.ind.ToString())
            xElem.SetAttribute("dof", jt.dof.ToString())
            xElem.SetAttribute("elemid", jt.element.ind.ToString())
            xElem.SetAttribute("nodeid", jt.node.ind.ToString())
            result.AppendChild(xElem)
        Next

        For Each ld As Load In Me.loads
            Dim xElem As XmlElement
            xElem = xdoc.CreateElement("loads")
            xElem.SetAttribute("ind", ld.ind.ToString())
            xElem.SetAttribute("dof", ld.dof.ToString())
            xElem.SetAttribute("mag", ld.mag.ToString())
            xElem.SetAttribute("type", ld.type.ToString())

            ' Any load whose type is not "nodal" is treated as an ElementLoad.
            If (ld.type = "nodal") Then
                Dim ele As XmlElement
                ele = xdoc.CreateElement("nodes")
                ele.InnerText = CType(ld, NodalLoad).node.ind.ToString()
                xElem.AppendChild(ele)
            Else
                Dim ele As XmlElement
                ele = xdoc.CreateElement("elements")
                Dim eletext As String = ""
                For Each el As Beam2d In CType(ld, ElementLoad).getElements()
                    eletext = eletext + CStr(el.ind) + ";"
                Next el
                ele.InnerText = eletext
                xElem.AppendChild(ele)
            End If
            result.AppendChild(xElem)

        Next

        xdoc.AppendChild(result)
        If Global.System.IO.Directory.Exists("D:\tmp") Then
            xdoc.Save("D:\tmp\results.xml")
        End If
        Return xdoc
    End Function


    Private Sub addSubelements(ByVal item As String, ByRef node As XmlElement, ByRef xdoc As XmlDocument, ByRef stru As Struct)

        Select Case item
            Case "keypoints"
                Dim ele As XmlElement
                ele = xdoc.CreateElement("keypoints")
                Dim eletext As String = ""
                For Each kp As Keypoint In stru.kps
                    eletext = eletext + kp.ind.ToString() + ";"
                Next kp
                ele.InnerText = eletext
                node.AppendChild(ele)
            Case "elements"
                Dim ele As XmlElement
                ele = xdoc.CreateElement("elements")
                Dim eletext As String = ""
                For Each el As Beam2d In stru.getElement()
                    eletext = eletext + el.ind.ToString() + ";"
                Next el
                ele.InnerText = eletext
                node.AppendChild(ele)
        End Select
    End Sub


    Private Sub addSubelements(ByVal item As String, ByRef node As XmlElement, ByRef xdoc As XmlDocument, ByRef el As Beam2d)
        Select Case item
            Case "loads"

                Dim ele As XmlElement
                ele = xdoc.CreateElement("loads")
                ' With no loads the element stays empty, so a reader gets empty text rather
                ' than no element.
                If (el.loads.Count > 0) Then
                    Dim outstr As String = ""
                    For Each ld As ElementLoad In el.loads
                        outstr = outstr + CStr(ld.ind) + ";"
                    Next
                    ele.InnerText = outstr
                End If
                node.AppendChild(ele)


            Case "nodes"

                Dim ele As XmlElement
                ele = xdoc.CreateElement("nodes")
                If (el.nodes.Count > 0) Then
                    Dim outstr As String = ""
                    For Each n As Node In el.nodes
                        outstr = outstr + CStr(n.ind) + ";"
                    Next
                    ele.InnerText = outstr
                End If
                node.AppendChild(ele)

            Case "pos"
                Dim ele As XmlElement
                ele = xdoc.CreateElement("pos")
                ' The two positions are joined with ",", unlike the ";"-terminated lists
                ' elsewhere.
                Dim outstr As String = el.pos(0).ToString() + "," + el.pos(1).ToString()
                ele.InnerText = outstr
                node.AppendChild(ele)

            Case "coords"
                Dim ele As XmlElement
                ele = xdoc.CreateElement("coords")
                ele.SetAttribute("x0", el.x0.ToString())
                ele.SetAttribute("x1", el.x1.ToString())
                ele.SetAttribute("y0", el.y0.ToString())
                ele.SetAttribute("y1", el.y1.ToString())
                node.AppendChild(ele)

            Case "u"
                Dim ele As XmlElement
                ele = xdoc.CreateElement("u")
                Dim outstr As String = ""
                ' Values are written in the current culture's number format.
                ' getStressResultants reads them back by implicit conversion, which also uses
                ' the current culture, so both sides must run under the same culture.
                For Each v As Double In el.u
                    outstr = outstr + v.ToString() + ";"
                Next v
                ele.InnerText = outstr
                node.AppendChild(ele)
            Case "f"
                Dim ele As XmlElement
                ele = xdoc.CreateElement("f")
                Dim outstr As String = ""
                For Each f As Double In el.f
                    outstr = outstr + f.ToString() + ";"
                Next f
                ele.InnerText = outstr
                node.AppendChild(ele)

        End Select
    End Sub

    Public Sub getStressResultants(ByVal xdoc As XmlDocument)
        ' Hole den Inhalt der Ergebnisdatei
        Dim rootob As XmlNode = xdoc.DocumentElement
        If (rootob.Name = "Results") Then
            ' Wenn "Results" auch das Root-Element/ Dokumentenelement ist:
            For Each e As XmlNode In rootob.ChildNodes
                ' für jedes child-Element, hole die Attribute.
                If (e.Name = "element") Then
                    Dim attr As Dictionary(Of String, String) = getAttributes(e)

                    ' Für jedes child-Element in dem gerade bearbeiteten child-Element ("element")
                    ' hole die Attribute und den InnerText
                    For Each ee As XmlNode In e.ChildNodes
                        If (ee.Name = "u") Then
                            ' Wenn das Element "u" ist:
                            ' Splitte den String in einzelne Teilstrings um in ein Array zu schreiben
                            Dim u_st As String() = Split(ee.InnerText, ";")
                            ' Exported lists end with ";", so Split yields an empty trailing
                            ' part, which is dropped here. "1;2;3;" gives four parts and a
                            ' three-value array. Empty text gives an empty array, and text
                            ' without the trailing ";" loses its last value.
                            Dim u(u_st.Count - 2) As Single
                            ' Lies den Wert des Array aus und konvertiere ihn vom String in einen Single und
                            ' speichere ihn in einem Array ablegen und in einem Dictionary ablegen, das über
                            ' die ElementIDs immer wieder aufgerufen werden kann.
                            For i As Integer = 0 To u_st.Count - 2
                                u(i) = u_st(i)
                            Next
                            ' Add throws if an element index appears twice. This includes a
                            ' second call on the same instance, because the dictionaries are
                            ' never cleared.
                            Me.udict.Add(CInt(CSng(attr("ind"))), u)
                        End If
                        If (ee.Name = "f") Then
                            ' Wenn das Element "f" ist:
                            ' Splitte den String in einzelne Teilstrings um in ein Array zu schreiben
                            Dim f_st As String() = Split(ee.InnerText, ";")
                            Dim f(f_st.Count - 2) As Single
                            ' Lies den Wert des Array aus und konvertiere ihn vom String in einen Single und
                            ' speichere ihn in einem Array ablegen und in einem Dictionary ablegen, das über
                            ' die ElementIDs immer wieder aufgerufen werden kann.
                            For i As Integer = 0 To f_st.Count - 2
                                f(i) = f_st(i)
                            Next
                            Me.fdict.Add(CInt(CSng(attr("ind"))), f)
                        End If
                    Next
                End If
            Next
        End If
    End Sub

    Public Function results_to_matrix() As Single(,)

        Dim l As Integer = Me.udict.Count
        ' The matrix has 13 rows: row 0 holds the element index, rows 1 to 6 the displacements
        ' and rows 7 to 12 the forces. It has Count + 1 columns, addressed by element index.
        ' Indices must lie between 0 and udict.Count, and every array must hold at least six
        ' values.
        Dim res(12, l) As Single
        For Each e As KeyValuePair(Of Integer, Single()) In Me.udict
            res(0, e.Key) = e.Key
            For i As Integer = 0 To 5
                res(i + 1, e.Key) = e.Value(i)
            Next
        Next

        ' Force values go to the column of their own index. A column with no udict entry keeps
        ' 0 in row 0.
        For Each e As KeyValuePair(Of Integer, Single()) In Me.fdict
            For i As Integer = 0 To 5
                res(i + 7, e.Key) = e.Value(i)
            Next
        Next

        Return res

    End Function


    Public Function getKeypoints() As List(Of Keypoint)
        ' The getters return the internal lists themselves, so changes made by the caller
        ' change this object's model.
        Return Me.kps
    End Function

    Public Function getStructs() As List(Of Struct)
        Return Me.structs
    End Function
    ''' <summary>
    ''' Einen Zugriff auf die eingerichteten Knoten, die durch die
    ''' Strukturen gehen, ist hier notwendig.
    ''' </summary>
    Public Function getNodes() As List(Of Node)
        Return Me.nodes
    End Function


    Public Function getElments() As List(Of Beam2d)
        Return Me.elements
    End Function

    ''' <summary>
    ''' Da sich die Elemente der Liste in den Objekten (Überschreiben der GETErmittlung)
    ''' ändert, muss die Liste erneuert werden.
    ''' </summary>
    ''' <param name="elements">Neue Liste der Elemente.</param>
    Public Sub setElements(ByRef elements As List(Of Beam2d))
        ' The passed list replaces the internal one by reference. Later calls to
        ' generateXMLExport and getElments use it.
        Me.elements = elements
    End Sub

    Public Function getJoints() As List(Of Joint)
        Return Me.joints
    End Function

    Public Function getLoads() As List(Of Load)
        Return Me.loads
    End Function

    ''' <summary>Ermittlung aller RB, die im Modell festgelegt sind.</summary>
    ''' <returns>Gibt die Liste aller Randbedingungen aus, die im Modell
    ''' festgelegt wurden.</returns>
    ''' <remarks>Notwendig um diese Übersicht an die Anzeige weitergeben
    ''' zu können.</remarks>
    Public Function getBC() As List(Of BC)
        Return Me.bcs
    End Function

End Class
