Imports System.Drawing
Imports Ausgabe

Public Class AusgabeTests

    Private Const Klein As String = "[FONT]NAME=Microsoft Sans Serif,SIZE=8[/FONT]"
    Private Const Gross As String = "[FONT]NAME=Microsoft Sans Serif,SIZE=16[/FONT]"

    ''' <summary>
    ''' Right edge the formula reaches in a measuring pass (nothing drawn).
    ''' </summary>
    Private Shared Function Breite(formel As AusgabeFormel, g As Graphics, code As String) As Single
        Dim pnt As New Point(0, 50)
        Dim box As New AusgabeFormel.PrivatePropertiesOfBox With {.Top = 50, .Bottom = 50}
        formel.DirektausgabeFormel(g, code, pnt, False, box, Nothing, Nothing)
        Return box.Right
    End Function

    <Fact>
    Public Sub VorlageMitVariableUndBedingungWirdAlsTextGezeichnet()
        ' The variable carries its own font, so text drawn after it is in the large font: the
        ' widths show both which text was drawn and in which order.
        AusgabeKonstruktor.OutputVariables.Item("Ausg_Titel") = Gross & "Holz"
        AusgabeKonstruktor.OutputVariables.Item("Ausg_Typ") = "1"
        Dim vorlage As String = Klein & "[VAR]Ausg_Titel[/VAR] [IF]Ausg_Typ[IS]1[THEN]ja[ELSE]nein[/IF]"

        Using bmp As New Bitmap(400, 100), g As Graphics = Graphics.FromImage(bmp)
            AusgabeTabulator.InitialisiereBITMAP(bmp)
            Dim formel As New AusgabeFormel
            Dim pnt As New Point(0, 15)
            formel.PrintParagraph(g, "[TAB][COL]100/L[/COL][/TAB][LINE]" & vorlage & "[/LINE]", pnt, True, Nothing, Nothing)
            Assert.True(pnt.Y > 15)

            Assert.Equal(Breite(formel, g, Klein & Gross & "Holz ja"), Breite(formel, g, vorlage))
            Assert.NotEqual(Breite(formel, g, Klein & "ja " & Gross & "Holz"), Breite(formel, g, vorlage))

            AusgabeKonstruktor.OutputVariables.Item("Ausg_Typ") = "2"
            Assert.Equal(Breite(formel, g, Klein & Gross & "Holz nein"), Breite(formel, g, vorlage))
        End Using
    End Sub

    <Fact>
    Public Sub BildMitHoeheInProzentDerSeite()
        ' HEIGHT=50 on a page 200 high draws the picture 100 high, and ADD_DY moves on by as much.
        Using seite As New Bitmap(400, 200), bild As New Bitmap(40, 20), g As Graphics = Graphics.FromImage(seite)
            Using gb As Graphics = Graphics.FromImage(bild)
                gb.Clear(Color.Red)
            End Using
            AusgabeTabulator.InitialisiereBITMAP(seite)
            Dim pnt As New Point(0, 20)
            Dim box As New AusgabeFormel.PrivatePropertiesOfBox With {.Top = 20, .Bottom = 20}
            Call New AusgabeFormel().DirektausgabeFormel(g, "[PIC]NR=0,HEIGHT=50,ADD_DY[/PIC]", pnt, True, box, New Collections.ArrayList From {bild}, Nothing)
            Assert.Equal(120, pnt.Y)
            Assert.Equal(Color.Red.ToArgb(), seite.GetPixel(10, 100).ToArgb())
        End Using
    End Sub

End Class
