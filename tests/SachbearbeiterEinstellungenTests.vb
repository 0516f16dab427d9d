' The clerk (menu 0301) and the input language (050101) as a user runs them from the start that Sub
' Main runs (004 FormInitialisierungClass), under Xvfb, on a copy of the program's files.
Imports System.IO
Imports System.Windows.Forms

Public Class SachbearbeiterEinstellungenTests

    ' What the clerk's form showed, and what is typed into it (Nothing: cancelled).
    Private Shared Gezeigt() As String
    Private Shared Eingaben() As String

    Private Shared Function NeuerOrdner() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    End Function

    ''' <summary>The program's databases, icons and templates in a folder of their own.</summary>
    Private Shared Function Programmkopie() As String
        Dim Ordner As String = NeuerOrdner()
        For Each Datei In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory)
            If {".pbdb", ".ico", ".docx", ".xml"}.Contains(Path.GetExtension(Datei).ToLower()) Then File.Copy(Datei, Path.Combine(Ordner, Path.GetFileName(Datei)))
        Next
        Return Ordner
    End Function

    ''' <summary>
    ''' Runs the job and answers its dialogs as a user: the clerk's form shows its values and takes
    ''' Eingaben with OK, a question is answered Yes, any other dialog is closed.
    ''' </summary>
    Private Shared Sub Bedienen(ByVal Job As Action)
        ' Application.Exit (the main window's close) leaves quit messages that would end the next
        ' modal loops at once under Mono: dialogs that close themselves take them first.
        Dim Leer As Boolean = False
        For Versuch = 1 To 5
            Using F As New Form With {.ShowInTaskbar = False}
                AddHandler F.Shown, Sub()
                                        Leer = True
                                        F.Close()
                                    End Sub
                F.ShowDialog()
            End Using
            If Leer Then Exit For
        Next
        Using Uhr As New Timer With {.Interval = 100}
            AddHandler Uhr.Tick,
                Sub()
                    For Each F As Form In Application.OpenForms
                        If TypeOf F Is MainForms.frm_Sachbearbeiter Then
                            Gezeigt = {F.Controls("txt_Name").Text, F.Controls("txt_Tel").Text, F.Controls("txt_Fax").Text}
                            If Eingaben Is Nothing Then F.Close() : Exit For
                            F.Controls("txt_Name").Text = Eingaben(0)
                            F.Controls("txt_Tel").Text = Eingaben(1)
                            F.Controls("txt_Fax").Text = Eingaben(2)
                            CType(F.Controls("btn_OK"), Button).PerformClick()
                            Exit For
                        ElseIf F.Modal Then
                            Dim Ja = F.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes")
                            If Ja IsNot Nothing Then Ja.PerformClick() Else F.Close()
                            Exit For
                        End If
                    Next
                End Sub
            Uhr.Start()
            Job()
        End Using
    End Sub

    ''' <summary>Starts the program from the folder (the new-project dialog is cancelled); returns the main window.</summary>
    Private Shared Function Starten(ByVal Ordner As String) As MainForms.frm_MainMDI
        ' TextBoxVerwaltung keeps CheckInput.txt open in the working directory: one of its own.
        Dim Arbeitsordner As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = NeuerOrdner()
        Bedienen(Sub() Call New Initialisierung.FormInitialisierungClass().InitialisiereProject(Path.Combine(Ordner, "Initialisierung.exe")))
        Environment.CurrentDirectory = Arbeitsordner
        Return Application.OpenForms.OfType(Of MainForms.frm_MainMDI)().Single()
    End Function

    Private Shared Sub Beenden(ByVal Haupt As MainForms.frm_MainMDI)
        Haupt.BeginInvoke(New Action(AddressOf Haupt.Close))
        Application.Run()
    End Sub

    Private Shared Function Hauptmenues(ByVal Haupt As MainForms.frm_MainMDI) As IEnumerable(Of String)
        Return Haupt.MDIMenu.MenuItems.Cast(Of MenuItem)().Where(Function(m) m.Visible).Select(Function(m) m.Text.Replace("&", ""))
    End Function

    ''' <summary>Name, phone and fax are saved to sb__01.pbd and shown again after the next start.</summary>
    <Fact>
    Public Sub Sachbearbeiter_GespeichertUndBeimNaechstenStartGelesen()
        Dim Ordner As String = Programmkopie()
        Dim Haupt = Starten(Ordner)
        Eingaben = {"Anna Muster", "0711 123", "0711 124"}
        Bedienen(Sub() Haupt.MenuItem_0301.PerformClick())
        Assert.Equal({"", "", ""}, Gezeigt)
        Assert.Equal(Eingaben, File.ReadAllLines(Path.Combine(Ordner, "sb__01.pbd")))
        Beenden(Haupt)

        Haupt = Starten(Ordner)
        Eingaben = Nothing
        Bedienen(Sub() Haupt.MenuItem_0301.PerformClick())
        Assert.Equal({"Anna Muster", "0711 123", "0711 124"}, Gezeigt)
        Beenden(Haupt)
    End Sub

    ''' <summary>Input language English: confirmed, stored, the program ends; the next start is in English.</summary>
    <Fact>
    Public Sub Eingabesprache_UmgestelltUndBeimNaechstenStartGelesen()
        Dim Ordner As String = Programmkopie()
        Dim Haupt = Starten(Ordner)
        Assert.Equal("Projekt", Hauptmenues(Haupt).First())
        Bedienen(Sub() Haupt.MenuItem_05010102.PerformClick())
        Assert.Empty(Application.OpenForms.OfType(Of MainForms.frm_MainMDI)())

        Haupt = Starten(Ordner)
        Assert.Equal({"Project", "Position", "Tools", "Print", "Settings", "Help", "Graphics..."}, Hauptmenues(Haupt))
        Assert.Equal("GB", Haupt.Sprache.LandesKennungInput)
        Assert.True(Haupt.MenuItem_05010102.Checked)
        Beenden(Haupt)
    End Sub

End Class
