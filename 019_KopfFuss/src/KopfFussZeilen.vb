' Draws the header and footer rows of a printed page onto a Graphics surface and picks one of
' several layouts from the FIRM value of the output constructor object. Each public KopfFussZeile
' overload stores the surface in CurOutputArea and dispatches to a layout method. The two
' overloads differ only in the position type they take. Every layout first measures the text
' height, sets three tab columns and sets DeltaLineFaktor to -1 for header rows. It then gets each
' cell rectangle from set_KopfFussZeilenZellen, passes it to PrintCell and renders text or picture
' markup through DirektausgabeFormel, switching DeltaLineFaktor to 1 for footer rows before
' draw_KopfFussLinie rules the borders. AusgabeFormelObj has to be assigned before any drawing,
' because its setter creates the font that every measurement uses.
Option Explicit On 
Option Strict On

Imports System.Drawing
Imports StructurenDefinieren.SructurenDefInterface
Imports Ausgabe
Imports Ausgabe.AusgabeTabulator

Public Class KopfFussZeilen

    ''' <summary>
    ''' Assigning the formatter also creates CurFnt from it. This property must therefore be set
    ''' before KopfFussZeile is called, since text heights and measured cell widths depend on that
    ''' font.
    ''' </summary>
    Public Property AusgabeFormelObj() As Ausgabe.AusgabeFormel
        Get
            Return _AusgabeFormelObj
        End Get
        Set(ByVal Value As Ausgabe.AusgabeFormel)
            _AusgabeFormelObj = Value
            ' This uses the same font description as the [FONT] prefix on most texts below, so
            ' widths measured with CurFnt refer to the font the text is rendered in.
            CurFnt = AusgabeFormelObj.set_FontProperties("NAME=Microsoft Sans Serif,SIZE=10")
        End Set
    End Property
    ''' <summary>
    ''' An empty string makes the layouts append the position name to the project name. Any other
    ''' value drops it from the standard layout and routes one FIRM case to the single-version
    ''' layout.
    ''' </summary>
    Public Property SingleModulKey() As String
        Get
            Return _SingleModulKey
        End Get
        Set(ByVal Value As String)
            _SingleModulKey = Value
        End Set
    End Property
    Public Property PROGRAMM_NAME() As String
        Get
            Return _PROGRAMM_NAME
        End Get
        Set(ByVal Value As String)
            _PROGRAMM_NAME = Value
        End Set
    End Property
    ''' <summary>
    ''' Only its Name is read, in KopfFussZeileSOLLAVO, where it fills column 2 of header row 1 and
    ''' also sets that cell's width.
    ''' </summary>
    Public Property CurSachbearbeiter() As PrivatePropertiesSachbearbeiter
        Get
            Return _CurSachbearbeiter
        End Get
        Set(ByVal Value As PrivatePropertiesSachbearbeiter)
            _CurSachbearbeiter = Value
        End Set
    End Property

    Private _AusgabeFormelObj As AusgabeFormel
    Private _SingleModulKey As String
    Private _PROGRAMM_NAME As String
    Private _CurSachbearbeiter As PrivatePropertiesSachbearbeiter
    ''' <summary>
    ''' Height of one text line in CurFnt on the current surface. It is both the cell height and the
    ''' vertical step between rows, and each layout recomputes it before computing any cell.
    ''' </summary>
    Private CurTextHeight As Single
    ''' <summary>
    ''' Only Y is ever set in this class; the point is the position handed to PrintCell and
    ''' DirektausgabeFormel.
    ''' </summary>
    Private CurCursorPos As Point
    ''' <summary>
    ''' Holds -1 while header cells are computed and 1 for footer cells. set_KopfFussZeilenZellen
    ''' uses the sign to choose the top or bottom border and the magnitude as the cell height in
    ''' lines.
    ''' </summary>
    Private DeltaLineFaktor As Integer
    Private CurFnt As Font
    ''' <summary>
    ''' The surface of the latest KopfFussZeile call. The helper methods draw and measure on it,
    ''' assuming the current call has set it.
    ''' </summary>
    Private CurOutputArea As Graphics

    ''' <summary>
    ''' Entry point for positions of type PrivatePositionDataSet. The surface is stored first
    ''' because every layout and helper uses CurOutputArea. When Pages is omitted, the page cells
    ''' are measured for an empty string, which gives them the full column width.
    ''' </summary>
    Public Sub KopfFussZeile(ByVal PrinterArea As Graphics, ByVal BMPCollection As ArrayList, ByRef CurPosition As PrivatePositionDataSet, ByVal LogoBMP As Image, Optional ByVal Pages As String = "")

        CurOutputArea = PrinterArea

        ' Any value not listed here gets the standard layout.
        Select Case AusgabeFormelObj.AusgabeKonstruktorObj.FIRM

            Case "SOLLAVO"
                ' An empty SingleModulKey selects the full SOLLAVO layout, which has a header and a
                ' footer. Any other value selects the single version, which draws only header
                ' cells and no rule lines.
                If SingleModulKey = "" Then
                    KopfFussZeileSOLLAVO(Pages, BMPCollection, LogoBMP, CurPosition)
                Else
                    KopfFussZeileSingleVersionSOLLAVO(Pages, BMPCollection, LogoBMP, CurPosition)
                End If

            ' This layout receives no position, so the position name never appears in it.
            Case "PRIROTO"
                KopfFussZeilePRIROTO(Pages, BMPCollection, LogoBMP)

            ' GALDETRA is listed so that it does not fall through to the standard layout. For it
            ' nothing is drawn, not even the rule lines.
            Case "GALDETRA"


            ' Both values share one layout.
            Case "MELLENIA", "VELRETIX"
                KopfFussZeileMELLENIA(Pages, BMPCollection, LogoBMP, CurPosition)

            Case Else
                KopfFussZeileStandard(Pages, BMPCollection, LogoBMP, CurPosition)

        End Select

    End Sub

    ''' <summary>
    ''' Header only: two rows above the top border and a rule along it, with no footer. Row index 2
    ''' lies above row 1 because header rows are counted upward from the border.
    ''' </summary>
    Private Sub KopfFussZeileStandard(ByVal Pages As String, ByVal BMPCollection As ArrayList, ByVal LogoBMP As Image, ByRef CurPosition As PrivatePositionDataSet)

        'Kopf-Fusszeile Standard
        '----------------------------------------------

        CurTextHeight = AusgabeFormel.TextHight(CurOutputArea, CurFnt)
        ' There are three comma-separated column entries; the column indices 0 to 2 used below
        ' refer to them in that order.
        set_SeitenTabs("[COL]40/L,20/C,40/R[/COL]")

        ' This start value is overwritten by the first cell's Y before anything is drawn.
        CurCursorPos.Y = CInt(PageProperties.BorderTop)
        DeltaLineFaktor = -1

        '1. Zeile
        Dim CurPropertiesOfBox As Ausgabe.AusgabeFormel.PrivatePropertiesOfBox
        ' Row 2 of column 0 at full column width. With BorderTop 100 and a text height of 20, Y =
        ' CInt(100 + (2 * -1 + 0.3) * 20) = 66, one line above row 1 at 86.
        Dim aRec As Rectangle = set_KopfFussZeilenZellen(0, 2)
        CurCursorPos.Y = aRec.Y
        PrintCell(CurOutputArea, 0, CurCursorPos, aRec, False)
        If SingleModulKey = "" Then
            AusgabeFormelObj.DirektausgabeFormel(CurOutputArea, "[FONT]NAME=Microsoft Sans Serif,SIZE=10[/FONT]" & AusgabeFormelObj.AusgabeKonstruktorObj.DBCom.CurProject.ProjectName & " [" & CurPosition.CurPosProperties.PositionName & "]", CurCursorPos, True, CurPropertiesOfBox, BMPCollection, LogoBMP)
        Else
            AusgabeFormelObj.DirektausgabeFormel(CurOutputArea, "[FONT]NAME=Microsoft Sans Serif,SIZE=10[/FONT]" & AusgabeFormelObj.AusgabeKonstruktorObj.DBCom.CurProject.ProjectName, CurCursorPos, True, CurPropertiesOfBox, BMPCollection, LogoBMP)
        End If

        '2. Zeile
        aRec = set_KopfFussZeilenZellen(0, 1)
        CurCursorPos.Y = aRec.Y
        PrintCell(CurOutputArea, 0, CurCursorPos, aRec, False)
        AusgabeFormelObj.DirektausgabeFormel(CurOutputArea, "[FONT]NAME=Microsoft Sans Serif,SIZE=10[/FONT]" & Me.PROGRAMM_NAME, CurCursorPos, True, CurPropertiesOfBox, BMPCollection, LogoBMP)
        ' Column 1 gets a cell, but no text is rendered into it.
        aRec = set_KopfFussZeilenZellen(1, 1)
        CurCursorPos.Y = aRec.Y
        PrintCell(CurOutputArea, 1, CurCursorPos, aRec, False)
        ' Passing Pages makes the cell only as wide as the measured page text, starting at the
        ' left edge of column 2.
        aRec = set_KopfFussZeilenZellen(2, 1, Pages)
        CurCursorPos.Y = aRec.Y
        PrintCell(CurOutputArea, 2, CurCursorPos, aRec, False)
        AusgabeFormelObj.DirektausgabeFormel(CurOutputArea, "[FONT]NAME=Microsoft Sans Serif,SIZE=10[/FONT]" & Pages, CurCursorPos, True, CurPropertiesOfBox, BMPCollection, LogoBMP)

        ' Only the top rule is drawn, because this layout has no footer.
        draw_KopfFussLinie(True, False)

    End Sub
    ''' <summary>
    ''' Reached only when SingleModulKey is not empty, so the If below always takes its Else branch
    ''' here and the position name is left out. All cells lie in header row 1, and no rule line is
    ''' drawn.
    ''' </summary>
    Private Sub KopfFussZeileSingleVersionSOLLAVO(ByVal Pages As String, ByVal BMPCollection As ArrayList, ByVal LogoBMP As Image, ByRef CurPosition As PrivatePositionDataSet)

        'Kopf-Fusszeile Standard
        '----------------------------------------------

        CurTextHeight = AusgabeFormel.TextHight(CurOutputArea, CurFnt)
        set_SeitenTabs("[COL]40/L,20/C,40/R[/COL]")

        CurCursorPos.Y = CInt(PageProperties.BorderTop)
        DeltaLineFaktor = -1

        Dim CurPropertiesOfBox As Ausgabe.AusgabeFormel.PrivatePropertiesOfBox
        Dim aRec As Rectangle = set_KopfFussZeilenZellen(0, 1)
        CurCursorPos.Y = aRec.Y
        PrintCell(CurOutputArea, 0, CurCursorPos, aRec, False)
        If SingleModulKey = "" Then
            AusgabeFormelObj.DirektausgabeFormel(CurOutputArea, "[FONT]NAME=Microsoft Sans Serif,SIZE=10[/FONT]" & AusgabeFormelObj.AusgabeKonstruktorObj.DBCom.CurProject.ProjectName & " [" & CurPosition.CurPosProperties.PositionName & "]", CurCursorPos, True, CurPropertiesOfBox, BMPCollection, LogoBMP)
        Else
            AusgabeFormelObj.DirektausgabeFormel(CurOutputArea, "[FONT]NAME=Microsoft Sans Serif,SIZE=10[/FONT]" & AusgabeFormelObj.AusgabeKonstruktorObj.DBCom.CurProject.ProjectName, CurCursorPos, True, CurPropertiesOfBox, BMPCollection, LogoBMP)
        End If

        '2. Zeile

        aRec = set_KopfFussZeilenZellen(1, 1)
        ' Cursor Y is not reassigned, because this cell is in row 1 like the previous one, whose Y
        ' was set above.
        PrintCell(CurOutputArea, 1, CurCursorPos, aRec, False)

        aRec = set_KopfFussZeilenZellen(2, 1, Pages)
        PrintCell(CurOutputArea, 2, CurCursorPos, aRec, False)

        AusgabeFormelObj.DirektausgabeFormel(CurOutputArea, "[FONT]NAME=Microsoft Sans Serif,SIZE=10[/FONT]" & Pages, CurCursorPos, True, CurPropertiesOfBox, BMPCollection, LogoBMP)

    End Sub

    ''' <summary>
    ''' All header cells and all footer cells use row index 1. The header therefore takes one line
    ''' above the top border and the footer one line below the bottom border, with rules along both.
    ''' </summary>
    Private Sub KopfFussZeileSOLLAVO(ByVal Pages As String, ByVal BMPCollection As ArrayList, ByVal LogoBMP As Image, ByRef CurPosition As PrivatePositionDataSet)


        'Kopf-Fusszeile Standard
        '----------------------------------------------

        CurTextHeight = AusgabeFormel.TextHight(CurOutputArea, CurFnt)
        set_SeitenTabs("[COL]40/L,20/C,40/R[/COL]")

        CurCursorPos.Y = CInt(PageProperties.BorderTop)
        DeltaLineFaktor = -1

        'oberer Rand: 1. Zeile
        Dim CurPropertiesOfBox As Ausgabe.AusgabeFormel.PrivatePropertiesOfBox
        ' The width is measured from the text itself, without font markup, so the cell fits the
        ' project and position name rather than the whole column; the text is also rendered
        ' without the font prefix.
        Dim aRec As Rectangle = set_KopfFussZeilenZellen(0, 1, AusgabeFormelObj.AusgabeKonstruktorObj.DBCom.CurProject.ProjectName & " [" & CurPosition.CurPosProperties.PositionName & "]")
        CurCursorPos.Y = aRec.Y
        PrintCell(CurOutputArea, 0, CurCursorPos, aRec, False)
        AusgabeFormelObj.DirektausgabeFormel(CurOutputArea, AusgabeFormelObj.AusgabeKonstruktorObj.DBCom.CurProject.ProjectName & " [" & CurPosition.CurPosProperties.PositionName & "]", CurCursorPos, True, CurPropertiesOfBox, BMPCollection, LogoBMP)

        'oberer Rand: 2. Zeile
        aRec = set_KopfFussZeilenZellen(1, 1)
        PrintCell(CurOutputArea, 1, CurCursorPos, aRec, False)
        ' CurSachbearbeiter must be assigned before this layout runs, since its Name is read for
        ' both the width and the text.
        aRec = set_KopfFussZeilenZellen(2, 1, CurSachbearbeiter.Name)
        PrintCell(CurOutputArea, 2, CurCursorPos, aRec, False)
        AusgabeFormelObj.DirektausgabeFormel(CurOutputArea, "[FONT]NAME=Microsoft Sans Serif,SIZE=10[/FONT]" & CurSachbearbeiter.Name, CurCursorPos, True, CurPropertiesOfBox, BMPCollection, LogoBMP)

        ' Switches to footer mode, so set_KopfFussZeilenZellen now counts rows downward from the
        ' bottom border. Example: BorderBottom 1000 and text height 20 put row 1 at CInt(1000 + (1
        ' - 0.3) * 20) = 1014.
        CurCursorPos.Y = CInt(PageProperties.BorderBottom)
        DeltaLineFaktor = 1

        'unterer Rand: 1.Zeile
        aRec = set_KopfFussZeilenZellen(0, 1)
        CurCursorPos.Y = aRec.Y
        PrintCell(CurOutputArea, 0, CurCursorPos, aRec, False)
        ' Column 0 of footer row 1 receives picture markup instead of text; BMPCollection and
        ' LogoBMP are handed to DirektausgabeFormel with it.
        AusgabeFormelObj.DirektausgabeFormel(CurOutputArea, "[PIC]NR=99999,SCALE=18[/PIC]", CurCursorPos, True, CurPropertiesOfBox, BMPCollection, LogoBMP)
        aRec = set_KopfFussZeilenZellen(1, 1, Me.PROGRAMM_NAME)
        PrintCell(CurOutputArea, 1, CurCursorPos, aRec, False)
        AusgabeFormelObj.DirektausgabeFormel(CurOutputArea, "[FONT]NAME=Microsoft Sans Serif,SIZE=10[/FONT]" & Me.PROGRAMM_NAME, CurCursorPos, True, CurPropertiesOfBox, BMPCollection, LogoBMP)

        'unterer Rand: 2.Zeile
        aRec = set_KopfFussZeilenZellen(2, 1, Pages)
        ' This is still footer row 1, so the cursor Y from the first footer cell applies. The page
        ' text is rendered without the font prefix.
        PrintCell(CurOutputArea, 2, CurCursorPos, aRec, False)
        AusgabeFormelObj.DirektausgabeFormel(CurOutputArea, Pages, CurCursorPos, True, CurPropertiesOfBox, BMPCollection, LogoBMP)

        draw_KopfFussLinie(True, True)

    End Sub
    ''' <summary>
    ''' The header uses rows 1 to 3 above the top border: project and position name in column 0 row
    ''' 2, program name in column 0 row 1, and picture markup in column 2 row 3. The footer holds
    ''' only the page text in column 2, and both rules are drawn.
    ''' </summary>
    Private Sub KopfFussZeileMELLENIA(ByVal Pages As String, ByVal BMPCollection As ArrayList, ByVal LogoBMP As Image, ByRef CurPosition As PrivatePositionDataSet)

        'Kopf-Fusszeile Standard
        '----------------------------------------------

        CurTextHeight = AusgabeFormel.TextHight(CurOutputArea, CurFnt)
        ' This column split differs from the one the standard layout uses, so column indices 0 to
        ' 2 cover different widths here.
        set_SeitenTabs("[COL]40/L,40/C,20/R[/COL]")

        CurCursorPos.Y = CInt(PageProperties.BorderTop)
        DeltaLineFaktor = -1

        'oberer Rand: 1. Zeile
        Dim CurPropertiesOfBox As Ausgabe.AusgabeFormel.PrivatePropertiesOfBox
        Dim aRec As Rectangle = set_KopfFussZeilenZellen(0, 2)
        CurCursorPos.Y = aRec.Y
        PrintCell(CurOutputArea, 0, CurCursorPos, aRec, False)
        AusgabeFormelObj.DirektausgabeFormel(CurOutputArea, "[FONT]NAME=Microsoft Sans Serif,SIZE=10[/FONT]" & AusgabeFormelObj.AusgabeKonstruktorObj.DBCom.CurProject.ProjectName & " [" & CurPosition.CurPosProperties.PositionName & "]", CurCursorPos, True, CurPropertiesOfBox, BMPCollection, LogoBMP)

        'oberer Rand: 1. Zeile
        aRec = set_KopfFussZeilenZellen(0, 1)
        CurCursorPos.Y = aRec.Y
        PrintCell(CurOutputArea, 0, CurCursorPos, aRec, False)
        AusgabeFormelObj.DirektausgabeFormel(CurOutputArea, "[FONT]NAME=Microsoft Sans Serif,SIZE=10[/FONT]" & Me.PROGRAMM_NAME, CurCursorPos, True, CurPropertiesOfBox, BMPCollection, LogoBMP)

        'oberer Rand: 2. Zeile
        aRec = set_KopfFussZeilenZellen(2, 3)
        ' Row 3 sits 2.7 text heights above the top border. With BorderTop 100 and height 20, Y =
        ' CInt(100 + (-3 + 0.3) * 20) = 46.
        CurCursorPos.Y = aRec.Y
        PrintCell(CurOutputArea, 2, CurCursorPos, aRec, False)
        AusgabeFormelObj.DirektausgabeFormel(CurOutputArea, "[PIC]NR=99999,SCALE=18[/PIC]", CurCursorPos, True, CurPropertiesOfBox, BMPCollection, LogoBMP)

        CurCursorPos.Y = CInt(PageProperties.BorderBottom)
        DeltaLineFaktor = 1

        'unterer Rand: 1.Zeile
        aRec = set_KopfFussZeilenZellen(0, 1)
        ' The column 0 footer cell only supplies the cursor Y; the page cell below is also in
        ' footer row 1 and is printed at that Y.
        CurCursorPos.Y = aRec.Y

        'unterer Rand: 2.Zeile
        aRec = set_KopfFussZeilenZellen(2, 1, Pages)
        PrintCell(CurOutputArea, 2, CurCursorPos, aRec, False)
        AusgabeFormelObj.DirektausgabeFormel(CurOutputArea, Pages, CurCursorPos, True, CurPropertiesOfBox, BMPCollection, LogoBMP)

        'Linien 'Unterstreichung' zeichnen
        draw_KopfFussLinie(True, True)

    End Sub

    ''' <summary>
    ''' Header row 1 only: picture markup in column 0, program name in column 1 and pages in column
    ''' 2. The last two cells are as wide as their text. Rules are drawn on both borders but no
    ''' footer cells, and LogoBMP must not be Nothing because its height is read.
    ''' </summary>
    Private Sub KopfFussZeilePRIROTO(ByVal Pages As String, ByVal BMPCollection As ArrayList, ByVal LogoBMP As Image)


        'Kopf-Fusszeile Standard
        '----------------------------------------------

        CurTextHeight = AusgabeFormel.TextHight(CurOutputArea, CurFnt)
        set_SeitenTabs("[COL]35/L,55/L,10/R[/COL]")

        CurCursorPos.Y = CInt(PageProperties.BorderTop)
        DeltaLineFaktor = -1

        'oberer Rand
        Dim CurPropertiesOfBox As Ausgabe.AusgabeFormel.PrivatePropertiesOfBox
        Dim aRec As Rectangle = set_KopfFussZeilenZellen(0, 1)
        ' Moves the picture relative to its cell: Y = cell top + one text height - 0.7 of the logo
        ' height. Example: cell top 86, text height 20 and logo height 100 give CInt(86 + 20 - 70)
        ' = 36.
        CurCursorPos.Y = CInt(aRec.Y + CurTextHeight - 0.7 * LogoBMP.Height)
        PrintCell(CurOutputArea, 0, CurCursorPos, aRec, False)
        AusgabeFormelObj.DirektausgabeFormel(CurOutputArea, "[PIC]NR=99999,SCALE=30[/PIC]", CurCursorPos, True, CurPropertiesOfBox, BMPCollection, LogoBMP)
        ' Resets Y to the row 1 cell top for the text cells that follow.
        CurCursorPos.Y = aRec.Y

        aRec = set_KopfFussZeilenZellen(1, 1, PROGRAMM_NAME)
        PrintCell(CurOutputArea, 1, CurCursorPos, aRec, False)
        AusgabeFormelObj.DirektausgabeFormel(CurOutputArea, PROGRAMM_NAME, CurCursorPos, True, CurPropertiesOfBox, BMPCollection, LogoBMP)

        CurCursorPos.Y = aRec.Y
        aRec = set_KopfFussZeilenZellen(2, 1, Pages)
        PrintCell(CurOutputArea, 2, CurCursorPos, aRec, False)
        AusgabeFormelObj.DirektausgabeFormel(CurOutputArea, Pages, CurCursorPos, True, CurPropertiesOfBox, BMPCollection, LogoBMP)

        ' No cell is computed after this point; the rules below use only the page borders.
        CurCursorPos.Y = CInt(PageProperties.BorderBottom)
        DeltaLineFaktor = 1

        draw_KopfFussLinie(True, True)

    End Sub

#Region "  draw_KopfFussLinie"

    ''' <summary>
    ''' Returns the rectangle of one header or footer cell from the current tabs, CurTextHeight and
    ''' DeltaLineFaktor, which must therefore be set first. X is the column's left edge, and the
    ''' width is the whole column when CellText is empty, otherwise the measured width of CellText.
    ''' ZeilenIndex counts lines away from the border: upward from BorderTop for the header,
    ''' downward from BorderBottom for the footer.
    ''' </summary>
    Private Function set_KopfFussZeilenZellen(ByVal SpaltenIndex As Integer, ByVal ZeilenIndex As Integer, Optional ByVal CellText As String = "") As Rectangle

        Dim CurRec As Rectangle
        Dim CurSF As StringFormat = StringFormat.GenericTypographic
        ' Trailing spaces count toward the width, so a text ending in spaces gets a wider cell.
        CurSF.FormatFlags = StringFormatFlags.MeasureTrailingSpaces

        CurRec.X = CInt(xLeftOfTab(SpaltenIndex))
        If CellText = "" Then
            CurRec.Width = CInt(xRightOfTab(SpaltenIndex) - CurRec.X)
        Else
            ' The measured width is not limited to the column, so the cell can be narrower or
            ' wider than it.
            CurRec.Width = CInt(CurOutputArea.MeasureString(CellText, CurFnt, 0, CurSF).Width)
        End If
        ' Every caller sets DeltaLineFaktor to -1 or 1, so the height is always one text line.
        CurRec.Height = CInt(Math.Abs(DeltaLineFaktor) * CurTextHeight)
        If DeltaLineFaktor < 0 Then
            ' Header: the top edge lies ZeilenIndex - 0.3 lines above BorderTop. Row 1 therefore
            ' starts 0.7 lines above the border, and its cell reaches 0.3 lines below it.
            CurRec.Y = CInt(PageProperties.BorderTop + (ZeilenIndex * DeltaLineFaktor + 0.3) * CurTextHeight)
        Else
            ' Footer: the top edge lies ZeilenIndex - 0.3 lines below BorderBottom, so row 1
            ' starts 0.7 lines below the border.
            CurRec.Y = CInt(PageProperties.BorderBottom + (ZeilenIndex * DeltaLineFaktor - 0.3) * CurTextHeight)
        End If

        CurSF.Dispose()
        Return CurRec

    End Function
    ''' <summary>
    ''' Draws a rule along the top border, the bottom border or both, each from BorderLeft to
    ''' BorderRight, with a 1-unit black pen. With both flags left False, nothing is drawn.
    ''' </summary>
    Private Sub draw_KopfFussLinie(Optional ByVal KopfLinie As Boolean = False, Optional ByVal FussLinie As Boolean = False)

        Dim CurPen As Pen = New Pen(Color.Black, 1)

        If KopfLinie Then
            CurOutputArea.DrawLine(CurPen, PageProperties.BorderLeft, PageProperties.BorderTop, PageProperties.BorderRight, PageProperties.BorderTop)
        End If
        If FussLinie Then
            CurOutputArea.DrawLine(CurPen, PageProperties.BorderLeft, PageProperties.BorderBottom, PageProperties.BorderRight, PageProperties.BorderBottom)
        End If
        CurPen.Dispose()

    End Sub

