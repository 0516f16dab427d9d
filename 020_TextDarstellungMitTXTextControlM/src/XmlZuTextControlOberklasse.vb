' Base class that loads an XML layout description and walks its elements, dispatching each one by
' tag name to handler methods that subclasses implement against TX Text Control. The flowing-text
' dispatcher and the table-cell dispatcher share most tags. IF elements test an output variable
' and then recurse through THEN or ELSE children back into the dispatcher. BLOCK_VAR elements
' fetch a generated table description from LastfallKombinationObj and pass it to behandleTAB.
' Column and row attributes are applied here through static helpers on
' TextControlAllgemeineRoutinenOberklasse. Set OutputVariables, SeitenBreite and
' LastfallKombinationObj before processing, because IF, SB-unit columns and BLOCK_VAR read them.
Imports System.Xml
Imports TXTextControl
Imports System.Drawing


Public MustInherit Class XmlZuTextControlOberklasse

#Region "Deklaration"

    ''' <summary>
    ''' The loaded layout document. It is created by either constructor and is exposed read-only
    ''' through XmlDoc.
    ''' </summary>
    Protected Friend _xmlDoc As XmlDocument
    ''' <summary>
    ''' Starts at 11 and is exposed only to subclasses through TabID. Nothing in this class reads
    ''' it.
    ''' </summary>
    Protected _tabID As Integer = 11

    Protected _CurDBConnect As MyDBCom.DBCommands

    ''' <summary>
    ''' Page width used by behandleCOL to turn SB column widths (percent of the page) into absolute
    ''' widths.
    ''' </summary>
    Protected _seitenBreite As Single
    Protected _MyPath As String
    Protected _AnyPath As String

    'Proberty setzt "StringDictionary
    Protected _outputVariables As Collections.Specialized.StringDictionary

    ''' <summary>
    ''' Exposed read-only through TextControlAllgemeineRoutinenObj. Being Protected, it can only be
    ''' assigned by subclasses.
    ''' </summary>
    Protected _allgemeineRoutinenObj As TextControlAllgemeineRoutinenOberklasse
    ''' <summary>
    ''' Source of the XML table descriptions used by behandleBLOCK_VAR. It must be set before any
    ''' BLOCK_VAR with a recognised key is handled.
    ''' </summary>
    Protected _LastfallKombinationObj As LastfallKombination.LastfallKombinationClass

#End Region 'Deklaration

#Region "Konstruktoren"

    ''' <summary>
    ''' Loads the layout from a file path. XmlDocument.Load throws if the file is missing or is not
    ''' well-formed XML.
    ''' </summary>
    Public Sub New(ByVal path As String, ByVal CurDBConnect As MyDBCom.DBCommands)
        _xmlDoc = New XmlDocument
        Me.XmlDoc.Load(path)
        Me._CurDBConnect = CurDBConnect
    End Sub

    ''' <summary>
    ''' Loads the layout from an XML string. The Integer argument is never read and only gives this
    ''' constructor a different signature from the path overload, since both take a String first.
    ''' </summary>
    Public Sub New(ByVal text As String, ByVal beliebig As Integer, ByVal CurDBConnect As MyDBCom.DBCommands)
        _xmlDoc = New XmlDocument
        Me.XmlDoc.LoadXml(text)
        Me._CurDBConnect = CurDBConnect
    End Sub

#End Region 'Konstruktoren

