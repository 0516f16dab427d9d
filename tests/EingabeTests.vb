' Input parts: the input check of the text boxes, the control lookup, the global material
' list and the load table with its text form, through the project's classes on the built databases.
Imports System.IO
Imports System.Windows.Forms
Imports MyDBCom

Public Class EingabeTests

    ''' <summary>
    ''' The folder of the test assembly, where the built databases lie; the database classes get it
    ''' with a trailing "\" appended.
    ''' </summary>
    Private Shared ReadOnly Ausgabe As String = Path.GetDirectoryName(New Uri(GetType(EingabeTests).Assembly.CodeBase).LocalPath)

    <Fact>
    Public Sub TextBoxVerwaltung_PrueftZahlUndBereich()
        Dim Pruefung As SteuerelementeVerwalten.TextBoxVerwaltung = NeueTextBoxVerwaltung()
        Dim TB As New MyControls.MyTextBox With {.Format = "0.00", .MinDef = 0, .MaxDef = 10, .MinDefInclude = True, .MaxDefInclude = True}
        ' Each case is the typed text, the text after the check and the expected ErrorNr: "2.5"
        ' lies in 0..10 and is reformatted to "2.50" with no error, "12" and "-.5" are reformatted
        ' but lie outside the range (error 2), and "abc" is no number, stays as typed and gives
        ' error 1.
        For Each Fall In {("2.5", "2.50", 0), ("12", "12.00", 2), ("abc", "abc", 1), ("-.5", "-0.50", 2)}
            TB.Text = Fall.Item1
            ' Runs the check that leaving the box triggers; it rewrites Text to Format and sets
            ' ErrorNr.
            Pruefung.TextBoxesLeave(TB)
            Assert.Equal(Fall.Item2, TB.Text)
            Assert.Equal(Fall.Item3, TB.ErrorNr)
        Next
    End Sub

    <Fact>
    Public Sub GetControl_FindetOptionsfeldImPanel()
        Dim Formular As New Form, Rahmen As New Panel, Option1 As New RadioButton With {.Name = "opt_1"}
        ' opt_0 starts checked, so the assert shows the selection moves to opt_1, found inside the
        ' panel though the form is searched.
        Rahmen.Controls.Add(New RadioButton With {.Name = "opt_0", .Checked = True})
        Rahmen.Controls.Add(Option1)
        Formular.Controls.Add(Rahmen)
        SteuerelementeVerwalten.RadioButtonsVerwalten.set_ActivRadioButton("opt_1", Formular)
        Assert.Same(Option1, SteuerelementeVerwalten.RadioButtonsVerwalten.SelectedRadioButton(Rahmen))
        ' A name absent from the form yields Nothing, not an exception.
        Assert.Null(SteuerelementeIdentifizieren.SteuerelementIdentifizierenClass.Get_Control(Formular, "opt_2"))
    End Sub

    <Fact>
    Public Sub GlobaleMaterialliste_UndIndexNachName()
        Dim DBCom = NeueDBCom(Ausgabe & "\")
        NormenLesen(DBCom)
        Dim Material As New MaterialVerwalten.MaterialVerwaltenClass With {.DBCom = DBCom, .Sprache = New Spracheinstellungen(DBCom, "D", "D", "D")}
        Material.GlobaleMateriallisteEinlesen()
        Dim Anzahl = DBCommands.getDataTableFromDB("SELECT * FROM MaterialKlassenDIN;", DBCom.ConNormDB).Rows.Count
        Assert.Equal(Anzahl, MaterialVerwalten.MaterialVerwaltenClass.MaterialListe.Length)
        ' The list holds one entry per row of MaterialKlassenDIN.
        Assert.Equal(3, Material.get_MaterialListIndex("Brettschichtholz GL 24h").Index)
    End Sub

    <Fact>
    Public Sub Lasttabelle_ZeileInTextformUndZurueck()
        Dim DBM As New DBManagement(Ausgabe & "\", "MELLENIA", "D", "D", "D", "DIN1052:2008-12", "DIN", "DIN1055", "DIN")
        Dim Daten As New MyControls.MyTextBox
        Dim Tabelle As New LoadConfig.LoadConfigControl With {.DBCom = DBM, .SetMyDataTextBox = Daten}
        Tabelle.InitializeControl(2, 11, "110000")
        ' Setting row 2 writes the whole table into the attached text box, rows joined by "§§" and
        ' fields by "##", with row 1 left at its defaults.
        Tabelle.MyRowString(2) = "11##0##401##2##1##Schnee##1.50##2.00##########1.00"
        Assert.Equal("11##0##201##1##1################1.00§§11##0##401##2##1##Schnee##1.50##2.00##########1.00", Daten.Text)

        Dim Gelesen As New LoadConfig.LoadConfigControl With {.DBCom = DBM}
        ' Initialized for one row, the control still takes both rows from the string, gives the
        ' same string back and shows row 2's load duration and group as text.
        Gelesen.InitializeControl(1, 11, "110000")
        Gelesen.MyValueString = Daten.Text
        Assert.Equal(Daten.Text, Gelesen.MyValueString)
        Assert.Equal("kurz", Gelesen.getMyTabLoadRows(2).KLED_Text)
        Assert.Equal("Gruppe 2", Gelesen.getMyTabLoadRows(2).GrpText)
    End Sub

End Class
