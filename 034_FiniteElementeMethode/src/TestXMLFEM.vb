' Builds a two-dimensional beam model from an XML description, meshes it, hands it to System and
' writes the model data back out as an XML results document. evalXML and the recursive evalNode
' fill the instance lists (kps, structs, nodes, bcs, loads, joints) in document order.
' generateSystem then divides each Struct into beam elements and links its element loads to them.
' generateXMLExport serialises keypoints, structs, nodes, elements, boundary conditions, joints
' and loads to a file. The lists are never cleared, so they must be filled by the parse before
' generateSystem runs, and a second run on the same instance adds to the existing data.
Imports System.Xml
Imports MatrixVektorAlgebra
Public Class TestXMLFEM
    Private debugMode As Boolean
    Private loadid, systemid As Int32
    Private loadname, systemname As String
    ''' <summary>
    ''' Id of the most recently parsed Keypoint; child BC and Nodalload tags use it as a list index
    ''' into kps.
    ''' </summary>
    Private kpid As Int32
    Private iskp As Boolean
    ''' <summary>
    ''' Id of the most recently parsed Struct; child KeypointID, type and Elementload tags use it as
    ''' a list index into structs.
    ''' </summary>
    Private structid As Int32
    Private isstruct As Boolean
    Private nodalloadfac As New Dictionary(Of Int32, Single)
    Private elementloadfac As New Dictionary(Of Int32, Single)
    Private kps As New List(Of Keypoint)
    Private structs As New List(Of Struct)
    ''' <summary>
    ''' Holds keypoint nodes first, in parse order, then the interior nodes added by generateSystem.
    ''' A node's id is its position in this list.
    ''' </summary>
    Private nodes As New List(Of Node)
    ''' <summary>
    ''' Filled only by generateSystem. Element ids are consecutive from zero across all structs.
    ''' </summary>
    Private elements As New List(Of Beam2d)
    Private joints As New List(Of Joint)
    Private loads As New List(Of Load)
    Private bcs As New List(Of BC)
    Public Sub New()
        debugMode = True
    End Sub
    ''' <summary>
    ''' Runs the full pipeline on one of the built-in sample models: parse, mesh, build the System,
    ''' export.
    ''' </summary>
    Public Sub compute()
        Dim s As String
        Dim xdoc As New XmlDocument
        Dim test As System
        Dim select_ As Int32
        ' Fixed selector, so only the Case 4 document is loaded. Other values pick other samples;
        ' a value with no matching Case leaves xdoc empty, and evalXML then has no root element.
        select_ = 4
        Select Case select_
            Case 0
                xdoc.LoadXml("<System title=""ex01"" id=""0""><Keypoint id=""0"" x=""0,0"" y=""0,0""><BC id=""0"" dof=""0""></BC><BC id=""1"" dof=""1""></BC><BC id=""2"" dof=""2""></BC></Keypoint><Keypoint id=""1"" x=""100,0"" y=""0,0""><Nodalload id=""0"" dof=""1"">-10,0</Nodalload></Keypoint><Struct id=""0""><KeypointID>0</KeypointID><KeypointID>1</KeypointID><type element=""beam2d"" I=""4096"" E=""1000"" A=""192"" div=""1""></type></Struct></System>")
            Case 1
                xdoc.LoadXml("<System title=""ex01"" id=""1""><Keypoint id=""0"" x=""0,0"" y=""0,0""><BC id=""0"" dof=""0""></BC><BC id=""1"" dof=""1""></BC><BC id=""2"" dof=""2""></BC><Nodalload id=""0"" dof=""1"">5,0</Nodalload></Keypoint><Keypoint id=""1"" x=""100,0"" y=""0,0""></Keypoint><Struct id=""0""><KeypointID>0</KeypointID><KeypointID>1</KeypointID><type element=""beam2d"" I=""4096"" E=""1000"" A=""192"" div=""1""></type><Elementload id=""1"" dof=""1"">1,0</Elementload></Struct></System>")
            Case 2
                xdoc.LoadXml("<System title=""ex02"" id=""2""><Keypoint id=""0"" x=""0,0"" y=""0,0""><BC id=""0"" dof=""0""></BC><BC id=""1"" dof=""1""></BC></Keypoint><Keypoint id=""1"" x=""100,0"" y=""0,0""></Keypoint><Keypoint id=""2"" x=""200,0"" y=""0,0""><BC id=""0"" dof=""0""></BC><BC id=""1"" dof=""1""></BC></Keypoint><Keypoint id=""3"" x=""300,0"" y=""0,0""><Nodalload id=""0"" dof=""1"">-10,0</Nodalload></Keypoint><Struct id=""0""><KeypointID>0</KeypointID><KeypointID>1</KeypointID><type element=""beam2d"" I=""4096"" E=""1000"" A=""192"" div=""1""></type></Struct><Struct id=""1""><KeypointID>1</KeypointID><KeypointID>2</KeypointID><type element=""beam2d"" I=""4096"" E=""1000"" A=""192"" div=""1""></type></Struct><Struct id=""2""><KeypointID>2</KeypointID><KeypointID>3</KeypointID><type element=""beam2d"" I=""4096"" E=""1000"" A=""192"" div=""1""></type></Struct></System>")
            Case 4
                xdoc.LoadXml("<System title=""ex04"" id=""4""><Keypoint id=""0"" x=""0,0"" y=""0,0""><BC id=""0"" dof=""0""></BC><BC id=""1"" dof=""1""></BC><Nodalload id=""0"" dof=""1"">5,0</Nodalload></Keypoint><Keypoint id=""1"" x=""100,0"" y=""0,0""><BC id=""2"" dof=""1""></BC></Keypoint><Struct id=""0""><KeypointID>0</KeypointID><KeypointID>1</KeypointID><type element=""beam2d"" I=""4096"" E=""1000"" A=""192"" div=""100""></type><Elementload id=""1"" dof=""1"">1,0</Elementload></Struct></System>")
            Case 21
                xdoc.LoadXml("<System title=""ex21"" id=""21""><Keypoint id=""0"" x=""0,0"" y=""0,0""><BC id=""0"" dof=""0""></BC><BC id=""1"" dof=""1""></BC></Keypoint><Keypoint id=""1"" x=""500,0"" y=""0,0""><Nodalload id=""0"" dof=""1"">-10,0</Nodalload></Keypoint><Struct id=""0""><KeypointID>0</KeypointID><KeypointID>1</KeypointID><type element=""beam2d"" I=""4096"" E=""1000"" A=""192"" div=""1""></type></Struct><Keypoint id=""2"" x=""0,0"" y=""-500,0""><BC id=""2"" dof=""0""></BC><BC id=""3"" dof=""1""></BC></Keypoint><Struct id=""1""><KeypointID>1</KeypointID><KeypointID>2</KeypointID><type element=""beam2d"" I=""4096"" E=""1000"" A=""192"" div=""1""></type></Struct></System>")
            Case 22
                xdoc.LoadXml("<System title=""ex22"" id=""22""><Keypoint id=""0"" x=""0,0"" y=""0,0""><BC id=""0"" dof=""0""></BC><BC id=""1"" dof=""1""></BC></Keypoint><Keypoint id=""1"" x=""500,0"" y=""0,0""><Nodalload id=""0"" dof=""1"">-10,0</Nodalload></Keypoint><Struct id=""0""><KeypointID>0</KeypointID><KeypointID>1</KeypointID><type element=""beam2d"" I=""4096"" E=""1000"" A=""192"" div=""1""></type></Struct><Keypoint id=""2"" x=""0,0"" y=""-500,0""><BC id=""2"" dof=""0""></BC><BC id=""3"" dof=""1""></BC></Keypoint><Struct id=""1""><KeypointID>1</KeypointID><KeypointID>2</KeypointID><type element=""beam2d"" I=""4096"" E=""1000"" A=""192"" div=""1""></type></Struct><Struct id=""2""><KeypointID>0</KeypointID><KeypointID>2</KeypointID><type element=""beam2d"" I=""4096"" E=""1000"" A=""192"" div=""1""></type></Struct></System>")
            Case 23
                xdoc.LoadXml("<System title=""ex22"" id=""22""><Keypoint id=""0"" x=""0,0"" y=""0,0""><BC id=""0"" dof=""0""></BC><BC id=""1"" dof=""1""></BC></Keypoint><Keypoint id=""1"" x=""500,0"" y=""0,0""><Nodalload id=""0"" dof=""1"">-10,0</Nodalload></Keypoint><Struct id=""0""><KeypointID>0</KeypointID><KeypointID>1</KeypointID><type element=""beam2d"" I=""4096"" E=""1000"" A=""192"" div=""1""></type><Joint id=""0"" dof=""2"" kp=""1""> </Joint></Struct><Keypoint id=""2"" x=""0,0"" y=""-500,0""><BC id=""2"" dof=""0""></BC><BC id=""3"" dof=""1""></BC></Keypoint><Struct id=""1""><KeypointID>1</KeypointID><KeypointID>2</KeypointID><type element=""beam2d"" I=""4096"" E=""1000"" A=""192"" div=""1""></type></Struct><Struct id=""2""><KeypointID>0</KeypointID><KeypointID>2</KeypointID><type element=""beam2d"" I=""4096"" E=""1000"" A=""192"" div=""1""></type><Joint id=""1"" dof=""2"" kp=""0""> </Joint><Joint id=""2"" dof=""2"" kp=""2""> </Joint></Struct></System>")
        End Select
        ' Writes the input model to a fixed path before evaluation; the directory must exist or
        ' Save throws.
        xdoc.Save("D:\tmp\system.xml")
        ' Order matters: generateSystem reads the kps and structs lists that evalXML fills, and
        ' the System constructor needs the elements that generateSystem creates.
        evalXML(xdoc)
        generateSystem()
        test = New System(nodes, elements, loads, bcs, joints)
        s = generateXMLExport()
    End Sub
    ''' <summary>
    ''' Same pipeline as compute(), but the model comes from the caller's XML text; the unused
    ''' select_ has no effect here.
    ''' </summary>
    Public Sub compute(ByVal xmlstr As String)
        Dim s As String
        Dim xdoc As New XmlDocument
        Dim test As System
        Dim select_ As Int32
        select_ = 4
        ' With no resolver, LoadXml does not fetch external resources such as DTDs or entities
        ' that the text refers to.
        xdoc.XmlResolver = Nothing
        xdoc.LoadXml(xmlstr)
        evalXML(xdoc)
        generateSystem()
        test = New System(nodes, elements, loads, bcs, joints)
        s = generateXMLExport()
    End Sub
    ''' <summary>
    ''' Accepts only a root named System and reads its title and id. Missing attributes make att
    ''' Nothing, and the .Value access then throws.
    ''' </summary>
    Private Sub evalXML(ByRef xdoc As XmlDocument)
        Dim level As Int32
        Dim root, att As XmlNode
        level = 0
        root = xdoc.DocumentElement
        If root.Name = "System" Then
            If root.Attributes Is Nothing Then
                Console.WriteLine("keine Attribute")
            Else
                att = root.Attributes("title")
                systemname = att.Value
                att = root.Attributes("id")
                systemid = CInt(att.Value)
            End If
            ' Level 0 is passed in; evalNode increments it, so the root is reported as level 1 and
            ' its children as level 2.
            evalNode(root, level)
        Else
            Console.WriteLine("kein gültiges Modell")
        End If
    End Sub
    ''' <summary>
    ''' Handles one element, then recurses into its children in document order. A parent is
    ''' therefore always registered before its children, so a BC or Nodalload inside a
    ''' Keypoint can rely on kpid, and an Elementload, KeypointID or type inside a Struct can rely
    ''' on structid.
    ''' </summary>
    Private Sub evalNode(ByRef xnode As XmlNode, ByVal level As Int32)
        Dim attributes As Dictionary(Of String, String)
        Dim kp_id As Int32
        Dim nodetype As String
        Dim loadval As Single
        Dim bcnode As Node
        Dim elnode As Node
        Dim id As Int32
        level = level + 1
        attributes = getAttributes(xnode)
        nodetype = xnode.Name
        Select Case nodetype
            Case "Keypoint"
                ' Ids are used later as list positions, so Keypoints must appear with ids 0, 1, 2,
                ' … in document order. Any other numbering makes kps(kpid) address the wrong entry
                ' or throw.
                kpid = CInt(attributes("id"))
                ' Each keypoint gets its own Node whose id is the current node count. Keypoint
                ' nodes therefore take ids 0 to n-1 before meshing adds more.
                nodes.Add(New Node(nodes.Count, CSng(attributes("x")), CSng(attributes("y"))))
                kps.Add(New Keypoint(kpid, CSng(attributes("x")), CSng(attributes("y")), nodes(nodes.Count - 1)))
            Case "Struct"
                structid = CInt(attributes("id"))
                structs.Add(New Struct(structid))
            Case "BC"
                attributes = getAttributes(xnode)
                ' A BC refers to the enclosing Keypoint through kpid, so it must be nested inside
                ' one. The BC is stored both in the global list and on that keypoint.
                bcnode = kps(kpid).node
                bcs.Add(New BC(CInt(attributes("id")), CInt(attributes("dof")), bcnode))
                kps(kpid).addBc(bcs(bcs.Count - 1))
            Case "Nodalload"
                id = CInt(attributes("id"))
                ' CSng parses with the current culture, so the decimal separator in the text must
                ' match it, for example "-10,0" under a comma-decimal culture.
                loadval = CSng(xnode.InnerText)
                attributes = getAttributes(xnode)
                elnode = kps(kpid).node
                loads.Add(New NodalLoad(id, loadval, CInt(attributes("dof")), elnode))
                kps(kpid).addLoad(loads(loads.Count - 1))
            Case "Elementload"
                ' Element loads have no element yet; they are only attached to the Struct here and
                ' reach actual Beam2d elements in generateSystem.
                loadval = CSng(xnode.InnerText)
                attributes = getAttributes(xnode)
                loads.Add(New ElementLoad(CInt(attributes("id")), loadval, CInt(attributes("dof"))))
                structs(structid).addLoad(loads(loads.Count - 1))
            Case "Joint"
                attributes = getAttributes(xnode)
                ' Unlike BC and Nodalload, a Joint names its keypoint explicitly through the kp
                ' attribute, so it does not depend on kpid and can sit inside any Struct.
                id = CInt(attributes("kp"))
                elnode = kps(id).node
                joints.Add(New Joint(CInt(attributes("id")), CInt(attributes("dof")), elnode))
                kps(id).addJoint(joints(joints.Count - 1))
            Case "KeypointID"
                ' Appends keypoints in the order they are listed; generateSystem uses only the
                ' first two as start and end of the struct.
                kp_id = CInt(xnode.InnerText)
                structs(structid).addKp(kps(kp_id))
            Case "type"
                ' Overwrites the struct properties, so if a Struct has several type tags the last
                ' one wins. Missing attributes throw KeyNotFoundException.
                structs(structid).type = attributes("element")
                structs(structid).I = CSng(attributes("I"))
                structs(structid).E = CSng(attributes("E"))
                structs(structid).A = CSng(attributes("A"))
                structs(structid).div = CInt(attributes("div"))
            ' Text content is read by the parent's case (Nodalload, Elementload, KeypointID); the
            ' text node itself adds nothing.
            Case "#text"
                Console.WriteLine("do nothing")
        End Select

        If xnode.ChildNodes Is Nothing Then
            Console.WriteLine("keine Kindelemente")
        Else
            ' Elements are late bound as Object, so Name and InnerText are resolved at run time;
            ' every child, including text nodes, is passed back into evalNode.
            For Each _item As Object In xnode.ChildNodes
                Console.WriteLine(level & ": " & _item.Name)
                If _item.Name = "#text" Then
                    Console.WriteLine("     " & _item.InnerText)
                End If
                evalNode(_item, level)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Splits s at semicolons and maps the third field to a factor: "F" gives 1, "G" gives 2,
    ''' anything else 1. The fourth field is parsed as an integer, so s needs at least four fields
    ''' or the call throws.
    ''' </summary>
    Private Function evalInnerText(ByVal s As String) As Single
        Dim parts As String()
        Dim el_id As Int32
        parts = Split(s, ";")
        el_id = CInt(parts(3))
        Select Case parts(2)
            Case "F"
                Return 1
            Case "G"
                Return 2
            Case Else
                Return 1
        End Select
    End Function
    ''' <summary>
    ''' Declared without a return type, so it returns Object, which callers convert back to the
    ''' dictionary on assignment. Nodes with no attribute collection, such as text nodes, yield an
    ''' empty dictionary.
    ''' </summary>
    Private Function getAttributes(ByRef xnode As XmlNode)
        Dim att_dic As New Dictionary(Of String, String)
        Dim att As XmlAttribute
        If xnode.Attributes Is Nothing Then
            Console.WriteLine("Keine Attribute")
        Else
            For Each att In xnode.Attributes
                att_dic.Add(att.Name, att.Value)
            Next
        End If
        Return att_dic
    End Function
    ''' <summary>
    ''' Console-only helper that lists a node's attributes as name = value lines.
    ''' </summary>
    Private Sub printAttributes(ByRef xnode As XmlNode)
        Dim att As XmlAttribute
        Console.WriteLine("     " & xnode.Name & " - Attributes")
        If xnode.Attributes Is Nothing Then
            Console.WriteLine("Keine Attribute")
        Else
            For Each att In xnode.Attributes
                Console.WriteLine("     " & att.Name & " = " & att.Value)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Meshes each Struct into s.div equal beam elements along the straight line from its first to
    ''' its second keypoint. For example, in the Case 4 model, keypoints (0,0) and (100,0) with div
    ''' 100 give step c = 1, interior nodes at x = 1 … 99 with ids 2 … 100, and elements 0 … 99.
    ''' </summary>
    Public Sub generateSystem()
        Dim a, b, c, d, A_, E_, I_ As Single
        Dim stk, enk, cnt As Int32
        Dim nodeid As Int32
        stk = 0
        enk = 0
        cnt = 0
        ' Continues numbering after the existing nodes, so new ids stay equal to list positions.
        nodeid = nodes.Count - 1
        Dim elid As Int32 = elements.Count - 1
        For Each s As Struct In structs
            stk = s.kps(0).ind
            enk = s.kps(1).ind
            a = s.kps(0).x
            b = s.kps(0).y
            ' Per-segment increments; div must be at least 1, and with div = 1 both are the full
            ' span.
            c = (s.kps(1).x - s.kps(0).x) / s.div
            d = (s.kps(1).y - s.kps(0).y) / s.div
            I_ = s.I
            E_ = s.E
            A_ = s.A
            Dim nodeX As Node = s.kps(0).node
            Dim nodeY As Node
            ' Creates div-1 interior nodes and chains an element from the previous node (starting
            ' at the first keypoint node) to each new node. The loop does not run when div is 1.
            For i As Int32 = 1 To s.div - 1
                nodeid = nodeid + 1
                nodes.Add(New Node(nodeid, a + i * c, b + i * d))
                nodeY = nodes(nodes.Count - 1)
                elid = elid + 1
                elements.Add(New Beam2d(elid, I_, E_, A_, nodeX, nodeY))
                s.addElement(elements(elements.Count - 1))
                ' Every load on the struct is linked both ways with every element of that struct.
                ' The cast assumes the struct holds only ElementLoads, which evalNode guarantees
                ' by adding only Elementload tags to structs.
                For Each _load As Load In s.getLoads
                    CType(_load, ElementLoad).registerElement(elements(elements.Count - 1))
                    elements(elements.Count - 1).appendLoad(CType(_load, ElementLoad))
                Next
                nodeX = nodes(nodes.Count - 1)
            Next
            ' The closing element always ends on the second keypoint's own node, so neighbouring
            ' structs sharing a keypoint share that node.
            nodeY = s.kps(1).node
            elid = elid + 1
            elements.Add(New Beam2d(elid, I_, E_, A_, nodeX, nodeY))
            s.addElement(elements(elements.Count - 1))
            For Each _load As Load In s.getLoads
                CType(_load, ElementLoad).registerElement(elements(elements.Count - 1))
                elements(elements.Count - 1).appendLoad(CType(_load, ElementLoad))
            Next
        Next

    End Sub
    ''' <summary>
    ''' Writes all model data as a Results document to a fixed file path, in this section order:
    ''' keypoints, structs, nodes, elements, bc, joint, loads. The returned string is the empty
    ''' output value; the result is only in the file.
    ''' </summary>
    Public Function generateXMLExport() As String
        Dim sof As String
        Dim el_list As List(Of XmlElement)
        Dim xdoc As New XmlDocument
        Dim nodel_list As List(Of XmlElement)
        Dim nodel As XmlElement
        Dim output As String = ""
        Dim root As XmlElement
        Dim subNode As XmlElement
        nodel_list = New List(Of XmlElement)
        el_list = New List(Of XmlElement)
        root = xdoc.CreateElement("Results")
        ' Numeric values are converted to strings implicitly, so their text follows the current
        ' culture's number format.
        root.SetAttribute("ind", systemid)
        root.SetAttribute("title", systemname)
        ' Each keypoint records the id of the node created for it, linking the input geometry to
        ' the mesh.
        For Each kp As Keypoint In kps
            nodel = xdoc.CreateElement("keypoint")
            nodel.SetAttribute("ind", kp.ind)
            nodel.SetAttribute("x", kp.x)
            nodel.SetAttribute("y", kp.y)
            subNode = xdoc.CreateElement("nodeid")
            subNode.InnerText = (kp.node.ind).ToString
            nodel.AppendChild(subNode)
            root.AppendChild(nodel)
        Next
        Dim eltitles() As String = {"keypoints", "elements"}
        ' For each struct, the keypoint ids and the ids of the elements created by generateSystem
        ' are written as semicolon lists, for example "0;1;".
        For Each s As Struct In structs
            nodel = xdoc.CreateElement("struct")
            nodel.SetAttribute("ind", s.ind)
            nodel.SetAttribute("A", s.A)
            nodel.SetAttribute("E", s.E)
            nodel.SetAttribute("I", s.I)
            For Each item As String In eltitles
                addSubelements(item, nodel, xdoc, s)
            Next
            root.AppendChild(nodel)
        Next
        ' A node's loads element stays empty when it has no loads. Otherwise it holds the ids
        ' separated by semicolons with a trailing semicolon.
        For Each _node As Node In nodes
            nodel = xdoc.CreateElement("node")
            nodel.SetAttribute("ind", _node.ind)
            nodel.SetAttribute("x", _node.x)
            nodel.SetAttribute("y", _node.y)
            subNode = xdoc.CreateElement("loads")
            If _node.loads.Count > 0 Then
                sof = ""
                For Each _load As NodalLoad In _node.loads
                    sof = sof & _load.ind & ";"
                Next
                subNode.InnerText = sof
            End If
            nodel.AppendChild(subNode)
            root.AppendChild(nodel)
        Next
        ' Reuses the array for the element sections; the order here sets the child order inside
        ' each element tag.
        eltitles = {"loads", "nodes", "coords", "u", "f"}
        For Each _el As Beam2d In elements
            nodel = xdoc.CreateElement("element")
            nodel.SetAttribute("ind", _el.ind)
            nodel.SetAttribute("A", _el.A)
            nodel.SetAttribute("E", _el.E)
            nodel.SetAttribute("l", _el.l)
            For Each item As String In eltitles
                addSubelements(item, nodel, xdoc, _el)
            Next
            root.AppendChild(nodel)
        Next
        ' Each boundary condition is written with the id of the node it restrains.
        For Each _bc As BC In bcs
            nodel = xdoc.CreateElement("bc")
            nodel.SetAttribute("ind", _bc.ind)
            nodel.SetAttribute("dof", _bc.dof)
            nodel.SetAttribute("nodeid", _bc.node.ind)
            root.AppendChild(nodel)
        Next
        ' Reads both the joint's element and its node; the element is never set in this class, so
        ' it must be assigned before export.
        For Each _joint As Joint In joints
            nodel = xdoc.CreateElement("joint")
            nodel.SetAttribute("ind", _joint.ind.ToString)
            nodel.SetAttribute("dof", _joint.dof.ToString)
            nodel.SetAttribute("elemid", _joint.element.ind.ToString)
            nodel.SetAttribute("nodeid", _joint.node.ind.ToString)
            root.AppendChild(nodel)
        Next
        ' Loads are written in parse order, with nodal and element loads mixed.
        For Each _load As Load In loads
            nodel = xdoc.CreateElement("loads")
            nodel.SetAttribute("ind", _load.ind.ToString)
            nodel.SetAttribute("dof", _load.dof.ToString)
            nodel.SetAttribute("mag", _load.mag.ToString)
            nodel.SetAttribute("type", _load.type.ToString)
            ' Any type other than "nodal" is treated as an element load. Its list holds every
            ' element that registered it; in Case 4 that is "0;1;…;99;".
            If _load.type = "nodal" Then
                subNode = xdoc.CreateElement("nodes")
                subNode.InnerText = CType(_load, NodalLoad).node.ind.ToString
            Else
                subNode = xdoc.CreateElement("elements")
                sof = ""
                For Each _element As Beam2d In CType(_load, ElementLoad).getElements
                    sof = sof & _element.ind & ";"
                Next
                subNode.InnerText = sof
            End If
            nodel.AppendChild(subNode)
            root.AppendChild(nodel)
        Next
        ' The root is attached only after all children are built, because an XmlDocument accepts a
        ' single document element.
        xdoc.AppendChild(root)
        xdoc.Save("d:\tmp\results.xml")
        Return output
    End Function
    ''' <summary>
    ''' Struct overload: writes semicolon-separated id lists for the item names "keypoints" and
    ''' "elements". Other item names add nothing.
    ''' </summary>
    Private Sub addSubelements(ByVal item As String, ByRef xnode As XmlElement, _
                               ByRef xdoc As XmlDocument, ByRef stru As Struct)
        Dim nodel As XmlElement
        Dim subString As String
        Select Case item
            Case "keypoints"
                nodel = xdoc.CreateElement("keypoints")
                subString = ""
                ' Ids are separated by semicolons with a trailing semicolon, so an empty keypoint
                ' list gives empty text.
                For Each _kp As Keypoint In stru.kps
                    subString = subString & _kp.ind.ToString & ";"
                Next
                nodel.InnerText = subString
                xnode.AppendChild(nodel)
            Case "elements"
                nodel = xdoc.CreateElement("elements")
                subString = ""
                For Each _el As Beam2d In stru.getElement
                    subString = subString & _el.ind.ToString & ";"
                Next
                nodel.InnerText = subString
                xnode.AppendChild(nodel)
        End Select
    End Sub
    ''' <summary>
    ''' Beam2d overload: adds one child per item name. Unknown names add nothing.
    ''' </summary>
    Private Sub addSubelements(ByVal item As String, ByRef xnode As XmlElement, _
                                   ByRef xdoc As XmlDocument, ByRef el As Beam2d)
        Dim nodel As XmlElement
        Dim subString As String
        Select Case item
            Case "loads"
                nodel = xdoc.CreateElement("loads")
                If el.loads.Count > 0 Then
                    subString = ""
                    ' An element with no loads still gets an empty loads tag, which keeps the same
                    ' structure for every element.
                    For Each _load As ElementLoad In el.loads
                        subString = subString & _load.ind & ";"
                    Next
                    nodel.InnerText = subString
                End If
                xnode.AppendChild(nodel)
            Case "nodes"
                nodel = xdoc.CreateElement("nodes")
                If el.nodes.Count > 0 Then
                    subString = ""
                    For Each _node As Node In el.nodes
                        subString = subString & _node.ind & ";"
                    Next
                    nodel.InnerText = subString
                End If
                xnode.AppendChild(nodel)
            ' The coordinates are written as attributes rather than text, in the order x0, x1, y0,
            ' y1.
            Case "coords"
                nodel = xdoc.CreateElement("coords")
                nodel.SetAttribute("x0", el.x0.ToString)
                nodel.SetAttribute("x1", el.x1.ToString)
                nodel.SetAttribute("y0", el.y0.ToString)
                nodel.SetAttribute("y1", el.y1.ToString)
                xnode.AppendChild(nodel)
            Case "u"
                nodel = xdoc.CreateElement("u")
                subString = ""
                ' Values are written in the order they are enumerated from el.u. An empty sequence
                ' gives an empty tag.
                For Each s As Double In el.u
                    subString = subString & s.ToString & ";"
                Next
                nodel.InnerText = subString
                xnode.AppendChild(nodel)
            Case "f"
                nodel = xdoc.CreateElement("f")
                subString = ""
                For Each s As Double In el.f
                    subString = subString & s.ToString & ";"
                Next
                nodel.InnerText = subString
                xnode.AppendChild(nodel)
        End Select
    End Sub
    ''' <summary>
    ''' Console dump of struct-to-element, keypoint-to-node and node-to-element links, intended for
    ''' use after generateSystem.
    ''' </summary>
    Private Sub printProtokol()
        Console.WriteLine("######################################")
        For Each _struct As Struct In structs
            Console.WriteLine("struct " & _struct.ind)
            For Each _element As Beam2d In _struct.getElement
                Console.WriteLine("element " & _element.ind)
            Next
        Next
        Console.WriteLine("######################################")
        For Each _kp As Keypoint In kps
            Console.WriteLine("keypoint " & _kp.ind)
            Console.WriteLine("node " & _kp.node.ind)
        Next
        Console.WriteLine("######################################")
        For Each _node As Node In nodes
            ' Reads the first element of each node, so every node must belong to at least one
            ' element or the indexer throws.
            Console.WriteLine("node " & _node.ind & " - x:" & _node.x & "; y:" & _node.y & " - el:" & _node.elements(0).ind)
        Next
        Console.WriteLine("######################################")
    End Sub

End Class