#Region "Properties"

    '''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ''setzt die Klasse, wo alle Datenbankbindungen und gesonderte abgelegt sind
    ''WICHTIG: wird beim Klassenkonstruktor gesetzt
    '''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Property CurDBConnect() As MyDBCom.DBCommands
        Get
            Return _CurDBConnect
        End Get
        Set(ByVal Value As MyDBCom.DBCommands)
            _CurDBConnect = Value
        End Set
    End Property


    '''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ''setzt die Breite der Seite , um richtig Dimensionieren zu können
    '''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Property SeitenBreite() As Single
        Get
            Return _seitenBreite
        End Get
        Set(ByVal Value As Single)
            _seitenBreite = Value
        End Set
    End Property

    '''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ''setzt den Pfad-Variable des TXTextControls
    '''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Property MyPath() As String
        Get
            Return _MyPath
        End Get
        Set(ByVal Value As String)
            _MyPath = Value
        End Set
    End Property

    '''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ''setzt den ANY_Pfad zum Speichern der Ausgabedokument
    '''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Property AnyPath() As String
        Get
            Return _AnyPath
        End Get
        Set(ByVal Value As String)
            _AnyPath = Value
        End Set
    End Property

    '''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ''setzt die gesamten Argumente und deren Werte aus die Ausgabedokumentvorlage
    '''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Property OutputVariables() As Collections.Specialized.StringDictionary
        Get
            Return _outputVariables
        End Get
        Set(ByVal Value As Collections.Specialized.StringDictionary)
            _outputVariables = Value
            ' The shared property is also assigned so that the static helpers see the same
            ' dictionary. Because it is shared, the instance that set it last decides what every
            ' instance's helpers read.
            TextControlAllgemeineRoutinenOberklasse.OutputVariables = Value
        End Set
    End Property


    '''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ''setzt bei Bedarf eine Klasse, die über Parameterauswertungen die restlichen 
    ''verbleibenden nicht zügeordnete Parameter in einer Kombinationstabelle auswertet, falls 
    ''nötig (dann auch Binding), falls Binding zu Datagrid oder Kombobox benötigt wird wird
    ''dann die passende Klasse geholt, eine Liste wird zurückgegeben und diese wird
    ''in einem jeweiligen Control mit einem DataSources gebunden.
    ''WICHTIG: wird beim Klassenkonstruktor gesetzt
    '''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Property LastfallKombinationObj() As LastfallKombination.LastfallKombinationClass
        Get
            Return _LastfallKombinationObj
        End Get
        Set(ByVal Value As LastfallKombination.LastfallKombinationClass)
            _LastfallKombinationObj = Value
        End Set
    End Property


    '''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ''bringt das geladene XML-Dokument
    '''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public ReadOnly Property XmlDoc() As XmlDocument
        Get
            Return _xmlDoc
        End Get
    End Property

    '''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ''bringt die Kopie ALLGEMEINER TEXTCONTROL-ROUTINEN--Klasse
    '''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public ReadOnly Property TextControlAllgemeineRoutinenObj() As TextControlAllgemeineRoutinenOberklasse
        Get
            Return _allgemeineRoutinenObj
        End Get
    End Property

    ''' <summary>
    ''' Subclass access to _tabID, whose default is 11.
    ''' </summary>
    Protected Property TabID() As Integer
        Get
            Return _tabID
        End Get
        Set(ByVal Value As Integer)
            _tabID = Value
        End Set
    End Property

#End Region 'Properties

#Region "Steuerung"

    '''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ''Steuerung des ganzes Ablaufes,angepasst auf Lasten-Dokumentmuster
    '''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Protected Sub behandle(ByVal node As XmlNode)
        ' Tag names are compared exactly and case-sensitively. An element whose name matches none
        ' of the branches, including FORMEL, is skipped without error.
        If node.Name.Equals("FONT") Then
            behandleFONT(node)
        ElseIf node.Name.Equals("MINLINE") Then
            behandleMINLINE(node)

        ElseIf node.Name.Equals("FIXLH") Then

            behandleFIXLH(node)
        ElseIf node.Name.Equals("NEWPAGE") Then
            behandleNEWPAGE(node)

        ElseIf node.Name.Equals("LINE") Then
            behandleLINE(node)
        ElseIf node.Name.Equals("PIC") Then
            behandlePIC(node)
        ElseIf node.Name.Equals("TEXT") Then
            behandleTEXT(node)
        ElseIf node.Name.Equals("TXTID") Then
            behandleTXTID(node)
        ElseIf node.Name.Equals("VAR") Then
            behandleVAR(node)
        ElseIf node.Name.Equals("SYM") Then
            behandleSYM(node)
        ElseIf node.Name.Equals("TIEF") Then
            behandleTIEF(node)
        ElseIf node.Name.Equals("HOCH") Then
            behandleHOCH(node)
        ElseIf node.Name.Equals("IF") Then
            behandleIF(node)
        ElseIf node.Name.Equals("TAB") Then
            behandleTAB(node)
        ElseIf node.Name.Equals("PARA") Then
            behandlePARA(node)
        ElseIf node.Name.Equals("BLOCK_VAR") Then
            ' BLOCK_VAR resolves to a generated table and then goes through behandleTAB as well.
            behandleBLOCK_VAR(node)
        End If
    End Sub

    '''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ''Steuerung des ganzes Ablaufes,angepasst auf die 
    ''Lastfall-Kombinationen-Tabelle,zuständig für Zellen-Operation
    '''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Protected Sub behandle(ByVal node As XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal col As Integer)

        ' Inside a table cell only a subset of tags is handled. MINLINE, FIXLH, NEWPAGE, LINE and
        ' PARA have no branch here, so they are ignored when they appear within a cell.
        If node.Name.Equals("FONT") Then
            behandleFONT(node, curTable, row, col)
        ElseIf node.Name.Equals("PIC") Then
            behandlePIC(node, curTable, row, col)
        ElseIf node.Name.Equals("TEXT") Then
            behandleTEXT(node, curTable, row, col)
        ElseIf node.Name.Equals("TXTID") Then
            behandleTXTID(node, curTable, row, col)
        ElseIf node.Name.Equals("VAR") Then
            behandleVAR(node, curTable, row, col)
        ElseIf node.Name.Equals("SYM") Then
            behandleSYM(node, curTable, row, col)
        ElseIf node.Name.Equals("TIEF") Then
            behandleTIEF(node, curTable, row, col)
        ElseIf node.Name.Equals("HOCH") Then
            behandleHOCH(node, curTable, row, col)
        ElseIf node.Name.Equals("IF") Then
            behandleIF(node, curTable, row, col)

        ElseIf node.Name.Equals("TAB") Then
            ' TAB inside a cell calls the function overload of behandleTAB. Its Integer result is
            ' discarded here.
            behandleTAB(node, curTable, row, col)
        ElseIf node.Name.Equals("BLOCK_VAR") Then
            behandleBLOCK_VAR(node, curTable, row, col)
        End If
    End Sub


    '''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ''Steuerung des ganzes Ablaufes,angepasst auf Iterationskomponenten für die nach
    ''rechts oder unten gefüllt werden soll.ALso wird die Behandlungsmethode behandleTab
    ''in der Methode behandleBlock_Var bei Bedarf aufgerufen und diese prüft, ob die
    ''gesendete Tabelle horizontal oder vertikal verändert wird.
    ''Achtung: für Verwendung außerhalb von TXTextControl
    '''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Protected Sub behandleBLOCK_VAR(ByVal node As XmlNode)


        ' Stays Nothing when the inner text matches no Case, so unknown keys render nothing.
        Dim PrintCodeNode As XmlNode = Nothing
        ' The whole inner text must equal a key exactly. Surrounding whitespace or a different
        ' case prevents a match.
        Select Case node.InnerText
            '"Tab_EZL" ist vertikal zu füllen in TextControl	
            Case "Tab_EZL"
                ' Tab_EZL asks for the single-load-case table description. Per the original
                ' comment, it fills vertically.
                PrintCodeNode = LastfallKombinationObj.get_PrintCodeEinzellastfaelleXML

                '"Tab_LF_Kombi_1" ist horizontal einzufügen im TextControl	
            Case "Tab_LF_Kombi_1"
                ' The Tab_LF_Kombi_n keys pass n to get_PrintCodeKombinationenXML. For example,
                ' Tab_LF_Kombi_12 requests combination 12. Only 1 and 10 to 13 are recognised.
                PrintCodeNode = LastfallKombinationObj.get_PrintCodeKombinationenXML(1)

            Case "Tab_LF_Kombi_10"
                PrintCodeNode = LastfallKombinationObj.get_PrintCodeKombinationenXML(10)
            Case "Tab_LF_Kombi_11"
                PrintCodeNode = LastfallKombinationObj.get_PrintCodeKombinationenXML(11)
            Case "Tab_LF_Kombi_12"
                PrintCodeNode = LastfallKombinationObj.get_PrintCodeKombinationenXML(12)
            Case "Tab_LF_Kombi_13"
                PrintCodeNode = LastfallKombinationObj.get_PrintCodeKombinationenXML(13)
        End Select

        If PrintCodeNode IsNot Nothing Then
            ' The returned node is treated as a TAB element and rendered by the subclass's
            ' single-argument behandleTAB.
            Me.behandleTAB(PrintCodeNode)
        End If

    End Sub

    '''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ''Achtung: für Verwendung innerhalb von TXTextControl
    '''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Protected Sub behandleBLOCK_VAR(ByVal node As XmlNode, ByRef curTable As Table, _
                                    ByVal row As Integer, ByVal col As Integer)
    End Sub

    '''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ''Komponente für Logik-Aufgaben,wenn im XML-IF anhand Abfrage(in den ersten beiden Knoten stehen
    ''die Abfrage) mit StringDictionary,falls Treffer dann unterer THEN-Teil anwenden
    ''Ansonsten Else-Teil ansteuern,falls dieser vorhanden ist.
    '''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Protected Sub behandleIF(ByVal node As XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal col As Integer)
        ' Pushes this instance's dictionary into the shared property first, because the static
        ' lookup on the next line reads from it.
        TextControlAllgemeineRoutinenOberklasse.OutputVariables = OutputVariables
        ' Expected shape: the first child is the condition, its first child holds the variable
        ' name and its second child the comparison text. For example,
        ' <IF><C><N>Typ</N><W>A</W></C><THEN>…</THEN></IF> looks up Typ. If any of these children
        ' is missing, Item returns Nothing and the access throws.
        Dim VarValue As String = TextControlAllgemeineRoutinenOberklasse.VariableValueForOutput(node.ChildNodes.Item(0).ChildNodes.Item(0).InnerText)
        Dim CompValue As String = node.ChildNodes.Item(0).ChildNodes.Item(1).InnerText
        ' Two children means condition plus THEN, and three means condition, THEN and ELSE. Any
        ' other child count runs neither branch.
        If node.ChildNodes.Count = 2 Then
            ' String.Equals is an ordinal, case-sensitive comparison, so "a" does not match "A".
            If VarValue.Equals(CompValue) Then
                ' Inside a table the branch goes to the subclass's THEN overload, which receives
                ' the same table, row and column.
                Me.behandleTHEN(node.ChildNodes.Item(1), curTable, row, col)
            End If
        ElseIf node.ChildNodes.Count = 3 Then
            If VarValue.Equals(CompValue) Then
                Me.behandleTHEN(node.ChildNodes.Item(1), curTable, row, col)
            Else
                Me.behandleELSE(node.ChildNodes.Item(2), curTable, row, col)
            End If
        End If

    End Sub

    '''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ''Komponente für Logik-Aufgaben,wenn im XML-IF anhand Abfrage(in den ersten beiden Knoten stehen
    ''die Abfrage) mit StringDictionary,falls Treffer dann unterer THEN-Teil anwenden
    ''Ansonsten Else-Teil ansteuern,falls dieser vorhanden ist.
    '''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Protected Sub behandleIF(ByVal node As XmlNode)
        ' Same logic as the table overload, but the branches run through the flowing-text THEN and
        ' ELSE handlers defined below.
        TextControlAllgemeineRoutinenOberklasse.OutputVariables = OutputVariables
        Dim VarValue As String = TextControlAllgemeineRoutinenOberklasse.VariableValueForOutput(node.ChildNodes.Item(0).ChildNodes.Item(0).InnerText)
        Dim CompValue As String = node.ChildNodes.Item(0).ChildNodes.Item(1).InnerText
        ' With exactly two children there is no ELSE part, and a failed comparison produces no
        ' output.
        If node.ChildNodes.Count = 2 Then
            If VarValue.Equals(CompValue) Then
                Me.behandleTHEN(node.ChildNodes.Item(1))
            End If
        ElseIf node.ChildNodes.Count = 3 Then
            If VarValue.Equals(CompValue) Then
                Me.behandleTHEN(node.ChildNodes.Item(1))
            Else
                Me.behandleELSE(node.ChildNodes.Item(2))
            End If
        End If

    End Sub

    '''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ''Komponente für Logik-Aufgaben,wendet alle Knoten des THEN-Teils an
    '''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Protected Sub behandleTHEN(ByVal node As XmlNode)

        ' Each child of the THEN element is dispatched in document order. A nested IF inside it
        ' re-enters behandleIF, which allows arbitrary nesting.
        Dim anz As Integer = node.ChildNodes.Count
        Dim i As Integer
        For i = 0 To anz - 1
            behandle(node.ChildNodes.Item(i))
        Next
    End Sub

    '''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ''Komponente für Logik-Aufgaben,für verschachtelte Bereichen,sorgt für weitere Steuerung
    ''der Logik-Ablauf zum In-Beziehungstretten aller Komponenten
    '''+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Protected Sub behandleELSE(ByVal node As XmlNode)

        ' Mirrors behandleTHEN: every child of the ELSE element is dispatched in order through the
        ' flowing-text behandle.
        Dim anz As Integer = node.ChildNodes.Count
        Dim i As Integer
        For i = 0 To anz - 1
            behandle(node.ChildNodes.Item(i))
        Next

    End Sub

#End Region 'Steuerung

#Region "BehandlungsMethoden"

    ''' <summary>
    ''' Subclasses supply the rendering for each element. Most handlers have a flowing-text overload
    ''' and a table-cell overload that receives the target table, row and column.
    ''' </summary>
    Protected MustOverride Sub behandlePARA(ByVal node As XmlNode)
    Protected MustOverride Sub behandleFONT(ByVal node As XmlNode)

    ''' <summary>
    ''' The FONT overloads taking only a table, or a table and row, serve whole tables and rows.
    ''' behandleROW uses the row variant when a row starts with FONT.
    ''' </summary>
    Protected MustOverride Sub behandleFONT(ByVal node As XmlNode, ByRef curTable As Table)
    Protected MustOverride Sub behandleFONT(ByVal node As XmlNode, ByRef curTable As Table, ByVal row As Integer)
    Protected MustOverride Sub behandleFONT(ByVal node As XmlNode, ByRef curTable As Table, ByVal row As Integer, ByVal col As Integer)

    Protected MustOverride Sub behandleMINLINE(ByVal node As XmlNode)

    Protected MustOverride Sub behandleFIXLH(ByVal node As XmlNode)
    Protected MustOverride Sub behandleNEWPAGE(ByVal node As XmlNode)
    Protected MustOverride Sub behandleLINE(ByVal node As XmlNode)
    Protected MustOverride Sub behandleTEXT(ByVal node As XmlNode)
    Protected MustOverride Sub behandleTEXT(ByVal node As XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal col As Integer)
    Protected MustOverride Sub behandleTXTID(ByVal node As XmlNode)
    Protected MustOverride Sub behandleTXTID(ByVal node As XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal col As Integer)
    Protected MustOverride Sub behandleVAR(ByVal node As XmlNode)
    Protected MustOverride Sub behandleVAR(ByVal node As XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal col As Integer)
    Protected MustOverride Sub behandleSYM(ByVal node As XmlNode)
    Protected MustOverride Sub behandleSYM(ByVal node As XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal col As Integer)
    ''' <summary>
    ''' FORMEL must be implemented, but neither dispatcher has a branch that calls it.
    ''' </summary>
    Protected MustOverride Sub behandleFORMEL(ByVal node As XmlNode)
    Protected MustOverride Sub behandleFORMEL(ByVal node As XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal col As Integer)
    Protected MustOverride Sub behandleTIEF(ByVal node As XmlNode)
    Protected MustOverride Sub behandleTIEF(ByVal node As XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal col As Integer)
    Protected MustOverride Sub behandleHOCH(ByVal node As XmlNode)
    Protected MustOverride Sub behandleHOCH(ByVal node As XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal col As Integer)
    Protected MustOverride Sub behandleTHEN(ByVal node As XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal col As Integer)
    Protected MustOverride Sub behandleELSE(ByVal node As XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal col As Integer)
    ''' <summary>
    ''' Table handler used for nested tables inside a cell. It receives the enclosing table and cell
    ''' position and returns an Integer.
    ''' </summary>
    Protected MustOverride Function behandleTAB(ByVal node As XmlNode, ByVal aussereTabelle As Table, ByVal row As Integer, ByVal col As Integer) As Integer
    ''' <summary>
    ''' Flowing-text table handler. behandle calls it for TAB elements, and behandleBLOCK_VAR calls
    ''' it with generated table XML.
    ''' </summary>
    Protected MustOverride Sub behandleTAB(ByVal node As XmlNode)

    ''' <summary>
    ''' Renders one cell element into curCell. behandleROW calls it once per table column, passing
    ''' the alignments array filled by behandleCOL.
    ''' </summary>
    Protected MustOverride Sub behandleCELL(ByVal node As XmlNode, ByRef curTable As Table, ByRef curCell As TableCell, ByVal alignments As String())
    Protected MustOverride Sub behandlePIC(ByVal node As XmlNode)
    Protected MustOverride Sub behandlePIC(ByVal node As XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal column As Integer)
   
    ''' <summary>
    ''' Applies one COL element to column col: width, optional margins and optional alignment.
    ''' alignments is filled here so that later cell handling can read it per column.
    ''' </summary>
    Protected Sub behandleCOL(ByVal node As XmlNode, ByRef curTable As Table, ByVal col As Integer, ByRef alignments As String())
        Dim einheit As String = "MM"
        ' WIDTH is required: without it GetNamedItem returns Nothing and .Value throws. The raw
        ' text goes through PunktInKommaOrPunkt before Single.Parse, which uses the current
        ' culture.
        Dim breite As Single = Single.Parse(AllgemeineRoutinen.AllgemeineRoutinenClass.PunktInKommaOrPunkt(node.Attributes.GetNamedItem("WIDTH").Value))
        If node.Attributes.GetNamedItem("EINHEIT") IsNot Nothing Then
            einheit = node.Attributes.GetNamedItem("EINHEIT").Value
            ' SB means a percentage of SeitenBreite. For example, WIDTH 25 with SeitenBreite 160
            ' gives 25 × 160 / 100 = 40 passed to SpaltenbreiteSetzen.
            If einheit.Equals("SB") Then
                TextControlAllgemeineRoutinenOberklasse.SpaltenbreiteSetzen(breite * SeitenBreite / 100, col, curTable)
            ElseIf einheit.Equals("MM") Then
                ' An EINHEIT value other than SB or MM sets no width at all for this column.
                TextControlAllgemeineRoutinenOberklasse.SpaltenbreiteSetzen(breite, col, curTable)
            End If

        Else
            ' Without an EINHEIT attribute the width is used as given, the same as MM.
            TextControlAllgemeineRoutinenOberklasse.SpaltenbreiteSetzen(breite, col, curTable)
        End If
        ' More than three attributes means margins are expected. WIDTH, EINHEIT and ALIGNMENT
        ' together make three, so margins are only read beyond that. Once they are read, TOP,
        ' BOTTOM, LEFT and RIGHT must all be present or the access throws.
        If node.Attributes.Count > 3 Then

            ' The margin strings are converted to Integer implicitly, so non-numeric text throws
            ' an InvalidCastException.
            Dim top As Integer = node.Attributes.GetNamedItem("TOP").Value
            Dim bottom As Integer = node.Attributes.GetNamedItem("BOTTOM").Value
            Dim left As Integer = node.Attributes.GetNamedItem("LEFT").Value
            Dim right As Integer = node.Attributes.GetNamedItem("RIGHT").Value
            TextControlAllgemeineRoutinenOberklasse.SpaltenRaender(col, top, bottom, left, right, curTable)
        End If
        If node.Attributes.GetNamedItem("ALIGNMENT") IsNot Nothing Then
            ' Indexed by the same col passed to SpaltenbreiteSetzen, so the array must have at
            ' least col + 1 entries.
            alignments(col) = node.Attributes.GetNamedItem("ALIGNMENT").InnerText
        End If
    End Sub

    ''' <summary>
    ''' Applies one ROW element: its attributes decide height and margins by their count, then its
    ''' children are rendered cell by cell.
    ''' </summary>
    Protected Sub behandleROW(ByVal node As XmlNode, ByRef curTable As Table, ByVal row As Integer, ByVal alignments As String())

        ' Attribute counts are matched exactly. One means MINHEIGHT only, four means the four
        ' margins only, and five means both. Two, three or more than five attributes apply neither
        ' height nor margins.
        If node.Attributes.Count = 1 Then
            Dim minHeight As Single = Single.Parse(AllgemeineRoutinen.AllgemeineRoutinenClass.PunktInKommaOrPunkt(node.Attributes.GetNamedItem("MINHEIGHT").Value))
            TextControlAllgemeineRoutinenOberklasse.TabellenZeilenMinimaleHoehe(minHeight, row, curTable)
        End If
        If node.Attributes.Count = 4 Then
            Dim top As Integer = node.Attributes.GetNamedItem("TOP").Value
            Dim bottom As Integer = node.Attributes.GetNamedItem("BOTTOM").Value
            Dim left As Integer = node.Attributes.GetNamedItem("LEFT").Value
            Dim right As Integer = node.Attributes.GetNamedItem("RIGHT").Value
            TextControlAllgemeineRoutinenOberklasse.ZeilenRaender(row, top, bottom, left, right, curTable)
        End If
        If node.Attributes.Count = 5 Then
            Dim minHeight As Single = Single.Parse(AllgemeineRoutinen.AllgemeineRoutinenClass.PunktInKommaOrPunkt(node.Attributes.GetNamedItem("MINHEIGHT").Value))
            TextControlAllgemeineRoutinenOberklasse.TabellenZeilenMinimaleHoehe(minHeight, row, curTable)
            Dim top As Integer = node.Attributes.GetNamedItem("TOP").Value
            Dim bottom As Integer = node.Attributes.GetNamedItem("BOTTOM").Value
            Dim left As Integer = node.Attributes.GetNamedItem("LEFT").Value
            Dim right As Integer = node.Attributes.GetNamedItem("RIGHT").Value
            TextControlAllgemeineRoutinenOberklasse.ZeilenRaender(row, top, bottom, left, right, curTable)
        End If
       
        ' The number of cells handled comes from the table's column count, not from the number of
        ' child elements. The row element therefore needs at least that many cell children, or
        ' Item returns Nothing for the missing ones.
        Dim cols As Integer = curTable.Columns.Count
        ' A leading FONT child applies to the whole row. The cell elements then start at child
        ' index 1, so each cell index shifts by one. For example, with 3 columns the cells are
        ' children 1 to 3 instead of 0 to 2.
        If node.ChildNodes.Item(0).Name.Equals("FONT") Then
            behandleFONT(node.ChildNodes.Item(0), curTable, row)
            Dim col As Integer
            For col = 0 To cols - 1
                ' Cells are fetched with col + 1 because the loop counts columns from 0 while the
                ' table's cell lookup is addressed with columns starting at 1.
                Dim curCell As TableCell = curTable.Cells.GetItem(row, col + 1)
                behandleCELL(node.ChildNodes.Item(col + 1), curTable, curCell, alignments)
            Next
        Else
            Dim col As Integer
            For col = 0 To cols - 1
                Dim curCell As TableCell = curTable.Cells.GetItem(row, col + 1)
                behandleCELL(node.ChildNodes.Item(col), curTable, curCell, alignments)
            Next
        End If
    End Sub

#End Region 'BehandlungsMethoden

#Region "speziellen Behandlungsmethoden"

    Protected Sub behandleKPOT(ByVal node As XmlNode)

    End Sub

    Protected Sub behandleKPOT(ByVal node As XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal col As Integer)

    End Sub

    Protected Sub behandleKLAMM(ByVal node As XmlNode)

    End Sub

    Protected Sub behandleKLAMM(ByVal node As XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal col As Integer)

    End Sub

    Protected Sub behandleBRUCH(ByVal node As XmlNode)

    End Sub

    Protected Sub behandleBRUCH(ByVal node As XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal col As Integer)

    End Sub

    Protected Sub behandleNENNER(ByVal node As XmlNode)

    End Sub

    Protected Sub behandleNENNER(ByVal node As XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal col As Integer)

    End Sub

#End Region 'speziellen Behandlungsmethoden


End Class
