Namespace Global.DateiVerwaltung
    ''' <summary>
    ''' Creates a new project file from a template or a previous project file.
    ''' </summary>
    Public Class Dateiverwaltung01
        ''' <summary>
        ''' Copies the template database to the new project file (replacing it) and points DBCom's
        ''' project connection at the copy.
        ''' </summary>
        Public Shared Sub NeueProjektDatenbankAnlegen(ByVal Vorlage As String, ByVal ProjektDatei As String, ByVal DBCom As MyDBCom.DBCommands)
            IO.File.Copy(Vorlage, ProjektDatei, True)
            DBCom.ProjektDatenbankenInitialisieren(ProjektDatei)
        End Sub

        ''' <summary>
        ''' Copies the template XML file to the new project file and hands back the writer on it.
        ''' </summary>
        Public Shared Sub NeueProjektXmlAnlegen(ByVal Vorlage As String, ByVal ProjektDatei As String, ByRef ProjektDateiSchreibenObj As ProjektDateiLesenSchreibenMitXml.ProjektDateiSchreiben)
            IO.File.Copy(Vorlage, ProjektDatei, True)
            ProjektDateiSchreibenObj = New ProjektDateiLesenSchreibenMitXml.ProjektDateiSchreiben(ProjektDatei)
        End Sub

        ''' <summary>
        ''' Writes an empty project skeleton to the project file and hands back the writer on it.
        ''' </summary>
        Public Shared Sub NeueProjektXmlAnlegen(ByVal ProjektDatei As String, ByRef ProjektDateiSchreibenObj As ProjektDateiLesenSchreibenMitXml.ProjektDateiSchreiben)
            ProjektDateiSchreibenObj = New ProjektDateiLesenSchreibenMitXml.ProjektDateiSchreiben(ProjektDatei, True)
        End Sub
    End Class
End Namespace
