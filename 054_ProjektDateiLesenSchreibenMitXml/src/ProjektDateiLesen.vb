' Loads an XML project file once and gives read access to its project attributes and to its
' positions, each of which holds a set of input records and a set of result records. With
' speichereDaten True, the default, the constructor copies the project attributes into
' ProjektProperties and every POSITION element into PositionenDataSet, and later getters read
' these copies. With False, nothing is copied and each getter walks the document again. Every
' position getter except existPositionByName goes through getPositionByIndex or getPositionByName,
' and the record getters build on those. A failed lookup shows a MessageBox and returns a
' placeholder instead of throwing.
Imports System.Windows.Forms
Imports System.Xml
Imports StructurenDefinieren.SructurenDefInterface


''' <summary>
''' The document is loaded only in the constructor, so later changes to the file on disk are not
''' seen by an existing instance.
''' </summary>
Public Class ProjektDateiLesen


    ''' <summary>
    ''' XmlDoc hands out this same instance. Edits a caller makes through it show up in on-demand
    ''' reads but not in copies already cached.
    ''' </summary>
    Private _xmlDoc As XmlDocument
    Public ReadOnly Property XmlDoc() As XmlDocument
        Get
            Return Me._xmlDoc
        End Get
    End Property

    ''' <summary>
    ''' Path as given to the constructor, unchanged. It is both the load source and the value
    ''' reported as the project file name.
    ''' </summary>
    Private _path As String
    Public ReadOnly Property Path() As String
        Get
            Return Me._path
        End Get
    End Property

    ''' <summary>
    ''' Filled by getPositionen in cached mode, one element per POSITION element in document order.
    ''' In on-demand mode it is never assigned, so PositionenDataSet returns Nothing.
    ''' </summary>
    Private _PositionenDataSet() As PrivatePositionDataSetForXml
    Public ReadOnly Property PositionenDataSet() As PrivatePositionDataSetForXml()
        Get
            Return Me._PositionenDataSet
        End Get
    End Property

    ''' <summary>
    ''' Filled only in cached mode by getProjektProperties. In on-demand mode its fields keep their
    ''' defaults and the project getters read the document instead.
    ''' </summary>
    Private ProjektProperties As New PrivateProjectProperties
    ''' <summary>
    ''' Chooses between cached and on-demand reads for every getter. It is private and set only in
    ''' the constructor, so the mode is fixed for the object's lifetime.
    ''' </summary>
    Private Property SpeichereDaten() As Boolean
        Get
            Return Me._SpeichereDaten
        End Get
        Set(ByVal value As Boolean)
            Me._SpeichereDaten = value
        End Set
    End Property
    Private _SpeichereDaten As Boolean

    ''' <summary>
    ''' Set when positions are cached, and recounted in on-demand mode by existPositionByName and
    ''' getPositionByIndex. Index lookups are bounded by it.
    ''' </summary>
    Private _countPositionen As Integer
    ''' <summary>
    ''' In on-demand mode this stays 0 until existPositionByName or getPositionByIndex first runs,
    ''' because the constructor skips getPositionen.
    ''' </summary>
    Public ReadOnly Property CountPositionen() As Integer
        Get
            Return Me._countPositionen
        End Get
    End Property


    ''' <summary>
    ''' XmlDocument.Load throws if the file is missing or is not well-formed XML, so a failed load
    ''' never yields a usable instance. In cached mode the document must contain a
    ''' PROJEKT_EIGENSCHAFTEN element, or getProjektProperties fails on the Nothing returned by
    ''' Item(0).
    ''' </summary>
    Sub New(ByVal path As String, Optional ByVal speichereDaten As Boolean = True)
        Me._path = path
        Me._xmlDoc = New XmlDocument
        ' The whole file is parsed into memory here. Later reads never go back to disk.
        Me.XmlDoc.Load(path)
        Me.SpeichereDaten = speichereDaten
        ' Only in cached mode are the project attributes and all positions read up front. In
        ' on-demand mode construction ends after loading.
        If speichereDaten Then
            Call getProjektProperties()
            Call getPositionen()
        End If

    End Sub

    ''' <summary>
    ''' Uses the first PROJEKT_EIGENSCHAFTEN element in the document, at any depth, because
    ''' GetElementsByTagName searches all descendants. Each of the six attributes falls back to ""
    ''' when missing, so these cached fields are never Nothing after this runs.
    ''' </summary>
    Private Sub getProjektProperties()
        Dim projektProperty As XmlNode
        Dim xmlNodeList As XmlNodeList
        xmlNodeList = Me.XmlDoc.GetElementsByTagName("PROJEKT_EIGENSCHAFTEN")
        projektProperty = xmlNodeList.Item(0)

        If projektProperty.Attributes.GetNamedItem("Name") Is Nothing Then
            Me.ProjektProperties.ProjectName = ""
        Else
            Me.ProjektProperties.ProjectName = projektProperty.Attributes.GetNamedItem("Name").InnerText
        End If

        If projektProperty.Attributes.GetNamedItem("Beschreibung") Is Nothing Then
            Me.ProjektProperties.Description = ""
        Else
            Me.ProjektProperties.Description = projektProperty.Attributes.GetNamedItem("Beschreibung").InnerText
        End If

        If projektProperty.Attributes.GetNamedItem("Version") Is Nothing Then
            Me.ProjektProperties.Version = ""
        Else
            Me.ProjektProperties.Version = projektProperty.Attributes.GetNamedItem("Version").InnerText
        End If

        If projektProperty.Attributes.GetNamedItem("ErstellungsDatum") Is Nothing Then
            Me.ProjektProperties.ErstellungsDatum = ""
        Else
            Me.ProjektProperties.ErstellungsDatum = projektProperty.Attributes.GetNamedItem("ErstellungsDatum").InnerText
        End If

        If projektProperty.Attributes.GetNamedItem("BearbeitungsDatum") Is Nothing Then
            Me.ProjektProperties.BearbeitungsDatum = ""
        Else
            Me.ProjektProperties.BearbeitungsDatum = projektProperty.Attributes.GetNamedItem("BearbeitungsDatum").InnerText
        End If

        If projektProperty.Attributes.GetNamedItem("TemplateVersion") Is Nothing Then
            Me.ProjektProperties.TemplateVersion = ""
        Else
            Me.ProjektProperties.TemplateVersion = projektProperty.Attributes.GetNamedItem("TemplateVersion").InnerText
        End If

        ' FileName is the constructor path as passed, not normalized. FileDirectory is derived
        ' from it by the helper in AllgemeineRoutinen.DateiHandling.
        Me.ProjektProperties.FileName = Me.Path
        Me.ProjektProperties.FileDirectory = AllgemeineRoutinen.DateiHandling.get_FileDirectoryByVal(Me.Path)
    End Sub

    ''' <summary>
    ''' In cached mode this returns the stored value. Otherwise it reads the Name attribute of the
    ''' first PROJEKT_EIGENSCHAFTEN element again. Both paths give "" for a missing attribute, so
    ''' the two modes agree.
    ''' </summary>
    Public Function getProjektName() As String
        If Me.SpeichereDaten Then
            Return Me.ProjektProperties.ProjectName
        Else
            Dim projektProperty As XmlNode
            Dim xmlNodeList As XmlNodeList
            xmlNodeList = Me.XmlDoc.GetElementsByTagName("PROJEKT_EIGENSCHAFTEN")
            projektProperty = xmlNodeList.Item(0)
            If projektProperty.Attributes.GetNamedItem("Name") Is Nothing Then
                Return ""
            Else
                ' This re-queries the element list instead of using projektProperty, but it
                ' reaches the same first node and yields the same text.
                Return Me.XmlDoc.GetElementsByTagName("PROJEKT_EIGENSCHAFTEN").Item(0).Attributes.GetNamedItem("Name").InnerText
            End If
        End If
    End Function
    ''' <summary>
    ''' No return type is declared, so callers receive an Object holding the String. The lookup
    ''' follows the same cached or on-demand pattern as getProjektName, using the Beschreibung
    ''' attribute.
    ''' </summary>
    Public Function getProjektBeschreibung()
        If Me.SpeichereDaten Then
            Return Me.ProjektProperties.Description
        Else
            Dim projektProperty As XmlNode
            Dim xmlNodeList As XmlNodeList
            xmlNodeList = Me.XmlDoc.GetElementsByTagName("PROJEKT_EIGENSCHAFTEN")
            projektProperty = xmlNodeList.Item(0)
            If projektProperty.Attributes.GetNamedItem("Beschreibung") Is Nothing Then
                Return ""
            Else
                Return Me.XmlDoc.GetElementsByTagName("PROJEKT_EIGENSCHAFTEN").Item(0).Attributes.GetNamedItem("Beschreibung").InnerText
            End If
        End If
    End Function
    ''' <summary>
    ''' Same two-mode pattern for the Version attribute. Without a declared return type the result
    ''' comes back as an Object.
    ''' </summary>
    Public Function getProjektVersion()
        If Me.SpeichereDaten Then
            Return Me.ProjektProperties.Version
        Else
            Dim projektProperty As XmlNode
            Dim xmlNodeList As XmlNodeList
            xmlNodeList = Me.XmlDoc.GetElementsByTagName("PROJEKT_EIGENSCHAFTEN")
            projektProperty = xmlNodeList.Item(0)
            If projektProperty.Attributes.GetNamedItem("Version") Is Nothing Then
                Return ""
            Else
                Return Me.XmlDoc.GetElementsByTagName("PROJEKT_EIGENSCHAFTEN").Item(0).Attributes.GetNamedItem("Version").InnerText
            End If
        End If
    End Function
    ''' <summary>
    ''' Same two-mode pattern for ErstellungsDatum. The text is returned as stored in the attribute
    ''' and is not parsed as a date.
    ''' </summary>
    Public Function getProjektErstellungsDatum()
        If Me.SpeichereDaten Then
            Return Me.ProjektProperties.ErstellungsDatum
        Else
            Dim projektProperty As XmlNode
            Dim xmlNodeList As XmlNodeList
            xmlNodeList = Me.XmlDoc.GetElementsByTagName("PROJEKT_EIGENSCHAFTEN")
            projektProperty = xmlNodeList.Item(0)
            If projektProperty.Attributes.GetNamedItem("ErstellungsDatum") Is Nothing Then
                Return ""
            Else
                Return Me.XmlDoc.GetElementsByTagName("PROJEKT_EIGENSCHAFTEN").Item(0).Attributes.GetNamedItem("ErstellungsDatum").InnerText
            End If
        End If
    End Function
    ''' <summary>
    ''' Same two-mode pattern for BearbeitungsDatum. The attribute text is passed through unparsed.
    ''' </summary>
    Public Function getProjektBearbeitungsDatum()
        If Me.SpeichereDaten Then
            Return Me.ProjektProperties.BearbeitungsDatum
        Else
            Dim projektProperty As XmlNode
            Dim xmlNodeList As XmlNodeList
            xmlNodeList = Me.XmlDoc.GetElementsByTagName("PROJEKT_EIGENSCHAFTEN")
            projektProperty = xmlNodeList.Item(0)
            If projektProperty.Attributes.GetNamedItem("BearbeitungsDatum") Is Nothing Then
                Return ""
            Else
                Return Me.XmlDoc.GetElementsByTagName("PROJEKT_EIGENSCHAFTEN").Item(0).Attributes.GetNamedItem("BearbeitungsDatum").InnerText
            End If
        End If
    End Function
    ''' <summary>
    ''' Same two-mode pattern for TemplateVersion. The result is "" when the attribute is absent.
    ''' </summary>
    Public Function getProjektTemplateVersion()
        If Me.SpeichereDaten Then
            Return Me.ProjektProperties.TemplateVersion
        Else
            Dim projektProperty As XmlNode
            Dim xmlNodeList As XmlNodeList
            xmlNodeList = Me.XmlDoc.GetElementsByTagName("PROJEKT_EIGENSCHAFTEN")
            projektProperty = xmlNodeList.Item(0)
            If projektProperty.Attributes.GetNamedItem("TemplateVersion") Is Nothing Then
                Return ""
            Else
                Return Me.XmlDoc.GetElementsByTagName("PROJEKT_EIGENSCHAFTEN").Item(0).Attributes.GetNamedItem("TemplateVersion").InnerText
            End If
        End If
    End Function
    ''' <summary>
    ''' Both branches yield the constructor path. Cached mode returns the copy stored in
    ''' ProjektProperties.
    ''' </summary>
    Public Function getProjektFileName() As String
        If Me.SpeichereDaten Then
            Return Me.ProjektProperties.FileName
        Else
            Return Me.Path
        End If
    End Function
    ''' <summary>
    ''' On-demand mode recomputes the directory from Path on every call, while cached mode returns
    ''' the value computed once in getProjektProperties.
    ''' </summary>
    Public Function getProjektFileDirectory() As String
        If Me.SpeichereDaten Then
            Return Me.ProjektProperties.FileDirectory
        Else
            Return AllgemeineRoutinen.DateiHandling.get_FileDirectoryByVal(Me.Path)
        End If
    End Function

    ''' <summary>
    ''' Counts POSITION elements anywhere in the document and builds one data set per element
    ''' through getPosition, in document order. Example: three POSITION elements give a count of 3,
    ''' ReDim(2) creates slots 0 to 2, and the loop fills each slot.
    ''' </summary>
    Private Sub getPositionen()
        Dim xmlNodeList As XmlNodeList
        If Me.XmlDoc.GetElementsByTagName("POSITION") Is Nothing Then
            Me._countPositionen = 0
        Else
            Me._countPositionen = Me.XmlDoc.GetElementsByTagName("POSITION").Count
        End If
        ' An upper bound of Count minus 1 sizes the array exactly. With no positions, ReDim(-1)
        ' makes a zero-length array, so PositionenDataSet is not Nothing and the loop does not
        ' run.
        ReDim Me._PositionenDataSet(Me.CountPositionen - 1)
        For posIndex As Integer = 0 To Me.CountPositionen - 1
            Me.PositionenDataSet(posIndex) = Me.getPosition(posIndex)
        Next
    End Sub

    ''' <summary>
    ''' Builds a position from the POSITION element at posIndex in document order. posIndex must be
    ''' below the element count, and the element must have at least two child nodes, because the
    ''' loop reads Item(0) and Item(1). A missing EINGABEDATEN or ERGEBNIS section yields an empty
    ''' record array for that section.
    ''' </summary>
    Private Function getPosition(ByVal posIndex As Integer) As PrivatePositionDataSetForXml
        Dim xmlNodeList As XmlNodeList
        Dim xmlNode As XmlNode
        Dim eingabeCount As Integer
        Dim ergebnisCount As Integer
        xmlNode = Me.XmlDoc.GetElementsByTagName("POSITION").Item(posIndex)
        Dim eingabeNode As XmlNode = Nothing
        Dim ergebnisNode As XmlNode = Nothing
        Dim posRet As New PrivatePositionDataSetForXml
        ' Only the first two child nodes are examined, in either order. If both carry the same
        ' section name, the second one is used.
        For counterSubNode As Integer = 0 To 1
            If (xmlNode.ChildNodes.Item(counterSubNode).Name.Equals("EINGABEDATEN")) Then
                eingabeNode = xmlNode.ChildNodes.Item(counterSubNode)
            End If
            If (xmlNode.ChildNodes.Item(counterSubNode).Name.Equals("ERGEBNIS")) Then
                ergebnisNode = xmlNode.ChildNodes.Item(counterSubNode)
            End If
        Next
        ' Each child node of a section becomes one record, so the record count equals the
        ' section's child count.
        If eingabeNode Is Nothing Then
            eingabeCount = 0
        Else
            eingabeCount = eingabeNode.ChildNodes.Count
        End If
        If ergebnisNode Is Nothing Then
            ergebnisCount = 0
        Else
            ergebnisCount = ergebnisNode.ChildNodes.Count
        End If

        ' Missing position attributes fall back to "", to 0 for the two status values, and to
        ' False for StatusFlag. These are the same defaults the not-found placeholders use.
        If xmlNode.Attributes.GetNamedItem("Name") Is Nothing Then
            posRet.CurPosProperties.PositionName = ""
        Else
            posRet.CurPosProperties.PositionName = xmlNode.Attributes.GetNamedItem("Name").InnerText
        End If
        If xmlNode.Attributes.GetNamedItem("ModulIndex") Is Nothing Then
            posRet.CurPosProperties.ModulIndex = ""
        Else
            posRet.CurPosProperties.ModulIndex = xmlNode.Attributes.GetNamedItem("ModulIndex").InnerText
        End If
        If xmlNode.Attributes.GetNamedItem("Beschreibung") Is Nothing Then
            posRet.CurPosProperties.Description = ""
        Else
            posRet.CurPosProperties.Description = xmlNode.Attributes.GetNamedItem("Beschreibung").InnerText
        End If
        If xmlNode.Attributes.GetNamedItem("StatusBerechnung") Is Nothing Then
            posRet.CurPosProperties.StatusBerechnung = 0
        Else
            ' The attribute text is assigned as it stands. Any conversion to the field's type
            ' happens through Visual Basic's implicit conversion.
            posRet.CurPosProperties.StatusBerechnung = xmlNode.Attributes.GetNamedItem("StatusBerechnung").InnerText
        End If
        If xmlNode.Attributes.GetNamedItem("StatusNachweis") Is Nothing Then
            posRet.CurPosProperties.StatusNachweis = 0
        Else
            posRet.CurPosProperties.StatusNachweis = xmlNode.Attributes.GetNamedItem("StatusNachweis").InnerText
        End If
        If xmlNode.Attributes.GetNamedItem("ErgebnisText") Is Nothing Then
            posRet.CurPosProperties.ErgebnisText = ""
        Else
            posRet.CurPosProperties.ErgebnisText = xmlNode.Attributes.GetNamedItem("ErgebnisText").InnerText
        End If
        If xmlNode.Attributes.GetNamedItem("StatusFlag") Is Nothing Then
            posRet.CurPosProperties.StatusFlag = False
        Else
            ' The text is converted implicitly. For a Boolean target, "True" and "False" convert,
            ' and other text raises InvalidCastException.
            posRet.CurPosProperties.StatusFlag = xmlNode.Attributes.GetNamedItem("StatusFlag").InnerText
        End If
        'EingabeDaten
        ReDim posRet.EingabeDaten.Saetze(eingabeCount - 1)
        ' Record satzIndex maps to child satzIndex of EINGABEDATEN. Example: two children give
        ' Saetze(0) and Saetze(1). With no section, eingabeCount is 0 and ReDim(-1) leaves an
        ' empty array. Missing Name, Wert or Beschreibung attributes become "".
        For satzIndex As Integer = 0 To eingabeCount - 1
            If eingabeNode.ChildNodes.Item(satzIndex).Attributes.GetNamedItem("Name") Is Nothing Then
                posRet.EingabeDaten.Saetze(satzIndex).Name = ""
            Else
                posRet.EingabeDaten.Saetze(satzIndex).Name = eingabeNode.ChildNodes.Item(satzIndex).Attributes.GetNamedItem("Name").InnerText
            End If
            If eingabeNode.ChildNodes.Item(satzIndex).Attributes.GetNamedItem("Wert") Is Nothing Then
                posRet.EingabeDaten.Saetze(satzIndex).Wert = ""
            Else
                posRet.EingabeDaten.Saetze(satzIndex).Wert = eingabeNode.ChildNodes.Item(satzIndex).Attributes.GetNamedItem("Wert").InnerText
            End If
            If eingabeNode.ChildNodes.Item(satzIndex).Attributes.GetNamedItem("Beschreibung") Is Nothing Then
                posRet.EingabeDaten.Saetze(satzIndex).Beschreibung = ""
            Else
                posRet.EingabeDaten.Saetze(satzIndex).Beschreibung = eingabeNode.ChildNodes.Item(satzIndex).Attributes.GetNamedItem("Beschreibung").InnerText
            End If
        Next
        'Ergebnisdaten
        ReDim posRet.Ergebnis.Saetze(ergebnisCount - 1)
        ' Result records are filled exactly like the input records, from the children of ERGEBNIS,
        ' with the same "" defaults.
        For satzIndex As Integer = 0 To ergebnisCount - 1
            If ergebnisNode.ChildNodes.Item(satzIndex).Attributes.GetNamedItem("Name") Is Nothing Then
                posRet.Ergebnis.Saetze(satzIndex).Name = ""
            Else
                posRet.Ergebnis.Saetze(satzIndex).Name = ergebnisNode.ChildNodes.Item(satzIndex).Attributes.GetNamedItem("Name").InnerText
            End If
            If ergebnisNode.ChildNodes.Item(satzIndex).Attributes.GetNamedItem("Wert") Is Nothing Then
                posRet.Ergebnis.Saetze(satzIndex).Wert = ""
            Else
                posRet.Ergebnis.Saetze(satzIndex).Wert = ergebnisNode.ChildNodes.Item(satzIndex).Attributes.GetNamedItem("Wert").InnerText
            End If
            If ergebnisNode.ChildNodes.Item(satzIndex).Attributes.GetNamedItem("Beschreibung") Is Nothing Then
                posRet.Ergebnis.Saetze(satzIndex).Beschreibung = ""
            Else
                posRet.Ergebnis.Saetze(satzIndex).Beschreibung = ergebnisNode.ChildNodes.Item(satzIndex).Attributes.GetNamedItem("Beschreibung").InnerText
            End If
        Next
        ' In on-demand mode each call returns a freshly built data set from the current document.
        Return posRet

    End Function
    ''' <summary>
    ''' Valid indices run from 0 to CountPositionen minus 1. In on-demand mode the count is
    ''' refreshed first, so it reflects the document as it is now. An index out of range shows a
    ''' message and returns a placeholder with empty texts, zero statuses, False, and one-element
    ''' record arrays.
    ''' </summary>
    Public Function getPositionByIndex(ByVal posIndex As Integer) As PrivatePositionDataSetForXml
        Dim res As New PrivatePositionDataSetForXml
        If Not Me.SpeichereDaten Then Me._countPositionen = Me.XmlDoc.GetElementsByTagName("POSITION").Count
        ' Example: with 3 positions, index 2 passes, while 3 and -1 both fail. And evaluates both
        ' comparisons, which is harmless here because both are plain integer tests.
        If posIndex >= 0 And posIndex < Me.CountPositionen Then
            If Me.SpeichereDaten Then
                ' Cached mode serves the data set built at construction. On-demand mode parses the
                ' element again through getPosition.
                Return Me.PositionenDataSet(posIndex)
            Else
                Return Me.getPosition(posIndex)
            End If
        Else
            MessageBox.Show("Index muss positiv oder null sein und darf nicht großer als Anzahl Positionen sein!")
            res.CurPosProperties.PositionName = ""
            res.CurPosProperties.ModulIndex = ""
            res.CurPosProperties.Description = ""
            res.CurPosProperties.ErgebnisText = ""
            res.CurPosProperties.StatusBerechnung = 0
            res.CurPosProperties.StatusNachweis = 0
            res.CurPosProperties.StatusFlag = False
            ' ReDim(0) makes arrays of length 1, not 0. Record getters given the placeholder
            ' therefore treat satzIndex 0 as in range and return a default Satz.
            ReDim res.EingabeDaten.Saetze(0)
            ReDim res.Ergebnis.Saetze(0)

            Return res
        End If
    End Function
    ''' <summary>
    ''' Name matching uses String.Equals, which is case-sensitive and ordinal. The loop does not
    ''' stop at the first hit. The two modes differ for an empty posName: cached positions without a
    ''' Name attribute hold "" and match it, while on-demand mode skips any element that lacks the
    ''' attribute.
    ''' </summary>
    Public Function existPositionByName(ByVal posName As String) As Boolean
        Dim res As Boolean = False
        If Me.SpeichereDaten Then
            For counter As Integer = 0 To Me.CountPositionen - 1
                If Not Me.PositionenDataSet(counter).CurPosProperties.PositionName Is Nothing Then
                    If Me.PositionenDataSet(counter).CurPosProperties.PositionName.Equals(posName) Then
                        res = True
                    End If
                End If
            Next
        Else
            Dim xmlNode As XmlNode
            ' Refreshing the count here matters beyond this method. getPositionByName calls this
            ' first and then loops to CountPositionen in on-demand mode.
            If Me.XmlDoc.GetElementsByTagName("POSITION") Is Nothing Then
                Me._countPositionen = 0
            Else
                Me._countPositionen = Me.XmlDoc.GetElementsByTagName("POSITION").Count
            End If
            For posIndex As Integer = 0 To Me.CountPositionen - 1
                xmlNode = Me.XmlDoc.GetElementsByTagName("POSITION").Item(posIndex)
                If Not xmlNode.Attributes.GetNamedItem("Name") Is Nothing Then
                    If xmlNode.Attributes.GetNamedItem("Name").InnerText.Equals(posName) Then
                        res = True
                    End If
                End If
            Next
        End If
        Return res
    End Function
    ''' <summary>
    ''' Checks existence first; in on-demand mode that check also refreshes CountPositionen, which
    ''' the loops below depend on. When several positions share the name, the loop runs to the end,
    ''' so the last match in document order is returned. A name that is not found shows a message
    ''' and returns the same placeholder shape as getPositionByIndex.
    ''' </summary>
    Public Function getPositionByName(ByVal posName As String) As PrivatePositionDataSetForXml
        Dim res As New PrivatePositionDataSetForXml
        If existPositionByName(posName) Then
            If Me.SpeichereDaten Then
                For counter As Integer = 0 To Me.CountPositionen - 1
                    If Not Me.PositionenDataSet(counter).CurPosProperties.PositionName Is Nothing Then
                        If Me.PositionenDataSet(counter).CurPosProperties.PositionName.Equals(posName) Then
                            res = Me.PositionenDataSet(counter)
                        End If
                    End If
                Next
            Else
                ' Each iteration queries the POSITION list again and compares the Name attribute.
                ' Elements without that attribute are skipped.
                For posIndex As Integer = 0 To Me.CountPositionen - 1
                    If Not Me.XmlDoc.GetElementsByTagName("POSITION").Item(posIndex).Attributes.GetNamedItem("Name") Is Nothing Then
                        If Me.XmlDoc.GetElementsByTagName("POSITION").Item(posIndex).Attributes.GetNamedItem("Name").InnerText.Equals(posName) Then
                            ' Every matching element is parsed through getPosition, and later
                            ' matches overwrite earlier ones in res.
                            res = Me.getPosition(posIndex)
                        End If
                    End If
                Next
            End If
        Else
            ' This message covers both an unknown name and, in on-demand mode, positions that have
            ' no Name attribute.
            MessageBox.Show("Eine Position mit angegebenen Namen existiert nicht oder Position hat keine Attribute Name!")
            res.CurPosProperties.PositionName = ""
            res.CurPosProperties.ModulIndex = ""
            res.CurPosProperties.Description = ""
            res.CurPosProperties.ErgebnisText = ""
            res.CurPosProperties.StatusBerechnung = 0
            res.CurPosProperties.StatusNachweis = 0
            res.CurPosProperties.StatusFlag = False
            ReDim res.EingabeDaten.Saetze(0)
            ReDim res.Ergebnis.Saetze(0)

            Return res
        End If
        Return res
    End Function

    ''' <summary>
    ''' The Integer overload looks up by index and the String overload by name. Failure handling and
    ''' the placeholder values come from the underlying lookup.
    ''' </summary>
    Public Function getPositionPosProperties(ByVal posIndex As Integer) As PrivatePositionProperties
        Dim posProperties As New PrivatePositionProperties
        posProperties = Me.getPositionByIndex(posIndex).CurPosProperties
        Return posProperties
    End Function
    Public Function getPositionPosProperties(ByVal posName As String) As PrivatePositionProperties
        Dim posProperties As New PrivatePositionProperties
        posProperties = Me.getPositionByName(posName).CurPosProperties
        Return posProperties
    End Function

    ''' <summary>
    ''' Lookup by index only. An out-of-range index yields "" from the placeholder after the message
    ''' is shown.
    ''' </summary>
    Public Function getPositionName(ByVal posIndex As Integer) As String
        Dim curPos As New PrivatePositionDataSetForXml
        curPos = Me.getPositionByIndex(posIndex)
        Return curPos.CurPosProperties.PositionName
    End Function
    ''' <summary>
    ''' Index and name overloads return the ModulIndex text, or "" from the placeholder when the
    ''' lookup fails.
    ''' </summary>
    Public Function getPositionModulIndex(ByVal posIndex As Integer) As String
        Dim curPos As New PrivatePositionDataSetForXml
        curPos = Me.getPositionByIndex(posIndex)
        Return curPos.CurPosProperties.ModulIndex
    End Function
    Public Function getPositionModulIndex(ByVal posName As String) As String
        Dim curPos As New PrivatePositionDataSetForXml
        curPos = Me.getPositionByName(posName)
        Return curPos.CurPosProperties.ModulIndex
    End Function
    ''' <summary>
    ''' Returns the position's Beschreibung attribute, stored as Description. Failure yields "".
    ''' </summary>
    Public Function getPositionBeschreibung(ByVal posIndex As Integer) As String
        Dim curPos As New PrivatePositionDataSetForXml
        curPos = Me.getPositionByIndex(posIndex)
        Return curPos.CurPosProperties.Description
    End Function
    Public Function getPositionBeschreibung(ByVal posName As String) As String
        Dim curPos As New PrivatePositionDataSetForXml
        curPos = Me.getPositionByName(posName)
        Return curPos.CurPosProperties.Description
    End Function
    ''' <summary>
    ''' Returns the stored status converted implicitly to String. The placeholder value 0 comes back
    ''' as "0".
    ''' </summary>
    Public Function getPositionStatusBerechnung(ByVal posIndex As Integer) As String
        Dim curPos As New PrivatePositionDataSetForXml
        curPos = Me.getPositionByIndex(posIndex)
        Return curPos.CurPosProperties.StatusBerechnung
    End Function
    Public Function getPositionStatusBerechnung(ByVal posName As String) As String
        Dim curPos As New PrivatePositionDataSetForXml
        curPos = Me.getPositionByName(posName)
        Return curPos.CurPosProperties.StatusBerechnung
    End Function
    ''' <summary>
    ''' Same conversion as StatusBerechnung. A failed lookup returns "0".
    ''' </summary>
    Public Function getPositionStatusNachweis(ByVal posIndex As Integer) As String
        Dim curPos As New PrivatePositionDataSetForXml
        curPos = Me.getPositionByIndex(posIndex)
        Return curPos.CurPosProperties.StatusNachweis
    End Function
    Public Function getPositionStatusNachweis(ByVal posName As String) As String
        Dim curPos As New PrivatePositionDataSetForXml
        curPos = Me.getPositionByName(posName)
        Return curPos.CurPosProperties.StatusNachweis
    End Function
    ''' <summary>
    ''' Returns the ErgebnisText attribute, or "" when the attribute is absent or the lookup fails.
    ''' </summary>
    Public Function getPositionErgebnisText(ByVal posIndex As Integer) As String
        Dim curPos As New PrivatePositionDataSetForXml
        curPos = Me.getPositionByIndex(posIndex)
        Return curPos.CurPosProperties.ErgebnisText
    End Function
    Public Function getPositionErgebnisText(ByVal posName As String) As String
        Dim curPos As New PrivatePositionDataSetForXml
        curPos = Me.getPositionByName(posName)
        Return curPos.CurPosProperties.ErgebnisText
    End Function
    ''' <summary>
    ''' A failed lookup returns False from the placeholder, so the caller cannot tell it apart from
    ''' a position whose flag is False.
    ''' </summary>
    Public Function getPositionStatusFlag(ByVal posIndex As Integer) As Boolean
        Dim curPos As New PrivatePositionDataSetForXml
        curPos = Me.getPositionByIndex(posIndex)
        Return curPos.CurPosProperties.StatusFlag
    End Function
    Public Function getPositionStatusFlag(ByVal posName As String) As Boolean
        Dim curPos As New PrivatePositionDataSetForXml
        curPos = Me.getPositionByName(posName)
        Return curPos.CurPosProperties.StatusFlag
    End Function

    ''' <summary>
    ''' Returns the whole input record set. A failed lookup gives the placeholder set with one
    ''' default record.
    ''' </summary>
    Public Function getPositionEingabeDaten(ByVal posIndex As Integer) As EingabeDatenSaetze
        Return Me.getPositionByIndex(posIndex).EingabeDaten
    End Function
    Public Function getPositionEingabeDaten(ByVal posName As String) As EingabeDatenSaetze
        Return Me.getPositionByName(posName).EingabeDaten
    End Function
    ''' <summary>
    ''' Returns the whole result record set, with the same placeholder behavior as
    ''' getPositionEingabeDaten.
    ''' </summary>
    Public Function getPositionErgebnis(ByVal posIndex As Integer) As ErgebnisSaetze
        Return Me.getPositionByIndex(posIndex).Ergebnis
    End Function
    Public Function getPositionErgebnis(ByVal posName As String) As ErgebnisSaetze
        Return Me.getPositionByName(posName).Ergebnis
    End Function
    ''' <summary>
    ''' Resolves the position by index and checks satzIndex against its input record count. In
    ''' on-demand mode the position is parsed once for the check and once more for the read. An
    ''' out-of-range satzIndex shows a message and returns a new Satz.
    ''' </summary>
    Public Function getPositionEingabeDatenSatz(ByVal posIndex As Integer, ByVal satzIndex As Integer) As Satz
        Dim res As New Satz
        Dim curPosByName As New PrivatePositionDataSetForXml
        ' Example: a position with 2 input records accepts satzIndex 0 or 1. A value of 2 or -1
        ' takes the message branch.
        If (satzIndex >= 0) And (satzIndex < Me.getPositionByIndex(posIndex).EingabeDaten.Saetze.Length) Then
            curPosByName = Me.getPositionByIndex(posIndex)
            res = curPosByName.EingabeDaten.Saetze(satzIndex)
            Return res
        Else
            MessageBox.Show("Index muss positiv oder null sein und darf nicht großer als Anzahl Sätze sein!")
            Return res
        End If
    End Function
    ''' <summary>
    ''' Finds an input record by exact, case-sensitive name and returns the first match, unlike
    ''' position lookup by name, which takes the last. Records built by getPosition have Name set to
    ''' "" when the attribute is missing, so the Nothing check passes for them. In on-demand mode
    ''' each getPositionByIndex call parses the position again.
    ''' </summary>
    Public Function getPositionEingabeDatenSatz(ByVal posIndex As Integer, ByVal satzName As String) As Satz
        Dim res As New Satz
        Dim existsSatz As Boolean = False
        Dim countSaetze As Integer
        Dim curPosByName As New PrivatePositionDataSetForXml
        curPosByName = Me.getPositionByIndex(posIndex)
        countSaetze = curPosByName.EingabeDaten.Saetze.Length
        For satzIndex As Integer = 0 To countSaetze - 1
            curPosByName = Me.getPositionByIndex(posIndex)
            If Not curPosByName.EingabeDaten.Saetze(satzIndex).Name Is Nothing Then
                curPosByName = Me.getPositionByIndex(posIndex)
                If curPosByName.EingabeDaten.Saetze(satzIndex).Name.Equals(satzName) Then
                    existsSatz = True
                    curPosByName = Me.getPositionByIndex(posIndex)
                    Return curPosByName.EingabeDaten.Saetze(satzIndex)
                End If
            End If
        Next
        ' The loop returns on any match, so reaching this point means no record matched, and
        ' existsSatz is False here.
        If Not existsSatz Then
            MessageBox.Show("Ein Satz mit angegebenen Namen existiert in dieser Position nicht!")
            Return res
        End If
    End Function
    ''' <summary>
    ''' Name-based position lookup with an index-based record lookup. The range check and the read
    ''' each call getPositionByName, so the position is resolved twice.
    ''' </summary>
    Public Function getPositionEingabeDatenSatz(ByVal posName As String, ByVal satzIndex As Integer) As Satz
        Dim res As New Satz
        Dim curPosByName As New PrivatePositionDataSetForXml
        If (satzIndex >= 0) And (satzIndex < Me.getPositionByName(posName).EingabeDaten.Saetze.Length) Then
            curPosByName = Me.getPositionByName(posName)
            Return curPosByName.EingabeDaten.Saetze(satzIndex)
        Else
            MessageBox.Show("Index muss positiv oder null sein und darf nicht großer als Anzahl Sätze sein!")
            Return res
        End If
    End Function
    ''' <summary>
    ''' Both position and record are matched by name. The position resolves to the last match with
    ''' that name, and the record to the first match within it. Not finding the record shows a
    ''' message and returns a new Satz.
    ''' </summary>
    Public Function getPositionEingabeDatenSatz(ByVal posName As String, ByVal satzName As String) As Satz
        Dim res As New Satz
        Dim existsSatz As Boolean = False
        Dim countSaetze As Integer
        Dim curPosByName As New PrivatePositionDataSetForXml
        curPosByName = Me.getPositionByName(posName)
        countSaetze = curPosByName.EingabeDaten.Saetze.Length
        For satzIndex As Integer = 0 To countSaetze - 1
            curPosByName = Me.getPositionByName(posName)
            If Not curPosByName.EingabeDaten.Saetze(satzIndex).Name Is Nothing Then
                curPosByName = Me.getPositionByName(posName)
                If curPosByName.EingabeDaten.Saetze(satzIndex).Name.Equals(satzName) Then
                    existsSatz = True
                    curPosByName = Me.getPositionByName(posName)
                    Return curPosByName.EingabeDaten.Saetze(satzIndex)
                End If
            End If
        Next
        If Not existsSatz Then
            MessageBox.Show("Ein Satz mit angegebenen Namen existiert in dieser Position nicht!")
            Return res
        End If
    End Function

    ''' <summary>
    ''' Mirrors the input-record index lookup against Ergebnis.Saetze. Example: with 3 result
    ''' records, satzIndex 3 shows the message and returns a new Satz.
    ''' </summary>
    Public Function getPositionErgebnisSatz(ByVal posIndex As Integer, ByVal satzIndex As Integer) As Satz
        Dim res As New Satz
        Dim curPosByName As New PrivatePositionDataSetForXml
        If (satzIndex >= 0) And (satzIndex < Me.getPositionByIndex(posIndex).Ergebnis.Saetze.Length) Then
            curPosByName = Me.getPositionByIndex(posIndex)
            res = curPosByName.Ergebnis.Saetze(satzIndex)
            Return res
        Else
            MessageBox.Show("Index muss positiv oder null sein und darf nicht großer als Anzahl Sätze sein!")
            Return res
        End If
    End Function
    ''' <summary>
    ''' Result-record lookup by exact name within a position chosen by index. The first matching
    ''' record is returned.
    ''' </summary>
    Public Function getPositionErgebnisSatz(ByVal posIndex As Integer, ByVal satzName As String) As Satz
        Dim res As New Satz
        Dim existsSatz As Boolean = False
        Dim countSaetze As Integer
        Dim curPosByName As New PrivatePositionDataSetForXml
        curPosByName = Me.getPositionByIndex(posIndex)
        countSaetze = curPosByName.Ergebnis.Saetze.Length
        For satzIndex As Integer = 0 To countSaetze - 1
            curPosByName = Me.getPositionByIndex(posIndex)
            If Not curPosByName.Ergebnis.Saetze(satzIndex).Name Is Nothing Then
                curPosByName = Me.getPositionByIndex(posIndex)
                If curPosByName.Ergebnis.Saetze(satzIndex).Name.Equals(satzName) Then
                    existsSatz = True
                    curPosByName = Me.getPositionByIndex(posIndex)
                    Return curPosByName.Ergebnis.Saetze(satzIndex)
                End If
            End If
        Next
        ' Reached only when no record matched, since a match returns from inside the loop.
        If Not existsSatz Then
            MessageBox.Show("Ein Satz mit angegebenen Namen existiert in dieser Position nicht!")
            Return res
        End If
    End Function
    ''' <summary>
    ''' The position is looked up by name and the result record by index, with the same range rule
    ''' of 0 to Length minus 1.
    ''' </summary>
    Public Function getPositionErgebnisSatz(ByVal posName As String, ByVal satzIndex As Integer) As Satz
        Dim res As New Satz
        Dim curPosByName As New PrivatePositionDataSetForXml
        If (satzIndex >= 0) And (satzIndex < Me.getPositionByName(posName).Ergebnis.Saetze.Length) Then
            curPosByName = Me.getPositionByName(posName)
            Return curPosByName.Ergebnis.Saetze(satzIndex)
        Else
            MessageBox.Show("Index muss positiv oder null sein und darf nicht großer als Anzahl Sätze sein!")
            Return res
        End If
    End Function
    ''' <summary>
    ''' Position by name, taking the last match, and result record by name, taking the first match.
    ''' Failure shows a message and returns a new Satz.
    ''' </summary>
    Public Function getPositionErgebnisSatz(ByVal posName As String, ByVal satzName As String) As Satz
        Dim res As New Satz
        Dim existsSatz As Boolean = False
        Dim countSaetze As Integer
        Dim curPosByName As New PrivatePositionDataSetForXml
        curPosByName = Me.getPositionByName(posName)
        countSaetze = curPosByName.Ergebnis.Saetze.Length
        For satzIndex As Integer = 0 To countSaetze - 1
            curPosByName = Me.getPositionByName(posName)
            If Not curPosByName.Ergebnis.Saetze(satzIndex).Name Is Nothing Then
                curPosByName = Me.getPositionByName(posName)
                If curPosByName.Ergebnis.Saetze(satzIndex).Name.Equals(satzName) Then
                    existsSatz = True
                    curPosByName = Me.getPositionByName(posName)
                    Return curPosByName.Ergebnis.Saetze(satzIndex)
                End If
            End If
        Next
        ' As in the other by-name variants, the loop returns on any match, so only the not-found
        ' case gets here.
        If Not existsSatz Then
            MessageBox.Show("Ein Satz mit angegebenen Namen existiert in dieser Position nicht!")
            Return res
        End If
    End Function

    ''' <summary>
    ''' The record-field getters below delegate to getPositionEingabeDatenSatz. On a failed lookup
    ''' they return the field of a new Satz after the message has been shown.
    ''' </summary>
    Public Function getPositionEingabeDatenSatzName(ByVal posIndex As Integer, ByVal satzIndex As Integer) As String
        Return Me.getPositionEingabeDatenSatz(posIndex, satzIndex).Name
    End Function
    Public Function getPositionEingabeDatenSatzName(ByVal posIndex As Integer, ByVal satzName As String) As String
        Return Me.getPositionEingabeDatenSatz(posIndex, satzName).Name
    End Function
    Public Function getPositionEingabeDatenSatzName(ByVal posName As String, ByVal satzIndex As Integer) As String
        Return Me.getPositionEingabeDatenSatz(posName, satzIndex).Name
    End Function
    Public Function getPositionEingabeDatenSatzName(ByVal posName As String, ByVal satzName As String) As String
        Return Me.getPositionEingabeDatenSatz(posName, satzName).Name
    End Function
    ''' <summary>
    ''' Returns the record's Wert text exactly as read from the attribute, with no conversion.
    ''' </summary>
    Public Function getPositionEingabeDatenSatzWert(ByVal posIndex As Integer, ByVal satzIndex As Integer) As String
        Return Me.getPositionEingabeDatenSatz(posIndex, satzIndex).Wert
    End Function
    Public Function getPositionEingabeDatenSatzWert(ByVal posIndex As Integer, ByVal satzName As String) As String
        Return Me.getPositionEingabeDatenSatz(posIndex, satzName).Wert
    End Function
    Public Function getPositionEingabeDatenSatzWert(ByVal posName As String, ByVal satzIndex As Integer) As String
        Return Me.getPositionEingabeDatenSatz(posName, satzIndex).Wert
    End Function
    Public Function getPositionEingabeDatenSatzWert(ByVal posName As String, ByVal satzName As String) As String
        Return Me.getPositionEingabeDatenSatz(posName, satzName).Wert
    End Function
    ''' <summary>
    ''' Returns the record's Beschreibung. When the attribute was absent in the file, the value is
    ''' "".
    ''' </summary>
    Public Function getPositionEingabeDatenSatzBeschreibung(ByVal posIndex As Integer, ByVal satzIndex As Integer) As String
        Return Me.getPositionEingabeDatenSatz(posIndex, satzIndex).Beschreibung
    End Function
    Public Function getPositionEingabeDatenSatzBeschreibung(ByVal posIndex As Integer, ByVal satzName As String) As String
        Return Me.getPositionEingabeDatenSatz(posIndex, satzName).Beschreibung
    End Function
    Public Function getPositionEingabeDatenSatzBeschreibung(ByVal posName As String, ByVal satzIndex As Integer) As String
        Return Me.getPositionEingabeDatenSatz(posName, satzIndex).Beschreibung
    End Function
    Public Function getPositionEingabeDatenSatzBeschreibung(ByVal posName As String, ByVal satzName As String) As String
        Return Me.getPositionEingabeDatenSatz(posName, satzName).Beschreibung
    End Function

    ''' <summary>
    ''' The result-record field getters mirror the input-record ones and delegate to
    ''' getPositionErgebnisSatz.
    ''' </summary>
    Public Function getPositionErgebnisSatzName(ByVal posIndex As Integer, ByVal satzIndex As Integer) As String
        Return Me.getPositionErgebnisSatz(posIndex, satzIndex).Name
    End Function
    Public Function getPositionErgebnisSatzName(ByVal posIndex As Integer, ByVal satzName As String) As String
        Return Me.getPositionErgebnisSatz(posIndex, satzName).Name
    End Function
    Public Function getPositionErgebnisSatzName(ByVal posName As String, ByVal satzIndex As Integer) As String
        Return Me.getPositionErgebnisSatz(posName, satzIndex).Name
    End Function
    Public Function getPositionErgebnisSatzName(ByVal posName As String, ByVal satzName As String) As String
        Return Me.getPositionErgebnisSatz(posName, satzName).Name
    End Function
    ''' <summary>
    ''' Returns the result record's Wert as raw attribute text. Callers must convert it themselves.
    ''' </summary>
    Public Function getPositionErgebnisSatzWert(ByVal posIndex As Integer, ByVal satzIndex As Integer) As String
        Return Me.getPositionErgebnisSatz(posIndex, satzIndex).Wert
    End Function
    Public Function getPositionErgebnisSatzWert(ByVal posIndex As Integer, ByVal satzName As String) As String
        Return Me.getPositionErgebnisSatz(posIndex, satzName).Wert
    End Function
    Public Function getPositionErgebnisSatzWert(ByVal posName As String, ByVal satzIndex As Integer) As String
        Return Me.getPositionErgebnisSatz(posName, satzIndex).Wert
    End Function
    Public Function getPositionErgebnisSatzWert(ByVal posName As String, ByVal satzName As String) As String
        Return Me.getPositionErgebnisSatz(posName, satzName).Wert
    End Function
    ''' <summary>
    ''' Returns the result record's Beschreibung, or the field of a default Satz when the lookup
    ''' fails.
    ''' </summary>
    Public Function getPositionErgebnisSatzBeschreibung(ByVal posIndex As Integer, ByVal satzIndex As Integer) As String
        Return Me.getPositionErgebnisSatz(posIndex, satzIndex).Beschreibung
    End Function
    Public Function getPositionErgebnisSatzBeschreibung(ByVal posIndex As Integer, ByVal satzName As String) As String
        Return Me.getPositionErgebnisSatz(posIndex, satzName).Beschreibung
    End Function
    Public Function getPositionErgebnisSatzBeschreibung(ByVal posName As String, ByVal satzIndex As Integer) As String
        Return Me.getPositionErgebnisSatz(posName, satzIndex).Beschreibung
    End Function
    Public Function getPositionErgebnisSatzBeschreibung(ByVal posName As String, ByVal satzName As String) As String
        Return Me.getPositionErgebnisSatz(posName, satzName).Beschreibung
    End Function
End Class
