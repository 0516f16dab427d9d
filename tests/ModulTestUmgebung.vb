' The set-up the tests share: MELLENIA program databases, the codes as the start-up reads them,
' language, appendix F and the screw tree of a module, and the helpers around the module jobs.
' One state for all classes: the assembly runs its tests one after the other.
Imports System.Windows.Forms
Imports MyDBCom
Imports NormEinstellungen
Imports VMTreeVerwalten

Public Module ModulTestUmgebung

    Public DBCom As DBCommands
    Public Sprache As Spracheinstellungen
    Public MBox As MyMsgBox.ClassMyMsgBox
    Public AnhangF As Statik_DIN.Statik_DIN_AnhangF

    ''' <summary>MELLENIA program databases in the folder Pfad (with its closing separator; default the test output).</summary>
    Public Function NeueDBCom(Optional ByVal Pfad As String = Nothing, Optional ByVal VM_DB As String = "VM_B1_0_0", Optional ByVal VM_PW As String = Nothing) As DBCommands
        Dim DB As New DBCommands With {.FIRM = "MELLENIA", .MyPath = If(Pfad, AppDomain.CurrentDomain.BaseDirectory & "/"), .VM_DB = VM_DB, .VM_PW = VM_PW, .Struc_DB = "struc_dbb"}
        DB.ProgrammDatenbankenInitialisieren()
        Return DB
    End Function

    ''' <summary>Timber and loads code as the start-up reads them (the active rows, or the code given); returns the message box used.</summary>
    Public Function NormenLesen(ByVal DB As DBCommands, Optional ByVal Kennung As String = "") As MyMsgBox.ClassMyMsgBox
        Dim Box As New MyMsgBox.ClassMyMsgBox With {.DBCon = DB.ConProgrDB, .LandesKennungInput = "D"}
        NormEinstellungenClass.NormEinstellungenTimberLesen(DB, Box, Kennung)
        NormEinstellungenClass.NormEinstellungenLoadsLesen(DB, Box, Kennung)
        Return Box
    End Function

    ''' <summary>MELLENIA databases, DIN 1052 as the start-up reads it, and the screw tree of the module (none for "").</summary>
    Public Sub Initialisieren(ByVal Modul As String)
        DBCom = NeueDBCom()
        MBox = NormenLesen(DBCom)
        Sprache = New Spracheinstellungen(DBCom, "D", "D", "D")
        AnhangF = New Statik_DIN.Statik_DIN_AnhangF With {.DBCom = DBCom, .Sprache = Sprache, .MBox = MBox}
        If Modul <> "" Then Call New VM_TreeVerwaltenClass(DBCom, Sprache).VM_TreeInitialisierenNEW(New TreeView, Modul)
    End Sub

    ''' <summary>TextBoxVerwaltung keeps its trace file CheckInput.txt open in the working directory: each in a folder of its own.</summary>
    Public Function NeueTextBoxVerwaltung() As SteuerelementeVerwalten.TextBoxVerwaltung
        Dim Arbeitsordner As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
        Try
            Return New SteuerelementeVerwalten.TextBoxVerwaltung
        Finally
            Environment.CurrentDirectory = Arbeitsordner
        End Try
    End Function

    Public Function Schraube(ByVal Typ As String, ByVal d As Single, ByVal l As Single) As Integer
        Return Array.FindIndex(VM_TreeVerwaltenClass.SrListe, Function(s) s.VM_Typ = Typ And Math.Abs(s.d_1 - d) < 0.001 And Math.Abs(s.l_s - l) < 0.001)
    End Function

    Public Function Sachbearbeiter(Optional ByVal Tel As String = "123", Optional ByVal Fax As String = "") As StructurenDefinieren.SructurenDefInterface.PrivatePropertiesSachbearbeiter
        Return New StructurenDefinieren.SructurenDefInterface.PrivatePropertiesSachbearbeiter With {.Name = "Muster", .Tel = Tel, .Fax = Fax}
    End Function

    ''' <summary>Runs the job and closes each message box it opens (Mono's MessageBoxForm); returns the last box's text.</summary>
    Public Function MitMeldung(ByVal Job As Action) As String
        Dim Text As String = Nothing
        Dim Uhr As New Timer With {.Interval = 50}
        AddHandler Uhr.Tick,
            Sub()
                For Each F As Form In Application.OpenForms
                    Dim Feld = F.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    If Feld IsNot Nothing Then
                        Text = Feld.GetValue(F)
                        F.Close()
                        Exit For
                    End If
                Next
            End Sub
        ' Application.Exit (the main window's close) leaves quit messages that would end the
        ' next modal loops at once under Mono: dialogs that close themselves take them first.
        Dim Gezeigt As Boolean = False
        For Versuch = 1 To 5
            Using Leer As New Form With {.ShowInTaskbar = False}
                AddHandler Leer.Shown, Sub()
                                           Gezeigt = True
                                           Leer.Close()
                                       End Sub
                Leer.ShowDialog()
            End Using
            If Gezeigt Then Exit For
        Next
        Uhr.Start()
        Try
            Job()
        Finally
            Uhr.Stop()
        End Try
        Return Text
    End Function

End Module
