' Renders an XML layout document into a server-side TX Text Control document by walking the XML
' tree and turning each element into insertions and formatting changes at the control's current
' cursor position. Element handlers either act alone (FONT, LINE, PIC and others) or recurse into
' child nodes, and many share a dispatch that lets the base class route a node by name through
' behandle. Each content element has two overloads: a plain one that writes at the cursor, and a
' table-aware one that writes into a given cell. Inside a cell, only the first content item uses
' the cell overload; every later item writes at the cursor, and the cursor is then moved back to
' the end of that cell. Font, subscript and superscript state is set on the control before content
' is inserted and stays in effect until changed, so the order of sibling nodes decides how text
' looks.
Option Strict Off
Option Explicit On
Imports System.Xml
Imports TXTextControl
Imports MyDBCom
Imports AllgemeineRoutinen.AllgemeineRoutinenClass


''' <summary>
''' Server-side renderer for the XML layout format. It supplies the TX Text Control specific
''' handlers that the base class calls for each element name, and keeps the control and a helper
''' object that every handler writes through.
''' </summary>
Public Class XmlZuTextControlServer
    Inherits XmlZuTextControlOberklasse

    ''' <summary>
    ''' The server text control that all output goes to. It is set once in the constructor and is
    ''' shared by every handler, so the cursor and selection position carry over from one handler to
    ''' the next.
    ''' </summary>
    Private _textControl As ServerTextControl

    ''' <summary>
    ''' Instance helper for inserts that need the database connection and language (text elements,
    ''' variables, formulas). Most other operations go through shared methods on
    ''' TextControlAllgemeineRoutinenServer instead.
    ''' </summary>
    Protected _textControlAllgemeineRoutinenObj As TextControlAllgemeineRoutinenServer

    ''' <summary>
    ''' When set, it is inserted into picture file names so that images can be told apart per
    ''' session. When Nothing, picture names are used unchanged.
    ''' </summary>
    Private _sessionid As String

    Public ReadOnly Property TextControlObj() As ServerTextControl
        Get
            Return _textControl
        End Get
    End Property

    Public ReadOnly Property TextControlAllgemeineRoutinenObj() As TextControlAllgemeineRoutinenServer
        Get
            Return _textControlAllgemeineRoutinenObj
        End Get
    End Property

    ''' <summary>
    ''' Read by both behandlePIC overloads at insert time, so it must be set before rendering if
    ''' session-specific image names are wanted.
    ''' </summary>
    Public Property SessionId() As String
        Get
            Return _sessionid
        End Get
        Set(ByVal Value As String)
            _sessionid = Value
        End Set

    End Property

    ''' <summary>
    ''' Builds a renderer whose base class is given a path. The helper object is created here and
    ''' given the same database connection and language, so later text element, variable and formula
    ''' inserts resolve against them.
    ''' </summary>
    Public Sub New(ByVal tc As ServerTextControl, ByVal path As String, ByVal CurDBConnect As DBCommands, ByVal Sprache As Spracheinstellungen)
        MyBase.New(path, CurDBConnect)
        _textControl = tc
        _textControlAllgemeineRoutinenObj = New TextControlAllgemeineRoutinenServer
        _textControlAllgemeineRoutinenObj.CurDBConnect = CurDBConnect
        _textControlAllgemeineRoutinenObj.Sprache = Sprache
    End Sub

    ''' <summary>
    ''' Builds a renderer whose base class is given the XML as text plus the beliebig value, which
    ''' is passed through unchanged. Apart from the base constructor, the setup is the same as in
    ''' the path constructor.
    ''' </summary>
    Public Sub New(ByVal tc As ServerTextControl, ByVal text As String, ByVal beliebig As Integer, ByVal CurDBConnect As DBCommands, ByVal Sprache As Spracheinstellungen)
        MyBase.New(text, beliebig, CurDBConnect)
        _textControl = tc
        _textControlAllgemeineRoutinenObj = New TextControlAllgemeineRoutinenServer
        _textControlAllgemeineRoutinenObj.CurDBConnect = CurDBConnect
        _textControlAllgemeineRoutinenObj.Sprache = Sprache
    End Sub

    ''' <summary>
    ''' Entry point for rendering. It scans the children of the document's first node and hands only
    ''' elements named DOC to behandleDOC; any other child is skipped. The root element therefore
    ''' has to be XmlDoc.FirstChild: if something such as an XML declaration comes first, that node
    ''' has no child elements and nothing is rendered.
    ''' </summary>
    Public Sub behandleRoot()
        Dim anzahl As Integer = XmlDoc.FirstChild.ChildNodes.Count
        Dim wa As Integer

        For wa = 0 To anzahl - 1

            ' The comparison is ordinal and case-sensitive, so "doc" would not be matched.
            If XmlDoc.FirstChild.ChildNodes.Item(wa).Name.Equals("DOC") Then
                behandleDOC(XmlDoc.FirstChild.ChildNodes.Item(wa))
            End If
        Next wa
    End Sub

    ''' <summary>
    ''' Renders one DOC element by passing each child to the base class dispatcher, in document
    ''' order.
    ''' </summary>
    Private Sub behandleDOC(ByVal node As XmlNode)
        Dim anzahl As Integer = node.ChildNodes.Count
        Dim wa As Integer

        For wa = 0 To anzahl - 1
            behandle(node.ChildNodes.Item(wa))
        Next wa
        ' After the whole DOC is written, the indent is reset to 0 so that a following DOC, or
        ' later manual edits, do not inherit an indent set by the last paragraph.
        TextControlAllgemeineRoutinenServer.setEinzug(TextControlObj, 0)
    End Sub


    ''' <summary>
    ''' Renders a paragraph and keeps it from being split across pages. The page number and text
    ''' position are taken before the children are written. If the page number has grown afterwards,
    ''' a page break is inserted just before the paragraph's start, which pushes the whole paragraph
    ''' onto the next page.
    ''' </summary>
    Protected Overrides Sub behandlePARA(ByVal node As XmlNode)

        Dim wa As Integer
        Dim anzahl As Integer
        Dim seitenzahlAnfang As Integer
        Dim seitenzahlAktuell As Integer
        Dim textpos As Integer


        ' Both values must be read before any child is rendered, because they mark where the
        ' paragraph began.
        seitenzahlAnfang = TextControlAllgemeineRoutinenServer.getAktuelleSeite(TextControlObj)
        textpos = TextControlAllgemeineRoutinenServer.getAktuelleTextPosition(TextControlObj)


        anzahl = node.ChildNodes.Count

        For wa = 0 To anzahl - 1
            behandle(node.ChildNodes.Item(wa))
        Next wa


        seitenzahlAktuell = TextControlAllgemeineRoutinenServer.getAktuelleSeite(TextControlObj)

        ' Example: the paragraph starts on page 3 and its last line ends on page 4, so 4 > 3 and
        ' the break is inserted. If the paragraph ends on page 3, nothing changes.
        If seitenzahlAktuell > seitenzahlAnfang Then
            ' The cursor moves to one character before the paragraph's start position with an
            ' empty selection, so the following page break and minimal line break land in front of
            ' the paragraph rather than after it. If textpos is 0, the position passed is -1.
            TextControlObj.Select(textpos - 1, 0)

            TextControlAllgemeineRoutinenServer.Seitenumbruch(TextControlObj)
            TextControlAllgemeineRoutinenServer.ZeilenumbruchMinimal(TextControlObj)
        End If
    End Sub


    ''' <summary>
    ''' Applies font settings at the cursor for text written afterwards. SIZE and BOLD are required:
    ''' GetNamedItem returns Nothing for a missing attribute, and reading InnerText from it raises
    ''' an exception. ITALIC and UNDERLINE are optional and are reset to False when absent, so a
    ''' FONT node always fully replaces the previous italic and underline state.
    ''' </summary>
    Protected Overrides Sub behandleFONT(ByVal node As XmlNode)
        ' SIZE has to be a whole number, because Integer.Parse rejects "10.5". The number is
        ' passed through PointToTwip before it reaches the control.
        Dim groesseDerSchrift As Integer = PointToTwip(Integer.Parse(node.Attributes.GetNamedItem("SIZE").InnerText))
        Dim nameDerSchrift As String = node.Attributes.GetNamedItem("NAME").InnerText

        TextControlAllgemeineRoutinenServer.Schriftname(nameDerSchrift, TextControlObj)
        TextControlAllgemeineRoutinenServer.Schriftgroesse(groesseDerSchrift, TextControlObj)
        ' Boolean.Parse accepts only "True" or "False" in any casing; values such as "1" or "yes"
        ' raise an exception.
        Dim bold As Boolean = Boolean.Parse(node.Attributes.GetNamedItem("BOLD").InnerText)
        TextControlAllgemeineRoutinenServer.TextFett(bold, TextControlObj)

        '
        ' Kontrolle, ob die Beschriftung kursiv oder unterstrichen ist.
        ' Bei XML ist nicht sichergestellt, dass das Attribut
        ' vorhanden ist.
        '
        If Not node.Attributes.GetNamedItem("ITALIC") Is Nothing Then
            Dim kursiv As Boolean = Boolean.Parse(node.Attributes.GetNamedItem("ITALIC").InnerText)
            TextControlAllgemeineRoutinenServer.TextKursiv(kursiv, TextControlObj)
        Else
            TextControlAllgemeineRoutinenServer.TextKursiv(False, TextControlObj)
        End If

        If Not node.Attributes.GetNamedItem("UNDERLINE") Is Nothing Then
            Dim unterstrichen As Boolean = Boolean.Parse(node.Attributes.GetNamedItem("UNDERLINE").InnerText)
            TextControlAllgemeineRoutinenServer.TextUnterstrichen(unterstrichen, TextControlObj)
        Else
            TextControlAllgemeineRoutinenServer.TextUnterstrichen(False, TextControlObj)
        End If
    End Sub

    ''' <summary>
    ''' Same font handling as the plain overload, but the whole table is selected first, so the
    ''' settings apply to every cell of curTable. behandleTAB uses this for a FONT element that is
    ''' the table's first child.
    ''' </summary>
    Protected Overrides Sub behandleFONT(ByVal node As XmlNode, ByRef curTable As Table)
        ' Selecting first matters: without it the font calls would act on the cursor position
        ' instead of the table.
        TextControlAllgemeineRoutinenOberklasse.TabelleSelektieren(curTable)

        Dim groesseDerSchrift As Integer = PointToTwip(Integer.Parse(node.Attributes.GetNamedItem("SIZE").InnerText))
        Dim nameDerSchrift As String = node.Attributes.GetNamedItem("NAME").InnerText

        TextControlAllgemeineRoutinenServer.Schriftname(nameDerSchrift, TextControlObj)
        TextControlAllgemeineRoutinenServer.Schriftgroesse(groesseDerSchrift, TextControlObj)
        Dim bold As Boolean = Boolean.Parse(node.Attributes.GetNamedItem("BOLD").InnerText)
        TextControlAllgemeineRoutinenServer.TextFett(bold, TextControlObj)

        '
        ' Kontrolle, ob die Beschriftung kursiv oder unterstrichen ist.
        ' Bei XML ist nicht sichergestellt, dass das Attribut
        ' vorhanden ist.
        '
        If Not node.Attributes.GetNamedItem("ITALIC") Is Nothing Then
            Dim kursiv As Boolean = Boolean.Parse(node.Attributes.GetNamedItem("ITALIC").InnerText)
            TextControlAllgemeineRoutinenServer.TextKursiv(kursiv, TextControlObj)
        Else
            TextControlAllgemeineRoutinenServer.TextKursiv(False, TextControlObj)
        End If

        If Not node.Attributes.GetNamedItem("UNDERLINE") Is Nothing Then
            Dim unterstrichen As Boolean = Boolean.Parse(node.Attributes.GetNamedItem("UNDERLINE").InnerText)
            TextControlAllgemeineRoutinenServer.TextUnterstrichen(unterstrichen, TextControlObj)
        Else
            TextControlAllgemeineRoutinenServer.TextUnterstrichen(False, TextControlObj)
        End If
    End Sub

    ''' <summary>
    ''' Same font handling, applied to a whole table row. row is passed unchanged to
    ''' TabellenZeileSelektieren.
    ''' </summary>
    Protected Overrides Sub behandleFONT(ByVal node As XmlNode, ByRef curTable As Table, ByVal row As Integer)
        ' The row selection has to come before the font calls so that they act on that row.
        TextControlAllgemeineRoutinenOberklasse.TabellenZeileSelektieren(row, curTable)

        Dim groesseDerSchrift As Integer = PointToTwip(Integer.Parse(node.Attributes.GetNamedItem("SIZE").InnerText))
        Dim nameDerSchrift As String = node.Attributes.GetNamedItem("NAME").InnerText

        TextControlAllgemeineRoutinenServer.Schriftname(nameDerSchrift, TextControlObj)
        TextControlAllgemeineRoutinenServer.Schriftgroesse(groesseDerSchrift, TextControlObj)
        Dim bold As Boolean = Boolean.Parse(node.Attributes.GetNamedItem("BOLD").InnerText)
        TextControlAllgemeineRoutinenServer.TextFett(bold, TextControlObj)
        '
        ' Kontrolle, ob die Beschriftung kursiv oder unterstrichen ist.
        ' Bei XML ist nicht sichergestellt, dass das Attribut
        ' vorhanden ist.
        '
        If Not node.Attributes.GetNamedItem("ITALIC") Is Nothing Then
            Dim kursiv As Boolean = Boolean.Parse(node.Attributes.GetNamedItem("ITALIC").InnerText)
            TextControlAllgemeineRoutinenServer.TextKursiv(kursiv, TextControlObj)
        Else
            TextControlAllgemeineRoutinenServer.TextKursiv(False, TextControlObj)
        End If
        If Not node.Attributes.GetNamedItem("UNDERLINE") Is Nothing Then
            Dim unterstrichen As Boolean = Boolean.Parse(node.Attributes.GetNamedItem("UNDERLINE").InnerText)
            TextControlAllgemeineRoutinenServer.TextUnterstrichen(unterstrichen, TextControlObj)
        Else
            TextControlAllgemeineRoutinenServer.TextUnterstrichen(False, TextControlObj)
        End If
    End Sub


    ''' <summary>
    ''' Same font handling, applied to one cell. behandleCELL calls this for a FONT element that is
    ''' the cell's first child, before any of the cell's content is inserted.
    ''' </summary>
    Protected Overrides Sub behandleFONT(ByVal node As XmlNode, ByRef curTable As Table, ByVal row As Integer, ByVal col As Integer)
        ' The cell is selected first, so the font settings cover that cell's content.
        TextControlAllgemeineRoutinenOberklasse.TabellenZelleSelektieren(row, col, curTable)

        Dim groesseDerSchrift As Integer = PointToTwip(Integer.Parse(node.Attributes.GetNamedItem("SIZE").InnerText))
        Dim nameDerSchrift As String = node.Attributes.GetNamedItem("NAME").InnerText

        TextControlAllgemeineRoutinenServer.Schriftname(nameDerSchrift, TextControlObj)
        TextControlAllgemeineRoutinenServer.Schriftgroesse(groesseDerSchrift, TextControlObj)
        Dim bold As Boolean = Boolean.Parse(node.Attributes.GetNamedItem("BOLD").InnerText)
        TextControlAllgemeineRoutinenServer.TextFett(bold, TextControlObj)
        '
        ' Kontrolle, ob die Beschriftung kursiv oder unterstrichen ist.
        ' Bei XML ist nicht sichergestellt, dass das Attribut
        ' vorhanden ist.
        '
        If Not node.Attributes.GetNamedItem("ITALIC") Is Nothing Then
            Dim kursiv As Boolean = Boolean.Parse(node.Attributes.GetNamedItem("ITALIC").InnerText)
            TextControlAllgemeineRoutinenServer.TextKursiv(kursiv, TextControlObj)
        Else
            TextControlAllgemeineRoutinenServer.TextKursiv(False, TextControlObj)
        End If
        If Not node.Attributes.GetNamedItem("UNDERLINE") Is Nothing Then

            Dim unterstrichen As Boolean = Boolean.Parse(node.Attributes.GetNamedItem("UNDERLINE").InnerText)
            TextControlAllgemeineRoutinenServer.TextUnterstrichen(unterstrichen, TextControlObj)
        Else
            TextControlAllgemeineRoutinenServer.TextUnterstrichen(False, TextControlObj)
        End If
    End Sub

    ''' <summary>
    ''' A MINLINE element only inserts a minimal line break at the cursor; its content and
    ''' attributes are ignored.
    ''' </summary>
    Protected Overrides Sub behandleMINLINE(ByVal node As XmlNode)
        TextControlAllgemeineRoutinenServer.ZeilenumbruchMinimal(TextControlObj)
    End Sub

    ''' <summary>
    ''' Sets line spacing from a factor in the element text, scaled by the current font size.
    ''' Example: FontSize 200 and text "1.5" give 200 * 1.2 * 1.5 = 360, which is passed to
    ''' AbstandZwischenZeilen.
    ''' </summary>
    Protected Overrides Sub behandleFIXLH(ByVal node As XmlNode)
        Dim hoehe As Integer

        ' The text goes through PunktInKommaOrPunkt before Double.Parse, which uses the current
        ' culture. CInt rounds the product to the nearest integer, with halves going to the even
        ' number.
        hoehe = CInt(TextControlObj.Selection.FontSize * 1.2 * Double.Parse(PunktInKommaOrPunkt(node.InnerText)))


        TextControlAllgemeineRoutinenServer.AbstandZwischenZeilen(hoehe, TextControlObj)
    End Sub

    ''' <summary>
    ''' NEWPAGE forces a page break at the cursor regardless of how much room is left on the page.
    ''' </summary>
    Protected Overrides Sub behandleNEWPAGE(ByVal node As XmlNode)
        TextControlAllgemeineRoutinenServer.Seitenumbruch(TextControlObj)
    End Sub

    ''' <summary>
    ''' Starts a new line and then renders the line's children. The break is inserted first, so the
    ''' line's content always begins on a new line. Only the names listed below are handled; any
    ''' other child, including FORM and IF, is silently skipped here.
    ''' </summary>
    Protected Overrides Sub behandleLINE(ByVal node As XmlNode)
        TextControlAllgemeineRoutinenServer.Zeilenumbruch(TextControlObj)
        Dim anzahl As Integer
        Dim wa As Integer

        ' An empty LINE element still produces the line break above, so it works as a blank line.
        If node.HasChildNodes Then
            anzahl = node.ChildNodes.Count
            For wa = 0 To anzahl - 1
                If node.ChildNodes.Item(wa).Name.Equals("TXTID") Then
                    behandleTXTID(node.ChildNodes.Item(wa))
                ElseIf node.ChildNodes.Item(wa).Name.Equals("VAR") Then
                    behandleVAR(node.ChildNodes.Item(wa))
                ElseIf node.ChildNodes.Item(wa).Name.Equals("TEXT") Then
                    behandleTEXT(node.ChildNodes.Item(wa))
                ElseIf node.ChildNodes.Item(wa).Name.Equals("PIC") Then
                    behandlePIC(node.ChildNodes.Item(wa))
                ElseIf node.ChildNodes.Item(wa).Name.Equals("SYM") Then
                    behandleSYM(node.ChildNodes.Item(wa))
                ElseIf node.ChildNodes.Item(wa).Name.Equals("TIEF") Then
                    behandleTIEF(node.ChildNodes.Item(wa))
                ElseIf node.ChildNodes.Item(wa).Name.Equals("HOCH") Then
                    behandleHOCH(node.ChildNodes.Item(wa))
                ElseIf node.ChildNodes.Item(wa).Name.Equals("FONT") Then
                    behandleFONT(node.ChildNodes.Item(wa))
                ElseIf node.ChildNodes.Item(wa).Name.Equals("KPOT") Then
                    behandleKPOT(node.ChildNodes.Item(wa))
                ElseIf node.ChildNodes.Item(wa).Name.Equals("KLAMM") Then
                    behandleKLAMM(node.ChildNodes.Item(wa))
                ElseIf node.ChildNodes.Item(wa).Name.Equals("BRUCH") Then
                    behandleBRUCH(node.ChildNodes.Item(wa))
                ElseIf node.ChildNodes.Item(wa).Name.Equals("NENNER") Then
                    behandleNENNER(node.ChildNodes.Item(wa))

                End If
            Next wa
        End If
    End Sub

    ''' <summary>
    ''' Inserts the value of the node's first attribute at the cursor. The attribute is taken by
    ''' position, not by name, so a TEXT element with no attributes raises an exception here.
    ''' </summary>
    Protected Overrides Sub behandleTEXT(ByVal node As XmlNode)
        Dim text As String = node.Attributes.Item(0).InnerText
        TextControlAllgemeineRoutinenServer.TextEinfuegen(text, TextControlObj)
    End Sub

    ''' <summary>
    ''' Cell version of TEXT. The text is inserted into the given cell, and the cursor is then
    ''' placed at that cell's end so that later siblings continue in the same cell.
    ''' </summary>
    Protected Overrides Sub behandleTEXT(ByVal node As XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal col As Integer)
        Dim text As String = node.Attributes.Item(0).InnerText
        TextControlAllgemeineRoutinenServer.TextInTabellenZelleEinfuegen(text, row, col, curTable, TextControlObj)

        Dim zelle As TableCell = curTable.Cells.GetItem(row, col)

        ' The cursor position after the cell insert is set by the helper; re-placing it at the
        ' cell end is what allows the next plain-overload insert to append to the same cell.
        TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(zelle, TextControlObj)

    End Sub

    ''' <summary>
    ''' The element text is passed as the TXTID to the instance helper, which uses the database
    ''' connection set in the constructor.
    ''' </summary>
    Protected Overrides Sub behandleTXTID(ByVal node As XmlNode)
        TextControlAllgemeineRoutinenObj.TextElementEinfuegen(node.InnerText, TextControlObj)
    End Sub

    ''' <summary>
    ''' Cell version of TXTID. It inserts into the cell through the helper and then moves the cursor
    ''' to the end of the cell.
    ''' </summary>
    Protected Overrides Sub behandleTXTID(ByVal node As XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal col As Integer)
        TextControlAllgemeineRoutinenObj.TextElementInTabellenZelleEinfuegen(node.InnerText, row, col, curTable, TextControlObj)

        Dim zelle As TableCell = curTable.Cells.GetItem(row, col)

        TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(zelle, TextControlObj)
    End Sub

    ''' <summary>
    ''' The element text names a variable; the instance helper inserts it at the cursor.
    ''' </summary>
    Protected Overrides Sub behandleVAR(ByVal node As XmlNode)
        TextControlAllgemeineRoutinenObj.VariableEinfuegen(node.InnerText, TextControlObj)
    End Sub

    ''' <summary>
    ''' Cell version of VAR, followed by moving the cursor to the end of the cell, as the other cell
    ''' overloads do.
    ''' </summary>
    Protected Overrides Sub behandleVAR(ByVal node As XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal col As Integer)
        TextControlAllgemeineRoutinenObj.VariableInTabellenZelleEinfuegen(node.InnerText, row, col, curTable, TextControlObj)

        Dim zelle As TableCell = curTable.Cells.GetItem(row, col)

        TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(zelle, TextControlObj)
    End Sub

    ''' <summary>
    ''' The element text is passed to SymbolEinfügen and inserted at the cursor.
    ''' </summary>
    Protected Overrides Sub behandleSYM(ByVal node As XmlNode)
        TextControlAllgemeineRoutinenServer.SymbolEinfügen(node.InnerText, TextControlObj)
    End Sub

    ''' <summary>
    ''' Cell version of SYM. Unlike the other cell overloads, the insert goes through the shared
    ''' helper without the text control, and the cursor is then moved to the end of the cell
    ''' explicitly.
    ''' </summary>
    Protected Overrides Sub behandleSYM(ByVal node As XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal col As Integer)
        TextControlAllgemeineRoutinenOberklasse.SymbolInTabellenZelleEinfuegen(node.InnerText, row, col, curTable)
        Dim zelle As TableCell = curTable.Cells.GetItem(row, col)

        TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(zelle, TextControlObj)
    End Sub

    ''' <summary>
    ''' The element text is passed to the instance helper's FormelEinfuegen.
    ''' </summary>
    Protected Overrides Sub behandleFORMEL(ByVal node As XmlNode)
        TextControlAllgemeineRoutinenObj.FormelEinfuegen(node.InnerText, TextControlObj)
    End Sub

    ''' <summary>
    ''' Cell version of FORMEL, followed by moving the cursor to the end of the cell.
    ''' </summary>
    Protected Overrides Sub behandleFORMEL(ByVal node As XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal col As Integer)
        TextControlAllgemeineRoutinenObj.FormelInTabellenZelleEinfuegen(node.InnerText, row, col, curTable, TextControlObj)
        Dim zelle As TableCell = curTable.Cells.GetItem(row, col)

        TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(zelle, TextControlObj)
    End Sub


    ''' <summary>
    ''' Writes subscript content. Lowering is switched on before the children and back to normal
    ''' after them, so everything written in between, of any type, is lowered. Children named TXTID,
    ''' VAR, TEXT or SYM go to their handlers. For any other child, including a plain text node, the
    ''' whole InnerText of the TIEF node is inserted.
    ''' </summary>
    Protected Overrides Sub behandleTIEF(ByVal node As XmlNode)
        Dim anzahl As Integer
        Dim wa As Integer
        TextControlAllgemeineRoutinenServer.TextteilTiefgesetzt(TextControlObj)
        anzahl = node.ChildNodes.Count
        For wa = 0 To anzahl - 1
            If node.ChildNodes.Item(wa).Name.Equals("TXTID") Then
                behandleTXTID(node.ChildNodes.Item(wa))
            ElseIf node.ChildNodes.Item(wa).Name.Equals("VAR") Then
                behandleVAR(node.ChildNodes.Item(wa))
            ElseIf node.ChildNodes.Item(wa).Name.Equals("TEXT") Then
                behandleTEXT(node.ChildNodes.Item(wa))
            ElseIf node.ChildNodes.Item(wa).Name.Equals("SYM") Then
                behandleSYM(node.ChildNodes.Item(wa))
            Else
                ' Example: in a TIEF node that holds only the text "2", the single child is a text
                ' node, so "2" is inserted lowered. If several children fall into this branch, the
                ' full text is inserted once for each of them.
                TextControlAllgemeineRoutinenServer.TextEinfuegen(node.InnerText, TextControlObj)
            End If
        Next wa
        ' Without this reset, all text that follows would stay lowered.
        TextControlAllgemeineRoutinenServer.TextteilNormalgesetzt(TextControlObj)
    End Sub

    ''' <summary>
    ''' Cell version of TIEF. Only the first child uses a cell overload, which writes into the cell.
    ''' Later children use the plain overloads at the cursor, which the cell overload has left at
    ''' the cell's end. At the end, the cursor is moved back to the cell's end.
    ''' </summary>
    Protected Overrides Sub behandleTIEF(ByVal node As XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal col As Integer)
        Dim anzahl As Integer
        Dim wa As Integer
        TextControlAllgemeineRoutinenServer.TextteilTiefgesetzt(TextControlObj)

        anzahl = node.ChildNodes.Count
        For wa = 0 To anzahl - 1
            If node.ChildNodes.Item(wa).Name.Equals("TXTID") Then
                ' FirstChild is compared with the current child to find index 0, which gives the
                ' same result as testing wa = 0.
                If node.FirstChild.Equals(node.ChildNodes.Item(wa)) Then
                    behandleTXTID(node.ChildNodes.Item(wa), curTable, row, col)
                Else
                    behandleTXTID(node.ChildNodes.Item(wa))
                End If
            ElseIf node.ChildNodes.Item(wa).Name.Equals("VAR") Then
                If node.FirstChild.Equals(node.ChildNodes.Item(wa)) Then
                    behandleVAR(node.ChildNodes.Item(wa), curTable, row, col)
                Else
                    behandleVAR(node.ChildNodes.Item(wa))
                End If
            ElseIf node.ChildNodes.Item(wa).Name.Equals("TEXT") Then
                If node.FirstChild.Equals(node.ChildNodes.Item(wa)) Then
                    behandleTEXT(node.ChildNodes.Item(wa), curTable, row, col)
                Else
                    behandleTEXT(node.ChildNodes.Item(wa))
                End If
            ElseIf node.ChildNodes.Item(wa).Name.Equals("SYM") Then
                If node.FirstChild.Equals(node.ChildNodes.Item(wa)) Then
                    behandleSYM(node.ChildNodes.Item(wa), curTable, row, col)
                Else
                    behandleSYM(node.ChildNodes.Item(wa))
                End If
            Else
                ' Unrecognized children insert the whole TIEF text into the cell, as in the plain
                ' overload.
                TextControlAllgemeineRoutinenServer.TextInTabellenZelleEinfuegen(node.InnerText, row, col, curTable, TextControlObj)
            End If
        Next wa
        TextControlAllgemeineRoutinenServer.TextteilNormalgesetzt(TextControlObj)
        ' The cursor is moved back to the cell's end so that the next sibling in the cell
        ' continues after the lowered text.
        Dim zelle As TableCell = curTable.Cells.GetItem(row, col)
        TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(zelle, TextControlObj)
    End Sub

    ''' <summary>
    ''' Superscript counterpart of TIEF, with the same dispatch and the same fallback to the node's
    ''' full InnerText. Raised mode is switched off again after the children.
    ''' </summary>
    Protected Overrides Sub behandleHOCH(ByVal node As XmlNode)
        Dim anzahl As Integer
        Dim wa As Integer
        TextControlAllgemeineRoutinenServer.TextteilHochgesetzt(TextControlObj)
        anzahl = node.ChildNodes.Count
        For wa = 0 To anzahl - 1
            If node.ChildNodes.Item(wa).Name.Equals("TXTID") Then
                behandleTXTID(node.ChildNodes.Item(wa))
            ElseIf node.ChildNodes.Item(wa).Name.Equals("VAR") Then
                behandleVAR(node.ChildNodes.Item(wa))
            ElseIf node.ChildNodes.Item(wa).Name.Equals("TEXT") Then
                behandleTEXT(node.ChildNodes.Item(wa))
            ElseIf node.ChildNodes.Item(wa).Name.Equals("SYM") Then
                behandleSYM(node.ChildNodes.Item(wa))
            Else
                TextControlAllgemeineRoutinenServer.TextEinfuegen(node.InnerText, TextControlObj)
            End If
        Next wa
        TextControlAllgemeineRoutinenServer.TextteilNormalgesetzt(TextControlObj)
    End Sub

    ''' <summary>
    ''' Cell version of HOCH. It follows the same first-child rule as the cell version of TIEF and
    ''' finishes with the cursor at the end of the cell.
    ''' </summary>
    Protected Overrides Sub behandleHOCH(ByVal node As XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal col As Integer)
        Dim anzahl As Integer
        Dim wa As Integer
        TextControlAllgemeineRoutinenServer.TextteilHochgesetzt(TextControlObj)

        anzahl = node.ChildNodes.Count
        For wa = 0 To anzahl - 1
            If node.ChildNodes.Item(wa).Name.Equals("TXTID") Then
                If node.FirstChild.Equals(node.ChildNodes.Item(wa)) Then
                    behandleTXTID(node.ChildNodes.Item(wa), curTable, row, col)
                Else
                    behandleTXTID(node.ChildNodes.Item(wa))
                End If
            ElseIf node.ChildNodes.Item(wa).Name.Equals("VAR") Then
                If node.FirstChild.Equals(node.ChildNodes.Item(wa)) Then
                    behandleVAR(node.ChildNodes.Item(wa), curTable, row, col)
                Else
                    behandleVAR(node.ChildNodes.Item(wa))
                End If
            ElseIf node.ChildNodes.Item(wa).Name.Equals("TEXT") Then
                If node.FirstChild.Equals(node.ChildNodes.Item(wa)) Then
                    behandleTEXT(node.ChildNodes.Item(wa), curTable, row, col)
                Else
                    behandleTEXT(node.ChildNodes.Item(wa))
                End If

            ElseIf node.ChildNodes.Item(wa).Name.Equals("SYM") Then
                If node.FirstChild.Equals(node.ChildNodes.Item(wa)) Then
                    behandleSYM(node.ChildNodes.Item(wa), curTable, row, col)
                Else
                    behandleSYM(node.ChildNodes.Item(wa))
                End If
            Else
                TextControlAllgemeineRoutinenServer.TextInTabellenZelleEinfuegen(node.InnerText, row, col, curTable, TextControlObj)
            End If
        Next wa
        TextControlAllgemeineRoutinenServer.TextteilNormalgesetzt(TextControlObj)
        Dim zelle As TableCell = curTable.Cells.GetItem(row, col)
        TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(zelle, TextControlObj)
    End Sub

    ''' <summary>
    ''' Conditional output in a table cell. The first child holds the condition: its first child
    ''' names a variable and its second child holds the value to compare with. With two children,
    ''' THEN runs only on a match. With three children, the third is rendered as ELSE when there is
    ''' no match. Any other child count renders nothing.
    ''' </summary>
    Private Sub behandleIF(ByVal node As XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal col As Integer)
        ' The base class's OutputVariables are copied into the shared helper before lookup,
        ' because VariableValueForOutput is resolved through that helper.
        TextControlAllgemeineRoutinenOberklasse.OutputVariables = OutputVariables
        ' Example: if the variable resolves to "A" and the compare value is "A", THEN is rendered.
        ' If the compare value is "a", ELSE is rendered, because String.Equals is an ordinal,
        ' case-sensitive comparison.
        Dim variable As String = TextControlAllgemeineRoutinenOberklasse.VariableValueForOutput(node.ChildNodes.Item(0).ChildNodes.Item(0).InnerText)
        Dim wert As String = node.ChildNodes.Item(0).ChildNodes.Item(1).InnerText
        ' A missing condition child or missing inner children raises an exception above, before
        ' the count is checked.
        If node.ChildNodes.Count = 2 Then
            If variable.Equals(wert) Then
                behandleTHEN(node.ChildNodes.Item(1), curTable, row, col)
            End If
        ElseIf node.ChildNodes.Count = 3 Then
            If variable.Equals(wert) Then
                behandleTHEN(node.ChildNodes.Item(1), curTable, row, col)
            Else
                behandleELSE(node.ChildNodes.Item(2), curTable, row, col)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same logic as the cell version of IF, but THEN or ELSE is rendered at the cursor through the
    ''' plain overloads.
    ''' </summary>
    Private Sub behandleIF(ByVal node As XmlNode)
        TextControlAllgemeineRoutinenOberklasse.OutputVariables = OutputVariables
        Dim variable As String = TextControlAllgemeineRoutinenOberklasse.VariableValueForOutput(node.ChildNodes.Item(0).ChildNodes.Item(0).InnerText)
        Dim wert As String = node.ChildNodes.Item(0).ChildNodes.Item(1).InnerText
        If node.ChildNodes.Count = 2 Then
            If variable.Equals(wert) Then
                behandleTHEN(node.ChildNodes.Item(1))
            End If
        ElseIf node.ChildNodes.Count = 3 Then
            If variable.Equals(wert) Then
                behandleTHEN(node.ChildNodes.Item(1))
            Else
                behandleELSE(node.ChildNodes.Item(2))
            End If

        End If
    End Sub

    '
    ' THEN-Knoten gegeben, dort Kinder des Knoten durchlaufen und die
    ' Knoten behandeln.
    '
    Protected Overrides Sub behandleTHEN(ByVal node As XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal col As Integer)
        ' Renders the children of a THEN branch inside a cell. Only the first child goes through
        ' the cell-aware dispatcher; later ones are written at the cursor.
        Dim anzahl As Integer = node.ChildNodes.Count
        Dim wa As Integer
        For wa = 0 To anzahl - 1
            If (wa = 0) Then
                behandle(node.ChildNodes.Item(wa), curTable, row, col)
            Else
                behandle(node.ChildNodes.Item(wa))
                ' After each later child, the cursor is placed back at the end of the cell, so
                ' consecutive children append within the same cell.
                Dim zelle As TableCell = curTable.Cells.GetItem(row, col)
                TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(zelle, TextControlObj)
            End If
        Next wa
    End Sub
    ''' <summary>
    ''' ELSE counterpart of THEN in a cell, with the same first-child rule and the same cursor
    ''' repositioning.
    ''' </summary>
    Protected Overrides Sub behandleELSE(ByVal node As XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal col As Integer)
        Dim anzahl As Integer = node.ChildNodes.Count
        Dim wa As Integer
        For wa = 0 To anzahl - 1
            If (wa = 0) Then
                behandle(node.ChildNodes.Item(wa), curTable, row, col)
            Else
                behandle(node.ChildNodes.Item(wa))
                Dim zelle As TableCell = curTable.Cells.GetItem(row, col)
                TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(zelle, TextControlObj)
            End If
        Next wa
    End Sub


    ''' <summary>
    ''' Renders a table nested in a cell of aussereTabelle and returns TabID. The child layout is
    ''' fixed by position: an optional leading FONT, then exactly COLS column nodes, then exactly
    ''' ROWS row nodes. There are no name checks after the FONT test, so the child order and count
    ''' must match the ROWS and COLS attributes.
    ''' </summary>
    Protected Overrides Function behandleTAB(ByVal node As XmlNode, ByVal aussereTabelle As Table, ByVal row As Integer, ByVal col As Integer) As Integer
        Dim colanz As Integer
        Dim rowanz As Integer
        Dim breitenString As String
        Dim wa As Integer
        Dim curTable As Table
        rowanz = Integer.Parse(node.Attributes.GetNamedItem("ROWS").Value)
        colanz = Integer.Parse(node.Attributes.GetNamedItem("COLS").Value)
        ' VB arrays are declared by upper bound, so this holds COLS + 1 entries (indexes 0 to
        ' COLS). Columns are passed 1-based below, so index 0 stays unused, and behandleCELL reads
        ' the entry by curCell.Column.
        Dim alignments(colanz) As String

        Dim maxWertObenInteger As Integer
        Dim maxWertUntenInteger As Integer

        Dim maxWertLinksInteger As Integer
        Dim maxWertRechtsInteger As Integer


        ' The cursor must be at the end of the outer cell before TabelleEinfuegen, so that the new
        ' table is created inside that cell.
        TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(aussereTabelle.Cells.GetItem(row, col), TextControlObj)

        ' TabID is passed to TabelleEinfuegen and returned at the end; this method does not change
        ' it.
        curTable = TextControlAllgemeineRoutinenServer.TabelleEinfuegen(rowanz, colanz, TabID, TextControlObj)

        ' The attribute count decides how borders are read. With exactly three attributes, the
        ' third one is assumed to be BORDERS: "NONE" sets all borders to 0 and "ALL" sets all to
        ' 2; any other value leaves the defaults.
        If node.Attributes.Count = 3 Then
            breitenString = node.Attributes.GetNamedItem("BORDERS").InnerText
            If node.Attributes.GetNamedItem("BORDERS").InnerText.Equals("NONE") Then
                TextControlAllgemeineRoutinenOberklasse.TabellenRaender(0, 0, 0, 0, curTable)
            ElseIf node.Attributes.GetNamedItem("BORDERS").InnerText.Equals("ALL") Then
                TextControlAllgemeineRoutinenOberklasse.TabellenRaender(2, 2, 2, 2, curTable)
            End If
        End If

        ' With exactly six attributes, the four border values are read by name. With any other
        ' count, such as four or five, no border attribute is applied.
        If node.Attributes.Count = 6 Then
            maxWertObenInteger = CInt(node.Attributes.GetNamedItem("TOP").Value)
            maxWertUntenInteger = CInt(node.Attributes.GetNamedItem("BOTTOM").Value)
            maxWertLinksInteger = CInt(node.Attributes.GetNamedItem("LEFT").Value)
            maxWertRechtsInteger = CInt(node.Attributes.GetNamedItem("RIGHT").Value)

            TextControlAllgemeineRoutinenOberklasse.TabellenRaender(maxWertObenInteger, maxWertUntenInteger, maxWertLinksInteger, maxWertRechtsInteger, curTable)
        End If

        Dim c As TableCell
        ' Every cell starts vertically centered. A VA attribute on a cell, handled later in
        ' behandleCELL, can override this.
        For Each c In curTable.Cells
            TextControlAllgemeineRoutinenOberklasse.VerticalAlignment(TXTextControl.VerticalAlignment.Center, c)

        Next

        ' Example: ROWS=2 and COLS=3 with a leading FONT give the child indexes FONT 0, COL 1 to
        ' 3, ROW 4 and 5. Without FONT, COL uses 0 to 2 and ROW uses 3 and 4.
        If node.ChildNodes.Item(0).Name.Equals("FONT") Then
            behandleFONT(node.ChildNodes.Item(0), curTable)
            ' behandleCOL receives the 1-based column number and the shared alignments array; the
            ' column handlers fill it before any row is rendered.
            For wa = 0 To colanz - 1
                behandleCOL(node.ChildNodes.Item(wa + 1), curTable, wa + 1, alignments)
            Next wa
            For wa = 0 To rowanz - 1
                behandleROW(node.ChildNodes.Item(colanz + wa + 1), curTable, wa + 1, alignments)
            Next wa
        Else
            For wa = 0 To colanz - 1
                behandleCOL(node.ChildNodes.Item(wa), curTable, wa + 1, alignments)
            Next wa
            For wa = 0 To rowanz - 1
                behandleROW(node.ChildNodes.Item(colanz + wa), curTable, wa + 1, alignments)
            Next wa
        End If

        ' The cursor is moved back to the end of the outer cell, so content after the nested table
        ' continues in the outer cell rather than in the nested table.
        TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(aussereTabelle.Cells.GetItem(row, col), TextControlObj)

        TextControlAllgemeineRoutinenServer.ZeilenumbruchMinimal(TextControlObj)
        ' The caller in behandleCELL ignores the return value.
        Return TabID
    End Function


    ''' <summary>
    ''' Top-level version of TAB. The table is inserted at the cursor rather than into a cell.
    ''' Borders, vertical centering, the optional FONT and the COL/ROW order work as in the nested
    ''' version, and a minimal line break follows the table.
    ''' </summary>
    Protected Overrides Sub behandleTAB(ByVal node As XmlNode)
        Dim colanz As Integer
        Dim rowanz As Integer
        Dim breitenString As String
        Dim wa As Integer
        Dim curTable As Table
        rowanz = Integer.Parse(node.Attributes.GetNamedItem("ROWS").Value)
        colanz = Integer.Parse(node.Attributes.GetNamedItem("COLS").Value)
        Dim alignments(colanz) As String

        Dim maxWertObenInteger As Integer
        Dim maxWertUntenInteger As Integer

        Dim maxWertLinksInteger As Integer
        Dim maxWertRechtsInteger As Integer

        Dim seitennummer As Integer
        Dim seitennummerAktuell As Integer


        ' The page number and text position are read before the table is inserted. Nothing later
        ' in this method uses them to move the table.
        seitennummerAktuell = TextControlAllgemeineRoutinenServer.getAktuelleSeite(TextControlObj)
        Dim textpos As Integer = TextControlAllgemeineRoutinenServer.getAktuelleTextPosition(TextControlObj)

        ' The table is created at the current cursor position, so anything written just before it
        ' decides where it appears.
        curTable = TextControlAllgemeineRoutinenServer.TabelleEinfuegen(rowanz, colanz, TabID, TextControlObj)

        If node.Attributes.Count = 3 Then
            breitenString = node.Attributes.GetNamedItem("BORDERS").InnerText
            If node.Attributes.GetNamedItem("BORDERS").InnerText.Equals("NONE") Then
                TextControlAllgemeineRoutinenOberklasse.TabellenRaender(0, 0, 0, 0, curTable)
            ElseIf node.Attributes.GetNamedItem("BORDERS").InnerText.Equals("ALL") Then
                TextControlAllgemeineRoutinenOberklasse.TabellenRaender(2, 2, 2, 2, curTable)
            End If
        End If

        If node.Attributes.Count = 6 Then
            maxWertObenInteger = CInt(node.Attributes.GetNamedItem("TOP").Value)
            maxWertUntenInteger = CInt(node.Attributes.GetNamedItem("BOTTOM").Value)
            maxWertLinksInteger = CInt(node.Attributes.GetNamedItem("LEFT").Value)
            maxWertRechtsInteger = CInt(node.Attributes.GetNamedItem("RIGHT").Value)
            TextControlAllgemeineRoutinenOberklasse.TabellenRaender(maxWertObenInteger, maxWertUntenInteger, maxWertLinksInteger, maxWertRechtsInteger, curTable)
        End If

        Dim c As TableCell
        For Each c In curTable.Cells
            TextControlAllgemeineRoutinenOberklasse.VerticalAlignment(TXTextControl.VerticalAlignment.Center, c)
        Next

        ' The same positional child layout as the nested version applies: FONT at index 0 shifts
        ' all COL and ROW indexes by one.
        If node.ChildNodes.Item(0).Name.Equals("FONT") Then
            behandleFONT(node.ChildNodes.Item(0), curTable)
            For wa = 0 To colanz - 1
                behandleCOL(node.ChildNodes.Item(wa + 1), curTable, wa + 1, alignments)
            Next wa
            For wa = 0 To rowanz - 1
                behandleROW(node.ChildNodes.Item(colanz + wa + 1), curTable, wa + 1, alignments)
            Next wa
        Else
            For wa = 0 To colanz - 1
                behandleCOL(node.ChildNodes.Item(wa), curTable, wa + 1, alignments)
            Next wa
            For wa = 0 To rowanz - 1
                behandleROW(node.ChildNodes.Item(colanz + wa), curTable, wa + 1, alignments)
            Next wa
        End If
        ' The minimal line break after the table gives following content a place to start outside
        ' the table.
        TextControlAllgemeineRoutinenServer.ZeilenumbruchMinimal(TextControlObj)
        seitennummer = TextControlAllgemeineRoutinenServer.getAktuelleSeite(TextControlObj)

    End Sub

    ''' <summary>
    ''' Fills one table cell and then applies alignment and margins. Content children are dispatched
    ''' by name; unknown names are skipped. The first content child uses a cell overload, which
    ''' writes into the cell. Later children write at the cursor, and the cursor is then returned to
    ''' the end of the cell. After the content, the column's horizontal alignment is applied, and
    ''' then the cell's own attributes, chosen by how many attributes there are.
    ''' </summary>
    Protected Overrides Sub behandleCELL(ByVal node As XmlNode, ByRef curTable As Table, ByRef curCell As TableCell, ByVal alignments() As String)
        Dim wa As Integer
        Dim vertAusrichtung As String
        Dim alignment As String
        Dim tAbst As Integer
        Dim bAbst As Integer
        Dim lAbst As Integer
        Dim rAbst As Integer


        ' A cell with no children gets no content, but alignment and margins below are still
        ' applied.
        If node.ChildNodes.Count > 0 Then
            If node.ChildNodes.Item(0).Name.Equals("FONT") Then

                ' wa is still 0 here, so this passes the first child, the FONT node, and selects
                ' this cell for the font settings.
                behandleFONT(node.ChildNodes.Item(wa), curTable, curCell.Row, curCell.Column)
                For wa = 1 To node.ChildNodes.Count - 1
                    If node.ChildNodes.Item(wa).Name.Equals("TXTID") Then
                        ' With a leading FONT, the first content child is at index 1, so index 1
                        ' gets the cell overload here instead of index 0.
                        If wa = 1 Then
                            behandleTXTID(node.ChildNodes.Item(wa), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleTXTID(node.ChildNodes.Item(wa))
                            TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If
                    ElseIf node.ChildNodes.Item(wa).Name.Equals("VAR") Then
                        If wa = 1 Then
                            behandleVAR(node.ChildNodes.Item(wa), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleVAR(node.ChildNodes.Item(wa))
                            TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If
                    ElseIf node.ChildNodes.Item(wa).Name.Equals("TEXT") Then
                        If wa = 1 Then
                            behandleTEXT(node.ChildNodes.Item(wa), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleTEXT(node.ChildNodes.Item(wa))
                            TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If

                    ElseIf node.ChildNodes.Item(wa).Name.Equals("TIEF") Then
                        If wa = 1 Then
                            behandleTIEF(node.ChildNodes.Item(wa), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleTIEF(node.ChildNodes.Item(wa))
                            TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If
                    ElseIf node.ChildNodes.Item(wa).Name.Equals("HOCH") Then
                        If wa = 1 Then
                            behandleHOCH(node.ChildNodes.Item(wa), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleHOCH(node.ChildNodes.Item(wa))
                            TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If
                    ElseIf node.ChildNodes.Item(wa).Name.Equals("SYM") Then
                        If wa = 1 Then
                            behandleSYM(node.ChildNodes.Item(wa), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleSYM(node.ChildNodes.Item(wa))
                            TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If
                    ElseIf node.ChildNodes.Item(wa).Name.Equals("PIC") Then
                        ' PIC always uses the cell overload, whatever its position, and that
                        ' overload handles its own cursor placement.
                        behandlePIC(node.ChildNodes.Item(wa), curTable, curCell.Row, curCell.Column)
                    ElseIf node.ChildNodes.Item(wa).Name.Equals("TAB") Then
                        ' A nested TAB is always inserted at the end of this cell, and behandleTAB
                        ' returns the cursor there afterwards.
                        behandleTAB(node.ChildNodes.Item(wa), curTable, curCell.Row, curCell.Column)
                    ElseIf node.ChildNodes.Item(wa).Name.Equals("IF") Then
                        If wa = 1 Then
                            behandleIF(node.ChildNodes.Item(wa), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleIF(node.ChildNodes.Item(wa))
                            TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If
                    ElseIf node.ChildNodes.Item(wa).Name.Equals("FORM") Then
                        If wa = 1 Then
                            behandleFORMEL(node.ChildNodes.Item(wa), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleFORMEL(node.ChildNodes.Item(wa))
                            TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If
                    ElseIf node.ChildNodes.Item(wa).Name.Equals("KPOT") Then
                        If wa = 1 Then
                            behandleKPOT(node.ChildNodes.Item(wa), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleKPOT(node.ChildNodes.Item(wa))
                            TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If
                    ElseIf node.ChildNodes.Item(wa).Name.Equals("KLAMM") Then
                        If wa = 1 Then
                            behandleKLAMM(node.ChildNodes.Item(wa), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleKLAMM(node.ChildNodes.Item(wa))
                            TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If
                    ElseIf node.ChildNodes.Item(wa).Name.Equals("BRUCH") Then
                        If wa = 1 Then
                            behandleBRUCH(node.ChildNodes.Item(wa), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleBRUCH(node.ChildNodes.Item(wa))
                            TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If
                    ElseIf node.ChildNodes.Item(wa).Name.Equals("NENNER") Then
                        If wa = 1 Then
                            behandleNENNER(node.ChildNodes.Item(wa), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleNENNER(node.ChildNodes.Item(wa))
                            TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If
                    End If
                Next wa
            Else
                ' Without a leading FONT, content starts at index 0, which gets the cell overload.
                ' The dispatch otherwise matches the branch above.
                For wa = 0 To node.ChildNodes.Count - 1
                    If node.ChildNodes.Item(wa).Name.Equals("TXTID") Then
                        If wa = 0 Then
                            behandleTXTID(node.ChildNodes.Item(wa), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleTXTID(node.ChildNodes.Item(wa))
                            TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If
                    ElseIf node.ChildNodes.Item(wa).Name.Equals("VAR") Then
                        If wa = 0 Then
                            behandleVAR(node.ChildNodes.Item(wa), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleVAR(node.ChildNodes.Item(wa))
                            TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If
                    ElseIf node.ChildNodes.Item(wa).Name.Equals("TEXT") Then
                        If wa = 0 Then
                            behandleTEXT(node.ChildNodes.Item(wa), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleTEXT(node.ChildNodes.Item(wa))
                            TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If

                    ElseIf node.ChildNodes.Item(wa).Name.Equals("TIEF") Then
                        If wa = 0 Then
                            behandleTIEF(node.ChildNodes.Item(wa), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleTIEF(node.ChildNodes.Item(wa))
                            TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If
                    ElseIf node.ChildNodes.Item(wa).Name.Equals("HOCH") Then
                        If wa = 0 Then
                            behandleHOCH(node.ChildNodes.Item(wa), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleHOCH(node.ChildNodes.Item(wa))
                            TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If
                    ElseIf node.ChildNodes.Item(wa).Name.Equals("SYM") Then
                        If wa = 0 Then
                            behandleSYM(node.ChildNodes.Item(wa), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleSYM(node.ChildNodes.Item(wa))
                            TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If

                    ElseIf node.ChildNodes.Item(wa).Name.Equals("PIC") Then
                        behandlePIC(node.ChildNodes.Item(wa), curTable, curCell.Row, curCell.Column)
                    ElseIf node.ChildNodes.Item(wa).Name.Equals("TAB") Then
                        behandleTAB(node.ChildNodes.Item(wa), curTable, curCell.Row, curCell.Column)
                    ElseIf node.ChildNodes.Item(wa).Name.Equals("IF") Then
                        If wa = 0 Then
                            behandleIF(node.ChildNodes.Item(wa), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleIF(node.ChildNodes.Item(wa))
                            TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If
                    ElseIf node.ChildNodes.Item(wa).Name.Equals("FORM") Then
                        If wa = 0 Then
                            behandleFORMEL(node.ChildNodes.Item(wa), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleFORMEL(node.ChildNodes.Item(wa))
                            TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If
                    ElseIf node.ChildNodes.Item(wa).Name.Equals("KPOT") Then
                        If wa = 0 Then
                            behandleKPOT(node.ChildNodes.Item(wa), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleKPOT(node.ChildNodes.Item(wa))
                            TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If
                    ElseIf node.ChildNodes.Item(wa).Name.Equals("KLAMM") Then
                        If wa = 0 Then
                            behandleKLAMM(node.ChildNodes.Item(wa), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleKLAMM(node.ChildNodes.Item(wa))
                            TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If
                    ElseIf node.ChildNodes.Item(wa).Name.Equals("BRUCH") Then
                        If wa = 0 Then
                            behandleBRUCH(node.ChildNodes.Item(wa), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleBRUCH(node.ChildNodes.Item(wa))
                            TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If
                    ElseIf node.ChildNodes.Item(wa).Name.Equals("NENNER") Then
                        If wa = 0 Then
                            behandleNENNER(node.ChildNodes.Item(wa), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleNENNER(node.ChildNodes.Item(wa))
                            TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If
                    End If
                Next wa
            End If
        End If
        ' The column alignment comes first, so that a cell-level ALIGNMENT attribute handled below
        ' can override it. Nothing happens when the column set no alignment.
        If Not alignments(curCell.Column) Is Nothing Then
            If alignments(curCell.Column).Equals("L") Then
                TextControlAllgemeineRoutinenServer.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Left, curCell, TextControlObj)
            ElseIf alignments(curCell.Column).Equals("C") Then
                TextControlAllgemeineRoutinenServer.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Center, curCell, TextControlObj)
            ElseIf alignments(curCell.Column).Equals("R") Then
                TextControlAllgemeineRoutinenServer.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Right, curCell, TextControlObj)
            ElseIf alignments(curCell.Column).Equals("J") Then
                TextControlAllgemeineRoutinenServer.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Justify, curCell, TextControlObj)
            Else
                ' Any column letter other than L, C, R or J falls back to left alignment.
                TextControlAllgemeineRoutinenServer.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Left, curCell, TextControlObj)

            End If
        End If
        ' The attribute count selects the layout. One or two attributes: VA or ALIGNMENT. Four:
        ' margins only. Five or six: margins plus VA or ALIGNMENT. Three attributes, or more than
        ' six, apply nothing here.
        If node.Attributes.Count = 1 Then
            ' When both VA and ALIGNMENT are present, only VA is applied, because ALIGNMENT is
            ' checked in the ElseIf. VA values other than B, C or T keep the centered default set
            ' in behandleTAB.
            If Not node.Attributes.GetNamedItem("VA") Is Nothing Then

                vertAusrichtung = node.Attributes.GetNamedItem("VA").InnerText
                If vertAusrichtung.Equals("B") Then
                    TextControlAllgemeineRoutinenOberklasse.VerticalAlignment(TXTextControl.VerticalAlignment.Bottom, curCell)
                ElseIf vertAusrichtung.Equals("C") Then
                    TextControlAllgemeineRoutinenOberklasse.VerticalAlignment(TXTextControl.VerticalAlignment.Center, curCell)

                ElseIf vertAusrichtung.Equals("T") Then
                    TextControlAllgemeineRoutinenOberklasse.VerticalAlignment(TXTextControl.VerticalAlignment.Top, curCell)
                End If
            ElseIf Not node.Attributes.GetNamedItem("ALIGNMENT") Is Nothing Then
                alignment = node.Attributes.GetNamedItem("ALIGNMENT").InnerText
                If alignment.Equals("L") Then
                    TextControlAllgemeineRoutinenServer.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Left, curCell, TextControlObj)
                ElseIf alignment.Equals("C") Then
                    TextControlAllgemeineRoutinenServer.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Center, curCell, TextControlObj)
                ElseIf alignment.Equals("R") Then
                    TextControlAllgemeineRoutinenServer.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Right, curCell, TextControlObj)
                ElseIf alignment.Equals("J") Then
                    TextControlAllgemeineRoutinenServer.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Justify, curCell, TextControlObj)
                End If
            End If
        End If
        ' Same rules as the one-attribute case. With two attributes, the second one is not read
        ' unless it is VA or ALIGNMENT.
        If node.Attributes.Count = 2 Then
            If Not node.Attributes.GetNamedItem("VA") Is Nothing Then
                vertAusrichtung = node.Attributes.GetNamedItem("VA").InnerText

                If vertAusrichtung.Equals("B") Then
                    TextControlAllgemeineRoutinenOberklasse.VerticalAlignment(TXTextControl.VerticalAlignment.Bottom, curCell)
                ElseIf vertAusrichtung.Equals("C") Then
                    TextControlAllgemeineRoutinenOberklasse.VerticalAlignment(TXTextControl.VerticalAlignment.Center, curCell)

                ElseIf vertAusrichtung.Equals("T") Then
                    TextControlAllgemeineRoutinenOberklasse.VerticalAlignment(TXTextControl.VerticalAlignment.Top, curCell)
                End If
            ElseIf Not node.Attributes.GetNamedItem("ALIGNMENT") Is Nothing Then
                alignment = node.Attributes.GetNamedItem("ALIGNMENT").InnerText
                If alignment.Equals("L") Then
                    TextControlAllgemeineRoutinenServer.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Left, curCell, TextControlObj)
                ElseIf alignment.Equals("C") Then
                    TextControlAllgemeineRoutinenServer.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Center, curCell, TextControlObj)
                ElseIf alignment.Equals("R") Then
                    TextControlAllgemeineRoutinenServer.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Right, curCell, TextControlObj)
                ElseIf alignment.Equals("J") Then
                    TextControlAllgemeineRoutinenServer.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Justify, curCell, TextControlObj)
                End If
            End If


        End If
        ' Four attributes are taken to be TOP, BOTTOM, LEFT and RIGHT margins. If any one is
        ' missing, GetNamedItem returns Nothing and reading InnerText raises an exception.
        If node.Attributes.Count = 4 Then
            tAbst = Integer.Parse(node.Attributes.GetNamedItem("TOP").InnerText)
            bAbst = Integer.Parse(node.Attributes.GetNamedItem("BOTTOM").InnerText)
            lAbst = Integer.Parse(node.Attributes.GetNamedItem("LEFT").InnerText)
            rAbst = Integer.Parse(node.Attributes.GetNamedItem("RIGHT").InnerText)
            TextControlAllgemeineRoutinenOberklasse.ZellenRaender(tAbst, bAbst, lAbst, rAbst, curCell)
        End If

        ' Five attributes mean the four margins plus either VA or ALIGNMENT, with VA taking
        ' precedence as above.
        If node.Attributes.Count = 5 Then
            tAbst = Integer.Parse(node.Attributes.GetNamedItem("TOP").InnerText)
            bAbst = Integer.Parse(node.Attributes.GetNamedItem("BOTTOM").InnerText)
            lAbst = Integer.Parse(node.Attributes.GetNamedItem("LEFT").InnerText)
            rAbst = Integer.Parse(node.Attributes.GetNamedItem("RIGHT").InnerText)
            TextControlAllgemeineRoutinenOberklasse.ZellenRaender(tAbst, bAbst, lAbst, rAbst, curCell)
            If Not node.Attributes.GetNamedItem("VA") Is Nothing Then
                vertAusrichtung = node.Attributes.GetNamedItem("VA").InnerText
                If vertAusrichtung.Equals("B") Then
                    TextControlAllgemeineRoutinenOberklasse.VerticalAlignment(TXTextControl.VerticalAlignment.Bottom, curCell)
                ElseIf vertAusrichtung.Equals("C") Then
                    TextControlAllgemeineRoutinenOberklasse.VerticalAlignment(TXTextControl.VerticalAlignment.Center, curCell)

                ElseIf vertAusrichtung.Equals("T") Then
                    TextControlAllgemeineRoutinenOberklasse.VerticalAlignment(TXTextControl.VerticalAlignment.Top, curCell)
                End If
            ElseIf Not node.Attributes.GetNamedItem("ALIGNMENT") Is Nothing Then
                alignment = node.Attributes.GetNamedItem("ALIGNMENT").InnerText
                If alignment.Equals("L") Then
                    TextControlAllgemeineRoutinenServer.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Left, curCell, TextControlObj)
                ElseIf alignment.Equals("C") Then
                    TextControlAllgemeineRoutinenServer.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Center, curCell, TextControlObj)
                ElseIf alignment.Equals("R") Then
                    TextControlAllgemeineRoutinenServer.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Right, curCell, TextControlObj)
                ElseIf alignment.Equals("J") Then
                    TextControlAllgemeineRoutinenServer.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Justify, curCell, TextControlObj)
                End If
            End If
        End If
        ' Six attributes are handled like five. The sixth attribute is not read unless it is VA or
        ' ALIGNMENT.
        If node.Attributes.Count = 6 Then
            rAbst = Integer.Parse(node.Attributes.GetNamedItem("TOP").InnerText)
            tAbst = Integer.Parse(node.Attributes.GetNamedItem("BOTTOM").InnerText)
            bAbst = Integer.Parse(node.Attributes.GetNamedItem("LEFT").InnerText)
            lAbst = Integer.Parse(node.Attributes.GetNamedItem("RIGHT").InnerText)
            ' Despite the variable names, the values still reach ZellenRaender in TOP, BOTTOM,
            ' LEFT, RIGHT order, the same order as in the four-attribute case.
            TextControlAllgemeineRoutinenOberklasse.ZellenRaender(rAbst, tAbst, bAbst, lAbst, curCell)
            If Not node.Attributes.GetNamedItem("VA") Is Nothing Then
                vertAusrichtung = node.Attributes.GetNamedItem("VA").InnerText
                If vertAusrichtung.Equals("B") Then
                    TextControlAllgemeineRoutinenOberklasse.VerticalAlignment(TXTextControl.VerticalAlignment.Bottom, curCell)
                ElseIf vertAusrichtung.Equals("C") Then
                    TextControlAllgemeineRoutinenOberklasse.VerticalAlignment(TXTextControl.VerticalAlignment.Center, curCell)

                ElseIf vertAusrichtung.Equals("T") Then
                    TextControlAllgemeineRoutinenOberklasse.VerticalAlignment(TXTextControl.VerticalAlignment.Top, curCell)
                End If
            ElseIf Not node.Attributes.GetNamedItem("ALIGNMENT") Is Nothing Then
                alignment = node.Attributes.GetNamedItem("ALIGNMENT").InnerText
                If alignment.Equals("L") Then
                    TextControlAllgemeineRoutinenServer.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Left, curCell, TextControlObj)
                ElseIf alignment.Equals("C") Then
                    TextControlAllgemeineRoutinenServer.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Center, curCell, TextControlObj)
                ElseIf alignment.Equals("R") Then
                    TextControlAllgemeineRoutinenServer.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Right, curCell, TextControlObj)
                ElseIf alignment.Equals("J") Then
                    TextControlAllgemeineRoutinenServer.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Justify, curCell, TextControlObj)
                End If
            End If
        End If

    End Sub


    ''' <summary>
    ''' Builds an image from the PIC attributes and inserts it at the cursor. Attributes are read by
    ''' position: 0 PATH, 1 NAME or VARIABLENAME, 2 SCALE, 3 ALIGN, and optionally 4 ENDUNG. If the
    ''' first attribute is not PATH, nothing is inserted. Positions 1 to 3 must exist, because their
    ''' names are read without a check.
    ''' </summary>
    Protected Overrides Sub behandlePIC(ByVal node As XmlNode)
        Dim afterPath As String
        Dim nachName As String
        Dim vorName As String
        Dim nachEndung As String
        Dim vorEndung As String
        Dim newImage As TXTextControl.Image
        Dim skalierungProzent As Single = 100
        Dim alignment As String

        ' Only the first attribute's name is checked to decide whether a picture is inserted at
        ' all.
        If node.Attributes.Item(0).Name.Equals("PATH") Then

            afterPath = ""
            nachName = ""
            ' This resets the scale from its declared 100 to a factor of 1, so that a PIC without
            ' SCALE keeps the image at full size.
            skalierungProzent = 1
            alignment = "L"

            afterPath = node.Attributes.Item(0).Value

            ' The literal values "MyPath" and "AnyPath" are replaced by the base class members of
            ' the same names. Any other value is used as the directory prefix as given and is
            ' concatenated directly with the file name.
            If afterPath.Equals("MyPath") Then
                afterPath = MyPath
            End If

            If afterPath.Equals("AnyPath") Then
                afterPath = AnyPath
            End If
            ' NAME gives a file name with a fixed four-character extension. With a SessionId, it
            ' is inserted before that extension: "logo.bmp" with session "abc" becomes
            ' "logo_abc.bmp". Names shorter than four characters cannot be split this way.
            If node.Attributes.Item(1).Name.Equals("NAME") Then
                vorName = node.Attributes.Item(1).Value
                If Not SessionId Is Nothing Then
                    vorEndung = vorName.Substring(0, vorName.Length - 4)
                    nachEndung = vorName.Substring(vorName.Length - 4)
                    nachName = vorEndung + "_" + SessionId + nachEndung
                Else
                    nachName = node.Attributes.Item(1).Value
                End If

            ElseIf node.Attributes.Item(1).Name.Equals("VARIABLENAME") Then


                ' VARIABLENAME is resolved through VariableValueForOutput. The file name becomes
                ' "pic" + value, plus "_" + SessionId when one is set. Example: value "7" and
                ' session "abc" give "pic7_abc".
                Dim variable As String = TextControlAllgemeineRoutinenOberklasse.VariableValueForOutput(node.Attributes.Item(1).Value)

                If Not SessionId Is Nothing Then
                    nachName = "pic" + variable + "_" + SessionId
                Else
                    nachName = "pic" + variable
                End If
                ' The Nothing check lets a fifth attribute be optional. When it is ENDUNG, its
                ' value is appended as given, including any dot.
                If Not node.Attributes.Item(4) Is Nothing AndAlso node.Attributes.Item(4).Name.Equals("ENDUNG") Then
                    nachName = nachName + node.Attributes.Item(4).Value
                Else
                    ' Without ENDUNG, ".bmp" is appended, so "pic7" becomes "pic7.bmp".
                    nachName = nachName + ".bmp"
                End If
            End If
            If node.Attributes.Item(2).Name.Equals("SCALE") Then

                ' SCALE is a percentage turned into a factor: "150" gives 1.5 and "50" gives
                ' 0.5. Without SCALE the value stays at 1. CDbl parses with the current
                ' culture.
                skalierungProzent = CSng(CDbl(node.Attributes.Item(2).Value) / 100)
            End If

            ' When the fourth attribute is not ALIGN, the alignment stays "L" from the reset
            ' above.
            If node.Attributes.Item(3).Name.Equals("ALIGN") Then
                alignment = node.Attributes.Item(3).Value.ToString()

            End If
            newImage = New TXTextControl.Image
            ' The full path is simply the directory prefix followed by the file name, with no
            ' separator added.
            TextControlAllgemeineRoutinenOberklasse.BildNameSetzen(afterPath + nachName, newImage)
            TextControlAllgemeineRoutinenOberklasse.BildSkalieren(skalierungProzent, newImage)
            newImage.SaveMode = CType(1, TXTextControl.ImageSaveMode)

            ' If the scaled image does not fit in the space left on the page, a page break goes
            ' first, so the image starts on a new page instead of being cut off.
            If Not TextControlAllgemeineRoutinenServer.passtBildAufSeite(TextControlObj, newImage) Then
                TextControlAllgemeineRoutinenServer.Seitenumbruch(TextControlObj)
            End If

            ' Only L, R, C and J insert the image; any other ALIGN value means no image is
            ' inserted.
            If alignment.Equals("L") Then
                TextControlAllgemeineRoutinenServer.BildEinfuegen(newImage, TXTextControl.HorizontalAlignment.Left, TextControlObj)

            ElseIf alignment.Equals("R") Then
                TextControlAllgemeineRoutinenServer.BildEinfuegen(newImage, TXTextControl.HorizontalAlignment.Right, TextControlObj)

            ElseIf alignment.Equals("C") Then
                TextControlAllgemeineRoutinenServer.BildEinfuegen(newImage, TXTextControl.HorizontalAlignment.Center, TextControlObj)

            ElseIf alignment.Equals("J") Then

                TextControlAllgemeineRoutinenServer.BildEinfuegen(newImage, TXTextControl.HorizontalAlignment.Justify, TextControlObj)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Cell version of PIC. The file name, scale and alignment are worked out in the same way as in
    ''' the plain overload. There is no page-fit check, and the cursor is placed at the end of the
    ''' given cell before and after the insert.
    ''' </summary>
    Protected Overrides Sub behandlePIC(ByVal node As XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal column As Integer)
        Dim afterPath As String
        Dim nachName As String
        Dim vorName As String
        Dim nachEndung As String
        Dim vorEndung As String
        Dim newImage As TXTextControl.Image
        Dim skalierungProzent As Single = 100
        Dim alignment As String

        If node.Attributes.Item(0).Name.Equals("PATH") Then

            afterPath = ""
            nachName = ""
            skalierungProzent = 1
            alignment = "L"

            afterPath = node.Attributes.Item(0).Value

            If afterPath.Equals("MyPath") Then
                afterPath = MyPath
            End If

            If afterPath.Equals("AnyPath") Then
                afterPath = AnyPath
            End If
            If node.Attributes.Item(1).Name.Equals("NAME") Then
                vorName = node.Attributes.Item(1).Value
                If Not SessionId Is Nothing Then
                    vorEndung = vorName.Substring(0, vorName.Length - 4)
                    nachEndung = vorName.Substring(vorName.Length - 4)
                    nachName = vorEndung + "_" + SessionId + nachEndung
                Else
                    nachName = node.Attributes.Item(1).Value
                End If

            ElseIf node.Attributes.Item(1).Name.Equals("VARIABLENAME") Then


                Dim variable As String = TextControlAllgemeineRoutinenOberklasse.VariableValueForOutput(node.Attributes.Item(1).Value)

                If Not SessionId Is Nothing Then
                    nachName = "pic" + variable + "_" + SessionId
                Else
                    nachName = "pic" + variable
                End If
                If Not node.Attributes.Item(4) Is Nothing AndAlso node.Attributes.Item(4).Name.Equals("ENDUNG") Then
                    nachName = nachName + node.Attributes.Item(4).Value
                Else
                    nachName = nachName + ".bmp"
                End If
            End If
            If node.Attributes.Item(2).Name.Equals("SCALE") Then

                ' The same percentage-to-factor conversion as in the plain overload: "200" gives
                ' 2.0.
                skalierungProzent = CSng(CDbl(node.Attributes.Item(2).Value) / 100)
            End If

            If node.Attributes.Item(3).Name.Equals("ALIGN") Then
                alignment = node.Attributes.Item(3).Value.ToString()

            End If
            newImage = New TXTextControl.Image
            TextControlAllgemeineRoutinenOberklasse.BildNameSetzen(afterPath + nachName, newImage)
            TextControlAllgemeineRoutinenOberklasse.BildSkalieren(skalierungProzent, newImage)
            newImage.SaveMode = CType(1, TXTextControl.ImageSaveMode)

            ' The image is inserted at the cursor, so it must be at the end of the target cell
            ' first; otherwise the image would land wherever the previous handler left the cursor.
            Dim zelle As TableCell = curTable.Cells.GetItem(row, column)
            TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(zelle, TextControlObj)

            If alignment.Equals("L") Then
                TextControlAllgemeineRoutinenServer.BildEinfuegen(newImage, TXTextControl.HorizontalAlignment.Left, TextControlObj)

            ElseIf alignment.Equals("R") Then
                TextControlAllgemeineRoutinenServer.BildEinfuegen(newImage, TXTextControl.HorizontalAlignment.Right, TextControlObj)

            ElseIf alignment.Equals("C") Then
                TextControlAllgemeineRoutinenServer.BildEinfuegen(newImage, TXTextControl.HorizontalAlignment.Center, TextControlObj)

            ElseIf alignment.Equals("J") Then

                TextControlAllgemeineRoutinenServer.BildEinfuegen(newImage, TXTextControl.HorizontalAlignment.Justify, TextControlObj)
            End If

            ' The cell is fetched again and the cursor is returned to its end, so that the next
            ' sibling in behandleCELL continues after the image.
            zelle = curTable.Cells.GetItem(row, column)
            TextControlAllgemeineRoutinenServer.KursorAmEndeDerZelle(zelle, TextControlObj)
        End If

    End Sub

End Class
