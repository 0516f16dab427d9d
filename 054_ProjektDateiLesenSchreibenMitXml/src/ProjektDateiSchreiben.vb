' Keeps a project file as an XML document in memory and writes each change straight back to disk.
' The constructor either loads the file at the given path or builds and saves an empty skeleton:
' ROOT with PROJEKT_EIGENSCHAFTEN and PROJEKT_VERWALTUNG. Each public method starts at the
' document's second child (ROOT) and walks down through fixed child slots, matching elements by
' their Name attribute. It then changes attributes through setzeAttribute, or adds or removes
' child elements, and finally calls XmlDocSpeichern to overwrite the whole file. POSITION elements
' under PROJEKT_VERWALTUNG each hold an EINGABEDATEN and an ERGEBNIS container, and these hold
' SATZ elements with Name, Wert and Beschreibung attributes. Exceptions are caught inside each
' method, and most Catch blocks are empty, so a caller cannot tell from the call whether the file
' was written.
Imports System.Windows.Forms
Imports System.Xml
Imports StructurenDefinieren.StruktDecl
Imports StructurenDefinieren.SructurenDefInterface


''' <summary>
''' The lookups rely on the layout erzeugeXml produces. Document child 0 is the XML declaration and
''' child 1 is ROOT. ROOT child 0 is PROJEKT_EIGENSCHAFTEN and child 1 is PROJEKT_VERWALTUNG. Every
''' POSITION has EINGABEDATEN and ERGEBNIS as its first two children. The methods index these slots
''' directly, so a loaded file with another layout makes them miss their target or throw. Examples
''' are a file without a declaration, or one with a comment node before ROOT.
''' </summary>
Public Class ProjektDateiSchreiben

    ''' <summary>
    ''' When True, the methods report a missing position or record through a MessageBox, or, in
    ''' loeschePosition, through an exception that the method catches itself.
    ''' </summary>
    Private debug As Boolean = False

    ''' <summary>
    ''' The one in-memory document that every method edits and XmlDocSpeichern serializes. It is
    ''' created in the constructor and never replaced, so a reference obtained through XmlDoc keeps
    ''' pointing at the live tree.
    ''' </summary>
    Private _xmlDoc As XmlDocument

    ''' <summary>
    ''' File location used by Load in the constructor and rewritten in full by every save, so one
    ''' instance always reads from and writes to the same file.
    ''' </summary>
    Private _path As String

    ''' <summary>
    ''' Hands out the live document, not a copy, so anything a caller changes through it is written
    ''' to disk by the next update method that saves.
    ''' </summary>
    Public ReadOnly Property XmlDoc() As XmlDocument
        Get
            Return _xmlDoc
        End Get
    End Property


    ''' <summary>
    ''' Read-only view of the path given to the constructor; nothing in the class changes it after
    ''' construction.
    ''' </summary>
    Public ReadOnly Property Path() As String
        Get
            Return _path
        End Get
    End Property

    ''' <summary>
    ''' Opens the file at path if it exists and creates it otherwise; it behaves exactly like the
    ''' two-argument constructor with createNew set to False.
    ''' </summary>
    Public Sub New(ByVal path As String)
        Me.New(path, False)
    End Sub

    ''' <summary>
    ''' The choice is made in this order. An existing file is parsed when createNew is False, and
    ''' overwritten with the empty skeleton when createNew is True. A missing file is always
    ''' created. Exceptions from Load are not caught here and reach the caller of New. Exceptions
    ''' while creating the skeleton are caught and shown inside erzeugeXml, so construction still
    ''' completes.
    ''' </summary>
    Public Sub New(ByVal path As String, ByVal createNew As Boolean)
        Me._path = path
        Me._xmlDoc = New XmlDocument()
        ' With the resolver set to Nothing, Load does not fetch external DTDs or entities the file
        ' may reference, so parsing depends only on the file's own content.
        Me._xmlDoc.XmlResolver = Nothing

        ' IO.File.Exists also returns False when the path cannot be checked, for example for an
        ' empty or inaccessible path, so such a path takes the create branch below.
        If IO.File.Exists(path) Then
            If createNew = True Then
                ' Existing content is discarded: the still-empty document is filled with the
                ' skeleton and saved over the old file.
                erzeugeXml()
            Else
                ' Load fills the same document object the constructor just created, so the
                ' resolver setting above applies to this parse.
                XmlDoc.Load(path)
            End If

        Else
            ' A missing file is created here, because erzeugeXml both builds the tree and writes
            ' it to Path before the constructor returns.
            erzeugeXml()
        End If
    End Sub

    ''' <summary>
    ''' Aktualisiert alle im XML Verzeichnis vorhandenen ProjektEigenschaften
    ''' </summary>
    ''' <param name="name"></param>
    ''' <param name="beschreibung"></param>
    ''' <param name="version"></param>
    ''' <param name="erstellungsDatum"></param>
    ''' <param name="bearbeitungsDatum"></param>
    ''' <remarks></remarks>

    Public Sub aktuallisiereProjektEigenschaften(ByVal name As String, ByVal beschreibung As String, ByVal version As String, _
                                                ByVal erstellungsDatum As String, _
                                                ByVal bearbeitungsDatum As String, _
                                                ByVal templateVersion As String)
        ' Writes all six project attributes in one pass. On the first call each attribute is
        ' created, because the skeleton's PROJEKT_EIGENSCHAFTEN starts without attributes; later
        ' calls overwrite the values. Unlike the other public update methods, a failure here is
        ' reported to the user through the MessageBox in the Catch block.
        Try
            Dim projektEigenschaftenElement As XmlNode
            ' XmlDocSpeichern empties the file before it writes it again, so it runs only after
            ' the tree walk. Every public method here follows this same order.
            Dim neuesProjektEigenschaftenElement, projektVerwaltungElement As XmlNode

            ' Index 1 is ROOT because erzeugeXml places the declaration at index 0. If the
            ' document has no second child, this yields Nothing, the next access throws, and the
            ' Catch shows the message without saving.
            projektVerwaltungElement = XmlDoc.ChildNodes(1)

            ' Only ROOT's first two children are checked, matching the skeleton slots. A ROOT with
            ' fewer than two children makes Item(i) return Nothing, so reading its Name throws.
            For i As Integer = 0 To 1
                ' String.Equals compares exactly and case-sensitively. A child spelled differently
                ' is not recognized, and the method then saves the file unchanged.
                If projektVerwaltungElement.ChildNodes.Item(i).Name.Equals("PROJEKT_EIGENSCHAFTEN") Then

                    projektEigenschaftenElement = projektVerwaltungElement.ChildNodes.Item(i)
                    ' Both variables reference the node that is still in the tree, so each
                    ' setzeAttribute call below changes the document directly; no detached copy is
                    ' involved.
                    neuesProjektEigenschaftenElement = projektEigenschaftenElement

                    ' On a fresh file the attributes are appended in the order of these calls:
                    ' Name, Beschreibung, Version, ErstellungsDatum, BearbeitungsDatum,
                    ' TemplateVersion. Later calls only replace values and keep that order.
                    setzeAttribute("Name", name, neuesProjektEigenschaftenElement)
                    setzeAttribute("Beschreibung", beschreibung, neuesProjektEigenschaftenElement)
                    setzeAttribute("Version", version, neuesProjektEigenschaftenElement)
                    setzeAttribute("ErstellungsDatum", erstellungsDatum, neuesProjektEigenschaftenElement)
                    setzeAttribute("BearbeitungsDatum", bearbeitungsDatum, neuesProjektEigenschaftenElement)
                    setzeAttribute("TemplateVersion", templateVersion, neuesProjektEigenschaftenElement)

                    ' The same node is passed as new and old child; the attribute values set above
                    ' are already part of the tree at this point.
                    projektVerwaltungElement.ReplaceChild(projektEigenschaftenElement, neuesProjektEigenschaftenElement)

                    If debug Then
                        MessageBox.Show("name: " & name)
                    End If

                End If

            Next

            'Die Xml Datei auf die Festplatte schreiben
            XmlDocSpeichern()

        Catch ex As Exception
            ' Because the exception skips XmlDocSpeichern, the file keeps its previous content.
            ' The exception is when the failure came from the save itself after the StreamWriter
            ' had already emptied the file.
            MessageBox.Show("Die Projektdatei " & Path & " konnte nicht geschrieben werden: " & ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Aktualisiert den im XML Verzeichnis vorhandenen ProjektName
    ''' </summary>
    ''' <param name="name"></param>
    ''' <remarks></remarks>
    Public Sub aktualisiereProjektName(ByVal name As String)
        ' Changes only the Name attribute of PROJEKT_EIGENSCHAFTEN and leaves the other five
        ' untouched. Any exception ends in the empty Catch, so the caller gets no signal whether
        ' the file was written.
        Try
            Dim projektEigenschaftenElement As XmlNode
            Dim neuesProjektEigenschaftenElement, projektVerwaltungElement As XmlNode

            ' Same entry point as the other methods: document child 1, which is ROOT in files
            ' created by erzeugeXml.
            projektVerwaltungElement = XmlDoc.ChildNodes(1)

            For i As Integer = 0 To 1
                ' Both ROOT slots are checked without Exit For, so if both children carried this
                ' name, both would receive the new Name.
                If projektVerwaltungElement.ChildNodes.Item(i).Name.Equals("PROJEKT_EIGENSCHAFTEN") Then

                    projektEigenschaftenElement = projektVerwaltungElement.ChildNodes.Item(i)
                    neuesProjektEigenschaftenElement = projektEigenschaftenElement

                    ' If the element has no Name yet, setzeAttribute creates it and appends it
                    ' after the attributes already present.
                    setzeAttribute("Name", name, neuesProjektEigenschaftenElement)

                    projektVerwaltungElement.ReplaceChild(projektEigenschaftenElement, neuesProjektEigenschaftenElement)

                    If debug Then
                        MessageBox.Show("name: " & name)
                    End If

                End If

            Next

            'Die Xml Datei auf die Festplatte schreiben
            XmlDocSpeichern()

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Augualisiert die im XML Verzeichnis vorhandene ProjektBeschreibung
    ''' </summary>
    ''' <param name="beschreibung"></param>
    ''' <remarks></remarks>
    Public Sub aktualisiereProjektBeschreibung(ByVal beschreibung As String)
        ' Same walk as aktualisiereProjektName but for Beschreibung. The text becomes an attribute
        ' value, so quotes, ampersands or angle brackets in it are escaped by the XML writer
        ' during the save.
        Try
            Dim projektEigenschaftenElement As XmlNode
            Dim neuesProjektEigenschaftenElement, projektVerwaltungElement As XmlNode

            projektVerwaltungElement = XmlDoc.ChildNodes(1)

            For i As Integer = 0 To 1
                If projektVerwaltungElement.ChildNodes.Item(i).Name.Equals("PROJEKT_EIGENSCHAFTEN") Then

                    projektEigenschaftenElement = projektVerwaltungElement.ChildNodes.Item(i)
                    neuesProjektEigenschaftenElement = projektEigenschaftenElement

                    ' Only Beschreibung changes; a missing attribute is created, an existing one
                    ' keeps its place and gets the new value.
                    setzeAttribute("Beschreibung", beschreibung, neuesProjektEigenschaftenElement)

                    projektVerwaltungElement.ReplaceChild(projektEigenschaftenElement, neuesProjektEigenschaftenElement)

                End If
            Next

            'Die Xml Datei auf die Festplatte schreiben
            XmlDocSpeichern()

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Aktualisiert das im XML Verzeichnis vorhandene Projekt BearbeitungsDatum
    ''' </summary>
    ''' <param name="bearbeitungsDatum"></param>
    ''' <remarks></remarks>
    Public Sub aktualisiereProjektBearbeitungsDatum(ByVal bearbeitungsDatum As String)
        ' Stores BearbeitungsDatum as plain text. No date format is checked or applied here, so
        ' the caller decides how the value looks in the file.
        Try
            Dim projektEigenschaftenElement As XmlNode
            Dim neuesProjektEigenschaftenElement, projektVerwaltungElement As XmlNode 'XmlNode das einen Verweis auf einen Knoten in unserem XML Dokument darstellt

            projektVerwaltungElement = XmlDoc.ChildNodes(1)

            For i As Integer = 0 To 1
                If projektVerwaltungElement.ChildNodes.Item(i).Name.Equals("PROJEKT_EIGENSCHAFTEN") Then

                    projektEigenschaftenElement = projektVerwaltungElement.ChildNodes.Item(i)
                    neuesProjektEigenschaftenElement = projektEigenschaftenElement

                    ' Overwrites whatever value was stored before; there is no comparison with
                    ' ErstellungsDatum or with the previous value.
                    setzeAttribute("BearbeitungsDatum", bearbeitungsDatum, neuesProjektEigenschaftenElement)

                    projektVerwaltungElement.ReplaceChild(projektEigenschaftenElement, neuesProjektEigenschaftenElement)

                End If
            Next

            'Die Xml Datei auf die Festplatte schreiben
            XmlDocSpeichern()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Aktualisiert die im XML Verzeichnis vorhandene ProjektErstellungsDatum
    ''' </summary>
    ''' <param name="erstellungsDatum"></param>
    ''' <remarks></remarks>
    Public Sub aktualisiereProjektErstellungsDatum(ByVal erstellungsDatum As String)
        ' Same walk as the other project-attribute methods, updating only ErstellungsDatum;
        ' exceptions are swallowed by the empty Catch, and then nothing is saved.
        Try
            Dim projektEigenschaftenElement As XmlNode
            Dim neuesProjektEigenschaftenElement, projektVerwaltungElement As XmlNode

            projektVerwaltungElement = XmlDoc.ChildNodes(1)

            For i As Integer = 0 To 1
                If projektVerwaltungElement.ChildNodes.Item(i).Name.Equals("PROJEKT_EIGENSCHAFTEN") Then

                    projektEigenschaftenElement = projektVerwaltungElement.ChildNodes.Item(i)
                    neuesProjektEigenschaftenElement = projektEigenschaftenElement

                    ' A date given as any string is accepted as is, for example "01.01.2000" or an
                    ' ISO form; later readers must expect the caller's format.
                    setzeAttribute("ErstellungsDatum", erstellungsDatum, neuesProjektEigenschaftenElement)

                    projektVerwaltungElement.ReplaceChild(projektEigenschaftenElement, neuesProjektEigenschaftenElement)

                    If debug Then
                        MessageBox.Show("erstellungsDatum: " & erstellungsDatum)
                    End If

                End If

            Next

            'Die Xml Datei auf die Festplatte schreiben
            XmlDocSpeichern()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Aktualisiert eine im XML Verzeichnis bereits eingetragene Position, oder erzeugt sie wenn diese noch nicht vorhanden ist.
    ''' </summary>
    ''' <param name="positionName"></param>
    ''' <param name="modulIndex"></param>
    ''' <param name="beschreibung"></param>
    ''' <param name="statusBerechnung"></param>
    ''' <param name="statusNachweis"></param>
    ''' <param name="ergebnisText"></param>
    ''' <param name="statusFlag"></param>
    ''' <remarks></remarks>
    Public Sub aktuallisierePositionEigenschaften(ByVal positionName As String, _
                                               ByVal modulIndex As String, _
                                                ByVal beschreibung As String, _
                                                ByVal statusBerechnung As String, _
                                                ByVal statusNachweis As String, _
                                                ByVal ergebnisText As String, _
                                                ByVal statusFlag As String)
        ' Looks up a POSITION by Name inside PROJEKT_VERWALTUNG. A match gets its six other
        ' attributes overwritten. Without a match, a new POSITION is appended, carrying all seven
        ' attributes and empty EINGABEDATEN and ERGEBNIS children. Example: with positions P1 and
        ' P2 stored, positionName P3 matches nothing, so a third POSITION is appended. The same
        ' call with P2 updates the second one in place.
        Try

            Dim positionMitOderOhneSaetzeElement As XmlNode
            Dim changedPositionMitOderOhneSaetzeElement, changedProjektVerwaltungElement, positionElement As XmlNode

            Dim altesPositionElement As XmlNode
            Dim eingabeDatenElement As XmlNode
            Dim ergebnisElement As XmlNode

            ' Counted before the search. Any new POSITION is appended only after the loop, so this
            ' count stays valid while the loop runs.
            Dim anzElement As Integer

            ' Becomes True only when a POSITION with the same Name exists; it decides between
            ' updating in place and appending a new element.
            Dim vorhanden As Boolean

            Dim positionListe As XmlNodeList
            'XmlNodeList
            'Representiert eine Auflistung von XmlNodes

            vorhanden = False

            '2. Element des Dokuments (das ist der root Knoten)
            changedProjektVerwaltungElement = XmlDoc.ChildNodes(1)

            '************************ Name entspricht PROJEKT_VERWALTUNG **************************

            For i As Integer = 0 To 1
                ' PROJEKT_VERWALTUNG may sit at ROOT slot 0 or 1. In the skeleton it is slot 1, so
                ' the pass with i = 0 finds PROJEKT_EIGENSCHAFTEN and does nothing.
                If changedProjektVerwaltungElement.ChildNodes.Item(i).Name.Equals("PROJEKT_VERWALTUNG") Then
                    'PROJEKT_VERWALTUNG Element
                    '======================================
                    'Alle untergeordneten XmlNodes in eine Liste übernehmen
                    positionMitOderOhneSaetzeElement = changedProjektVerwaltungElement.ChildNodes.Item(i)

                    'XmlNode das NICHT selbst im Baum "schwebt" sondern nur als Platzhalter dient, um einen Knoten an eine Stelle im Baum zu platzieren
                    changedPositionMitOderOhneSaetzeElement = changedProjektVerwaltungElement.ChildNodes.Item(i)

                    'NUN POSITIONEN einfügen

                    anzElement = positionMitOderOhneSaetzeElement.ChildNodes.Count

                    'FALLS VORHANDEN Einfügen mehrerer Kindknoten
                    For k As Integer = 0 To anzElement - 1

                        ' Every child of PROJEKT_VERWALTUNG must be an element with a Name
                        ' attribute. Otherwise GetNamedItem returns Nothing and InnerText throws,
                        ' and the empty Catch ends the method before the save. The match is exact
                        ' and case-sensitive.
                        If positionMitOderOhneSaetzeElement.ChildNodes.Item(k).Attributes.GetNamedItem("Name").InnerText.Equals(positionName) Then

                            vorhanden = True

                            altesPositionElement = positionMitOderOhneSaetzeElement.ChildNodes.Item(k)

                            positionElement = altesPositionElement

                            'NUN Änderungen am XmlElement vornehmen
                            'Holt das Modul-Element und fügt ModulParameter hinzu
                            setzeAttribute("ModulIndex", modulIndex, positionElement)
                            ' The Name of an existing POSITION is left as it is; renaming goes
                            ' through aktualisierePositionName.
                            setzeAttribute("Beschreibung", beschreibung, positionElement)
                            setzeAttribute("StatusBerechnung", statusBerechnung, positionElement)
                            setzeAttribute("StatusNachweis", statusNachweis, positionElement)
                            setzeAttribute("ErgebnisText", ergebnisText, positionElement)
                            setzeAttribute("StatusFlag", statusFlag, positionElement)

                            ' Old and new child are the same node, whose attributes were already
                            ' changed in place above.
                            changedPositionMitOderOhneSaetzeElement.ReplaceChild(altesPositionElement, positionElement)

                            ' Stops at the first match, so a later POSITION with the same Name
                            ' keeps its old values and no second element is appended.
                            Exit For
                        End If
                    Next

                    ' Runs only when the search above found nothing, so calling the method twice
                    ' with the same positionName creates one POSITION and then updates it.
                    If vorhanden = False Then
                        'Ersetzen des Eintrages im originalen XML

                        positionElement = XmlDoc.CreateElement("POSITION")

                        'Attribute setzen
                        setzeAttribute("Name", positionName, positionElement)
                        ' Name is set first, so it appears first in the new element's attribute
                        ' list, followed by the six values in this order.
                        setzeAttribute("ModulIndex", modulIndex, positionElement)
                        setzeAttribute("Beschreibung", beschreibung, positionElement)
                        setzeAttribute("StatusBerechnung", statusBerechnung, positionElement)
                        setzeAttribute("StatusNachweis", statusNachweis, positionElement)
                        setzeAttribute("ErgebnisText", ergebnisText, positionElement)
                        setzeAttribute("StatusFlag", statusFlag, positionElement)

                        ' Both containers are created even though they are empty, because every
                        ' record method looks for EINGABEDATEN or ERGEBNIS among a POSITION's
                        ' first two children. Those methods throw on a POSITION that lacks them.
                        eingabeDatenElement = XmlDoc.CreateElement("EINGABEDATEN")
                        ergebnisElement = XmlDoc.CreateElement("ERGEBNIS")

                        ' EINGABEDATEN is appended first and ERGEBNIS second, giving them child
                        ' indices 0 and 1 inside the new POSITION.
                        positionElement.AppendChild(eingabeDatenElement)
                        positionElement.AppendChild(ergebnisElement)

                        ' The new POSITION is added after all existing positions, so document
                        ' order follows creation order.
                        changedPositionMitOderOhneSaetzeElement.AppendChild(positionElement)

                    End If

                    ' Both arguments are the PROJEKT_VERWALTUNG node itself, into which the
                    ' POSITION was already appended or updated.
                    changedProjektVerwaltungElement.ReplaceChild(positionMitOderOhneSaetzeElement, changedPositionMitOderOhneSaetzeElement)

                End If
            Next

            'Die Xml Datei auf die Festplatte schreiben
            XmlDocSpeichern()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same upsert as the string overload, with values taken from CurPosData.CurPosProperties.
    ''' PositionName is the lookup key and the Name of a new element, and Description goes into the
    ''' Beschreibung attribute. ModulIndex, StatusBerechnung, StatusNachweis, ErgebnisText and
    ''' StatusFlag go into attributes of the same names. Record contents are written separately by
    ''' aktualisiereEingabeSaetze and aktualisiereErgebnisSaetze. A Nothing CurPosData throws on
    ''' first use, and the empty Catch skips the save.
    ''' </summary>
    Public Sub aktuallisierePositionEigenschaften(ByVal CurPosData As PrivatePositionDataSetForXml)
        Try

            Dim positionMitOderOhneSaetzeElement As XmlNode
            Dim changedPositionMitOderOhneSaetzeElement, changedProjektVerwaltungElement As XmlNode

            Dim altesPositionElement As XmlNode
            Dim positionElement As XmlNode
            Dim eingabeDatenElement As XmlNode
            Dim ergebnisElement As XmlNode

            Dim anzElement As Integer

            Dim vorhanden As Boolean

            Dim positionListe As XmlNodeList
            'XmlNodeList
            'Representiert eine Auflistung von XmlNodes

            vorhanden = False

            '2. Element des Dokuments (das ist der root Knoten)
            changedProjektVerwaltungElement = XmlDoc.ChildNodes(1)

            '************************ Name entspricht PROJEKT_VERWALTUNG **************************

            For i As Integer = 0 To 1
                ' Same slot search as the string overload: ROOT children 0 and 1 are checked for
                ' the PROJEKT_VERWALTUNG name.
                If changedProjektVerwaltungElement.ChildNodes.Item(i).Name.Equals("PROJEKT_VERWALTUNG") Then
                    'PROJEKT_VERWALTUNG Element
                    '======================================
                    'Alle untergeordneten XmlNodes in eine Liste übernehmen
                    positionMitOderOhneSaetzeElement = changedProjektVerwaltungElement.ChildNodes.Item(i)

                    'XmlNode das NICHT selbst im Baum "schwebt" sondern nur als Platzhalter dient, um einen Knoten an eine Stelle im Baum zu platzieren
                    changedPositionMitOderOhneSaetzeElement = changedProjektVerwaltungElement.ChildNodes.Item(i)

                    'NUN POSITIONEN einfügen

                    anzElement = positionMitOderOhneSaetzeElement.ChildNodes.Count

                    'FALLS VORHANDEN Einfügen mehrerer Kindknoten
                    For k As Integer = 0 To anzElement - 1

                        ' The lookup key is CurPosProperties.PositionName, compared exactly. The
                        ' first POSITION with that name is the one updated.
                        If positionMitOderOhneSaetzeElement.ChildNodes.Item(k).Attributes.GetNamedItem("Name").InnerText.Equals(CurPosData.CurPosProperties.PositionName) Then

                            vorhanden = True

                            altesPositionElement = positionMitOderOhneSaetzeElement.ChildNodes.Item(k)

                            positionElement = altesPositionElement

                            'NUN Änderungen am XmlElement vornehmen
                            'Holt das Modul-Element und fügt ModulParameter hinzu
                            setzeAttribute("ModulIndex", CurPosData.CurPosProperties.ModulIndex, positionElement)
                            ' Description from the data set is stored under the attribute name
                            ' Beschreibung, the name every other method in this class uses.
                            setzeAttribute("Beschreibung", CurPosData.CurPosProperties.Description, positionElement)
                            setzeAttribute("StatusBerechnung", CurPosData.CurPosProperties.StatusBerechnung, positionElement)
                            setzeAttribute("StatusNachweis", CurPosData.CurPosProperties.StatusNachweis, positionElement)
                            setzeAttribute("ErgebnisText", CurPosData.CurPosProperties.ErgebnisText, positionElement)
                            setzeAttribute("StatusFlag", CurPosData.CurPosProperties.StatusFlag, positionElement)

                            ' Old and new child are the same node; its attributes were already
                            ' updated in place.
                            changedPositionMitOderOhneSaetzeElement.ReplaceChild(altesPositionElement, positionElement)

                            Exit For
                        End If
                    Next

                    ' No POSITION carries this PositionName, so a complete new element is built
                    ' from the data set.
                    If vorhanden = False Then
                        'Ersetzen des Eintrages im originalen XML

                        positionElement = XmlDoc.CreateElement("POSITION")

                        'Attribute setzen
                        setzeAttribute("Name", CurPosData.CurPosProperties.PositionName, positionElement)
                        ' Same attribute order as the string overload: Name first, then the six
                        ' property values.
                        setzeAttribute("ModulIndex", CurPosData.CurPosProperties.ModulIndex, positionElement)
                        setzeAttribute("Beschreibung", CurPosData.CurPosProperties.Description, positionElement)
                        setzeAttribute("StatusBerechnung", CurPosData.CurPosProperties.StatusBerechnung, positionElement)
                        setzeAttribute("StatusNachweis", CurPosData.CurPosProperties.StatusNachweis, positionElement)
                        setzeAttribute("ErgebnisText", CurPosData.CurPosProperties.ErgebnisText, positionElement)
                        setzeAttribute("StatusFlag", CurPosData.CurPosProperties.StatusFlag, positionElement)

                        ' The empty containers make the new POSITION usable by the record methods,
                        ' which look for these two children in slots 0 and 1.
                        eingabeDatenElement = XmlDoc.CreateElement("EINGABEDATEN")
                        ergebnisElement = XmlDoc.CreateElement("ERGEBNIS")

                        positionElement.AppendChild(eingabeDatenElement)
                        positionElement.AppendChild(ergebnisElement)

                        ' Appends after all existing positions.
                        changedPositionMitOderOhneSaetzeElement.AppendChild(positionElement)

                    End If

                    ' Both arguments are the same PROJEKT_VERWALTUNG node.
                    changedProjektVerwaltungElement.ReplaceChild(positionMitOderOhneSaetzeElement, changedPositionMitOderOhneSaetzeElement)

                End If
            Next

            'Die Xml Datei auf die Festplatte schreiben
            XmlDocSpeichern()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Aktualisiert den im XML Verzeichnis vorhandenen Positionsnamen, den PositionName löschen und einen PositionName neu anlegen wäre nicht möglich gewesen.
    ''' </summary>
    ''' <param name="positionNameAlt"></param>
    ''' <param name="positionNameNeu"></param>
    ''' <remarks></remarks>
    Public Sub aktualisierePositionName(ByVal positionNameAlt As String, ByVal positionNameNeu As String)
        ' Renames the first POSITION whose Name equals positionNameAlt. The rename happens in
        ' place, so its other attributes and its EINGABEDATEN and ERGEBNIS records stay attached.
        ' No check is made that positionNameNeu is free. If another POSITION already has that
        ' name, both share it, and every later lookup by name reaches only the one that comes
        ' first in the document.
        Try

            Dim positionMitOderOhneSaetzeElement As XmlNode
            Dim changedPositionMitOderOhneSaetzeElement, changedProjektVerwaltungElement, positionElement As XmlNode

            Dim altesPositionElement As XmlNode

            Dim anzElement As Integer

            Dim vorhanden As Boolean

            ' Tracks whether the old name was found; it only affects the debug message, because
            ' the file is saved in both cases.
            vorhanden = False

            '2. Element des Dokuments (das ist der root Knoten)
            changedProjektVerwaltungElement = XmlDoc.ChildNodes(1)

            ' ROOT slots 0 and 1 are checked, as in the other position methods.
            For i As Integer = 0 To 1
                If changedProjektVerwaltungElement.ChildNodes.Item(i).Name.Equals("PROJEKT_VERWALTUNG") Then
                    'PROJEKT_VERWALTUNG Element
                    '======================================
                    positionMitOderOhneSaetzeElement = changedProjektVerwaltungElement.ChildNodes.Item(i)

                    ' Holds the same PROJEKT_VERWALTUNG node as positionMitOderOhneSaetzeElement.
                    changedPositionMitOderOhneSaetzeElement = changedProjektVerwaltungElement.ChildNodes.Item(i)

                    ' Count taken before the loop. No children are added or removed here, so it
                    ' stays accurate.
                    anzElement = positionMitOderOhneSaetzeElement.ChildNodes.Count

                    For k As Integer = 0 To anzElement - 1

                        ' Exact, case-sensitive match on the current name. Each child must have a
                        ' Name attribute, or the access throws and the empty Catch skips the save.
                        If positionMitOderOhneSaetzeElement.ChildNodes.Item(k).Attributes.GetNamedItem("Name").InnerText.Equals(positionNameAlt) Then

                            vorhanden = True

                            altesPositionElement = positionMitOderOhneSaetzeElement.ChildNodes.Item(k)
                            positionElement = altesPositionElement

                            ' The existing Name attribute keeps its position in the attribute
                            ' list; only its value changes, e.g. P1 becomes P2.
                            setzeAttribute("Name", positionNameNeu, positionElement)

                            ' Same node as both arguments; the new Name is already in the tree.
                            changedPositionMitOderOhneSaetzeElement.ReplaceChild(altesPositionElement, positionElement)

                            Exit For
                        End If
                    Next

                    ' Both arguments are the PROJEKT_VERWALTUNG node.
                    changedProjektVerwaltungElement.ReplaceChild(positionMitOderOhneSaetzeElement, changedPositionMitOderOhneSaetzeElement)

                    If debug Then
                        ' When the old name is missing, this only shows a message; the tree is
                        ' unchanged and the file is still rewritten below.
                        If vorhanden = False Then
                            MessageBox.Show("Eine Position mit den Namen " & positionNameAlt & " existiert nicht!")
                        End If
                    End If

                End If

            Next

            'Die Xml Datei auf die Festplatte schreiben
            XmlDocSpeichern()

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Aktualisiert die im XML Verzeichnis bereits vorhandene Positionsbeschreibung
    ''' </summary>
    ''' <param name="positionName"></param>
    ''' <param name="beschreibung"></param>
    ''' <remarks></remarks>
    Public Sub aktualisierePositionBeschreibung(ByVal positionName As String, ByVal beschreibung As String)
        ' Sets the Beschreibung attribute of the first POSITION with the given Name. A missing
        ' position changes nothing, but the file is rewritten anyway. Exceptions, such as a child
        ' without a Name attribute, are swallowed.
        Try

            Dim positionMitOderOhneSaetzeElement As XmlNode
            Dim changedPositionMitOderOhneSaetzeElement, changedProjektVerwaltungElement, positionElement As XmlNode

            Dim altesPositionElement As XmlNode

            Dim anzElement As Integer

            Dim vorhanden As Boolean

            ' Records whether the position was found; it feeds only the debug message.
            vorhanden = False

            '2. Element des Dokuments (das ist der root Knoten)
            changedProjektVerwaltungElement = XmlDoc.ChildNodes(1)

            For i As Integer = 0 To 1
                ' Only ROOT slots 0 and 1 are searched for PROJEKT_VERWALTUNG.
                If changedProjektVerwaltungElement.ChildNodes.Item(i).Name.Equals("PROJEKT_VERWALTUNG") Then
                    'PROJEKT_VERWALTUNG Element
                    '======================================
                    positionMitOderOhneSaetzeElement = changedProjektVerwaltungElement.ChildNodes.Item(i)

                    ' Same node as positionMitOderOhneSaetzeElement: the PROJEKT_VERWALTUNG
                    ' element.
                    changedPositionMitOderOhneSaetzeElement = changedProjektVerwaltungElement.ChildNodes.Item(i)

                    anzElement = positionMitOderOhneSaetzeElement.ChildNodes.Count

                    For k As Integer = 0 To anzElement - 1

                        ' Exact match; Exit For below leaves any later POSITION with the same name
                        ' unchanged.
                        If positionMitOderOhneSaetzeElement.ChildNodes.Item(k).Attributes.GetNamedItem("Name").InnerText.Equals(positionName) Then

                            vorhanden = True

                            altesPositionElement = positionMitOderOhneSaetzeElement.ChildNodes.Item(k)
                            positionElement = altesPositionElement

                            'Holt das Modul-Element und fügt ModulParameter hinzu
                            setzeAttribute("Beschreibung", beschreibung, positionElement)

                            ' Both arguments are the matched POSITION, whose Beschreibung was set
                            ' in place.
                            changedPositionMitOderOhneSaetzeElement.ReplaceChild(altesPositionElement, positionElement)

                            Exit For
                        End If
                    Next

                    ' Both arguments are the PROJEKT_VERWALTUNG node.
                    changedProjektVerwaltungElement.ReplaceChild(positionMitOderOhneSaetzeElement, changedPositionMitOderOhneSaetzeElement)

                    If debug Then
                        If vorhanden = False Then
                            MessageBox.Show("Eine Position mit den Namen " & positionName & " existiert nicht!")
                        End If
                    End If


                End If
            Next

            'Die Xml Datei auf die Festplatte schreiben
            XmlDocSpeichern()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Löscht ein im XML Verzeichnis vorhandenen Position
    ''' </summary>
    ''' <param name="positionName"></param>
    ''' <remarks></remarks>
    Public Sub loeschePosition(ByVal positionName As String)
        ' Removes the first POSITION named positionName, together with all its EINGABEDATEN and
        ' ERGEBNIS records. After the save the file no longer contains it, and nothing in this
        ' class restores it.
        Try

            Dim positionElement As XmlNode
            Dim changedPositionMitOderOhneSaetzeElement, neuesProjektVerwaltungsElement, changedProjektVerwaltungElement As XmlNode

            Dim anzElement As Integer

            Dim vorhanden As Boolean
            ' Records whether a POSITION was removed; it only matters when debug is True.
            vorhanden = False

            '2. Element des Dokuments (das ist der root Knoten)
            neuesProjektVerwaltungsElement = XmlDoc.ChildNodes(1)

            For i As Integer = 0 To 1
                If neuesProjektVerwaltungsElement.ChildNodes.Item(i).Name.Equals("PROJEKT_VERWALTUNG") Then
                    'PROJEKT_VERWALTUNG Element
                    '======================================
                    changedPositionMitOderOhneSaetzeElement = neuesProjektVerwaltungsElement.ChildNodes.Item(i)
                    ' Same node as changedPositionMitOderOhneSaetzeElement; RemoveChild on it
                    ' removes from the live tree.
                    changedProjektVerwaltungElement = neuesProjektVerwaltungsElement.ChildNodes.Item(i)

                    ' Counted before removal; the Exit For after RemoveChild keeps the loop from
                    ' using this count on the shortened list.
                    anzElement = changedPositionMitOderOhneSaetzeElement.ChildNodes.Count

                    For k As Integer = 0 To anzElement - 1

                        ' Exact, case-sensitive comparison. A child without a Name attribute makes
                        ' this throw, which the Catch swallows before the save.
                        If changedPositionMitOderOhneSaetzeElement.ChildNodes.Item(k).Attributes.GetNamedItem("Name").InnerText.Equals(positionName) Then

                            vorhanden = True

                            positionElement = changedPositionMitOderOhneSaetzeElement.ChildNodes.Item(k)
                            ' RemoveChild detaches the POSITION from PROJEKT_VERWALTUNG; the
                            ' removed node and its records are no longer part of the document.
                            changedProjektVerwaltungElement.RemoveChild(positionElement)

                            ' Removal shifts the later children down while anzElement stays stale.
                            ' Example: with three positions and a match at k = 1, continuing to k
                            ' = 2 would get Nothing from Item and throw.
                            Exit For
                        End If
                    Next

                    ' Both arguments are the PROJEKT_VERWALTUNG node from which the POSITION was
                    ' just removed.
                    neuesProjektVerwaltungsElement.ReplaceChild(changedPositionMitOderOhneSaetzeElement, changedProjektVerwaltungElement)

                    If debug Then
                        If vorhanden = False Then
                            ' With debug True and no match, this exception is caught by the
                            ' method's own Catch, so XmlDocSpeichern is skipped and the file stays
                            ' as it was. With debug False the file is rewritten unchanged.
                            Throw New ApplicationException("Eine Position mit den Namen " & positionName & " existiert nicht!")
                        End If
                    End If

                End If

            Next
            'Die Xml Datei auf die Festplatte schreiben
            XmlDocSpeichern()

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Merges CurPosData.EingabeDaten.Saetze into the EINGABEDATEN of the position named
    ''' CurPosProperties.PositionName. A stored SATZ with a matching Name gets the incoming Wert and
    ''' Beschreibung. An incoming record with no stored match is appended. A stored SATZ missing
    ''' from the input is kept. Example: stored A and B, incoming A' and C, gives A with the values
    ''' of A', then B unchanged, then C.
    ''' </summary>
    Public Sub aktualisiereEingabeSaetze(ByVal CurPosData As PrivatePositionDataSetForXml)
        Try

            Dim eingabeDatenElement, positionElement As XmlNode

            Dim satzVerwaltungListe, saetzeNeuListe, positionsListe As XmlNodeList

            Dim satzElement, positionElement2, projektVerwaltungElement As XmlNode

            Dim eingabeDatenElement2 As XmlNode

            Dim satzElementNeu As XmlNode

            Dim neuesProjektVerwaltungsElement, changedPositionMitOderOhneSaetzeElement As XmlNode

            ' anzSatzElement counts the stored SATZ elements and anzGeaenderteSaetze the incoming
            ' records. If Saetze is Nothing, reading its Length throws and the empty Catch skips
            ' the save.
            Dim anzSatzElement, anzPositionElement, anzGeaenderteSaetze As Integer

            Dim vorhanden As Boolean

            ' One flag per incoming record, set True once that record has updated a stored SATZ;
            ' records still False are appended afterwards.
            Dim geaenderteSaetze() As Boolean
            vorhanden = False

            '2. Element des Dokuments (das ist der root Knoten)
            projektVerwaltungElement = XmlDoc.ChildNodes(1)


            For i As Integer = 0 To 1
                ' PROJEKT_VERWALTUNG is searched in ROOT slots 0 and 1, as in the position
                ' methods.
                If projektVerwaltungElement.ChildNodes.Item(i).Name.Equals("PROJEKT_VERWALTUNG") Then
                    'PROJEKT_VERWALTUNG Element
                    '======================================
                    'Alle untergeordneten XmlNodes in eine Liste übernehmen
                    neuesProjektVerwaltungsElement = projektVerwaltungElement.ChildNodes.Item(i)

                    ' Same PROJEKT_VERWALTUNG node again, later passed to ReplaceChild together
                    ' with neuesProjektVerwaltungsElement.
                    changedPositionMitOderOhneSaetzeElement = projektVerwaltungElement.ChildNodes.Item(i)

                    ' Number of POSITION elements, counted once; nothing is added at this level,
                    ' so it stays valid.
                    anzPositionElement = neuesProjektVerwaltungsElement.ChildNodes.Count


                    'POSITION Element
                    '======================================

                    For j As Integer = 0 To anzPositionElement - 1
                        ' This loop has no Exit For, so every POSITION carrying this name gets the
                        ' merge, not just the first.
                        If neuesProjektVerwaltungsElement.ChildNodes.Item(j).Attributes.GetNamedItem("Name").InnerText.Equals(CurPosData.CurPosProperties.PositionName) Then

                            ' Both variables reference the matched POSITION node in the tree.
                            positionElement2 = neuesProjektVerwaltungsElement.ChildNodes.Item(j)
                            positionElement = neuesProjektVerwaltungsElement.ChildNodes.Item(j)

                            vorhanden = True

                            ' Only the POSITION's first two children are checked. A POSITION
                            ' created by aktuallisierePositionEigenschaften has EINGABEDATEN and
                            ' ERGEBNIS there. With fewer children, Item(k) returns Nothing and the
                            ' Name access throws.
                            For k As Integer = 0 To 1
                                If neuesProjektVerwaltungsElement.ChildNodes.Item(j).ChildNodes.Item(k).Name.Equals("EINGABEDATEN") Then

                                    eingabeDatenElement = positionElement2.ChildNodes.Item(k)
                                    eingabeDatenElement2 = positionElement2.ChildNodes.Item(k)

                                    ' Number of stored SATZ elements before any are appended; it
                                    ' bounds the comparison loop, so records appended below are
                                    ' not compared again.
                                    anzSatzElement = eingabeDatenElement.ChildNodes.Count

                                    ' Incoming record count; an empty array leaves the container
                                    ' unchanged but still leads to a save.
                                    anzGeaenderteSaetze = CurPosData.EingabeDaten.Saetze.Length

                                    ' An empty container takes the else branch, which appends
                                    ' every incoming record without comparing names.
                                    If anzSatzElement > 0 Then
                                        ' ReDim takes an upper bound in VB, so n incoming records
                                        ' give n + 1 flags, all False; the loops below use only
                                        ' indices 0 to n - 1.
                                        ReDim geaenderteSaetze(anzGeaenderteSaetze)

                                        For ii As Integer = 0 To anzGeaenderteSaetze - 1
                                            geaenderteSaetze(ii) = False
                                        Next

                                        ' Every stored SATZ is compared with every incoming
                                        ' record, e.g. 20 stored and 20 incoming make 400
                                        ' comparisons. With no Exit For, two stored SATZ named A
                                        ' both get incoming A's values. When two incoming records
                                        ' share a name, the later one's values remain.
                                        For l As Integer = 0 To anzSatzElement - 1
                                            For m As Integer = 0 To anzGeaenderteSaetze - 1
                                                If eingabeDatenElement.ChildNodes.Item(l).Attributes.GetNamedItem("Name").InnerText.Equals(CurPosData.EingabeDaten.Saetze(m).Name) Then
                                                    geaenderteSaetze(m) = True
                                                    satzElement = eingabeDatenElement.ChildNodes.Item(l)
                                                    satzElementNeu = satzElement
                                                    ' Only Wert and Beschreibung change; the stored Name
                                                    ' stays, and any other attributes of the SATZ are
                                                    ' kept.
                                                    setzeAttribute("Wert", CurPosData.EingabeDaten.Saetze(m).Wert, satzElementNeu)
                                                    setzeAttribute("Beschreibung", CurPosData.EingabeDaten.Saetze(m).Beschreibung, satzElementNeu)

                                                    ' Old and new child are the same SATZ, already
                                                    ' updated in place.
                                                    eingabeDatenElement2.ReplaceChild(satzElement, satzElementNeu)
                                                End If
                                            Next
                                        Next

                                        ' Appends the unmatched incoming records in array order,
                                        ' after all stored SATZ elements.
                                        For n As Integer = 0 To anzGeaenderteSaetze - 1
                                            If geaenderteSaetze(n) = False Then
                                                ' New records are created by this document so they
                                                ' can be appended to its tree.
                                                satzElementNeu = XmlDoc.CreateElement("SATZ")
                                                setzeAttribute("Name", CurPosData.EingabeDaten.Saetze(n).Name, satzElementNeu)
                                                setzeAttribute("Wert", CurPosData.EingabeDaten.Saetze(n).Wert, satzElementNeu)
                                                setzeAttribute("Beschreibung", CurPosData.EingabeDaten.Saetze(n).Beschreibung, satzElementNeu)
                                                eingabeDatenElement2.AppendChild(satzElementNeu)
                                            End If
                                        Next
                                    Else
                                        ' Empty container: every incoming record becomes a new
                                        ' SATZ, even when two of them share a Name.
                                        For p As Integer = 0 To anzGeaenderteSaetze - 1
                                            satzElementNeu = XmlDoc.CreateElement("SATZ")
                                            setzeAttribute("Name", CurPosData.EingabeDaten.Saetze(p).Name, satzElementNeu)
                                            setzeAttribute("Wert", CurPosData.EingabeDaten.Saetze(p).Wert, satzElementNeu)
                                            setzeAttribute("Beschreibung", CurPosData.EingabeDaten.Saetze(p).Beschreibung, satzElementNeu)
                                            eingabeDatenElement2.AppendChild(satzElementNeu)
                                        Next
                                    End If

                                    ' Both arguments are the same EINGABEDATEN node, which already
                                    ' holds the changes.
                                    positionElement2.ReplaceChild(eingabeDatenElement, eingabeDatenElement2)
                                    ' Both arguments are the same POSITION node.
                                    neuesProjektVerwaltungsElement.ReplaceChild(positionElement, positionElement2)

                                End If
                                ' Runs on both k passes, whether or not EINGABEDATEN was found;
                                ' both arguments are the PROJEKT_VERWALTUNG node.
                                projektVerwaltungElement.ReplaceChild(neuesProjektVerwaltungsElement, changedPositionMitOderOhneSaetzeElement)

                            Next
                        End If
                    Next

                    ' The position flag only drives this message; a missing position still leads
                    ' to the save below.
                    If debug Then
                        If vorhanden = False Then
                            MessageBox.Show("Eine Position mit den Namen " & CurPosData.CurPosProperties.PositionName & " existiert nicht!")
                        End If
                    End If
                End If

            Next
            'Die Xml Datei auf die Festplatte schreiben
            XmlDocSpeichern()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Aktualisiert einen bereits vorhandenen Eingabedatensatz
    ''' </summary>
    ''' <param name="positionName"></param>
    ''' <param name="satzName"></param>
    ''' <param name="satzWert"></param>
    ''' <remarks></remarks>
    Public Sub aktualisiereEingabeSatz(ByVal positionName As String, ByVal satzName As String, ByVal satzWert As String, _
                                        Optional ByVal satzBeschreibung As String = "")
        ' Upserts one SATZ in EINGABEDATEN of each POSITION named positionName. A SATZ named
        ' satzName gets satzWert and satzBeschreibung; otherwise a new SATZ with all three
        ' attributes is appended. Because satzBeschreibung defaults to an empty string, a call
        ' without it clears the Beschreibung of an existing SATZ. aktualisiereEingabeSatzWert
        ' changes Wert alone.
        Try
            Dim eingabeDatenElement, positionElement As XmlNode

            Dim eingabeDatenElement2, positionElement2, projektVerwaltungElement As XmlNode

            Dim anzPositionElement, anzSatzElement As Integer

            Dim satzElement, satzElement2 As XmlNode

            Dim altesSatzElement, neuesSatzElement As XmlNode


            ' vorhanden tracks whether any POSITION matched; vorhanden2 tracks whether the SATZ
            ' exists in the POSITION currently being handled.
            Dim vorhanden, vorhanden2 As Boolean


            vorhanden = False
            vorhanden2 = False

            '2. Element des Dokuments (das ist der root Knoten)
            projektVerwaltungElement = XmlDoc.ChildNodes(1)

            For i As Integer = 0 To 1

                ' PROJEKT_VERWALTUNG is looked for in ROOT slots 0 and 1.
                If projektVerwaltungElement.ChildNodes.Item(i).Name.Equals("PROJEKT_VERWALTUNG") Then
                    'PROJEKT_VERWALTUNG Element
                    '======================================
                    'Alle untergeordneten XmlNodes in eine Liste übernehmen
                    positionElement2 = projektVerwaltungElement.ChildNodes.Item(i)
                    ' positionElement and positionElement2 both hold PROJEKT_VERWALTUNG, not a
                    ' POSITION, despite their names.
                    positionElement = projektVerwaltungElement.ChildNodes.Item(i)

                    ' Count of POSITION children, taken once; this method adds nothing at that
                    ' level.
                    anzPositionElement = positionElement2.ChildNodes.Count

                    'POSITION Element
                    '======================================

                    For j As Integer = 0 To anzPositionElement - 1
                        ' No Exit For at this level, so each POSITION with this name gets the
                        ' upsert.
                        If positionElement2.ChildNodes.Item(j).Attributes.GetNamedItem("Name").InnerText.Equals(positionName) Then
                            vorhanden = True
                            ' Reset for each matched POSITION, so a hit in an earlier duplicate
                            ' does not suppress the insert in a later one.
                            vorhanden2 = False

                            ' eingabeDatenElement and eingabeDatenElement2 hold the matched
                            ' POSITION itself. The EINGABEDATEN container is held by satzElement
                            ' and satzElement2 below.
                            eingabeDatenElement2 = positionElement2.ChildNodes.Item(j)
                            eingabeDatenElement = positionElement2.ChildNodes.Item(j)

                            ' Checks the POSITION's first two children; the one named EINGABEDATEN
                            ' is used, and ERGEBNIS is skipped.
                            For k As Integer = 0 To 1

                                If positionElement2.ChildNodes.Item(j).ChildNodes.Item(k).Name.Equals("EINGABEDATEN") Then
                                    'EINGABEDATEN Element
                                    '***************************
                                    satzElement = positionElement2.ChildNodes.Item(j).ChildNodes.Item(k)
                                    ' Same EINGABEDATEN node as satzElement; appending to it adds
                                    ' directly to the tree.
                                    satzElement2 = positionElement2.ChildNodes.Item(j).ChildNodes.Item(k)

                                    ' Number of stored SATZ elements before a possible append.
                                    anzSatzElement = satzElement.ChildNodes.Count

                                    'SATZ Element
                                    '======================================
                                    For l As Integer = 0 To anzSatzElement - 1

                                        ' Exact, case-sensitive match on the SATZ Name; the first
                                        ' match is updated and the loop ends.
                                        If satzElement.ChildNodes.Item(l).Attributes.GetNamedItem("Name").InnerText.Equals(satzName) Then
                                            vorhanden2 = True
                                            'Satz Element
                                            '***************************
                                            altesSatzElement = satzElement.ChildNodes.Item(l)
                                            'XmlNode das NICHT selbst im Baum "schwebt" sondern nur als Platzhalter dient, um einen Knoten an eine Stelle im
                                            'Baum zu platzieren
                                            neuesSatzElement = altesSatzElement

                                            ' Wert is overwritten whatever it held, with no type
                                            ' or format check.
                                            setzeAttribute("Wert", satzWert, neuesSatzElement)
                                            ' Beschreibung is overwritten too, with an empty
                                            ' string when the optional argument was omitted.
                                            setzeAttribute("Beschreibung", satzBeschreibung, neuesSatzElement)

                                            ' Same SATZ node as both arguments, already updated.
                                            satzElement2.ReplaceChild(altesSatzElement, neuesSatzElement)

                                            Exit For

                                        End If
                                    Next

                                    'Kindknoten einfügen, wenn noch nicht vorhanden
                                    If vorhanden2 = False Then
                                        ' No SATZ with this name exists in the container, so a new
                                        ' one is appended after all existing records.
                                        neuesSatzElement = XmlDoc.CreateElement("SATZ")

                                        setzeAttribute("Name", satzName, neuesSatzElement)
                                        setzeAttribute("Wert", satzWert, neuesSatzElement)
                                        setzeAttribute("Beschreibung", satzBeschreibung, neuesSatzElement)
                                        satzElement2.AppendChild(neuesSatzElement)
                                    End If

                                    ' eingabeDatenElement is the POSITION here, and both arguments
                                    ' are its EINGABEDATEN child.
                                    eingabeDatenElement.ReplaceChild(satzElement, satzElement2)
                                    ' positionElement is PROJEKT_VERWALTUNG, and both arguments
                                    ' are the matched POSITION.
                                    positionElement.ReplaceChild(eingabeDatenElement2, eingabeDatenElement)
                                End If
                                ' Executes on both k passes, passing the PROJEKT_VERWALTUNG node
                                ' as both arguments.
                                projektVerwaltungElement.ReplaceChild(positionElement2, positionElement)
                            Next

                        End If
                    Next

                    If debug Then
                        If vorhanden = False Then
                            MessageBox.Show("Eine Position mit den Namen " & positionName & " existiert nicht!")
                        End If
                    End If
                End If

            Next

            'Die Xml Datei auf die Festplatte schreiben
            XmlDocSpeichern()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Applies the same merge as aktualisiereEingabeSaetze to the ERGEBNIS container, using
    ''' CurPosData.Ergebnis.Saetze. Stored ERGEBNIS records missing from the input remain.
    ''' EINGABEDATEN is not touched. Every POSITION with the matching name is processed.
    ''' </summary>
    Public Sub aktualisiereErgebnisSaetze(ByVal CurPosData As PrivatePositionDataSetForXml)
        Try

            Dim ergebnisElement, positionElement As XmlNode

            Dim satzVerwaltungListe, saetzeNeuListe, positionsListe As XmlNodeList

            Dim satzElement, positionElement2, projektVerwaltungElement As XmlNode

            Dim ergebnisElement2 As XmlNode

            Dim satzElementNeu As XmlNode

            Dim neuesProjektVerwaltungsElement, changedPositionMitOderOhneSaetzeElement As XmlNode

            ' Stored and incoming record counts. A Nothing Ergebnis.Saetze throws on Length, and
            ' the save is skipped.
            Dim anzSatzElement, anzPositionElement, anzGeaenderteSaetze As Integer

            Dim vorhanden As Boolean

            ' Flags per incoming result record, True once that record has updated a stored SATZ.
            Dim geaenderteSaetze() As Boolean
            vorhanden = False

            '2. Element des Dokuments (das ist der root Knoten)
            projektVerwaltungElement = XmlDoc.ChildNodes(1)


            For i As Integer = 0 To 1
                ' Same ROOT slot search for PROJEKT_VERWALTUNG as in the other methods.
                If projektVerwaltungElement.ChildNodes.Item(i).Name.Equals("PROJEKT_VERWALTUNG") Then
                    'PROJEKT_VERWALTUNG Element
                    '======================================
                    'Alle untergeordneten XmlNodes in eine Liste übernehmen
                    neuesProjektVerwaltungsElement = projektVerwaltungElement.ChildNodes.Item(i)

                    ' Same PROJEKT_VERWALTUNG node as neuesProjektVerwaltungsElement.
                    changedPositionMitOderOhneSaetzeElement = projektVerwaltungElement.ChildNodes.Item(i)

                    anzPositionElement = neuesProjektVerwaltungsElement.ChildNodes.Count

                    'POSITION Element
                    '======================================

                    For j As Integer = 0 To anzPositionElement - 1
                        ' Matches every POSITION with this name, because the loop has no Exit For.
                        If neuesProjektVerwaltungsElement.ChildNodes.Item(j).Attributes.GetNamedItem("Name").InnerText.Equals(CurPosData.CurPosProperties.PositionName) Then

                            vorhanden = True

                            positionElement2 = neuesProjektVerwaltungsElement.ChildNodes.Item(j)
                            positionElement = neuesProjektVerwaltungsElement.ChildNodes.Item(j)

                            For k As Integer = 0 To 1
                                ' ERGEBNIS must be one of the POSITION's first two children;
                                ' EINGABEDATEN in the other slot is skipped.
                                If neuesProjektVerwaltungsElement.ChildNodes.Item(j).ChildNodes.Item(k).Name.Equals("ERGEBNIS") Then

                                    ergebnisElement = neuesProjektVerwaltungsElement.ChildNodes.Item(j).ChildNodes.Item(k)
                                    ergebnisElement2 = neuesProjektVerwaltungsElement.ChildNodes.Item(j).ChildNodes.Item(k)

                                    ' Stored result records, counted before any are appended.
                                    anzSatzElement = ergebnisElement.ChildNodes.Count

                                    anzGeaenderteSaetze = CurPosData.Ergebnis.Saetze.Length

                                    If anzSatzElement > 0 Then
                                        ' Upper-bound ReDim: n incoming records give n + 1 flags,
                                        ' of which 0 to n - 1 are used.
                                        ReDim geaenderteSaetze(anzGeaenderteSaetze)

                                        For ii As Integer = 0 To anzGeaenderteSaetze - 1
                                            geaenderteSaetze(ii) = False
                                        Next

                                        For l As Integer = 0 To anzSatzElement - 1
                                            For m As Integer = 0 To anzGeaenderteSaetze - 1
                                                ' Each stored SATZ is compared with each incoming
                                                ' record. Matches on both sides are all applied,
                                                ' with the last incoming duplicate winning.
                                                If ergebnisElement.ChildNodes.Item(l).Attributes.GetNamedItem("Name").InnerText.Equals(CurPosData.Ergebnis.Saetze(m).Name) Then
                                                    geaenderteSaetze(m) = True
                                                    satzElement = ergebnisElement.ChildNodes.Item(l)
                                                    satzElementNeu = satzElement
                                                    setzeAttribute("Wert", CurPosData.Ergebnis.Saetze(m).Wert, satzElementNeu)
                                                    setzeAttribute("Beschreibung", CurPosData.Ergebnis.Saetze(m).Beschreibung, satzElementNeu)

                                                    ' Both arguments are the updated SATZ.
                                                    ergebnisElement2.ReplaceChild(satzElement, satzElementNeu)
                                                End If
                                            Next
                                        Next

                                        ' Incoming result records that matched nothing are
                                        ' appended in array order.
                                        For n As Integer = 0 To anzGeaenderteSaetze - 1
                                            If geaenderteSaetze(n) = False Then
                                                satzElementNeu = XmlDoc.CreateElement("SATZ")
                                                setzeAttribute("Name", CurPosData.Ergebnis.Saetze(n).Name, satzElementNeu)
                                                setzeAttribute("Wert", CurPosData.Ergebnis.Saetze(n).Wert, satzElementNeu)
                                                setzeAttribute("Beschreibung", CurPosData.Ergebnis.Saetze(n).Beschreibung, satzElementNeu)
                                                ergebnisElement2.AppendChild(satzElementNeu)
                                            End If
                                        Next

                                    Else
                                        ' Empty ERGEBNIS: all incoming records are appended
                                        ' without comparison.
                                        For p As Integer = 0 To anzGeaenderteSaetze - 1
                                            satzElementNeu = XmlDoc.CreateElement("SATZ")
                                            setzeAttribute("Name", CurPosData.Ergebnis.Saetze(p).Name, satzElementNeu)
                                            setzeAttribute("Wert", CurPosData.Ergebnis.Saetze(p).Wert, satzElementNeu)
                                            setzeAttribute("Beschreibung", CurPosData.Ergebnis.Saetze(p).Beschreibung, satzElementNeu)
                                            ergebnisElement2.AppendChild(satzElementNeu)
                                        Next
                                    End If

                                    ' Both arguments are the ERGEBNIS node.
                                    positionElement2.ReplaceChild(ergebnisElement, ergebnisElement2)
                                    ' Both arguments are the matched POSITION.
                                    neuesProjektVerwaltungsElement.ReplaceChild(positionElement, positionElement2)

                                End If
                                ' Runs on each k pass with PROJEKT_VERWALTUNG as both arguments.
                                projektVerwaltungElement.ReplaceChild(neuesProjektVerwaltungsElement, changedPositionMitOderOhneSaetzeElement)

                            Next
                        End If
                    Next

                    If debug Then
                        If vorhanden = False Then
                            MessageBox.Show("Eine Position mit den Namen " & CurPosData.CurPosProperties.PositionName & " existiert nicht!")
                        End If
                    End If
                End If

            Next
            'Die Xml Datei auf die Festplatte schreiben
            XmlDocSpeichern()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Aktualisiert einen bereits vorhandenen Ergebnisdatensatz
    ''' </summary>
    ''' <param name="positionName"></param>
    ''' <param name="satzName"></param>
    ''' <param name="satzWert"></param>
    ''' <remarks></remarks>
    Public Sub aktualisiereErgebnisSatz(ByVal positionName As String, ByVal satzName As String, ByVal satzWert As String, _
                                        Optional ByVal satzBeschreibung As String = "")
        ' Upserts one SATZ in ERGEBNIS of each POSITION named positionName, like
        ' aktualisiereEingabeSatz for input records. Omitting satzBeschreibung writes an empty
        ' Beschreibung over an existing one.
        Try
            Dim ergebnisElement, positionElement As XmlNode

            Dim ergebnisElement2, positionElement2, projektVerwaltungElement As XmlNode

            Dim anzPositionElement, anzSatzElement As Integer

            Dim satzElement, satzElement2 As XmlNode

            Dim altesSatzElement, neuesSatzElement As XmlNode

            Dim vorhanden, vorhanden2 As Boolean

            ' vorhanden tracks a position match; vorhanden2 is reset per matched POSITION and
            ' tracks the SATZ.
            vorhanden = False
            vorhanden2 = False

            '2. Element des Dokuments (das ist der root Knoten)
            projektVerwaltungElement = XmlDoc.ChildNodes(1)

            For i As Integer = 0 To 1

                If projektVerwaltungElement.ChildNodes.Item(i).Name.Equals("PROJEKT_VERWALTUNG") Then
                    'PROJEKT_VERWALTUNG Element
                    '======================================
                    'Alle untergeordneten XmlNodes in eine Liste übernehmen
                    positionElement2 = projektVerwaltungElement.ChildNodes.Item(i)
                    ' Both positionElement variables hold PROJEKT_VERWALTUNG here.
                    positionElement = projektVerwaltungElement.ChildNodes.Item(i)

                    anzPositionElement = positionElement2.ChildNodes.Count

                    'POSITION Element
                    '======================================

                    For j As Integer = 0 To anzPositionElement - 1
                        ' Each POSITION with this name is processed, not only the first.
                        If positionElement2.ChildNodes.Item(j).Attributes.GetNamedItem("Name").InnerText.Equals(positionName) Then
                            vorhanden = True
                            vorhanden2 = False

                            ' ergebnisElement and ergebnisElement2 hold the matched POSITION. The
                            ' ERGEBNIS container is in satzElement and satzElement2.
                            ergebnisElement2 = positionElement2.ChildNodes.Item(j)
                            ergebnisElement = positionElement2.ChildNodes.Item(j)

                            For k As Integer = 0 To 1

                                ' Only ERGEBNIS among the first two children qualifies.
                                If positionElement2.ChildNodes.Item(j).ChildNodes.Item(k).Name.Equals("ERGEBNIS") Then
                                    'ERGEBNIS Element
                                    '***************************
                                    satzElement = positionElement2.ChildNodes.Item(j).ChildNodes.Item(k)
                                    satzElement2 = positionElement2.ChildNodes.Item(j).ChildNodes.Item(k)

                                    ' Stored result records before a possible append.
                                    anzSatzElement = satzElement.ChildNodes.Count

                                    'SATZ Element
                                    '======================================
                                    For l As Integer = 0 To anzSatzElement - 1

                                        ' First SATZ with this exact name is updated; Exit For
                                        ' below ends the search.
                                        If satzElement.ChildNodes.Item(l).Attributes.GetNamedItem("Name").InnerText.Equals(satzName) Then
                                            vorhanden2 = True
                                            'Satz Element
                                            '***************************
                                            altesSatzElement = satzElement.ChildNodes.Item(l)
                                            'XmlNode das NICHT selbst im Baum "schwebt" sondern nur als Platzhalter dient, um einen Knoten an eine Stelle im
                                            'Baum zu platzieren
                                            neuesSatzElement = altesSatzElement

                                            ' Wert replaced as given.
                                            setzeAttribute("Wert", satzWert, neuesSatzElement)
                                            ' Beschreibung replaced, with an empty string when the
                                            ' optional argument was omitted.
                                            setzeAttribute("Beschreibung", satzBeschreibung, neuesSatzElement)

                                            satzElement2.ReplaceChild(altesSatzElement, neuesSatzElement)

                                            Exit For

                                        End If
                                    Next
                                    'Kindknoten einfügen, wenn noch nicht vorhanden
                                    If vorhanden2 = False Then
                                        ' No SATZ with this name under ERGEBNIS, so one is
                                        ' appended at the end.
                                        neuesSatzElement = XmlDoc.CreateElement("SATZ")

                                        setzeAttribute("Name", satzName, neuesSatzElement)
                                        setzeAttribute("Wert", satzWert, neuesSatzElement)
                                        setzeAttribute("Beschreibung", satzBeschreibung, neuesSatzElement)
                                        satzElement2.AppendChild(neuesSatzElement)
                                    End If

                                    ' Both arguments are the ERGEBNIS container.
                                    ergebnisElement.ReplaceChild(satzElement, satzElement2)
                                    ' Both arguments are the POSITION.
                                    positionElement.ReplaceChild(ergebnisElement2, ergebnisElement)
                                End If
                                ' Both arguments are PROJEKT_VERWALTUNG; this runs on each k pass.
                                projektVerwaltungElement.ReplaceChild(positionElement2, positionElement)
                            Next

                        End If
                    Next

                    If debug Then
                        If vorhanden = False Then
                            MessageBox.Show("Eine Position mit den Namen " & positionName & " existiert nicht!")
                        End If
                    End If
                End If

            Next

            'Die Xml Datei auf die Festplatte schreiben
            XmlDocSpeichern()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Deletes the first SATZ named satzName from EINGABEDATEN in each POSITION named positionName.
    ''' A missing position or SATZ leaves the tree unchanged, and the file is rewritten either way.
    ''' ERGEBNIS records with the same name are kept.
    ''' </summary>
    Public Sub loescheEingabeSatz(ByVal positionName As String, ByVal satzName As String)
        Try
            Dim ergebnisElement, positionElement As XmlNode

            Dim ergebnisElement2, positionElement2, projektVerwaltungElement As XmlNode

            Dim satzElement, satzElement2, altesSatzElement As XmlNode

            Dim anzPositionElement, anzSatzElement As Integer

            ' Both flags only feed the debug messages; neither one stops the save.
            Dim positionVorhanden, satzVorhanden As Boolean


            positionVorhanden = False
            satzVorhanden = False

            '2. Element des Dokuments (das ist der root Knoten)
            projektVerwaltungElement = XmlDoc.ChildNodes(1)

            For i As Integer = 0 To 1
                If projektVerwaltungElement.ChildNodes.Item(i).Name.Equals("PROJEKT_VERWALTUNG") Then
                    'PROJEKT_VERWALTUNG Element
                    '======================================
                    'Alle untergeordneten XmlNodes in eine Liste übernehmen
                    positionElement = projektVerwaltungElement.ChildNodes.Item(i)
                    ' positionElement and positionElement2 both hold PROJEKT_VERWALTUNG.
                    positionElement2 = projektVerwaltungElement.ChildNodes.Item(i)

                    anzPositionElement = positionElement.ChildNodes.Count

                    'POSITION Element
                    '======================================

                    For j As Integer = 0 To anzPositionElement - 1

                        ' No Exit For at this level, so the deletion is applied in every POSITION
                        ' with this name.
                        If positionElement.ChildNodes.Item(j).Attributes.GetNamedItem("Name").InnerText.Equals(positionName) Then

                            positionVorhanden = True

                            ' ergebnisElement and ergebnisElement2 hold the matched POSITION here,
                            ' not an ERGEBNIS element.
                            ergebnisElement = positionElement.ChildNodes.Item(j)
                            ergebnisElement2 = positionElement.ChildNodes.Item(j)

                            'Alle Eingabedatensätze der Position durchsuchen
                            '**********************************************
                            For k As Integer = 0 To 1

                                ' Only the EINGABEDATEN container qualifies, so a SATZ of the same
                                ' name under ERGEBNIS stays.
                                If positionElement.ChildNodes.Item(j).ChildNodes.Item(k).Name.Equals("EINGABEDATEN") Then
                                    'EINGABEDATEN Element
                                    '***************************
                                    satzElement = positionElement.ChildNodes.Item(j).ChildNodes.Item(k)
                                    satzElement2 = positionElement.ChildNodes.Item(j).ChildNodes.Item(k)

                                    ' Counted before removal; the Exit For after RemoveChild keeps
                                    ' the stale count from being used on the shorter list.
                                    anzSatzElement = satzElement.ChildNodes.Count

                                    For l As Integer = 0 To anzSatzElement - 1

                                        ' Exact, case-sensitive match; only the first SATZ with
                                        ' this name is removed.
                                        If satzElement.ChildNodes.Item(l).Attributes.GetNamedItem("Name").InnerText.Equals(satzName) Then

                                            satzVorhanden = True

                                            'Satz Element
                                            '***************************
                                            altesSatzElement = satzElement.ChildNodes.Item(l)

                                            ' RemoveChild detaches the SATZ from EINGABEDATEN,
                                            ' shifting later records down by one index.
                                            satzElement2.RemoveChild(altesSatzElement)

                                            Exit For
                                        End If

                                    Next

                                    ' Both arguments are the EINGABEDATEN container after the
                                    ' removal.
                                    ergebnisElement2.ReplaceChild(satzElement, satzElement2)
                                    ' Both arguments are the matched POSITION.
                                    positionElement2.ReplaceChild(ergebnisElement, ergebnisElement2)

                                    If debug Then
                                        If satzVorhanden = False Then
                                            MessageBox.Show("Ein Satz mit den Namen " & satzName & " existiert nicht!")
                                        End If
                                    End If

                                    'PROJEKT_VERWALTUNG Element
                                    '***************************
                                    projektVerwaltungElement.ReplaceChild(positionElement, positionElement2)

                                End If
                            Next

                        End If
                    Next

                    If debug Then
                        If positionVorhanden = False Then
                            MessageBox.Show("Eine Position mit den Namen " & positionName & " existiert nicht!")
                        End If
                    End If
                End If

            Next

            'Die Xml Datei auf die Festplatte schreiben
            XmlDocSpeichern()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Deletes the first SATZ named satzName from ERGEBNIS in each POSITION named positionName. The
    ''' input records under EINGABEDATEN are untouched. The file is rewritten even when nothing
    ''' matched.
    ''' </summary>
    Public Sub loescheErgebnisSatz(ByVal positionName As String, ByVal satzName As String)
        Try
            Dim ergebnisElement, positionElement As XmlNode

            Dim ergebnisElement2, positionElement2, projektVerwaltungElement As XmlNode

            Dim satzElement, satzElement2, altesSatzElement As XmlNode

            Dim anzPositionElement, anzSatzElement As Integer

            Dim positionVorhanden, satzVorhanden As Boolean

            positionVorhanden = False
            satzVorhanden = False

            '2. Element des Dokuments (das ist der root Knoten)
            projektVerwaltungElement = XmlDoc.ChildNodes(1)

            For i As Integer = 0 To 1
                If projektVerwaltungElement.ChildNodes.Item(i).Name.Equals("PROJEKT_VERWALTUNG") Then
                    'PROJEKT_VERWALTUNG Element
                    '======================================
                    'Alle untergeordneten XmlNodes in eine Liste übernehmen
                    positionElement = projektVerwaltungElement.ChildNodes.Item(i)
                    ' Same PROJEKT_VERWALTUNG node as positionElement.
                    positionElement2 = projektVerwaltungElement.ChildNodes.Item(i)

                    anzPositionElement = positionElement.ChildNodes.Count

                    'POSITION Element
                    '======================================

                    For j As Integer = 0 To anzPositionElement - 1

                        ' Each POSITION with this name is processed.
                        If positionElement.ChildNodes.Item(j).Attributes.GetNamedItem("Name").InnerText.Equals(positionName) Then

                            positionVorhanden = True

                            ' These hold the matched POSITION; the ERGEBNIS container is found by
                            ' the k loop below.
                            ergebnisElement = positionElement.ChildNodes.Item(j)
                            ergebnisElement2 = positionElement.ChildNodes.Item(j)

                            'Alle Ergebnisdatensätze der Position durchsuchen
                            '**********************************************
                            For k As Integer = 0 To 1

                                ' Only the ERGEBNIS container qualifies.
                                If positionElement.ChildNodes.Item(j).ChildNodes.Item(k).Name.Equals("ERGEBNIS") Then
                                    'ERGEBNIS Element
                                    '***************************
                                    satzElement = positionElement.ChildNodes.Item(j).ChildNodes.Item(k)
                                    satzElement2 = positionElement.ChildNodes.Item(j).ChildNodes.Item(k)

                                    anzSatzElement = satzElement.ChildNodes.Count

                                    For l As Integer = 0 To anzSatzElement - 1

                                        ' First exact match only.
                                        If satzElement.ChildNodes.Item(l).Attributes.GetNamedItem("Name").InnerText.Equals(satzName) Then

                                            satzVorhanden = True

                                            'Satz Element
                                            '***************************
                                            altesSatzElement = satzElement.ChildNodes.Item(l)

                                            ' Removing shortens the list, so the loop ends right
                                            ' after with Exit For.
                                            satzElement2.RemoveChild(altesSatzElement)

                                            Exit For
                                        End If

                                    Next

                                    ' Both arguments are the ERGEBNIS container.
                                    ergebnisElement2.ReplaceChild(satzElement, satzElement2)
                                    ' Both arguments are the POSITION.
                                    positionElement2.ReplaceChild(ergebnisElement, ergebnisElement2)

                                    If debug Then
                                        If satzVorhanden = False Then
                                            MessageBox.Show("Ein Satz mit den Namen " & satzName & " existiert nicht!")
                                        End If
                                    End If

                                    'PROJEKT_VERWALTUNG Element
                                    '***************************
                                    projektVerwaltungElement.ReplaceChild(positionElement, positionElement2)

                                End If
                            Next

                        End If
                    Next

                    If debug Then
                        If positionVorhanden = False Then
                            MessageBox.Show("Eine Position mit den Namen " & positionName & " existiert nicht!")
                        End If
                    End If
                End If

            Next

            'Die Xml Datei auf die Festplatte schreiben
            XmlDocSpeichern()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Changes only Wert of an existing SATZ in EINGABEDATEN. Unlike aktualisiereEingabeSatz, it
    ''' neither creates a missing SATZ nor touches Beschreibung. An unknown satzName leaves the tree
    ''' unchanged, while the file is still rewritten.
    ''' </summary>
    Public Sub aktualisiereEingabeSatzWert(ByVal positionName As String, ByVal satzName As String, ByVal satzWert As String)
        Try
            Dim ergebnisElement, positionElement As XmlNode

            Dim ergebnisElement2, positionElement2, projektVerwaltungElement As XmlNode

            Dim anzPositionElement, anzSatzElement As Integer

            Dim positionVorhanden, satzVorhanden As Boolean

            Dim satzElement, satzElement2 As XmlNode

            Dim altesSatzElement, neuesSatzElement As XmlNode

            positionVorhanden = False
            satzVorhanden = False

            '2. Element des Dokuments (das ist der root Knoten)
            projektVerwaltungElement = XmlDoc.ChildNodes(1)

            For i As Integer = 0 To 1
                If projektVerwaltungElement.ChildNodes.Item(i).Name.Equals("PROJEKT_VERWALTUNG") Then
                    'PROJEKT_VERWALTUNG Element
                    '======================================
                    'Alle untergeordneten XmlNodes in eine Liste übernehmen
                    positionElement = projektVerwaltungElement.ChildNodes.Item(i)
                    ' positionElement and positionElement2 hold PROJEKT_VERWALTUNG.
                    positionElement2 = projektVerwaltungElement.ChildNodes.Item(i)

                    anzPositionElement = positionElement.ChildNodes.Count

                    'POSITION Element
                    '======================================

                    For j As Integer = 0 To anzPositionElement - 1

                        ' Every POSITION with this name is processed.
                        If positionElement.ChildNodes.Item(j).Attributes.GetNamedItem("Name").InnerText.Equals(positionName) Then

                            positionVorhanden = True

                            ' These hold the matched POSITION.
                            ergebnisElement = positionElement.ChildNodes.Item(j)
                            ergebnisElement2 = positionElement.ChildNodes.Item(j)

                            'Alle Eingabedatensätze der Position durchsuchen
                            '**********************************************
                            For k As Integer = 0 To 1

                                ' Only EINGABEDATEN among the first two children.
                                If positionElement.ChildNodes.Item(j).ChildNodes.Item(k).Name.Equals("EINGABEDATEN") Then
                                    'EINGABEDATEN Element
                                    '***************************
                                    satzElement = positionElement.ChildNodes.Item(j).ChildNodes.Item(k)
                                    satzElement2 = positionElement.ChildNodes.Item(j).ChildNodes.Item(k)

                                    anzSatzElement = satzElement.ChildNodes.Count

                                    For l As Integer = 0 To anzSatzElement - 1

                                        ' First SATZ with this exact name.
                                        If satzElement.ChildNodes.Item(l).Attributes.GetNamedItem("Name").InnerText.Equals(satzName) Then

                                            satzVorhanden = True

                                            'Satz Element
                                            '***************************
                                            altesSatzElement = satzElement.ChildNodes.Item(l)
                                            neuesSatzElement = altesSatzElement

                                            ' Beschreibung and Name of the SATZ stay as stored.
                                            setzeAttribute("Wert", satzWert, neuesSatzElement)

                                            ' Same SATZ as both arguments.
                                            satzElement2.ReplaceChild(altesSatzElement, neuesSatzElement)

                                            Exit For
                                        End If

                                    Next

                                    ' Both arguments are the EINGABEDATEN container.
                                    ergebnisElement2.ReplaceChild(satzElement, satzElement2)
                                    positionElement2.ReplaceChild(ergebnisElement, ergebnisElement2)

                                    If debug Then
                                        If satzVorhanden = False Then
                                            MessageBox.Show("Ein Satz mit den Namen " & satzName & " existiert nicht!")
                                        End If
                                    End If

                                    'PROJEKT_VERWALTUNG Element
                                    '***************************
                                    projektVerwaltungElement.ReplaceChild(positionElement, positionElement2)

                                End If
                            Next

                        End If
                    Next

                    If debug Then
                        If positionVorhanden = False Then
                            MessageBox.Show("Eine Position mit den Namen " & positionName & " existiert nicht!")
                        End If
                    End If
                End If

            Next

            'Die Xml Datei auf die Festplatte schreiben
            XmlDocSpeichern()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Changes only Wert of an existing SATZ under ERGEBNIS. A missing SATZ is not created, and
    ''' Beschreibung keeps its value.
    ''' </summary>
    Public Sub aktualisiereErgebnisSatzWert(ByVal positionName As String, ByVal satzName As String, ByVal satzWert As String)
        Try
            Dim ergebnisElement, positionElement As XmlNode

            Dim ergebnisElement2, positionElement2, projektVerwaltungElement As XmlNode

            Dim anzPositionElement, anzSatzElement As Integer

            Dim positionVorhanden, satzVorhanden As Boolean

            Dim satzElement, satzElement2 As XmlNode

            Dim altesSatzElement, neuesSatzElement As XmlNode

            positionVorhanden = False
            satzVorhanden = False

            '2. Element des Dokuments (das ist der root Knoten)
            projektVerwaltungElement = XmlDoc.ChildNodes(1)

            For i As Integer = 0 To 1
                If projektVerwaltungElement.ChildNodes.Item(i).Name.Equals("PROJEKT_VERWALTUNG") Then
                    'PROJEKT_VERWALTUNG Element
                    '======================================
                    'Alle untergeordneten XmlNodes in eine Liste übernehmen
                    positionElement = projektVerwaltungElement.ChildNodes.Item(i)
                    ' Same PROJEKT_VERWALTUNG node as positionElement.
                    positionElement2 = projektVerwaltungElement.ChildNodes.Item(i)

                    anzPositionElement = positionElement.ChildNodes.Count

                    'POSITION Element
                    '======================================

                    For j As Integer = 0 To anzPositionElement - 1

                        ' Each POSITION with this name is processed.
                        If positionElement.ChildNodes.Item(j).Attributes.GetNamedItem("Name").InnerText.Equals(positionName) Then

                            positionVorhanden = True

                            ergebnisElement = positionElement.ChildNodes.Item(j)
                            ergebnisElement2 = positionElement.ChildNodes.Item(j)

                            'Alle Ergebnisdatensätze der Position durchsuchen
                            '**********************************************
                            For k As Integer = 0 To 1

                                ' Only ERGEBNIS qualifies.
                                If positionElement.ChildNodes.Item(j).ChildNodes.Item(k).Name.Equals("ERGEBNIS") Then
                                    'ERGEBNIS Element
                                    '***************************
                                    satzElement = positionElement.ChildNodes.Item(j).ChildNodes.Item(k)
                                    satzElement2 = positionElement.ChildNodes.Item(j).ChildNodes.Item(k)

                                    anzSatzElement = satzElement.ChildNodes.Count

                                    For l As Integer = 0 To anzSatzElement - 1

                                        ' First exact match only.
                                        If satzElement.ChildNodes.Item(l).Attributes.GetNamedItem("Name").InnerText.Equals(satzName) Then

                                            satzVorhanden = True

                                            'Satz Element
                                            '***************************
                                            altesSatzElement = satzElement.ChildNodes.Item(l)
                                            neuesSatzElement = altesSatzElement

                                            ' Only Wert is written.
                                            setzeAttribute("Wert", satzWert, neuesSatzElement)

                                            satzElement2.ReplaceChild(altesSatzElement, neuesSatzElement)

                                            Exit For
                                        End If

                                    Next

                                    ' Both arguments are the ERGEBNIS container.
                                    ergebnisElement2.ReplaceChild(satzElement, satzElement2)
                                    positionElement2.ReplaceChild(ergebnisElement, ergebnisElement2)

                                    If debug Then
                                        If satzVorhanden = False Then
                                            MessageBox.Show("Ein Satz mit den Namen " & satzName & " existiert nicht!")
                                        End If
                                    End If

                                    'PROJEKT_VERWALTUNG Element
                                    '***************************
                                    projektVerwaltungElement.ReplaceChild(positionElement, positionElement2)

                                End If
                            Next

                        End If
                    Next

                    If debug Then
                        If positionVorhanden = False Then
                            MessageBox.Show("Eine Position mit den Namen " & positionName & " existiert nicht!")
                        End If
                    End If
                End If

            Next

            'Die Xml Datei auf die Festplatte schreiben
            XmlDocSpeichern()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Changes only Beschreibung of an existing SATZ under EINGABEDATEN. Wert stays as stored, and
    ''' a missing SATZ is not created.
    ''' </summary>
    Public Sub aktualisiereEingabeSatzBeschreibung(ByVal positionName As String, ByVal satzName As String, ByVal satzBeschreibung As String)
        Try
            Dim ergebnisElement, positionElement As XmlNode

            Dim ergebnisElement2, positionElement2, projektVerwaltungElement As XmlNode

            Dim anzPositionElement, anzSatzElement As Integer

            Dim positionVorhanden, satzVorhanden As Boolean

            Dim satzElement, satzElement2 As XmlNode

            Dim altesSatzElement, neuesSatzElement As XmlNode

            positionVorhanden = False
            satzVorhanden = False

            '2. Element des Dokuments (das ist der root Knoten)
            projektVerwaltungElement = XmlDoc.ChildNodes(1)

            For i As Integer = 0 To 1
                If projektVerwaltungElement.ChildNodes.Item(i).Name.Equals("PROJEKT_VERWALTUNG") Then
                    'PROJEKT_VERWALTUNG Element
                    '======================================
                    'Alle untergeordneten XmlNodes in eine Liste übernehmen
                    positionElement = projektVerwaltungElement.ChildNodes.Item(i)
                    ' Same PROJEKT_VERWALTUNG node as positionElement.
                    positionElement2 = projektVerwaltungElement.ChildNodes.Item(i)

                    anzPositionElement = positionElement.ChildNodes.Count

                    'POSITION Element
                    '======================================

                    For j As Integer = 0 To anzPositionElement - 1

                        ' Each POSITION with this name is processed.
                        If positionElement.ChildNodes.Item(j).Attributes.GetNamedItem("Name").InnerText.Equals(positionName) Then

                            positionVorhanden = True

                            ergebnisElement = positionElement.ChildNodes.Item(j)
                            ergebnisElement2 = positionElement.ChildNodes.Item(j)

                            'Alle Eingabedatensätze der Position durchsuchen
                            '**********************************************
                            For k As Integer = 0 To 1

                                ' Only EINGABEDATEN qualifies.
                                If positionElement.ChildNodes.Item(j).ChildNodes.Item(k).Name.Equals("EINGABEDATEN") Then
                                    'EINGABEDATEN Element
                                    '***************************
                                    satzElement = positionElement.ChildNodes.Item(j).ChildNodes.Item(k)
                                    satzElement2 = positionElement.ChildNodes.Item(j).ChildNodes.Item(k)

                                    anzSatzElement = satzElement.ChildNodes.Count

                                    For l As Integer = 0 To anzSatzElement - 1

                                        ' First exact match only.
                                        If satzElement.ChildNodes.Item(l).Attributes.GetNamedItem("Name").InnerText.Equals(satzName) Then

                                            satzVorhanden = True

                                            'Satz Element
                                            '***************************
                                            altesSatzElement = satzElement.ChildNodes.Item(l)
                                            neuesSatzElement = altesSatzElement

                                            ' An empty string clears the description; the
                                            ' attribute itself remains.
                                            setzeAttribute("Beschreibung", satzBeschreibung, neuesSatzElement)

                                            satzElement2.ReplaceChild(altesSatzElement, neuesSatzElement)

                                            Exit For
                                        End If

                                    Next

                                    ' Both arguments are the EINGABEDATEN container.
                                    ergebnisElement2.ReplaceChild(satzElement, satzElement2)
                                    positionElement2.ReplaceChild(ergebnisElement, ergebnisElement2)

                                    If debug Then
                                        If satzVorhanden = False Then
                                            MessageBox.Show("Ein Satz mit den Namen " & satzName & " existiert nicht!")
                                        End If
                                    End If

                                    'PROJEKT_VERWALTUNG Element
                                    '***************************
                                    projektVerwaltungElement.ReplaceChild(positionElement, positionElement2)

                                End If
                            Next

                        End If
                    Next

                    If debug Then
                        If positionVorhanden = False Then
                            MessageBox.Show("Eine Position mit den Namen " & positionName & " existiert nicht!")
                        End If
                    End If
                End If

            Next

            'Die Xml Datei auf die Festplatte schreiben
            XmlDocSpeichern()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Changes only Beschreibung of an existing SATZ under ERGEBNIS. Wert is left alone and no SATZ
    ''' is added.
    ''' </summary>
    Public Sub aktualisiereErgebnisSatzBeschreibung(ByVal positionName As String, ByVal satzName As String, ByVal satzBeschreibung As String)
        Try
            Dim ergebnisElement, positionElement As XmlNode

            Dim ergebnisElement2, positionElement2, projektVerwaltungElement As XmlNode

            Dim anzPositionElement, anzSatzElement As Integer

            Dim positionVorhanden, satzVorhanden As Boolean

            Dim satzElement, satzElement2 As XmlNode

            Dim altesSatzElement, neuesSatzElement As XmlNode

            positionVorhanden = False
            satzVorhanden = False

            '2. Element des Dokuments (das ist der root Knoten)
            projektVerwaltungElement = XmlDoc.ChildNodes(1)

            For i As Integer = 0 To 1
                If projektVerwaltungElement.ChildNodes.Item(i).Name.Equals("PROJEKT_VERWALTUNG") Then
                    'PROJEKT_VERWALTUNG Element
                    '======================================
                    'Alle untergeordneten XmlNodes in eine Liste übernehmen
                    positionElement = projektVerwaltungElement.ChildNodes.Item(i)
                    ' Same PROJEKT_VERWALTUNG node as positionElement.
                    positionElement2 = projektVerwaltungElement.ChildNodes.Item(i)

                    anzPositionElement = positionElement.ChildNodes.Count

                    'POSITION Element
                    '======================================

                    For j As Integer = 0 To anzPositionElement - 1

                        ' Each POSITION with this name is processed.
                        If positionElement.ChildNodes.Item(j).Attributes.GetNamedItem("Name").InnerText.Equals(positionName) Then

                            positionVorhanden = True

                            ergebnisElement = positionElement.ChildNodes.Item(j)
                            ergebnisElement2 = positionElement.ChildNodes.Item(j)

                            'Alle Ergebnisdatensätze der Position durchsuchen
                            '**********************************************
                            For k As Integer = 0 To 1

                                ' Only ERGEBNIS qualifies.
                                If positionElement.ChildNodes.Item(j).ChildNodes.Item(k).Name.Equals("ERGEBNIS") Then
                                    'ERGEBNIS Element
                                    '***************************
                                    satzElement = positionElement.ChildNodes.Item(j).ChildNodes.Item(k)
                                    satzElement2 = positionElement.ChildNodes.Item(j).ChildNodes.Item(k)

                                    anzSatzElement = satzElement.ChildNodes.Count

                                    For l As Integer = 0 To anzSatzElement - 1

                                        ' First exact match only.
                                        If satzElement.ChildNodes.Item(l).Attributes.GetNamedItem("Name").InnerText.Equals(satzName) Then

                                            satzVorhanden = True

                                            'Satz Element
                                            '***************************
                                            altesSatzElement = satzElement.ChildNodes.Item(l)
                                            neuesSatzElement = altesSatzElement

                                            ' Only Beschreibung is written.
                                            setzeAttribute("Beschreibung", satzBeschreibung, neuesSatzElement)

                                            satzElement2.ReplaceChild(altesSatzElement, neuesSatzElement)

                                            Exit For
                                        End If

                                    Next

                                    ' Both arguments are the ERGEBNIS container.
                                    ergebnisElement2.ReplaceChild(satzElement, satzElement2)
                                    positionElement2.ReplaceChild(ergebnisElement, ergebnisElement2)

                                    If debug Then
                                        If satzVorhanden = False Then
                                            MessageBox.Show("Ein Satz mit den Namen " & satzName & " existiert nicht!")
                                        End If
                                    End If

                                    'PROJEKT_VERWALTUNG Element
                                    '***************************
                                    projektVerwaltungElement.ReplaceChild(positionElement, positionElement2)

                                End If
                            Next

                        End If
                    Next

                    If debug Then
                        If positionVorhanden = False Then
                            MessageBox.Show("Eine Position mit den Namen " & positionName & " existiert nicht!")
                        End If
                    End If
                End If

            Next

            'Die Xml Datei auf die Festplatte schreiben
            XmlDocSpeichern()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Writes XmlDoc to Path. The StreamWriter opens Path with append set to False, which empties
    ''' the file as soon as it opens, so the callers build their tree first.
    ''' </summary>
    Private Sub XmlDocSpeichern()
        'Ein Stream zum Zurückspeichern des FullName der Datei erzeugen
        Using SWriter As New IO.StreamWriter(Path, False)
            'Einen XmlTextWriter instanzieren
            Dim XmlTxtdWriter As New XmlTextWriter(SWriter)

            'Die Xml Datei auf die Festplatte schreiben
            XmlDoc.Save(XmlTxtdWriter)

            'Streams schliessen
            XmlTxtdWriter.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Builds the empty project skeleton in XmlDoc and saves it at once, so the file exists on disk
    ''' when the constructor returns. It is only called from the constructor on a freshly created
    ''' document, which it expects to be empty.
    ''' </summary>
    Private Sub erzeugeXml()
        Try
            Dim xmlEigenschaftenElement, xmlPositionElement, xmlRootElement As XmlNode 'XmlNode das einen Verweis auf einen Knoten in unserem XML Dokument darstellt

            ' The StreamWriter of XmlDocSpeichern writes UTF-8 by default, which matches the encoding named in
            ' this declaration.
            Dim xmlDeklaration As XmlDeclaration = XmlDoc.CreateXmlDeclaration("1.0", "UTF-8", Nothing)

            ' DocumentElement is Nothing on the new document, and InsertBefore with a Nothing
            ' reference node appends. The declaration therefore becomes child 0, and the ROOT
            ' appended next becomes child 1, which is why the other methods read
            ' XmlDoc.ChildNodes(1).
            XmlDoc.InsertBefore(xmlDeklaration, XmlDoc.DocumentElement)

            'Erzeugt ein neues Element und stellt es voran.
            '<ROOT>
            xmlRootElement = XmlDoc.CreateElement("ROOT")

            'Füge das Root-Element in XmlDoc ein.
            XmlDoc.AppendChild(xmlRootElement)

            '<PROJEKT_EIGENSCHAFTEN>
            xmlEigenschaftenElement = XmlDoc.CreateElement("PROJEKT_EIGENSCHAFTEN")

            ' PROJEKT_VERWALTUNG starts empty; positions are added later by
            ' aktuallisierePositionEigenschaften.
            xmlPositionElement = XmlDoc.CreateElement("PROJEKT_VERWALTUNG")

            ' On the still-empty ROOT, PrependChild and AppendChild put PROJEKT_EIGENSCHAFTEN at
            ' index 0 and PROJEKT_VERWALTUNG at index 1, the two slots the For i = 0 To 1 loops
            ' search.
            xmlRootElement.PrependChild(xmlEigenschaftenElement)
            xmlRootElement.AppendChild(xmlPositionElement)

            ' Writes the skeleton over any existing file at Path: a declaration followed by ROOT
            ' with two empty child elements.
            XmlDocSpeichern()

        Catch ex As Exception
            ' Construction continues after this message, so the object holds a skeleton that is
            ' not on disk. The next update method that saves successfully writes it.
            MessageBox.Show("Die Projektdatei " & Path & " konnte nicht geschrieben werden: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Setzt ein Attribut oder aktualisiert es, falls es schon vorhanden ist
    ''' </summary>
    ''' <param name="attributeName"></param>
    ''' <param name="attributeWert"></param>
    ''' <param name="neuesKind"></param>
    ''' <remarks></remarks>
    Private Sub setzeAttribute(ByVal attributeName As String, ByVal attributeWert As String, ByRef neuesKind As XmlNode)
        ' The node must be an element. For other node types Attributes is Nothing and the first
        ' access throws, which propagates to the calling method's Catch. neuesKind is ByRef but
        ' never reassigned, so the caller's reference is unchanged.
        Dim attributeNode As XmlNode

        ' The lookup uses the exact attribute name, so Name and name would be treated as two
        ' different attributes.
        If (neuesKind.Attributes.GetNamedItem(attributeName) Is Nothing) Then

            ' The attribute is created by XmlDoc, the document that owns the target node; Append
            ' accepts only attributes from the same document.
            attributeNode = XmlDoc.CreateAttribute(attributeName)

            attributeNode.Value = attributeWert
            'Fügt der XmlNode Liste der Eigenschaften das neu erzeugte Attribut hinzu
            neuesKind.Attributes.Append(attributeNode)

        Else
            ' An existing attribute keeps its place in the attribute list and only receives the
            ' new value, e.g. Wert="1" becomes Wert="2".
            neuesKind.Attributes.GetNamedItem(attributeName).Value = attributeWert

        End If

    End Sub


End Class
