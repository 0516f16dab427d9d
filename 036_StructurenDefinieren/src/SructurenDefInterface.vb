' Declares plain value-type records for projects, positions, load summaries, clerks and modules,
' nested in an otherwise empty class. Position data has two shapes: one holds string arrays, the
' other holds input and result records built from Satz name-value-description triples.
Imports System.Windows.Forms
''' <summary>
''' The class declares no members and only groups the shared record types, so they are
''' referenced as SructurenDefInterface.Satz and so on.
''' </summary>
Public Class SructurenDefInterface

    ''' <summary>
    ''' As a Structure, a Satz is copied on assignment, so editing a copy taken into a local
    ''' variable leaves the original array element unchanged.
    ''' </summary>
    Structure Satz
        Public Name As String
        Public Wert As String
        Public Beschreibung As String
    End Structure

    Structure EingabeDatenSaetze
        ''' <summary>
        ''' The array has no bounds, so it stays Nothing until assigned or ReDim'd; check it before
        ''' reading its length.
        ''' </summary>
        Public Saetze() As Satz
    End Structure

    Structure ErgebnisSaetze
        Public Saetze() As Satz
    End Structure


    Structure PrivateProjectProperties
        Public ProjectName As String
        Public Description As String
        Public FileName As String
        Public FileDirectory As String
        Public Version As String
        ''' <summary>
        ''' Creation and edit dates are kept as strings, so nothing here parses or validates them.
        ''' </summary>
        Public ErstellungsDatum As String
        Public BearbeitungsDatum As String
        Public TemplateVersion As String
    End Structure

    Structure PrivatePositionProperties
        Public PositionName As String
        Public ModulIndex As String
        Public Description As String
        Public StatusBerechnung As Integer
        Public StatusNachweis As Integer
        Public ErgebnisText As String
        Public StatusFlag As Boolean
    End Structure

    Structure PrivatePositionDataSet
        Public CurPosProperties As PrivatePositionProperties
        Public T10() As String
        Public T50() As String
        Public MEMO() As String
    End Structure

    Structure PrivatePositionDataSetForXml
        Public CurPosProperties As PrivatePositionProperties
        Public EingabeDaten As EingabeDatenSaetze
        Public Ergebnis As ErgebnisSaetze
    End Structure

    Structure PrivateLastzusammenstellungProperties
        Public LastID As Integer
        Public ModulIndex As String
        Public PostionName As String
        Public Inhalt As String
    End Structure


    Structure PrivatePropertiesSachbearbeiter

        Public Name As String
        Public Tel As String
        Public Fax As String

    End Structure

    Structure PrivateModulProperties
        Public Key As String
        Public TabName_Controls As String
        Public TabName_Labels As String
        Public CurForm As Form
        Public PrintKey As String
        Public Bezeichnung As String
    End Structure

End Class
