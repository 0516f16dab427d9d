' Renders an XML document into a TX Text Control. behandleRoot walks each DOC element under the
' document's first node and hands every child to the inherited behandle dispatcher; the
' per-element handlers overridden here cover paragraphs, fonts, lines, text pieces, tables, cells
' and pictures. All of them write at the control's current cursor or selection, so the order of
' calls is the order of the output, and each step must leave the cursor where the next one expects
' it. Table content uses overloads that take the table, row and column: the first child of a cell
' goes through such an overload, while later children use the plain handler followed by
' KursorAmEndeDerZelle, which puts the cursor back at the end of that cell. Text elements,
' variables and formulas go through one helper instance that carries the database connection and
' language; the other helpers are called through their class names.
Imports TXTextControl
Imports AllgemeineRoutinen
Imports System.Xml
Imports MyDBCom

''' <summary>
''' XmlDoc, TabID, MyPath and AnyPath are not declared in this class, so they come from the base
''' class or the imported modules. The overloaded behandle methods here replace the base versions
''' for plain text and for table cells.
''' </summary>
Public Class XmlZuTextControlClient
    Inherits XmlZuTextControlOberklasse


    ''' <summary>
    ''' Target control for all output. Every insert and formatting call below acts on its current
    ''' selection or cursor position, so a helper that moves the cursor changes where the next call
    ''' writes.
    ''' </summary>
    Private _textControl As TextControl
    ''' <summary>
    ''' Helper instance that carries the connection and language setting. Only the text element,
    ''' variable and formula insertions are made through it; every other helper is called as a
    ''' Shared member of its class.
    ''' </summary>
    Private _textControlAllgemeineRoutinenObj As TextControlAllgemeineRoutinenClient

    ''' <summary>
    ''' Konstruktor
    ''' </summary>
    ''' <param name="tc">TextControl, in den der Text geschrieben werden soll</param>
    ''' <param name="path">Pfad, an dem die XML-Datei liegt</param>
    Public Sub New(ByVal tc As TextControl, ByVal path As String, ByVal CurDBConnect As DBCommands, ByVal Sprache As Spracheinstellungen)
        ' The path and connection go to the base constructor. The helper instance is built here
        ' and given the same connection plus the language, and it has to be in place before
        ' behandleRoot runs, because the TXTID, VAR and FORMEL handlers use it.
        MyBase.New(path, CurDBConnect)
        _textControl = tc
        _textControlAllgemeineRoutinenObj = New TextControlAllgemeineRoutinenClient
        _textControlAllgemeineRoutinenObj.CurDBConnect = CurDBConnect
        _textControlAllgemeineRoutinenObj.Sprache = Sprache
    End Sub


    ''' <summary>
    ''' Konstruktor
    ''' </summary>
    ''' <param name="tc">TextControl, in den der Text geschrieben werden soll</param>
    ''' <param name="text">Dokument als String, das behandelt werden soll</param>
    Sub New(ByVal tc As TextControl, ByVal text As String, ByVal beliebig As Integer, ByVal CurDBConnect As DBCommands, ByVal Sprache As Spracheinstellungen)
        ' Same as the path constructor, except that the document arrives as a string. The extra
        ' Integer beliebig is only handed on; its presence selects the base overload taking text,
        ' an Integer and the connection instead of a path.
        MyBase.New(text, beliebig, CurDBConnect)
        _textControl = tc
        _textControlAllgemeineRoutinenObj = New TextControlAllgemeineRoutinenClient
        _textControlAllgemeineRoutinenObj.CurDBConnect = CurDBConnect
        _textControlAllgemeineRoutinenObj.Sprache = Sprache
    End Sub


    ''' <summary>
    ''' Returns the control passed to the constructor. The overrides write through this property, so
    ''' after behandleRoot the caller finds the rendered result in this object.
    ''' </summary>
    Public ReadOnly Property TextControlObj() As TextControl
        Get
            Return _textControl
        End Get

    End Property


    ''' <summary>
    ''' Exposes the helper instance, so callers can reach the same connection and language settings
    ''' that were used for rendering.
    ''' </summary>
    Public ReadOnly Property TextControlAllgemeineRoutinenObj() As TextControlAllgemeineRoutinenClient
        Get
            Return _textControlAllgemeineRoutinenObj
        End Get

    End Property


    ''' <summary>
    ''' Geht durch den ROOT Knoten von XmlDoc und behandelt alle dort befindlichen Knoten
    ''' </summary>
    Public Sub behandleRoot()
        Dim i, Count As Integer

        ' Reads the children of XmlDoc.FirstChild, so the root element must be the document's
        ' first node. If an XML declaration or a comment comes first, FirstChild is that node, its
        ' child list is empty, and no DOC is rendered.
        Count = XmlDoc.FirstChild.ChildNodes.Count

        ' Children are visited in document order, and each DOC is rendered completely before the
        ' next one starts.
        For i = 0 To Count - 1
            ' Any child whose name is not exactly DOC is skipped, including whitespace or comment
            ' nodes, because the comparison is case-sensitive.
            If XmlDoc.FirstChild.ChildNodes.Item(i).Name.Equals("DOC") Then
                behandleDOC(XmlDoc.FirstChild.ChildNodes.Item(i))
            End If

        Next

    End Sub


    Private Sub behandleDOC(ByVal node As Xml.XmlNode)

        Dim i, count As Integer

        count = node.ChildNodes.Count
        For i = 0 To count - 1

            ' Every child of the DOC goes to the inherited dispatcher in document order; unlike
            ' LINE or CELL, there is no name filter here.
            behandle(node.ChildNodes.Item(i))

        Next

        ' After the last child, setEinzug is called with 0 for the control, so each DOC ends with
        ' that setting at 0 before the next DOC begins.
        TextControlAllgemeineRoutinenClient.setEinzug(TextControlObj, 0)

    End Sub


    Protected Overrides Sub behandlePARA(ByVal node As System.Xml.XmlNode)

        Dim i, count, aktSeite, aktPosition, neueSeite As Integer


        ' Page and text position are read before any child writes, so they mark where this
        ' paragraph starts.
        aktSeite = TextControlAllgemeineRoutinenClient.getAktuelleSeite(TextControlObj)

        aktPosition = TextControlAllgemeineRoutinenClient.getAktuelleTextPosition(TextControlObj)

        count = node.ChildNodes.Count
        For i = 0 To count - 1

            behandle(node.ChildNodes.Item(i))
        Next

        ' The page is read again after all children have been written; a larger number means the
        ' paragraph's text ran onto a later page.
        neueSeite = TextControlAllgemeineRoutinenClient.getAktuelleSeite(TextControlObj)


        ' Example: the start is recorded on page 2 at position 501 and the children end on page 3.
        ' The cursor is then set to 500 with an empty selection, and a page break and a minimal
        ' line break are inserted there, so the paragraph starts after the break. A paragraph that
        ' stays on its start page is left untouched.
        If (neueSeite > aktSeite) Then
            ' Select with length 0 only moves the cursor, here to one position before the recorded
            ' start, so the break lands in front of the paragraph and no text is replaced.
            TextControlObj.Select(aktPosition - 1, 0)
            ' The page break is inserted first and the minimal line break after it, both at the
            ' moved cursor.
            TextControlAllgemeineRoutinenClient.Seitenumbruch(TextControlObj)
            TextControlAllgemeineRoutinenClient.ZeilenumbruchMinimal(TextControlObj)


        End If


    End Sub


    ''' <summary>
    ''' behandelt die Elemente vom Typ FONT eines nicht tabulierten Textes
    ''' </summary>
    ''' <param name="node">der aktuelle XML-KNoten</param>
    Protected Overrides Sub behandleFONT(ByVal node As Xml.XmlNode)

        ' Formatting applies to the control's current selection or insertion point, in the order
        ' name, size, bold, italic, underline. SIZE, NAME and BOLD must be present: GetNamedItem
        ' returns Nothing for a missing attribute, and reading its InnerText then throws. SIZE
        ' must be a whole number of points and is converted by PointToTwip; a value such as 10.5
        ' makes Integer.Parse throw.
        Dim Schriftgroesse As Integer
        Dim Schriftname As String
        Dim Fett As Boolean
        Dim Unterstrichen, Kursiv As Boolean

        'Attribute des XML-Kontens wird ausgelesen und das TextControl wird mit Attributen versorgt
        Schriftgroesse = AllgemeineRoutinenClass.PointToTwip(Integer.Parse(node.Attributes.GetNamedItem("SIZE").InnerText))
        Schriftname = node.Attributes.GetNamedItem("NAME").InnerText
        TextControlAllgemeineRoutinenClient.Schriftname(Schriftname, TextControlObj)
        TextControlAllgemeineRoutinenClient.Schriftgroesse(Schriftgroesse, TextControlObj)
        ' Boolean.Parse accepts True or False in any letter case, ignoring surrounding blanks, and
        ' throws on anything else, such as 1 or yes.
        Fett = Boolean.Parse(node.Attributes.GetNamedItem("BOLD").InnerText)
        TextControlAllgemeineRoutinenClient.TextFett(Fett, TextControlObj)
        ' ITALIC and UNDERLINE may be missing. False is then still passed to the helper, so the
        ' style from an earlier FONT is not simply kept.
        If Not node.Attributes.GetNamedItem("ITALIC") Is Nothing Then   'Abfrage, damit ältere Datenbestände auch funktionieren
            Kursiv = Boolean.Parse(node.Attributes.GetNamedItem("ITALIC").InnerText)
        Else                                                            'default= false
            Kursiv = False
        End If
        TextControlAllgemeineRoutinenClient.TextKursiv(Kursiv, TextControlObj)
        If Not node.Attributes.GetNamedItem("UNDERLINE") Is Nothing Then    'Abfrage, damit ältere Datenbestände auch funktionieren
            Unterstrichen = Boolean.Parse(node.Attributes.GetNamedItem("UNDERLINE").InnerText)
        Else                                                                'default= false
            Unterstrichen = False
        End If
        TextControlAllgemeineRoutinenClient.TextUnterstrichen(Unterstrichen, TextControlObj)

    End Sub

    ''' <summary>
    ''' behandelt die Elemente vom Typ FONT (bzw. derer tabellenzelle)
    ''' </summary>
    ''' <param name="node">der aktuelle XML-Knoten</param>
    ''' <param name="curTable">die aktuelle Tabelle</param>
    Protected Overloads Overrides Sub behandleFONT(ByVal node As Xml.XmlNode, ByRef curTable As Table)

        Dim Schriftgroesse As Integer
        Dim Schriftname As String
        Dim Fett As Boolean
        Dim Unterstrichen, Kursiv As Boolean

        ' The whole table is selected first, so name, size and styles apply to every cell of
        ' curTable. behandleTAB uses this overload for a FONT that is the first child of a TAB,
        ' before any column or row is handled.
        TextControlAllgemeineRoutinenOberklasse.TabelleSelektieren(curTable)
        'Attribute des XML-Kontens wird ausgelesen und das TextControl wird mit Attributen versorgt
        Schriftgroesse = AllgemeineRoutinenClass.PointToTwip(Integer.Parse(node.Attributes.GetNamedItem("SIZE").InnerText))
        Schriftname = node.Attributes.GetNamedItem("NAME").InnerText
        TextControlAllgemeineRoutinenClient.Schriftname(Schriftname, TextControlObj)
        TextControlAllgemeineRoutinenClient.Schriftgroesse(Schriftgroesse, TextControlObj)
        Fett = Boolean.Parse(node.Attributes.GetNamedItem("BOLD").InnerText)
        TextControlAllgemeineRoutinenClient.TextFett(Fett, TextControlObj)
        If Not node.Attributes.GetNamedItem("ITALIC") Is Nothing Then   'Abfrage, damit ältere Datenbestände auch funktionieren
            Kursiv = Boolean.Parse(node.Attributes.GetNamedItem("ITALIC").InnerText)
        Else                                                            'default= false
            Kursiv = False
        End If
        TextControlAllgemeineRoutinenClient.TextKursiv(Kursiv, TextControlObj)
        If Not node.Attributes.GetNamedItem("UNDERLINE") Is Nothing Then    'Abfrage, damit ältere Datenbestände auch funktionieren
            Unterstrichen = Boolean.Parse(node.Attributes.GetNamedItem("UNDERLINE").InnerText)
        Else                                                                'default= false
            Unterstrichen = False
        End If
        TextControlAllgemeineRoutinenClient.TextUnterstrichen(Unterstrichen, TextControlObj)

    End Sub


    ''' <summary>
    ''' behandelt die Elemente vom Typ FONT am Anfang einer Tabellenzeile
    ''' </summary>
    ''' <param name="node">der aktuelle XML-Knoten</param>
    ''' <param name="curTable">die aktuelle Tabelle</param>
    ''' <param name="row">die aktuelle Tabellenzeile</param>
    Protected Overloads Overrides Sub behandleFONT(ByVal node As Xml.XmlNode, ByRef curTable As Table, ByVal row As Integer)

        Dim Schriftgroesse As Integer
        Dim Schriftname As String
        Dim Fett As Boolean
        Dim Unterstrichen, Kursiv As Boolean

        ' Only row `row` of curTable is selected before the attributes are applied. Otherwise this
        ' matches the plain FONT handler, including which attributes are required and the False
        ' default for the optional styles.
        TextControlAllgemeineRoutinenOberklasse.TabellenZeileSelektieren(row, curTable)
        'Attribute des XML-Kontens wird ausgelesen und das TextControl wird mit Attributen versorgt
        Schriftgroesse = AllgemeineRoutinenClass.PointToTwip(Integer.Parse(node.Attributes.GetNamedItem("SIZE").InnerText))
        Schriftname = node.Attributes.GetNamedItem("NAME").InnerText
        TextControlAllgemeineRoutinenClient.Schriftname(Schriftname, TextControlObj)
        TextControlAllgemeineRoutinenClient.Schriftgroesse(Schriftgroesse, TextControlObj)
        Fett = Boolean.Parse(node.Attributes.GetNamedItem("BOLD").InnerText)
        TextControlAllgemeineRoutinenClient.TextFett(Fett, TextControlObj)
        If Not node.Attributes.GetNamedItem("ITALIC") Is Nothing Then   'Abfrage, damit ältere Datenbestände auch funktionieren
            Kursiv = Boolean.Parse(node.Attributes.GetNamedItem("ITALIC").InnerText)
        Else                                                            'default= false
            Kursiv = False
        End If
        TextControlAllgemeineRoutinenClient.TextKursiv(Kursiv, TextControlObj)
        If Not node.Attributes.GetNamedItem("UNDERLINE") Is Nothing Then    'Abfrage, damit ältere Datenbestände auch funktionieren
            Unterstrichen = Boolean.Parse(node.Attributes.GetNamedItem("UNDERLINE").InnerText)
        Else                                                                'default= false
            Unterstrichen = False
        End If
        TextControlAllgemeineRoutinenClient.TextUnterstrichen(Unterstrichen, TextControlObj)

    End Sub


    ''' <summary>
    ''' behandelt die Elemente vom Typ FONT
    ''' </summary>
    ''' <param name="node">der aktuelle Xml-Knoten</param>
    ''' <param name="curTable">die aktuelle Tabelle</param>
    ''' <param name="row">die aktuelle Zeile</param>
    ''' <param name="col">die aktuelle Spalte</param>
    Protected Overloads Overrides Sub behandleFONT(ByVal node As Xml.XmlNode, ByRef curTable As Table, ByVal row As Integer, ByVal col As Integer)

        Dim Schriftgroesse As Integer
        Dim Schriftname As String
        Dim Fett As Boolean
        Dim Unterstrichen, Kursiv As Boolean


        ' Selects the single cell at row and col, so the font affects only that cell. behandleCELL
        ' calls this when a cell's first child is FONT, before any content is written into the
        ' cell.
        TextControlAllgemeineRoutinenOberklasse.TabellenZelleSelektieren(row, col, curTable)
        'Attribute des XML-Kontens wird ausgelesen und das TextControl wird mit Attributen versorgt
        Schriftgroesse = AllgemeineRoutinenClass.PointToTwip(Integer.Parse(node.Attributes.GetNamedItem("SIZE").InnerText))
        Schriftname = node.Attributes.GetNamedItem("NAME").InnerText
        TextControlAllgemeineRoutinenClient.Schriftname(Schriftname, TextControlObj)
        TextControlAllgemeineRoutinenClient.Schriftgroesse(Schriftgroesse, TextControlObj)
        Fett = Boolean.Parse(node.Attributes.GetNamedItem("BOLD").InnerText)
        TextControlAllgemeineRoutinenClient.TextFett(Fett, TextControlObj)
        If Not node.Attributes.GetNamedItem("ITALIC") Is Nothing Then   'Abfrage, damit ältere Datenbestände auch funktionieren
            Kursiv = Boolean.Parse(node.Attributes.GetNamedItem("ITALIC").InnerText)
        Else                                                            'default= false
            Kursiv = False
        End If
        TextControlAllgemeineRoutinenClient.TextKursiv(Kursiv, TextControlObj)
        If Not node.Attributes.GetNamedItem("UNDERLINE") Is Nothing Then    'Abfrage, damit ältere Datenbestände auch funktionieren
            Unterstrichen = Boolean.Parse(node.Attributes.GetNamedItem("UNDERLINE").InnerText)
        Else                                                                'default= false
            Unterstrichen = False
        End If
        TextControlAllgemeineRoutinenClient.TextUnterstrichen(Unterstrichen, TextControlObj)

    End Sub


    ''' <summary>
    ''' bihandelt die Elemente vom Typ MINLINE
    ''' </summary>
    ''' <param name="node">der aktuelle Knoten</param>
    Protected Overrides Sub behandleMINLINE(ByVal node As System.Xml.XmlNode)

        ' Inserts a minimal line break at the cursor; the element's content and attributes are not
        ' read.
        TextControlAllgemeineRoutinenClient.ZeilenumbruchMinimal(TextControlObj)


    End Sub


    Protected Overrides Sub behandleFIXLH(ByVal node As System.Xml.XmlNode)

        Dim ZeilenHöhe, FontSize As Integer

        ' The font size of the current selection is the base, so the result depends on the FONT
        ' applied before this element.
        FontSize = TextControlObj.Selection.FontSize

        ' Line spacing is font size × 1.2 × the factor in the element text, which passes through
        ' PunktInKommaOrPunkt before Double.Parse reads it with the current culture. Example:
        ' FontSize 240 and text 1.5 give 240 × 1.2 × 1.5 = 432. CInt rounds exact halves to the
        ' even number.
        ZeilenHöhe = CInt(FontSize * 1.2 * Double.Parse(AllgemeineRoutinenClass.PunktInKommaOrPunkt(node.InnerText)))
        TextControlAllgemeineRoutinenClient.AbstandZwischenZeilen(ZeilenHöhe, TextControlObj)

    End Sub


    Protected Overrides Sub behandleNEWPAGE(ByVal node As System.Xml.XmlNode)

        ' Inserts a page break at the cursor unconditionally, unlike the page check in
        ' behandlePARA; the element's content is not read.
        TextControlAllgemeineRoutinenClient.Seitenumbruch(TextControlObj)

    End Sub


    ''' <summary>
    ''' behandelt die Elemente vom Typ LINE
    ''' </summary>
    ''' <param name="node">der aktuelle Xml-Knoten</param>
    Protected Overrides Sub behandleLINE(ByVal node As System.Xml.XmlNode)

        Dim i, count As Integer

        ' The line break is inserted before the children, so a LINE starts a new line rather than
        ' ending one. An empty LINE yields just the break.
        TextControlAllgemeineRoutinenClient.Zeilenumbruch(TextControlObj)
        If node.HasChildNodes = True Then
            count = node.ChildNodes.Count
            For i = 0 To count - 1

                ' Children are dispatched by exact name. Any other name, such as FORM, IF or TAB,
                ' is skipped without output, and so are text nodes, whose name is #text.
                If node.ChildNodes.Item(i).Name.Equals("TXTID") Then
                    behandleTXTID(node.ChildNodes.Item(i))
                ElseIf node.ChildNodes.Item(i).Name.Equals("VAR") Then
                    behandleVAR(node.ChildNodes.Item(i))

                ElseIf node.ChildNodes.Item(i).Name.Equals("TEXT") Then
                    behandleTEXT(node.ChildNodes.Item(i))

                ElseIf node.ChildNodes.Item(i).Name.Equals("PIC") Then
                    behandlePIC(node.ChildNodes.Item(i))

                ElseIf node.ChildNodes.Item(i).Name.Equals("SYM") Then
                    behandleSYM(node.ChildNodes.Item(i))

                ElseIf node.ChildNodes.Item(i).Name.Equals("TIEF") Then
                    behandleTIEF(node.ChildNodes.Item(i))

                ElseIf node.ChildNodes.Item(i).Name.Equals("HOCH") Then
                    behandleHOCH(node.ChildNodes.Item(i))

                ElseIf node.ChildNodes.Item(i).Name.Equals("FONT") Then
                    ' A FONT child changes formatting from the cursor on, so it affects the
                    ' children after it in this line and is not reset when the line ends.
                    behandleFONT(node.ChildNodes.Item(i))

                ElseIf node.ChildNodes.Item(i).Name.Equals("KPOT") Then
                    behandleKPOT(node.ChildNodes.Item(i))
                ElseIf node.ChildNodes.Item(i).Name.Equals("KLAMM") Then
                    behandleKLAMM(node.ChildNodes.Item(i))
                ElseIf node.ChildNodes.Item(i).Name.Equals("BRUCH") Then
                    behandleBRUCH(node.ChildNodes.Item(i))
                ElseIf node.ChildNodes.Item(i).Name.Equals("NENNER") Then
                    behandleNENNER(node.ChildNodes.Item(i))


                End If

            Next
        End If
    End Sub


    ''' <summary>
    ''' behandelt die Elemente vom Typ Text
    ''' </summary>
    ''' <param name="node">Der aktulle Knoten</param>
    Protected Overrides Sub behandleTEXT(ByVal node As System.Xml.XmlNode)

        Dim Text As String


        ' The text comes from the first attribute by position, whatever its name. A TEXT element
        ' with no attribute makes Item(0) return Nothing, and the InnerText read then throws.
        Text = node.Attributes.Item(0).InnerText
        TextControlAllgemeineRoutinenClient.TextEinfuegen(Text, TextControlObj)

    End Sub


    ''' <summary>
    ''' behandelt die Elemente vom Typ Text (bzw. deren Tabellenzelle)
    ''' </summary>
    ''' <param name="node">der aktuelle Knoten</param>
    ''' <param name="row">die aktuelle Zeile der Tabelle</param>
    ''' <param name="col">die aktuelle Spalte der Tabelle</param>
    Protected Overloads Overrides Sub behandleTEXT(ByVal node As System.Xml.XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal col As Integer)

        Dim Text As String

        Text = node.Attributes.Item(0).InnerText
        ' Inserts into the cell at row and col of curTable. The cursor is then put at the end of
        ' that cell, so a following sibling written with a plain handler continues after this text
        ' inside the cell.
        TextControlAllgemeineRoutinenClient.TextInTabellenZelleEinfuegen(Text, row, col, curTable, TextControlObj)

        TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(curTable.Cells.GetItem(row, col), TextControlObj)

    End Sub

    ''' <summary>
    ''' behandelt die Elemente vom Typ TXTID
    ''' </summary>
    ''' <param name="node">der aktuelle Kontext</param>
    Protected Overrides Sub behandleTXTID(ByVal node As XmlNode)

        Dim Ausgabe As String

        Ausgabe = node.InnerText
        ' The element text is passed unchanged to the helper instance, which holds the connection
        ' and language set by the constructor.
        TextControlAllgemeineRoutinenObj.TextElementEinfuegen(Ausgabe, TextControlObj)

    End Sub


    ''' <summary>
    ''' hbehandelt die Elemente vom Typ TXTID (bzw. deren Tabellenzelle)
    ''' </summary>
    ''' <param name="node">der aktuelle Knoten</param>
    ''' <param name="row">die aktuelle Zeile der Tabelle</param>
    ''' <param name="col">die aktuelle Spalte der Tabelle</param>
    Protected Overloads Overrides Sub behandleTXTID(ByVal node As XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal col As Integer)

        Dim Ausgabe As String

        Ausgabe = node.InnerText
        ' Cell-aware insertion by row and col, followed by moving the cursor to the cell's end, as
        ' in the other cell-aware handlers.
        TextControlAllgemeineRoutinenObj.TextElementInTabellenZelleEinfuegen(Ausgabe, row, col, curTable, TextControlObj)

        TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(curTable.Cells.GetItem(row, col), TextControlObj)

    End Sub

    Protected Overrides Sub behandleVAR(ByVal node As System.Xml.XmlNode)

        ' The VAR text goes to the helper instance, which inserts it at the cursor.
        TextControlAllgemeineRoutinenObj.VariableEinfuegen(node.InnerText, TextControlObj)


    End Sub

    Protected Overloads Overrides Sub behandleVAR(ByVal node As XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal col As Integer)

        ' Inserts the variable into the cell at row and col of curTable, then leaves the cursor at
        ' that cell's end.
        TextControlAllgemeineRoutinenObj.VariableInTabellenZelleEinfuegen(node.InnerText, row, col, curTable, TextControlObj)

        TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(curTable.Cells.GetItem(row, col), TextControlObj)

    End Sub

    Protected Overrides Sub behandleSYM(ByVal node As System.Xml.XmlNode)

        ' The symbol text is inserted at the cursor through a Shared helper, not through the
        ' helper instance.
        TextControlAllgemeineRoutinenClient.SymbolEinfügen(node.InnerText, TextControlObj)


    End Sub


    Protected Overloads Overrides Sub behandleSYM(ByVal node As XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal col As Integer)

        ' The base-class helper takes no control argument and addresses the cell through curTable.
        ' The cursor in the control is then moved to the cell's end separately.
        TextControlAllgemeineRoutinenOberklasse.SymbolInTabellenZelleEinfuegen(node.InnerText, row, col, curTable)
        TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(curTable.Cells.GetItem(row, col), TextControlObj)


    End Sub


    Protected Overrides Sub behandleFORMEL(ByVal node As System.Xml.XmlNode)

        ' The formula text goes to the helper instance, which inserts it at the cursor.
        TextControlAllgemeineRoutinenObj.FormelEinfuegen(node.InnerText, TextControlObj)


    End Sub


    Protected Overloads Overrides Sub behandleFORMEL(ByVal node As XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal col As Integer)

        ' Inserts the formula into the cell at row and col, then puts the cursor at that cell's
        ' end for the next sibling.
        TextControlAllgemeineRoutinenObj.FormelInTabellenZelleEinfuegen(node.InnerText, row, col, curTable, TextControlObj)

        TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(curTable.Cells.GetItem(row, col), TextControlObj)

    End Sub


    ''' <summary>
    ''' behandelt die Elemente vom Typ TIEF
    ''' </summary>
    ''' <param name="node">der aktuelle Knoten</param>
    Protected Overrides Sub behandleTIEF(ByVal node As System.Xml.XmlNode)

        Dim i, count As Integer

        ' Subscript is switched on before the children and off after them, so every child of TIEF
        ' is inserted as subscript and the text that follows is normal again.
        TextControlAllgemeineRoutinenClient.TextteilTiefgesetzt(TextControlObj)
        count = node.ChildNodes.Count
        ' Known children go to their plain handlers. Any other child, including the text node of
        ' older data, inserts the InnerText of the whole TIEF node, not of that child. Example:
        ' <TIEF>2</TIEF> has one child named #text, so 2 is inserted once, in subscript.
        For i = 0 To count - 1
            If node.ChildNodes.Item(i).Name.Equals("TXTID") Then
                behandleTXTID(node.ChildNodes.Item(i))
            ElseIf node.ChildNodes.Item(i).Name.Equals("VAR") Then

                behandleVAR(node.ChildNodes.Item(i))
            ElseIf node.ChildNodes.Item(i).Name.Equals("TEXT") Then

                behandleTEXT(node.ChildNodes.Item(i))
            ElseIf node.ChildNodes.Item(i).Name.Equals("SYM") Then

                behandleSYM(node.ChildNodes.Item(i))
            Else
                ' für alten XML-Datensatz
                TextControlAllgemeineRoutinenClient.TextEinfuegen(node.InnerText, TextControlObj)
            End If
        Next
        ' This runs even when TIEF has no children, so an empty TIEF leaves the text state normal.
        TextControlAllgemeineRoutinenClient.TextteilNormalgesetzt(TextControlObj)

    End Sub

    ''' <summary>
    ''' behandelt die Elemente vom Typ TIEF (bzw. derer Tebellenzelle) 
    ''' </summary>
    ''' <param name="node">der aktuelle Knoten</param>
    ''' <param name="row">die aktuelle Zeile der Tabelle</param>
    ''' <param name="col">die aktuelle Spalte der Tabelle</param>
    Protected Overloads Overrides Sub behandleTIEF(ByVal node As System.Xml.XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal col As Integer)

        Dim i, count As Integer

        ' Uses the same subscript wrapping as the plain TIEF, but inside the cell at row and col.
        ' For unknown or older children, the fallback inserts the whole TIEF text into the cell by
        ' row and col rather than at the cursor.
        TextControlAllgemeineRoutinenClient.TextteilTiefgesetzt(TextControlObj)
        count = node.ChildNodes.Count
        For i = 0 To count - 1
            If node.ChildNodes.Item(i).Name.Equals("TXTID") Then
                ' Comparing with node.FirstChild picks out index 0 only. That child uses the
                ' cell-aware overload, which writes into the cell and ends at its last position;
                ' later children use the plain handlers at that cursor.
                If node.FirstChild.Equals(node.ChildNodes.Item(i)) Then
                    behandleTXTID(node.ChildNodes.Item(i), curTable, row, col)
                Else
                    behandleTXTID(node.ChildNodes.Item(i))
                End If
            ElseIf node.ChildNodes.Item(i).Name.Equals("VAR") Then
                If node.FirstChild.Equals(node.ChildNodes.Item(i)) Then
                    behandleVAR(node.ChildNodes.Item(i), curTable, row, col)
                Else
                    behandleVAR(node.ChildNodes.Item(i))
                End If

            ElseIf node.ChildNodes.Item(i).Name.Equals("TEXT") Then
                If node.FirstChild.Equals(node.ChildNodes.Item(i)) Then
                    behandleTEXT(node.ChildNodes.Item(i), curTable, row, col)
                Else
                    behandleTEXT(node.ChildNodes.Item(i))
                End If


            ElseIf node.ChildNodes.Item(i).Name.Equals("SYM") Then
                If node.FirstChild.Equals(node.ChildNodes.Item(i)) Then
                    behandleSYM(node.ChildNodes.Item(i), curTable, row, col)
                Else
                    behandleSYM(node.ChildNodes.Item(i))
                End If

            Else
                ' für alten XML-Datensatz
                TextControlAllgemeineRoutinenClient.TextInTabellenZelleEinfuegen(node.InnerText, row, col, curTable, TextControlObj)

            End If
        Next
        ' Subscript is turned off first, and then the cursor goes to the end of the cell, so the
        ' caller's next write lands after the subscript text.
        TextControlAllgemeineRoutinenClient.TextteilNormalgesetzt(TextControlObj)
        TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(curTable.Cells.GetItem(row, col), TextControlObj)

    End Sub


    ''' <summary>
    ''' behandelt die Elemente vom Typ HOCH
    ''' </summary>
    ''' <param name="node">der aktuelle Knoten</param>
    Protected Overrides Sub behandleHOCH(ByVal node As System.Xml.XmlNode)

        Dim i, count As Integer

        ' Superscript counterpart of TIEF: the same child names, the same switch back to normal at
        ' the end, and the same fallback that inserts the whole HOCH text for unknown or older
        ' children.
        TextControlAllgemeineRoutinenClient.TextteilHochgesetzt(TextControlObj)
        count = node.ChildNodes.Count
        For i = 0 To count - 1
            If node.ChildNodes.Item(i).Name.Equals("TXTID") Then
                behandleTXTID(node.ChildNodes.Item(i))
            ElseIf node.ChildNodes.Item(i).Name.Equals("VAR") Then

                behandleVAR(node.ChildNodes.Item(i))
            ElseIf node.ChildNodes.Item(i).Name.Equals("TEXT") Then

                behandleTEXT(node.ChildNodes.Item(i))

            ElseIf node.ChildNodes.Item(i).Name.Equals("SYM") Then

                behandleSYM(node.ChildNodes.Item(i))

            Else
                ' für alten XML-Datensatz
                TextControlAllgemeineRoutinenClient.TextEinfuegen(node.InnerText, TextControlObj)
            End If
        Next

        TextControlAllgemeineRoutinenClient.TextteilNormalgesetzt(TextControlObj)

    End Sub

    ''' <summary>
    ''' behandelt die Elemente vom Typ HOCH (bzw. derer Tabellenzelle)
    ''' </summary>
    ''' <param name="node">der aktuelle Knoten</param>
    ''' <param name="row">die aktuelle Zeile der Tabelle</param>
    ''' <param name="col">die aktuelle Spalte der Tabelle</param>
    Protected Overloads Overrides Sub behandleHOCH(ByVal node As System.Xml.XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal col As Integer)

        Dim i, count As Integer

        ' Table variant, with the same pattern as the table TIEF: only the first child is written
        ' through a cell-aware overload, and the fallback inserts into the cell by row and col.
        TextControlAllgemeineRoutinenClient.TextteilHochgesetzt(TextControlObj)
        count = node.ChildNodes.Count
        For i = 0 To count - 1
            If node.ChildNodes.Item(i).Name.Equals("TXTID") Then
                ' Index 0 is the only position where node.FirstChild matches, so only the first
                ' child goes through the overload that takes curTable, row and col.
                If node.FirstChild.Equals(node.ChildNodes.Item(i)) Then
                    behandleTXTID(node.ChildNodes.Item(i), curTable, row, col)
                Else
                    behandleTXTID(node.ChildNodes.Item(i))
                End If
            ElseIf node.ChildNodes.Item(i).Name.Equals("VAR") Then
                If node.FirstChild.Equals(node.ChildNodes.Item(i)) Then
                    behandleVAR(node.ChildNodes.Item(i), curTable, row, col)
                Else
                    behandleVAR(node.ChildNodes.Item(i))
                End If
            ElseIf node.ChildNodes.Item(i).Name.Equals("TEXT") Then
                If node.FirstChild.Equals(node.ChildNodes.Item(i)) Then
                    behandleTEXT(node.ChildNodes.Item(i), curTable, row, col)
                Else
                    behandleTEXT(node.ChildNodes.Item(i))
                End If
            ElseIf node.ChildNodes.Item(i).Name.Equals("SYM") Then
                If node.FirstChild.Equals(node.ChildNodes.Item(i)) Then
                    behandleSYM(node.ChildNodes.Item(i), curTable, row, col)
                Else
                    behandleSYM(node.ChildNodes.Item(i))
                End If
            Else
                ' für alten XML-Datensatz
                TextControlAllgemeineRoutinenClient.TextInTabellenZelleEinfuegen(node.InnerText, row, col, curTable, TextControlObj)
            End If
        Next

        ' Normal text state is restored before the cursor moves to the cell's end, so text written
        ' later in this cell is not superscript.
        TextControlAllgemeineRoutinenClient.TextteilNormalgesetzt(TextControlObj)
        TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(curTable.Cells.GetItem(row, col), TextControlObj)

    End Sub


    ''' <summary>
    ''' Writes the children of a THEN branch into the cell at row and col.
    ''' </summary>
    Protected Overrides Sub behandleTHEN(ByVal node As System.Xml.XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal col As Integer)

        Dim i, count As Integer

        count = node.ChildNodes.Count
        For i = 0 To count - 1
            ' The first child goes through the cell-aware dispatcher, so it is written into the
            ' cell at row and col. Later children use the plain dispatcher at the cursor, and each
            ' is followed by a move to the cell's end, so the next child continues there.
            If i = 0 Then
                behandle(node.ChildNodes.Item(i), curTable, row, col)
            Else
                behandle(node.ChildNodes.Item(i))
                TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(curTable.Cells.GetItem(row, col), TextControlObj)
            End If
        Next

    End Sub


    ''' <summary>
    ''' Handles the ELSE branch's children the same way THEN does.
    ''' </summary>
    Protected Overrides Sub behandleELSE(ByVal node As System.Xml.XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal col As Integer)

        Dim i, count As Integer

        count = node.ChildNodes.Count
        For i = 0 To count - 1
            ' Index 0 is written through the cell-aware dispatcher, and every later child is
            ' followed by a return to the end of the cell.
            If i = 0 Then
                behandle(node.ChildNodes.Item(i), curTable, row, col)
            Else
                behandle(node.ChildNodes.Item(i))
                TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(curTable.Cells.GetItem(row, col), TextControlObj)
            End If
        Next

    End Sub


    ''' <summary>
    ''' Builds a table inside the cell at row and col of aussereTabelle.
    ''' </summary>
    Protected Overrides Function behandleTAB(ByVal node As System.Xml.XmlNode, ByVal aussereTabelle As Table, ByVal row As Integer, ByVal col As Integer) As Integer

        Dim anzahlZeilen As Integer             'Anzahl Zeilen der Tablle
        Dim anzahlSpalten As Integer            'Anzahl Spalten der Tablle
        Dim aktSpaltenbreite As Integer         'aktueller Spaltenindex
        Dim aktZeilenhöhe As Integer            'Aktueller Zeilenhöhen index
        Dim Alignments() As String              'Array der Ausrichtungen einer Tablle
        Dim cell As TXTextControl.TableCell     'Ausgewählte Tabellenzelle
        Dim Zeilenverteilung As String          'Verteilung der Zellen in einer Zeile {'EACH'= Innen und außen, 'NONE'= Nichts, 'BOX'= Nur außen, 'LINE'= Innere und untere Linien}
        Dim curTab As Table                 'Die bestehende Tabelle
        Dim TopRow, BottomRow, LeftCol, RightCol As Integer     'Paramter für die Raender einen Tablle


        ' ROWS and COLS are required and must be integers. A missing attribute makes GetNamedItem
        ' return Nothing, and reading .Value then throws.
        anzahlZeilen = Integer.Parse(node.Attributes.GetNamedItem("ROWS").Value)
        anzahlSpalten = Integer.Parse(node.Attributes.GetNamedItem("COLS").Value)
        ' ReDim with COLS as upper bound gives COLS + 1 slots, index 0 to COLS, so the 1-based
        ' column numbers passed to behandleCOL fit; for COLS = 3 the indexes run from 0 to 3. The
        ' same array object goes to every behandleCOL and behandleROW call, so an entry written by
        ' one call is visible to the later ones.
        ReDim Alignments(anzahlSpalten)
        ' The cursor is moved to the end of the outer cell first, so the new table is inserted
        ' inside that cell.
        TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(aussereTabelle.Cells.GetItem(row, col), TextControlObj)
        ' TabID is handed to TabelleEinfuegen and is also what this function returns.
        curTab = TextControlAllgemeineRoutinenClient.TabelleEinfuegen(anzahlZeilen, anzahlSpalten, TabID, TextControlObj)  ' die Tabelle wird erstell


        ' Border handling is chosen by the attribute count. With 3 attributes, BORDERS is read:
        ' NONE gives 0 on all four sides, ALL gives 2, and any other value leaves the table as
        ' inserted. Counts other than 3 or 6 set no borders here.
        If node.Attributes.Count = 3 Then
            Zeilenverteilung = node.Attributes.GetNamedItem("BORDERS").InnerText
            If node.Attributes.GetNamedItem("BORDERS").InnerText.Equals("NONE") Then
                TextControlAllgemeineRoutinenOberklasse.TabellenRaender(0, 0, 0, 0, curTab)


            ElseIf node.Attributes.GetNamedItem("BORDERS").InnerText.Equals("ALL") Then
                TextControlAllgemeineRoutinenOberklasse.TabellenRaender(2, 2, 2, 2, curTab)


            End If


        End If
        ' With 6 attributes, TOP, BOTTOM, LEFT and RIGHT are read. Assigning their String values
        ' to Integer relies on implicit conversion, which throws for non-numeric text.
        If node.Attributes.Count = 6 Then
            ' Zelleigenschaften für Ober-,Unter-,Linken- und Rechts- Rand einstellen
            TopRow = node.Attributes.GetNamedItem("TOP").Value
            BottomRow = node.Attributes.GetNamedItem("BOTTOM").Value
            LeftCol = node.Attributes.GetNamedItem("LEFT").Value
            RightCol = node.Attributes.GetNamedItem("RIGHT").Value
            ' The four values are passed in the order top, bottom, left, right and apply to the
            ' whole new table.
            TextControlAllgemeineRoutinenOberklasse.TabellenRaender(TopRow, BottomRow, LeftCol, RightCol, curTab)


        End If

        ' Vertikale Ausrichtung einer Tabellen Zelle einstellen
        For Each cell In curTab.Cells
            ' Every cell is first centred vertically; a VA attribute on a cell, read later in
            ' behandleCELL, can replace this.
            TextControlAllgemeineRoutinenOberklasse.VerticalAlignment(TXTextControl.VerticalAlignment.Center, cell)
        Next


        ' Children are read by index: an optional FONT first, then COLS column nodes, then ROWS
        ' row nodes. Example with ROWS = 2 and COLS = 3: with a FONT, columns are items 1 to 3 and
        ' rows are items 4 and 5; without one, columns are 0 to 2 and rows are 3 and 4. A TAB with
        ' no children throws here, because Item(0) is Nothing.
        If node.ChildNodes.Item(0).Name.Equals("FONT") Then
            behandleFONT(node.ChildNodes.Item(0), curTab)

            For aktSpaltenbreite = 0 To anzahlSpalten - 1
                ' Column and row numbers passed on start at 1, while the child index starts at 1
                ' after the FONT.
                behandleCOL(node.ChildNodes.Item(aktSpaltenbreite + 1), curTab, aktSpaltenbreite + 1, Alignments)
            Next

            For aktZeilenhöhe = 0 To anzahlZeilen - 1
                behandleROW(node.ChildNodes.Item(anzahlSpalten + aktZeilenhöhe + 1), curTab, aktZeilenhöhe + 1, Alignments)
            Next
        Else
            ' Without a leading FONT, the column nodes start at child index 0, and the column
            ' numbers passed on still start at 1.
            For aktSpaltenbreite = 0 To anzahlSpalten - 1
                behandleCOL(node.ChildNodes.Item(aktSpaltenbreite), curTab, aktSpaltenbreite + 1, Alignments)
            Next

            For aktZeilenhöhe = 0 To anzahlZeilen - 1
                behandleROW(node.ChildNodes.Item(anzahlSpalten + aktZeilenhöhe), curTab, aktZeilenhöhe + 1, Alignments)
            Next

        End If
        ' The cursor goes back to the end of the outer cell, behind the inner table, and a minimal
        ' line break follows, so later content of that cell comes after the break.
        TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(aussereTabelle.Cells.GetItem(row, col), TextControlObj)
        TextControlAllgemeineRoutinenClient.ZeilenumbruchMinimal(TextControlObj)
        ' Returns TabID as it stands after the insertion; behandleCELL does not use the returned
        ' value.
        Return TabID

    End Function


    ''' <summary>
    ''' behandelt die Elemente vom Typ TAB eines nicht tabulierten Textes
    ''' </summary>
    ''' <param name="node">der aktuelle Knoten</param>
    Protected Overrides Sub behandleTAB(ByVal node As System.Xml.XmlNode)

        Dim anzahlZeilen As Integer         'Anzahl Zeilen der Tablle
        Dim anzahlSpalten As Integer        'Anzahl Spalten der Tablle
        Dim aktSpaltenbreite As Integer     'aktueller Spaltenindex
        Dim aktZeilenhöhe As Integer        'Aktueller Zeilenhöhen index
        Dim Alignments() As String          'Array der Ausrichtungen einer Tablle
        Dim cell As TXTextControl.TableCell         'Ausgewählte Tabellenzelle
        Dim Zeilenverteilung As String              'Verteilung der Zellen in einer Zeile {'EACH'= Innen und außen, 'NONE'= Nichts, 'BOX'= Nur außen, 'LINE'= Innere und untere Linien}
        Dim curTab As Table             'Die bestehende Tabelle
        Dim TopRow, BottomRow, LeftCol, RightCol As Integer     'Paramter für die Raender einen Tablle
        Dim aktAktuelleSeite As Integer
        Dim aktTextposition As Integer



        ' Top-level variant with the same attributes, child layout, borders and vertical centring
        ' as the nested behandleTAB, but the table goes in at the current cursor, without an outer
        ' cell to move to.
        anzahlZeilen = Integer.Parse(node.Attributes.GetNamedItem("ROWS").Value)
        anzahlSpalten = Integer.Parse(node.Attributes.GetNamedItem("COLS").Value)
        ' COLS + 1 slots, so the 1-based column numbers fit, as in the nested variant.
        ReDim Alignments(anzahlSpalten)

        aktAktuelleSeite = TextControlAllgemeineRoutinenClient.getAktuelleSeite(TextControlObj)
        aktTextposition = TextControlAllgemeineRoutinenClient.getAktuelleTextPosition(TextControlObj)

        ' Inserted wherever the cursor is, so the content handled before this TAB decides where
        ' the table lands.
        curTab = TextControlAllgemeineRoutinenClient.TabelleEinfuegen(anzahlZeilen, anzahlSpalten, TabID, TextControlObj)

        ' Three attributes mean BORDERS: NONE gives 0 and ALL gives 2 on every side; any other
        ' value, or another attribute count except 6, leaves the borders as inserted.
        If node.Attributes.Count = 3 Then

            Zeilenverteilung = node.Attributes.GetNamedItem("BORDERS").InnerText
            If node.Attributes.GetNamedItem("BORDERS").InnerText.Equals("NONE") Then
                TextControlAllgemeineRoutinenOberklasse.TabellenRaender(0, 0, 0, 0, curTab)

            ElseIf node.Attributes.GetNamedItem("BORDERS").InnerText.Equals("ALL") Then
                TextControlAllgemeineRoutinenOberklasse.TabellenRaender(2, 2, 2, 2, curTab)

            End If
        End If
        ' Six attributes give explicit TOP, BOTTOM, LEFT and RIGHT values, converted implicitly
        ' from String to Integer.
        If node.Attributes.Count = 6 Then
            ' Zelleigenschaften für Ober-,Unter-,Linken- und Rechts- Rand einstellen
            TopRow = node.Attributes.GetNamedItem("TOP").Value
            BottomRow = node.Attributes.GetNamedItem("BOTTOM").Value
            LeftCol = node.Attributes.GetNamedItem("LEFT").Value
            RightCol = node.Attributes.GetNamedItem("RIGHT").Value
            TextControlAllgemeineRoutinenOberklasse.TabellenRaender(TopRow, BottomRow, LeftCol, RightCol, curTab)

        End If

        ' Vertikale Ausrichtung einer Tabellen Zelle einstellen
        For Each cell In curTab.Cells
            TextControlAllgemeineRoutinenOberklasse.VerticalAlignment(TXTextControl.VerticalAlignment.Center, cell)
        Next


        ' The same index layout as the nested variant: with a leading FONT, columns are items 1 to
        ' COLS and rows follow; without one, columns start at item 0.
        If node.ChildNodes.Item(0).Name.Equals("FONT") Then
            behandleFONT(node.ChildNodes.Item(0), curTab)

            For aktSpaltenbreite = 0 To anzahlSpalten - 1
                behandleCOL(node.ChildNodes.Item(aktSpaltenbreite + 1), curTab, aktSpaltenbreite + 1, Alignments)
            Next

            For aktZeilenhöhe = 0 To anzahlZeilen - 1
                behandleROW(node.ChildNodes.Item(anzahlSpalten + aktZeilenhöhe + 1), curTab, aktZeilenhöhe + 1, Alignments)
            Next
        Else
            For aktSpaltenbreite = 0 To anzahlSpalten - 1
                behandleCOL(node.ChildNodes.Item(aktSpaltenbreite), curTab, aktSpaltenbreite + 1, Alignments)
            Next

            For aktZeilenhöhe = 0 To anzahlZeilen - 1
                behandleROW(node.ChildNodes.Item(anzahlSpalten + aktZeilenhöhe), curTab, aktZeilenhöhe + 1, Alignments)
            Next
        End If

        ' A minimal line break is inserted after the table without moving the cursor first.
        TextControlAllgemeineRoutinenClient.ZeilenumbruchMinimal(TextControlObj)

        aktAktuelleSeite = TextControlAllgemeineRoutinenClient.getAktuelleSeite(TextControlObj)


    End Sub


    ''' <summary>
    ''' Fills one table cell with its children, then applies the column's horizontal alignment and
    ''' the cell's own attributes.
    ''' </summary>
    Protected Overrides Sub behandleCELL(ByVal node As System.Xml.XmlNode, ByRef curTable As Table, ByRef curCell As TableCell, ByVal alignments() As String)

        Dim i As Integer
        Dim bottom, top, left, right As Integer         'Werte für die Tabellenrand Einstellung
        Dim bottom2, top2, left2, right2 As Integer
        Dim alignment As String
        Dim horAusrichtung As String

        ' A cell without children gets no content, but the column alignment and the attributes
        ' below are still applied.
        If node.ChildNodes.Count > 0 Then


            ' Children are processed in one of two loops, depending on whether the first child is
            ' FONT. The loops differ only in where the content starts: index 1 after a FONT, index
            ' 0 otherwise.
            If node.ChildNodes.Item(0).Name.Equals("FONT") Then
                ' i has not been assigned yet and is 0, so this passes the FONT child itself, and
                ' the font is applied to this cell before any content.
                behandleFONT(node.ChildNodes.Item(i), curTable, curCell.Row, curCell.Column)
                ' Content children start at index 1, because index 0 is the FONT.
                For i = 1 To node.ChildNodes.Count - 1
                    If node.ChildNodes.Item(i).Name.Equals("TXTID") Then
                        ' Only the first content child uses the cell-aware overload, which writes
                        ' into the cell by row and column. Later children use the plain handler at
                        ' the cursor, each followed by KursorAmEndeDerZelle, so the next write
                        ' lands at the end of this cell.
                        If i = 1 Then
                            behandleTXTID(node.ChildNodes.Item(i), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleTXTID(node.ChildNodes.Item(i))
                            TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If

                    ElseIf node.ChildNodes.Item(i).Name.Equals("VAR") Then
                        If i = 1 Then
                            behandleVAR(node.ChildNodes.Item(i), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleVAR(node.ChildNodes.Item(i))
                            TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If

                    ElseIf node.ChildNodes.Item(i).Name.Equals("TEXT") Then
                        If i = 1 Then
                            behandleTEXT(node.ChildNodes.Item(i), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleTEXT(node.ChildNodes.Item(i))
                            TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If

                    ElseIf node.ChildNodes.Item(i).Name.Equals("TIEF") Then
                        If i = 1 Then
                            behandleTIEF(node.ChildNodes.Item(i), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleTIEF(node.ChildNodes.Item(i))
                            TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If

                    ElseIf node.ChildNodes.Item(i).Name.Equals("HOCH") Then
                        If i = 1 Then
                            behandleHOCH(node.ChildNodes.Item(i), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleHOCH(node.ChildNodes.Item(i))
                            TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If


                    ElseIf node.ChildNodes.Item(i).Name.Equals("SYM") Then
                        If i = 1 Then
                            behandleSYM(node.ChildNodes.Item(i), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleSYM(node.ChildNodes.Item(i))
                            TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If


                    ElseIf node.ChildNodes.Item(i).Name.Equals("PIC") Then
                        ' PIC and TAB use their cell overloads at any index, since both handlers
                        ' move the cursor into the cell themselves.
                        behandlePIC(node.ChildNodes.Item(i), curTable, curCell.Row, curCell.Column)

                    ElseIf node.ChildNodes.Item(i).Name.Equals("TAB") Then
                        behandleTAB(node.ChildNodes.Item(i), curTable, curCell.Row, curCell.Column)

                    ElseIf node.ChildNodes.Item(i).Name.Equals("IF") Then
                        If i = 1 Then
                            behandleIF(node.ChildNodes.Item(i), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleIF(node.ChildNodes.Item(i))
                            TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If


                    ElseIf node.ChildNodes.Item(i).Name.Equals("FORM") Then
                        If i = 1 Then
                            behandleFORMEL(node.ChildNodes.Item(i), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleFORMEL(node.ChildNodes.Item(i))
                            TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If

                    ElseIf node.ChildNodes.Item(i).Name.Equals("KPOT") Then
                        If i = 1 Then
                            behandleKPOT(node.ChildNodes.Item(i), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleKPOT(node.ChildNodes.Item(i))
                            TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If
                    ElseIf node.ChildNodes.Item(i).Name.Equals("KLAMM") Then
                        If i = 1 Then
                            behandleKLAMM(node.ChildNodes.Item(i), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleKLAMM(node.ChildNodes.Item(i))
                            TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If
                    ElseIf node.ChildNodes.Item(i).Name.Equals("BRUCH") Then
                        If i = 1 Then
                            behandleBRUCH(node.ChildNodes.Item(i), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleBRUCH(node.ChildNodes.Item(i))
                            TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If
                    ElseIf node.ChildNodes.Item(i).Name.Equals("NENNER") Then
                        If i = 1 Then
                            behandleNENNER(node.ChildNodes.Item(i), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleNENNER(node.ChildNodes.Item(i))
                            TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If
                    End If

                Next
            Else

                ' Without a leading FONT, the first content child is at index 0. The handling is
                ' otherwise the same as in the loop above, and unknown names are skipped.
                For i = 0 To node.ChildNodes.Count - 1
                    If node.ChildNodes.Item(i).Name.Equals("TXTID") Then
                        ' Index 0 is the first content child, so it goes through the cell-aware
                        ' overload; later children return the cursor to the cell's end after
                        ' writing.
                        If i = 0 Then
                            behandleTXTID(node.ChildNodes.Item(i), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleTXTID(node.ChildNodes.Item(i))
                            TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If

                    ElseIf node.ChildNodes.Item(i).Name.Equals("VAR") Then
                        If i = 0 Then
                            behandleVAR(node.ChildNodes.Item(i), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleVAR(node.ChildNodes.Item(i))
                            TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If
                    ElseIf node.ChildNodes.Item(i).Name.Equals("TEXT") Then
                        If i = 0 Then
                            behandleTEXT(node.ChildNodes.Item(i), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleTEXT(node.ChildNodes.Item(i))
                            TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If
                    ElseIf node.ChildNodes.Item(i).Name.Equals("TIEF") Then
                        If i = 0 Then
                            behandleTIEF(node.ChildNodes.Item(i), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleTIEF(node.ChildNodes.Item(i))
                            TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If

                    ElseIf node.ChildNodes.Item(i).Name.Equals("HOCH") Then
                        If i = 0 Then
                            behandleHOCH(node.ChildNodes.Item(i), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleHOCH(node.ChildNodes.Item(i))
                            TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If

                    ElseIf node.ChildNodes.Item(i).Name.Equals("SYM") Then
                        If i = 0 Then
                            behandleSYM(node.ChildNodes.Item(i), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleSYM(node.ChildNodes.Item(i))
                            TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If

                    ElseIf node.ChildNodes.Item(i).Name.Equals("PIC") Then
                        behandlePIC(node.ChildNodes.Item(i), curTable, curCell.Row, curCell.Column)

                    ElseIf node.ChildNodes.Item(i).Name.Equals("TAB") Then
                        behandleTAB(node.ChildNodes.Item(i), curTable, curCell.Row, curCell.Column)

                    ElseIf node.ChildNodes.Item(i).Name.Equals("IF") Then
                        If i = 0 Then
                            behandleIF(node.ChildNodes.Item(i), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleIF(node.ChildNodes.Item(i))
                            TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If
                    ElseIf node.ChildNodes.Item(i).Name.Equals("FORM") Then
                        If i = 0 Then
                            behandleFORMEL(node.ChildNodes.Item(i), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleFORMEL(node.ChildNodes.Item(i))
                            TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If
                    ElseIf node.ChildNodes.Item(i).Name.Equals("KPOT") Then
                        If i = 0 Then
                            behandleKPOT(node.ChildNodes.Item(i), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleKPOT(node.ChildNodes.Item(i))
                            TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If
                    ElseIf node.ChildNodes.Item(i).Name.Equals("KLAMM") Then
                        If i = 0 Then
                            behandleKLAMM(node.ChildNodes.Item(i), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleKLAMM(node.ChildNodes.Item(i))
                            TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If
                    ElseIf node.ChildNodes.Item(i).Name.Equals("BRUCH") Then
                        If i = 0 Then
                            behandleBRUCH(node.ChildNodes.Item(i), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleBRUCH(node.ChildNodes.Item(i))
                            TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If
                    ElseIf node.ChildNodes.Item(i).Name.Equals("NENNER") Then
                        If i = 0 Then
                            behandleNENNER(node.ChildNodes.Item(i), curTable, curCell.Row, curCell.Column)
                        Else
                            behandleNENNER(node.ChildNodes.Item(i))
                            TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(curCell, TextControlObj)
                        End If
                    End If

                Next
            End If
        End If
        ' The column default comes from alignments, indexed by curCell.Column: L, C, R and J map
        ' to left, centre, right and justify. Any other stored value gives left, and Nothing
        ' leaves the cell as it is.
        If (alignments(curCell.Column) Is Nothing) = False Then
            If alignments(curCell.Column).Equals("L") Then
                TextControlAllgemeineRoutinenClient.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Left, curCell, TextControlObj)

            ElseIf alignments(curCell.Column).Equals("C") Then
                TextControlAllgemeineRoutinenClient.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Center, curCell, TextControlObj)


            ElseIf alignments(curCell.Column).Equals("R") Then
                TextControlAllgemeineRoutinenClient.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Right, curCell, TextControlObj)


            ElseIf alignments(curCell.Column).Equals("J") Then
                TextControlAllgemeineRoutinenClient.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Justify, curCell, TextControlObj)

            Else
                TextControlAllgemeineRoutinenClient.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Left, curCell, TextControlObj)
            End If

        End If

        ' The cell's attributes are then read by count. With 1 attribute, VA sets the vertical
        ' alignment (B bottom, C centre, T top). ALIGNMENT is read only when VA is absent, and it
        ' overrides the column default applied above. Unknown letters change nothing.
        If node.Attributes.Count = 1 Then
            If node.Attributes.GetNamedItem("VA") Is Nothing = False Then
                alignment = node.Attributes.GetNamedItem("VA").InnerText
                If alignment.Equals("B") Then

                    TextControlAllgemeineRoutinenOberklasse.VerticalAlignment(TXTextControl.VerticalAlignment.Bottom, curCell)


                ElseIf alignment.Equals("C") Then

                    TextControlAllgemeineRoutinenOberklasse.VerticalAlignment(TXTextControl.VerticalAlignment.Center, curCell)


                ElseIf alignment.Equals("T") Then

                    TextControlAllgemeineRoutinenOberklasse.VerticalAlignment(TXTextControl.VerticalAlignment.Top, curCell)

                End If

            ElseIf node.Attributes.GetNamedItem("ALIGNMENT") Is Nothing = False Then
                horAusrichtung = node.Attributes.GetNamedItem("ALIGNMENT").InnerText
                If horAusrichtung.Equals("L") Then

                    TextControlAllgemeineRoutinenClient.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Left, curCell, TextControlObj)

                ElseIf horAusrichtung.Equals("C") Then

                    TextControlAllgemeineRoutinenClient.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Center, curCell, TextControlObj)

                ElseIf horAusrichtung.Equals("R") Then

                    TextControlAllgemeineRoutinenClient.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Right, curCell, TextControlObj)

                ElseIf horAusrichtung.Equals("J") Then

                    TextControlAllgemeineRoutinenClient.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Justify, curCell, TextControlObj)

                End If
            End If
        End If

        ' Two attributes are handled exactly like one; if both VA and ALIGNMENT are present, only
        ' VA is applied. Example: VA B with ALIGNMENT R gives bottom alignment and keeps the
        ' column default horizontally.
        If node.Attributes.Count = 2 Then
            If node.Attributes.GetNamedItem("VA") Is Nothing = False Then
                alignment = node.Attributes.GetNamedItem("VA").InnerText
                If alignment.Equals("B") Then

                    TextControlAllgemeineRoutinenOberklasse.VerticalAlignment(TXTextControl.VerticalAlignment.Bottom, curCell)


                ElseIf alignment.Equals("C") Then

                    TextControlAllgemeineRoutinenOberklasse.VerticalAlignment(TXTextControl.VerticalAlignment.Center, curCell)


                ElseIf alignment.Equals("T") Then

                    TextControlAllgemeineRoutinenOberklasse.VerticalAlignment(TXTextControl.VerticalAlignment.Top, curCell)

                End If

            ElseIf node.Attributes.GetNamedItem("ALIGNMENT") Is Nothing = False Then

                horAusrichtung = node.Attributes.GetNamedItem("ALIGNMENT").InnerText
                If horAusrichtung.Equals("L") Then

                    TextControlAllgemeineRoutinenClient.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Left, curCell, TextControlObj)

                ElseIf horAusrichtung.Equals("C") Then

                    TextControlAllgemeineRoutinenClient.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Center, curCell, TextControlObj)

                ElseIf horAusrichtung.Equals("R") Then

                    TextControlAllgemeineRoutinenClient.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Right, curCell, TextControlObj)

                ElseIf horAusrichtung.Equals("J") Then

                    TextControlAllgemeineRoutinenClient.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Justify, curCell, TextControlObj)

                End If
            End If
        End If


        ' Four attributes must be TOP, BOTTOM, LEFT and RIGHT, each parsing as an integer. They go
        ' to ZellenRaender in that order and apply to this cell only.
        If node.Attributes.Count = 4 Then

            top2 = Integer.Parse(node.Attributes.GetNamedItem("TOP").InnerText)
            bottom2 = Integer.Parse(node.Attributes.GetNamedItem("BOTTOM").InnerText)
            left2 = Integer.Parse(node.Attributes.GetNamedItem("LEFT").InnerText)
            right2 = Integer.Parse(node.Attributes.GetNamedItem("RIGHT").InnerText)

            TextControlAllgemeineRoutinenOberklasse.ZellenRaender(top2, bottom2, left2, right2, curCell)

        End If
        ' Five attributes are the four borders plus either VA or ALIGNMENT, with VA again taking
        ' precedence when both are present.
        If node.Attributes.Count = 5 Then

            top = Integer.Parse(node.Attributes.GetNamedItem("TOP").InnerText)
            bottom = Integer.Parse(node.Attributes.GetNamedItem("BOTTOM").InnerText)
            left = Integer.Parse(node.Attributes.GetNamedItem("LEFT").InnerText)
            right = Integer.Parse(node.Attributes.GetNamedItem("RIGHT").InnerText)

            TextControlAllgemeineRoutinenOberklasse.ZellenRaender(top, bottom, left, right, curCell)
            ' After the borders, VA is checked first; ALIGNMENT is considered only if VA is
            ' absent.
            If node.Attributes.GetNamedItem("VA") Is Nothing = False Then
                alignment = node.Attributes.GetNamedItem("VA").InnerText
                If alignment.Equals("B") Then

                    TextControlAllgemeineRoutinenOberklasse.VerticalAlignment(TXTextControl.VerticalAlignment.Bottom, curCell)


                ElseIf alignment.Equals("C") Then

                    TextControlAllgemeineRoutinenOberklasse.VerticalAlignment(TXTextControl.VerticalAlignment.Center, curCell)


                ElseIf alignment.Equals("T") Then

                    TextControlAllgemeineRoutinenOberklasse.VerticalAlignment(TXTextControl.VerticalAlignment.Top, curCell)

                End If

            ElseIf node.Attributes.GetNamedItem("ALIGNMENT") Is Nothing = False Then

                horAusrichtung = node.Attributes.GetNamedItem("ALIGNMENT").InnerText
                If horAusrichtung.Equals("L") Then

                    TextControlAllgemeineRoutinenClient.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Left, curCell, TextControlObj)

                ElseIf horAusrichtung.Equals("C") Then

                    TextControlAllgemeineRoutinenClient.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Center, curCell, TextControlObj)

                ElseIf horAusrichtung.Equals("R") Then

                    TextControlAllgemeineRoutinenClient.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Right, curCell, TextControlObj)

                ElseIf horAusrichtung.Equals("J") Then

                    TextControlAllgemeineRoutinenClient.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Justify, curCell, TextControlObj)

                End If
            End If
        End If

        ' Six attributes are read the same way as five. A count of 0 or 3, or above 6, sets
        ' neither borders nor alignment from the cell's attributes.
        If node.Attributes.Count = 6 Then

            top = Integer.Parse(node.Attributes.GetNamedItem("TOP").InnerText)
            bottom = Integer.Parse(node.Attributes.GetNamedItem("BOTTOM").InnerText)
            left = Integer.Parse(node.Attributes.GetNamedItem("LEFT").InnerText)
            right = Integer.Parse(node.Attributes.GetNamedItem("RIGHT").InnerText)
            TextControlAllgemeineRoutinenOberklasse.ZellenRaender(top, bottom, left, right, curCell)


            If node.Attributes.GetNamedItem("VA") Is Nothing = False Then
                alignment = node.Attributes.GetNamedItem("VA").InnerText
                If alignment.Equals("B") Then

                    TextControlAllgemeineRoutinenOberklasse.VerticalAlignment(TXTextControl.VerticalAlignment.Bottom, curCell)


                ElseIf alignment.Equals("C") Then

                    TextControlAllgemeineRoutinenOberklasse.VerticalAlignment(TXTextControl.VerticalAlignment.Center, curCell)


                ElseIf alignment.Equals("T") Then

                    TextControlAllgemeineRoutinenOberklasse.VerticalAlignment(TXTextControl.VerticalAlignment.Top, curCell)

                End If

            ElseIf node.Attributes.GetNamedItem("ALIGNMENT") Is Nothing = False Then

                horAusrichtung = node.Attributes.GetNamedItem("ALIGNMENT").InnerText
                If horAusrichtung.Equals("L") Then

                    TextControlAllgemeineRoutinenClient.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Left, curCell, TextControlObj)

                ElseIf horAusrichtung.Equals("C") Then

                    TextControlAllgemeineRoutinenClient.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Center, curCell, TextControlObj)

                ElseIf horAusrichtung.Equals("R") Then

                    TextControlAllgemeineRoutinenClient.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Right, curCell, TextControlObj)

                ElseIf horAusrichtung.Equals("J") Then

                    TextControlAllgemeineRoutinenClient.TabellenzelleEinrichten(TXTextControl.HorizontalAlignment.Justify, curCell, TextControlObj)

                End If
            End If


        End If

    End Sub

#Region "grafik"

    Protected Overrides Sub behandlePIC(ByVal node As System.Xml.XmlNode)

        ' Places a picture in the main text. The attributes give the file, scale and alignment,
        ' and the picture is checked against the page before insertion.
        Dim aktBild As TXTextControl.Image
        Dim PicName, Path, PicPosition As String
        Dim PicScale As Single

        ' PIC attributes are read by position, not by name. The order is 0 PATH, 1 NAME or
        ' VARIABLENAME, 2 SCALE, 3 ALIGN, and with VARIABLENAME 4 ENDUNG. Index 3 is always
        ' read, and index 4 whenever VARIABLENAME is used. Item returns Nothing past the last
        ' attribute, and a missing one keeps its default. If the first attribute is not PATH, no
        ' image is inserted.
        If node.Attributes.Item(0).Name.Equals("PATH") Then

            Path = ""
            PicName = ""
            PicScale = 1
            PicPosition = "L"

            Path = node.Attributes.Item(0).Value
            ' The PATH values MyPath and AnyPath are replaced by the members of the same name; any
            ' other value is used as the directory itself. Path and file name are joined without a
            ' separator, so the directory value must end with one.
            If Path.Equals("MyPath") Then
                Path = MyPath
            End If
            If Path.Equals("AnyPath") Then
                Path = AnyPath
            End If

            ' Items 1 and 2 are read without a Nothing check, so a PIC needs at least three
            ' attributes. If item 1 is neither NAME nor VARIABLENAME, PicName stays empty and the
            ' file name passed on is just the path.
            If node.Attributes.Item(1).Name.Equals("NAME") Then
                PicName = node.Attributes.Item(1).Value
            ElseIf node.Attributes.Item(1).Name.Equals("VARIABLENAME") Then
                Dim codeDerVariablen As String
                ' With VARIABLENAME, the file name is built from the variable's output value: pic,
                ' then the value, then ENDUNG, or .bmp when item 4 is missing or has another name.
                ' Example: an output value of 17 and no ENDUNG give pic17.bmp.
                codeDerVariablen = TextControlAllgemeineRoutinenOberklasse.VariableValueForOutput(node.Attributes.Item(1).Value)
                PicName = "pic" + codeDerVariablen
                If Not node.Attributes.Item(4) Is Nothing AndAlso node.Attributes.Item(4).Name.Equals("ENDUNG") Then
                    PicName = PicName + node.Attributes.Item(4).Value
                Else
                    PicName = PicName + ".bmp"
                End If

            End If

            If node.Attributes.Item(2).Name.Equals("SCALE") Then
                ' SCALE is a percentage, so 50 gives 0.5 and 150 gives 1.5. CDbl reads it with the
                ' current culture. If item 2 is not named SCALE, the factor stays 1.
                PicScale = CSng(CDbl(node.Attributes.Item(2).Value) / 100)
            End If

            ' ALIGN is optional; without it, the picture is placed left.
            If Not node.Attributes.Item(3) Is Nothing AndAlso node.Attributes.Item(3).Name.Equals("ALIGN") Then
                PicPosition = node.Attributes.Item(3).Value.ToString


            End If

            aktBild = New TXTextControl.Image

            ' File name and scale are set before the page check, so the fit test works on the
            ' scaled picture.
            TextControlAllgemeineRoutinenOberklasse.BildNameSetzen(Path + PicName, aktBild)
            TextControlAllgemeineRoutinenOberklasse.BildSkalieren(PicScale, aktBild)
            aktBild.SaveMode = CType(1, TXTextControl.ImageSaveMode)
            ' If the scaled picture does not fit on the current page, a page break is inserted
            ' first, so the picture goes in after the break.
            If (TextControlAllgemeineRoutinenClient.passtBildAufSeite(TextControlObj, aktBild) = False) Then
                TextControlAllgemeineRoutinenClient.Seitenumbruch(TextControlObj)
            End If
            ' Only L, R, C and J insert the picture; any other ALIGN value leaves it created but
            ' not inserted.
            If PicPosition.Equals("L") Then

                TextControlAllgemeineRoutinenClient.BildEinfuegen(aktBild, TXTextControl.HorizontalAlignment.Left, TextControlObj)

            ElseIf PicPosition.Equals("R") Then

                TextControlAllgemeineRoutinenClient.BildEinfuegen(aktBild, TXTextControl.HorizontalAlignment.Right, TextControlObj)

            ElseIf PicPosition.Equals("C") Then

                TextControlAllgemeineRoutinenClient.BildEinfuegen(aktBild, TXTextControl.HorizontalAlignment.Center, TextControlObj)

            ElseIf PicPosition.Equals("J") Then

                TextControlAllgemeineRoutinenClient.BildEinfuegen(aktBild, TXTextControl.HorizontalAlignment.Justify, TextControlObj)

            End If

        End If

    End Sub


    ''' <summary>
    ''' Cell variant with the same attribute reading but no page check. The cursor is put at the end
    ''' of the cell at row and column before insertion and again after it, so the next child
    ''' continues behind the picture.
    ''' </summary>
    Protected Overloads Overrides Sub behandlePIC(ByVal node As System.Xml.XmlNode, ByVal curTable As Table, ByVal row As Integer, ByVal column As Integer)


        Dim aktBild As TXTextControl.Image
        Dim PicName, Path, PicPosition As String
        Dim PicScale As Single


        ' A first attribute other than PATH inserts nothing and leaves the cursor where it was.
        If node.Attributes.Item(0).Name.Equals("PATH") Then

            Path = ""
            PicName = ""
            PicScale = 1
            PicPosition = "L"

            Path = node.Attributes.Item(0).Value
            If Path.Equals("MyPath") Then
                Path = MyPath
            End If
            If Path.Equals("AnyPath") Then
                Path = AnyPath
            End If

            If node.Attributes.Item(1).Name.Equals("NAME") Then
                PicName = node.Attributes.Item(1).Value

            ElseIf node.Attributes.Item(1).Name.Equals("VARIABLENAME") Then
                Dim codeDerVariablen As String
                codeDerVariablen = TextControlAllgemeineRoutinenOberklasse.VariableValueForOutput(node.Attributes.Item(1).Value)
                PicName = "pic" + codeDerVariablen
                If Not node.Attributes.Item(4) Is Nothing AndAlso node.Attributes.Item(4).Name.Equals("ENDUNG") Then
                    PicName = PicName + node.Attributes.Item(4).Value
                Else
                    PicName = PicName + ".bmp"
                End If


            End If

            ' The same percentage rule as in the main-text variant: 50 gives a factor of 0.5, and
            ' without SCALE at item 2 the factor stays 1.
            If node.Attributes.Item(2).Name.Equals("SCALE") Then
                PicScale = CSng(CDbl(node.Attributes.Item(2).Value) / 100)
            End If

            If Not node.Attributes.Item(3) Is Nothing AndAlso node.Attributes.Item(3).Name.Equals("ALIGN") Then
                PicPosition = node.Attributes.Item(3).Value.ToString


            End If

            aktBild = New TXTextControl.Image

            TextControlAllgemeineRoutinenOberklasse.BildNameSetzen(Path + PicName, aktBild)
            TextControlAllgemeineRoutinenOberklasse.BildSkalieren(PicScale, aktBild)
            aktBild.SaveMode = CType(1, TXTextControl.ImageSaveMode)
            ' The cursor is moved into the target cell before insertion, because BildEinfuegen
            ' writes at the cursor and has no row or column parameter.
            TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(curTable.Cells.GetItem(row, column), TextControlObj)

            ' As in the main-text variant, an ALIGN value other than L, R, C or J inserts nothing,
            ' although the cursor has already been moved.
            If PicPosition.Equals("L") Then

                TextControlAllgemeineRoutinenClient.BildEinfuegen(aktBild, TXTextControl.HorizontalAlignment.Left, TextControlObj)

            ElseIf PicPosition.Equals("R") Then

                TextControlAllgemeineRoutinenClient.BildEinfuegen(aktBild, TXTextControl.HorizontalAlignment.Right, TextControlObj)

            ElseIf PicPosition.Equals("C") Then

                TextControlAllgemeineRoutinenClient.BildEinfuegen(aktBild, TXTextControl.HorizontalAlignment.Center, TextControlObj)

            ElseIf PicPosition.Equals("J") Then

                TextControlAllgemeineRoutinenClient.BildEinfuegen(aktBild, TXTextControl.HorizontalAlignment.Justify, TextControlObj)

            End If
            ' The cursor returns to the cell's end after insertion, so the caller's next plain
            ' handler writes behind the picture within this cell.
            TextControlAllgemeineRoutinenClient.KursorAmEndeDerZelle(curTable.Cells.GetItem(row, column), TextControlObj)

        End If

    End Sub
#End Region
End Class
