' Starts the program: it decides which edition runs and which language is stored, then hands off
' to the database and language classes. MAIN fixes the call order. The edition in FIRM comes from
' the command line first, because both DateiLesen and the connection setup read it. DateiLesen
' then fills the shared fields of Spracheinstellung from the first line of sprache.dat. Only after
' the connection exists does SpracheinstellungenSchreiben write those fields to the database.
Option Explicit On
Imports OleDb
Imports system.IO
Imports System.Reflection
Public Class MainClasse

#Region "Membervariablen"

    ''' <summary>
    ''' Shared fields initialize in the order written, so ExeName is set before MyPath uses it.
    ''' </summary>
    Private Shared ExeName As String = Assembly.GetExecutingAssembly().Location
    Public Shared FIRM As String
    ''' <summary>
    ''' Ends with a backslash so that file names can be appended directly, as the connection strings
    ''' do.
    ''' </summary>
    Public Shared MyPath As String = Path.GetDirectoryName(ExeName) & "\"

#End Region

#Region "Methoden"

    ''' <summary>
    ''' Maps the first line of sprache.dat to a country code and a numeric ID. A missing line, empty
    ''' text, an unknown code or a read error all end in the "GB"/1 setting. For example, the line
    ''' "1040" gives "I" with InID and OutID 2. Comparison is exact, so "1040 " with a trailing
    ''' space falls to the default.
    ''' </summary>
    Public Shared Sub DateiLesen()
        Dim Sprache As String
        Try
            Dim Lesedatei As FileStream
            ' The relative file name is resolved against the current working directory, not
            ' MyPath.
            Lesedatei = File.Open("sprache.dat", FileMode.OpenOrCreate, FileAccess.Read)
            Dim Slesen As StreamReader
            Slesen = New StreamReader(Lesedatei)
            Slesen.BaseStream.Seek(0, SeekOrigin.Begin)

            Sprache = Slesen.ReadLine()

            Slesen.Close()
            Lesedatei.Close()

        Catch ex As Exception
            ' Any failure to open or read the file selects the same setting as the "1033" branch.
            Sprache = "1033"
        End Try

        If Not Sprache Is Nothing Then
            If Not Sprache.Equals("") Then
                If Sprache.Equals("1031") Then
                    Spracheinstellung.LandesKennungInput = "D"
                    Spracheinstellung.InID = 0
                    Spracheinstellung.OutID = 0
                    ' FIRM is read here, so CommandLineArgumenteBewerten must have run first, or
                    ' this call fails on Nothing.
                    If FIRM.Equals("SOLLAVO") Then
                        Spracheinstellung.NewCountryID = "D"
                    End If
                ElseIf Sprache.Equals("1033") Then
                    Spracheinstellung.LandesKennungInput = "GB"
                    Spracheinstellung.InID = 1
                    Spracheinstellung.OutID = 1
                ElseIf Sprache.Equals("1040") Then
                    Spracheinstellung.LandesKennungInput = "I"
                    Spracheinstellung.InID = 2
                    Spracheinstellung.OutID = 2
                    If FIRM.Equals("SOLLAVO") Then
                        Spracheinstellung.NewCountryID = "I"
                    End If
                ElseIf Sprache.Equals("1036") Then
                    Spracheinstellung.LandesKennungInput = "F"
                    Spracheinstellung.InID = 3
                    Spracheinstellung.OutID = 3
                ElseIf Sprache.Equals("1043") Then
                    Spracheinstellung.LandesKennungInput = "NL"
                    Spracheinstellung.InID = 4
                    Spracheinstellung.OutID = 4
                ElseIf Sprache.Equals("1030") Then
                    Spracheinstellung.LandesKennungInput = "DK"
                    Spracheinstellung.InID = 5
                    Spracheinstellung.OutID = 5
                ElseIf Sprache.Equals("1034") Then
                    ' The IDs do not follow the order of the branches: this branch gets 7 and the
                    ' next gets 6.
                    Spracheinstellung.LandesKennungInput = "E"
                    Spracheinstellung.InID = 7
                    Spracheinstellung.OutID = 7
                ElseIf Sprache.Equals("1049") Then
                    Spracheinstellung.LandesKennungInput = "R"
                    Spracheinstellung.InID = 6
                    Spracheinstellung.OutID = 6
                Else
                    Spracheinstellung.LandesKennungInput = "GB"
                    Spracheinstellung.InID = 1
                    Spracheinstellung.OutID = 1
                End If
            Else
                Spracheinstellung.LandesKennungInput = "GB"
                Spracheinstellung.InID = 1
                Spracheinstellung.OutID = 1
            End If
        Else
            Spracheinstellung.LandesKennungInput = "GB"
            Spracheinstellung.InID = 1
            Spracheinstellung.OutID = 1
        End If

        ' Input and output always end with the same code, just as InID and OutID get the same
        ' value in every branch.
        Spracheinstellung.LandesKennungOutput = Spracheinstellung.LandesKennungInput
    End Sub

    ''' <summary>
    ''' Takes the whole command line after the program name and compares it exactly and
    ''' case-sensitively. Extra arguments, other casing or an unknown name all give PRIROTO.
    ''' </summary>
    Public Shared Sub CommandLineArgumenteBewerten()
        Dim Argument As String = Command()
        If Not Argument Is Nothing Then
            If Not Argument.Equals("") Then
                If Argument.Equals("RENSAVIK") Or Argument.Equals("SOLLAVO") Or Argument.Equals("TORDETRO") Or Argument.Equals("GALDETRA") Or Argument.Equals("PRIROTO") Or Argument.Equals("MELLENIA") Or Argument.Equals("MIVEDOR") Then
                    FIRM = Argument
                Else
                    FIRM = "PRIROTO"
                End If
            Else
                FIRM = "PRIROTO"
            End If
        Else
            FIRM = "PRIROTO"
        End If
    End Sub

    <STAThread()> _
Public Shared Sub MAIN()
        CommandLineArgumenteBewerten()
        DateiLesen()
        DB_Befehle.ProgrammDatenbankenInitialisieren()
        Spracheinstellung.SpracheinstellungenSchreiben()
    End Sub
#End Region

End Class