#End Region

#Region "Xml-Variante"

    ''' <summary>
    ''' Same dispatch as the first overload, for positions of type PrivatePositionDataSetForXml. The
    ''' layout methods below repeat the ones above with that type, so a layout change has to be made
    ''' in both sets.
    ''' </summary>
    Public Sub KopfFussZeile(ByVal PrinterArea As Graphics, ByVal BMPCollection As ArrayList, ByRef CurPosition As PrivatePositionDataSetForXml, ByVal LogoBMP As Image, Optional ByVal Pages As String = "")

        CurOutputArea = PrinterArea

        Select Case AusgabeFormelObj.AusgabeKonstruktorObj.FIRM

            Case "SOLLAVO"
                If SingleModulKey = "" Then
                    KopfFussZeileSOLLAVO(Pages, BMPCollection, LogoBMP, CurPosition)
                Else
                    KopfFussZeileSingleVersionSOLLAVO(Pages, BMPCollection, LogoBMP, CurPosition)
                End If

            Case "PRIROTO"
                KopfFussZeilePRIROTO(Pages, BMPCollection, LogoBMP)

            ' Listed so that this value draws nothing instead of falling through to the standard
            ' layout.
            Case "GALDETRA"

            Case "MELLENIA", "VELRETIX"
                KopfFussZeileMELLENIA(Pages, BMPCollection, LogoBMP, CurPosition)

            Case Else
                KopfFussZeileStandard(Pages, BMPCollection, LogoBMP, CurPosition)

        End Select

    End Sub
    ''' <summary>
    ''' Same cells as the standard layout above: project name in header row 2, and program name, an
    ''' empty middle cell and the page text in row 1. Only the top rule is drawn.
    ''' </summary>
    Private Sub KopfFussZeileStandard(ByVal Pages As String, ByVal BMPCollection As ArrayList, ByVal LogoBMP As Image, ByRef CurPosition As PrivatePositionDataSetForXml)

        'Kopf-Fusszeile Standard
        '----------------------------------------------

        CurTextHeight = AusgabeFormel.TextHight(CurOutputArea, CurFnt)
        set_SeitenTabs("[COL]40/L,20/C,40/R[/COL]")

        CurCursorPos.Y = CInt(PageProperties.BorderTop)
        DeltaLineFaktor = -1

        '1. Zeile
        Dim CurPropertiesOfBox As Ausgabe.AusgabeFormel.PrivatePropertiesOfBox
        Dim aRec As Rectangle = set_KopfFussZeilenZellen(0, 2)
        CurCursorPos.Y = aRec.Y
        PrintCell(CurOutputArea, 0, CurCursorPos, aRec, False)
        If SingleModulKey = "" Then
            AusgabeFormelObj.DirektausgabeFormel(CurOutputArea, "[FONT]NAME=Microsoft Sans Serif,SIZE=10[/FONT]" & AusgabeFormelObj.AusgabeKonstruktorObj.DBCom.CurProject.ProjectName & " [" & CurPosition.CurPosProperties.PositionName & "]", CurCursorPos, True, CurPropertiesOfBox, BMPCollection, LogoBMP)
        Else
            AusgabeFormelObj.DirektausgabeFormel(CurOutputArea, "[FONT]NAME=Microsoft Sans Serif,SIZE=10[/FONT]" & AusgabeFormelObj.AusgabeKonstruktorObj.DBCom.CurProject.ProjectName, CurCursorPos, True, CurPropertiesOfBox, BMPCollection, LogoBMP)
        End If

        '2. Zeile
        aRec = set_KopfFussZeilenZellen(0, 1)
        CurCursorPos.Y = aRec.Y
        PrintCell(CurOutputArea, 0, CurCursorPos, aRec, False)
        AusgabeFormelObj.DirektausgabeFormel(CurOutputArea, "[FONT]NAME=Microsoft Sans Serif,SIZE=10[/FONT]" & Me.PROGRAMM_NAME, CurCursorPos, True, CurPropertiesOfBox, BMPCollection, LogoBMP)
        aRec = set_KopfFussZeilenZellen(1, 1)
        CurCursorPos.Y = aRec.Y
        PrintCell(CurOutputArea, 1, CurCursorPos, aRec, False)
        aRec = set_KopfFussZeilenZellen(2, 1, Pages)
        CurCursorPos.Y = aRec.Y
        PrintCell(CurOutputArea, 2, CurCursorPos, aRec, False)
        AusgabeFormelObj.DirektausgabeFormel(CurOutputArea, "[FONT]NAME=Microsoft Sans Serif,SIZE=10[/FONT]" & Pages, CurCursorPos, True, CurPropertiesOfBox, BMPCollection, LogoBMP)

        draw_KopfFussLinie(True, False)

    End Sub
    ''' <summary>
    ''' Reached only when SingleModulKey is not empty, so the Else branch below is the one that
    ''' runs. No rules are drawn.
    ''' </summary>
    Private Sub KopfFussZeileSingleVersionSOLLAVO(ByVal Pages As String, ByVal BMPCollection As ArrayList, ByVal LogoBMP As Image, ByRef CurPosition As PrivatePositionDataSetForXml)

        'Kopf-Fusszeile Standard
        '----------------------------------------------

        CurTextHeight = AusgabeFormel.TextHight(CurOutputArea, CurFnt)
        set_SeitenTabs("[COL]40/L,20/C,40/R[/COL]")

        CurCursorPos.Y = CInt(PageProperties.BorderTop)
        DeltaLineFaktor = -1

        'Kopfzeile
        Dim CurPropertiesOfBox As Ausgabe.AusgabeFormel.PrivatePropertiesOfBox
        Dim aRec As Rectangle = set_KopfFussZeilenZellen(0, 1)
        CurCursorPos.Y = aRec.Y
        PrintCell(CurOutputArea, 0, CurCursorPos, aRec, False)
        If SingleModulKey = "" Then
            AusgabeFormelObj.DirektausgabeFormel(CurOutputArea, "[FONT]NAME=Microsoft Sans Serif,SIZE=10[/FONT]" & AusgabeFormelObj.AusgabeKonstruktorObj.DBCom.CurProject.ProjectName & " [" & CurPosition.CurPosProperties.PositionName & "]", CurCursorPos, True, CurPropertiesOfBox, BMPCollection, LogoBMP)
        Else
            AusgabeFormelObj.DirektausgabeFormel(CurOutputArea, "[FONT]NAME=Microsoft Sans Serif,SIZE=10[/FONT]" & AusgabeFormelObj.AusgabeKonstruktorObj.DBCom.CurProject.ProjectName, CurCursorPos, True, CurPropertiesOfBox, BMPCollection, LogoBMP)
        End If

        ' This cell shares row 1 with the cell above, so the cursor Y is kept.
        aRec = set_KopfFussZeilenZellen(1, 1)
        PrintCell(CurOutputArea, 1, CurCursorPos, aRec, False)

        aRec = set_KopfFussZeilenZellen(2, 1, Pages)
        PrintCell(CurOutputArea, 2, CurCursorPos, aRec, False)

        AusgabeFormelObj.DirektausgabeFormel(CurOutputArea, "[FONT]NAME=Microsoft Sans Serif,SIZE=10[/FONT]" & Pages, CurCursorPos, True, CurPropertiesOfBox, BMPCollection, LogoBMP)

    End Sub
    ''' <summary>
    ''' Counterpart of the layout above with all cells in header row 1 and footer row 1 and rules on
    ''' both borders; CurSachbearbeiter must be set.
    ''' </summary>
    Private Sub KopfFussZeileSOLLAVO(ByVal Pages As String, ByVal BMPCollection As ArrayList, ByVal LogoBMP As Image, ByRef CurPosition As PrivatePositionDataSetForXml)


        'Kopf-Fusszeile Standard
        '----------------------------------------------

        CurTextHeight = AusgabeFormel.TextHight(CurOutputArea, CurFnt)
        set_SeitenTabs("[COL]40/L,20/C,40/R[/COL]")

        CurCursorPos.Y = CInt(PageProperties.BorderTop)
        DeltaLineFaktor = -1

        'oberer Rand: 1. Zeile
        Dim CurPropertiesOfBox As Ausgabe.AusgabeFormel.PrivatePropertiesOfBox
        Dim aRec As Rectangle = set_KopfFussZeilenZellen(0, 1, AusgabeFormelObj.AusgabeKonstruktorObj.DBCom.CurProject.ProjectName & " [" & CurPosition.CurPosProperties.PositionName & "]")
        CurCursorPos.Y = aRec.Y
        PrintCell(CurOutputArea, 0, CurCursorPos, aRec, False)
        AusgabeFormelObj.DirektausgabeFormel(CurOutputArea, AusgabeFormelObj.AusgabeKonstruktorObj.DBCom.CurProject.ProjectName & " [" & CurPosition.CurPosProperties.PositionName & "]", CurCursorPos, True, CurPropertiesOfBox, BMPCollection, LogoBMP)

        'oberer Rand: 2. Zeile
        aRec = set_KopfFussZeilenZellen(1, 1)
        PrintCell(CurOutputArea, 1, CurCursorPos, aRec, False)
        aRec = set_KopfFussZeilenZellen(2, 1, CurSachbearbeiter.Name)
        PrintCell(CurOutputArea, 2, CurCursorPos, aRec, False)
        AusgabeFormelObj.DirektausgabeFormel(CurOutputArea, "[FONT]NAME=Microsoft Sans Serif,SIZE=10[/FONT]" & CurSachbearbeiter.Name, CurCursorPos, True, CurPropertiesOfBox, BMPCollection, LogoBMP)

        ' From here set_KopfFussZeilenZellen counts rows downward from the bottom border.
        CurCursorPos.Y = CInt(PageProperties.BorderBottom)
        DeltaLineFaktor = 1

        'unterer Rand: 1.Zeile
        aRec = set_KopfFussZeilenZellen(0, 1)
        CurCursorPos.Y = aRec.Y
        PrintCell(CurOutputArea, 0, CurCursorPos, aRec, False)
        ' Column 0 of footer row 1 gets the picture markup, and the program name and page text
        ' follow in columns 1 and 2 on the same row.
        AusgabeFormelObj.DirektausgabeFormel(CurOutputArea, "[PIC]NR=99999,SCALE=18[/PIC]", CurCursorPos, True, CurPropertiesOfBox, BMPCollection, LogoBMP)
        aRec = set_KopfFussZeilenZellen(1, 1, Me.PROGRAMM_NAME)
        PrintCell(CurOutputArea, 1, CurCursorPos, aRec, False)
        AusgabeFormelObj.DirektausgabeFormel(CurOutputArea, "[FONT]NAME=Microsoft Sans Serif,SIZE=10[/FONT]" & Me.PROGRAMM_NAME, CurCursorPos, True, CurPropertiesOfBox, BMPCollection, LogoBMP)

        'unterer Rand: 2.Zeile
        aRec = set_KopfFussZeilenZellen(2, 1, Pages)
        PrintCell(CurOutputArea, 2, CurCursorPos, aRec, False)
        AusgabeFormelObj.DirektausgabeFormel(CurOutputArea, Pages, CurCursorPos, True, CurPropertiesOfBox, BMPCollection, LogoBMP)

        draw_KopfFussLinie(True, True)

    End Sub
    ''' <summary>
    ''' Counterpart of the layout above, with header rows 1 to 3 and only the page text in the
    ''' footer.
    ''' </summary>
    Private Sub KopfFussZeileMELLENIA(ByVal Pages As String, ByVal BMPCollection As ArrayList, ByVal LogoBMP As Image, ByRef CurPosition As PrivatePositionDataSetForXml)

        'Kopf-Fusszeile Standard
        '----------------------------------------------

        CurTextHeight = AusgabeFormel.TextHight(CurOutputArea, CurFnt)
        set_SeitenTabs("[COL]40/L,40/C,20/R[/COL]")

        CurCursorPos.Y = CInt(PageProperties.BorderTop)
        DeltaLineFaktor = -1

        'oberer Rand: 1. Zeile
        Dim CurPropertiesOfBox As Ausgabe.AusgabeFormel.PrivatePropertiesOfBox
        Dim aRec As Rectangle = set_KopfFussZeilenZellen(0, 2)
        CurCursorPos.Y = aRec.Y
        PrintCell(CurOutputArea, 0, CurCursorPos, aRec, False)
        AusgabeFormelObj.DirektausgabeFormel(CurOutputArea, "[FONT]NAME=Microsoft Sans Serif,SIZE=10[/FONT]" & AusgabeFormelObj.AusgabeKonstruktorObj.DBCom.CurProject.ProjectName & " [" & CurPosition.CurPosProperties.PositionName & "]", CurCursorPos, True, CurPropertiesOfBox, BMPCollection, LogoBMP)

        'oberer Rand: 1. Zeile
        aRec = set_KopfFussZeilenZellen(0, 1)
        CurCursorPos.Y = aRec.Y
        PrintCell(CurOutputArea, 0, CurCursorPos, aRec, False)
        AusgabeFormelObj.DirektausgabeFormel(CurOutputArea, "[FONT]NAME=Microsoft Sans Serif,SIZE=10[/FONT]" & Me.PROGRAMM_NAME, CurCursorPos, True, CurPropertiesOfBox, BMPCollection, LogoBMP)

        'oberer Rand: 2. Zeile
        aRec = set_KopfFussZeilenZellen(2, 3)
        ' Row 3 is the highest header line and holds the picture markup in column 2.
        CurCursorPos.Y = aRec.Y
        PrintCell(CurOutputArea, 2, CurCursorPos, aRec, False)
        AusgabeFormelObj.DirektausgabeFormel(CurOutputArea, "[PIC]NR=99999,SCALE=18[/PIC]", CurCursorPos, True, CurPropertiesOfBox, BMPCollection, LogoBMP)

        CurCursorPos.Y = CInt(PageProperties.BorderBottom)
        DeltaLineFaktor = 1

        'unterer Rand: 1.Zeile
        aRec = set_KopfFussZeilenZellen(0, 1)
        ' Only the cursor Y is taken from this cell; the page cell below shares footer row 1.
        CurCursorPos.Y = aRec.Y

        'unterer Rand: 2.Zeile
        aRec = set_KopfFussZeilenZellen(2, 1, Pages)
        PrintCell(CurOutputArea, 2, CurCursorPos, aRec, False)
        AusgabeFormelObj.DirektausgabeFormel(CurOutputArea, Pages, CurCursorPos, True, CurPropertiesOfBox, BMPCollection, LogoBMP)

        'Linien 'Unterstreichung' zeichnen
        draw_KopfFussLinie(True, True)

    End Sub

#End Region

End Class
