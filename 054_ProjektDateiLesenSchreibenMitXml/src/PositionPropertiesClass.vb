' Shared helpers that edit a PrivatePositionDataSetForXml in place: the header fields under
' CurPosProperties, the whole EingabeDaten and Ergebnis sets, and single Satz entries inside
' EingabeDaten.Saetze and Ergebnis.Saetze. Every Sub takes the position ByRef, so each write,
' including an array replaced by ReDim, reaches the caller's variable. Entry-level methods find an
' entry either by index or by the first entry whose Name equals the given name. The name-based
' ones can also append a new entry when nothing matches and fuegeEin is True, growing the array by
' one slot or creating a one-slot array when Saetze is Nothing. The two get functions use the same
' name lookup and return the entry's Wert. The class holds no state, so calls may come in any
' order, but EingabeDaten or Ergebnis must already exist before any entry-level method reads
' .Saetze from it.
Imports System

Imports StructurenDefinieren.SructurenDefInterface
Imports System.Windows.Forms

''' <summary>
''' Has no fields or instance members, only Shared methods, so it is used without creating an
''' instance and every call works only on the position passed in.
''' </summary>
Public Class PositionPropertiesClass


    ''' <summary>
    ''' Overwrites only PositionName and leaves the other CurPosProperties fields as they were;
    ''' aktualisierePositionEigenschaftenLokal sets all seven header fields in one call instead.
    ''' </summary>
    Public Shared Sub aktualisierePositionNameLokal(ByRef curPosition As PrivatePositionDataSetForXml, _
                                           ByVal neueName As String)
        curPosition.CurPosProperties.PositionName = neueName
    End Sub


    ''' <summary>
    ''' Writes to Description and leaves the other header fields untouched.
    ''' </summary>
    Public Shared Sub aktualisierePositionBeschreibungLokal(ByRef curPosition As PrivatePositionDataSetForXml, _
                                             ByVal neueBeschreibung As String)
        curPosition.CurPosProperties.Description = neueBeschreibung
    End Sub


    ''' <summary>
    ''' ModulIndex is stored as a String here, not as a number, so the caller passes it already
    ''' formatted.
    ''' </summary>
    Public Shared Sub aktualisierePositionModulIndexLokal(ByRef curPosition As PrivatePositionDataSetForXml, _
                                                    ByVal neueModulIndex As String)
        curPosition.CurPosProperties.ModulIndex = neueModulIndex
    End Sub

    ''' <summary>
    ''' StatusBerechnung is a plain Integer; no range is checked, so any value given is stored as
    ''' is.
    ''' </summary>
    Public Shared Sub aktualisierePositionStatusBerechnungLokal(ByRef curPosition As PrivatePositionDataSetForXml, _
                                                     ByVal neueStatusBerechnung As Integer)
        curPosition.CurPosProperties.StatusBerechnung = neueStatusBerechnung
    End Sub


    ''' <summary>
    ''' Like StatusBerechnung, StatusNachweis is stored without any range check.
    ''' </summary>
    Public Shared Sub aktualisierePositionStatusNachweisLokal(ByRef curPosition As PrivatePositionDataSetForXml, _
                                           ByVal neueStatusNachweis As Integer)
        curPosition.CurPosProperties.StatusNachweis = neueStatusNachweis
    End Sub


    ''' <summary>
    ''' Replaces ErgebnisText in CurPosProperties; this is the header text and is separate from the
    ''' entries kept in Ergebnis.Saetze.
    ''' </summary>
    Public Shared Sub aktualisierePositionErgebnisTextLokal(ByRef curPosition As PrivatePositionDataSetForXml, _
                                         ByVal neueErgebnisText As String)
        curPosition.CurPosProperties.ErgebnisText = neueErgebnisText
    End Sub


    ''' <summary>
    ''' Sets the Boolean StatusFlag; no other field is touched.
    ''' </summary>
    Public Shared Sub aktualisierePositionStatusFlagLokal(ByRef curPosition As PrivatePositionDataSetForXml, _
                                       ByVal neueStatusFlag As Boolean)
        curPosition.CurPosProperties.StatusFlag = neueStatusFlag
    End Sub

    ''' <summary>
    ''' Sets all seven header fields together, in the same way the seven single-field setters above
    ''' each set one of them.
    ''' </summary>
    Public Shared Sub aktualisierePositionEigenschaftenLokal(ByRef curPosition As PrivatePositionDataSetForXml, _
                                                    ByVal neueName As String, _
                                                    ByVal neueBeschreibung As String, _
                                                    ByVal neueModulIndex As String, _
                                                    ByVal neueStatusBerechnung As Integer, _
                                                    ByVal neueStatusNachweis As Integer, _
                                                    ByVal neueErgebnisText As String, _
                                                    ByVal neueStatusFlag As Boolean)

        ' Every parameter is assigned even if it is Nothing or empty, so a caller that wants to
        ' keep a field must pass its current value back in.
        curPosition.CurPosProperties.PositionName = neueName
        curPosition.CurPosProperties.Description = neueBeschreibung
        curPosition.CurPosProperties.ModulIndex = neueModulIndex
        curPosition.CurPosProperties.StatusBerechnung = neueStatusBerechnung
        curPosition.CurPosProperties.StatusNachweis = neueStatusNachweis
        curPosition.CurPosProperties.ErgebnisText = neueErgebnisText
        curPosition.CurPosProperties.StatusFlag = neueStatusFlag
    End Sub

#Region "Eingabedaten aktualisieren"
    ''' <summary>
    ''' Swaps the whole input set for a new one; the replacement happens only when the position
    ''' already has an EingabeDaten.
    ''' </summary>
    Public Shared Sub aktualisierePositionEingabeDatenLokal(ByRef curPosition As PrivatePositionDataSetForXml, _
                                                     ByVal neueEingabeDaten As EingabeDatenSaetze)

        ' If EingabeDaten is Nothing the call returns without assigning anything, so this method
        ' cannot create an input set on a position that has none.
        If Not IsNothing(curPosition.EingabeDaten) Then
            curPosition.EingabeDaten = neueEingabeDaten
        End If
    End Sub
    ''' <summary>
    ''' Counterpart of the method above for the result set: Ergebnis is replaced only when it is
    ''' already present.
    ''' </summary>
    Public Shared Sub aktualisierePositionErgebnisSaetzeLokal(ByRef curPosition As PrivatePositionDataSetForXml, _
                                           ByVal neueErgebnis As ErgebnisSaetze)
        ' With Ergebnis Nothing the new set is not stored and no error is raised.
        If Not IsNothing(curPosition.Ergebnis) Then
            curPosition.Ergebnis = neueErgebnis
        End If
    End Sub


#Region "Eingabedaten aktualisieren"
    ''' <summary>
    ''' Replaces the entry at a zero-based position; it never appends, so an index at or past the
    ''' end changes nothing.
    ''' </summary>
    Public Shared Sub aktualisierePositionEingabeDatenSatzLokal(ByRef curPosition As PrivatePositionDataSetForXml, _
                                                     ByVal satzIndex As Integer, _
                                                     ByVal neueEingabeDatenSatz As Satz)
#Disable Warning BC42016 ' Implizite Konvertierung von "Object" nach "String".
        ' EingabeDaten itself must not be Nothing, since .Saetze is read from it before this
        ' check.
        If Not IsNothing(curPosition.EingabeDaten.Saetze) Then
            ' Only the upper bound is compared: with 3 entries, index 2 is replaced and index 3 is
            ' skipped silently.
            If satzIndex < curPosition.EingabeDaten.Saetze.Count Then
                curPosition.EingabeDaten.Saetze(satzIndex) = neueEingabeDatenSatz
            End If
        End If

    End Sub
#Enable Warning BC42016 ' Implizite Konvertierung von "Object" nach "String".

    ''' <summary>
    ''' Replaces the first entry whose Name equals satzName with the whole given Satz; by default
    ''' (fuegeEin True) the Satz is appended when no name matches.
    ''' </summary>
    Public Shared Sub aktualisierePositionEingabeDatenSatzLokal(ByRef curPosition As PrivatePositionDataSetForXml, _
                                                 ByVal satzName As String, _
                                                 ByVal neueEingabeDatenSatz As Satz, _
                                                 Optional ByVal fuegeEin As Boolean = True)
#Disable Warning BC42016 ' Implizite Konvertierung von "Object" nach "String".
        ' The scan stops at the first match, so if two entries share a name only the earlier one
        ' is replaced.
        If Not IsNothing(curPosition.EingabeDaten.Saetze) Then
            For i = 0 To curPosition.EingabeDaten.Saetze.Count - 1
                ' Equals compares exactly and case-sensitively, and it is called on each entry's
                ' Name, so every entry scanned must have its Name set.
                If curPosition.EingabeDaten.Saetze(i).Name.Equals(satzName) Then
                    curPosition.EingabeDaten.Saetze(i) = neueEingabeDatenSatz
                    Exit Sub
                End If
            Next
        End If
        ' Reached only when no entry matched, because a match returns through Exit Sub.
        If fuegeEin Then
            With curPosition
                If Not IsNothing(curPosition.EingabeDaten.Saetze) Then
                    ' ReDim Preserve to upper bound Count keeps the entries in Count + 1 slots.
                    ' With 3 entries there are 4 slots, and the last one, index 3, is kept for the
                    ' new entry.
                    ReDim Preserve .EingabeDaten.Saetze(curPosition.EingabeDaten.Saetze.Count)
                    For i = 0 To curPosition.EingabeDaten.Saetze.Count - 1
                        .EingabeDaten.Saetze(i) = curPosition.EingabeDaten.Saetze(i)
                    Next
                Else
                    ' When there is no array yet, a one-slot array is created, so Count - 1 below
                    ' becomes 0 and the new entry goes into index 0.
                    .EingabeDaten.Saetze = New Satz(0) {}
                End If
                ' Count - 1 is the last slot in both branches: after growing from 3 entries it is
                ' index 3, after creating a new array it is index 0.
                .EingabeDaten.Saetze(.EingabeDaten.Saetze.Count - 1) = neueEingabeDatenSatz

            End With
        End If
    End Sub
#Enable Warning BC42016 ' Implizite Konvertierung von "Object" nach "String".

#Disable Warning BC42016 ' Implizite Konvertierung von "Object" nach "String".
    ''' <summary>
    ''' Renames the first entry named satzNameAlt to satzNameNeu; fuegeEin defaults to False here,
    ''' so an unknown old name normally leaves the array as it is.
    ''' </summary>
    Public Shared Sub aktualisierePositionEingabeDatenSatzNameLokal(ByRef curPosition As PrivatePositionDataSetForXml, _
                                         ByVal satzNameAlt As String, _
                                         ByVal satzNameNeu As String, _
                                         Optional ByVal fuegeEin As Boolean = False)
#Enable Warning BC42016 ' Implizite Konvertierung von "Object" nach "String".
        ' As in the other name lookups, EingabeDaten must exist and each entry's Name is compared
        ' exactly.
        If Not IsNothing(curPosition.EingabeDaten.Saetze) Then
            For i = 0 To curPosition.EingabeDaten.Saetze.Count - 1
                If curPosition.EingabeDaten.Saetze(i).Name.Equals(satzNameAlt) Then
                    ' Only Name changes; the entry's Wert and Beschreibung are kept.
                    curPosition.EingabeDaten.Saetze(i).Name = satzNameNeu
                    Exit Sub
                End If
            Next
        End If
        ' With fuegeEin True, a missing old name leads to a new entry called satzNameNeu instead
        ' of a rename.
        If fuegeEin Then
            With curPosition
                If Not IsNothing(curPosition.EingabeDaten.Saetze) Then
                    ReDim Preserve .EingabeDaten.Saetze(curPosition.EingabeDaten.Saetze.Count)
                    For i = 0 To curPosition.EingabeDaten.Saetze.Count - 1
                        .EingabeDaten.Saetze(i).Name = curPosition.EingabeDaten.Saetze(i).Name
                        .EingabeDaten.Saetze(i).Wert = curPosition.EingabeDaten.Saetze(i).Wert
                        .EingabeDaten.Saetze(i).Beschreibung = curPosition.EingabeDaten.Saetze(i).Beschreibung
                    Next
                Else
                    ' A one-slot array is created when Saetze is Nothing, so the fields written
                    ' below go to index 0.
                    .EingabeDaten.Saetze = New Satz(0) {}
                End If
                ' The appended entry gets the new name with empty Wert and Beschreibung, since the
                ' call supplies neither.
                .EingabeDaten.Saetze(.EingabeDaten.Saetze.Count - 1).Name = satzNameNeu
                .EingabeDaten.Saetze(.EingabeDaten.Saetze.Count - 1).Wert = ""
                .EingabeDaten.Saetze(.EingabeDaten.Saetze.Count - 1).Beschreibung = ""

            End With
        End If
    End Sub


    ''' <summary>
    ''' Sets Wert on the first entry named satzName; fuegeEin defaults to True, so a missing name
    ''' appends an entry with that name and value.
    ''' </summary>
    Public Shared Sub aktualisierePositionEingabeDatenSatzWertLokal(ByRef curPosition As PrivatePositionDataSetForXml, _
                                 ByVal satzName As String, _
                                 ByVal satzWertNeu As String, _
                                 Optional ByVal fuegeEin As Boolean = True)
#Disable Warning BC42016 ' Implizite Konvertierung von "Object" nach "String".
        ' When Saetze is Nothing the lookup is skipped and, with fuegeEin True, the code below
        ' creates the array.
        If Not IsNothing(curPosition.EingabeDaten.Saetze) Then
#Enable Warning BC42016 ' Implizite Konvertierung von "Object" nach "String".
            For i = 0 To curPosition.EingabeDaten.Saetze.Count - 1
                If curPosition.EingabeDaten.Saetze(i).Name.Equals(satzName) Then
                    curPosition.EingabeDaten.Saetze(i).Wert = satzWertNeu
                    Exit Sub
                End If
            Next
        End If
        ' Example: entries A and B, call with satzName C and value 5: no match, the array grows to
        ' 3 slots and index 2 becomes C with Wert 5 and empty Beschreibung.
        If fuegeEin Then
            With curPosition
                If Not IsNothing(curPosition.EingabeDaten.Saetze) Then
                    ReDim Preserve .EingabeDaten.Saetze(curPosition.EingabeDaten.Saetze.Count)
                    For i = 0 To curPosition.EingabeDaten.Saetze.Count - 1
                        .EingabeDaten.Saetze(i).Name = curPosition.EingabeDaten.Saetze(i).Name
                        .EingabeDaten.Saetze(i).Wert = curPosition.EingabeDaten.Saetze(i).Wert
                        .EingabeDaten.Saetze(i).Beschreibung = curPosition.EingabeDaten.Saetze(i).Beschreibung
                    Next
                Else
                    .EingabeDaten.Saetze = New Satz(0) {}
                End If
                ' The new entry takes satzName as its name, so a later call with the same name
                ' finds it and updates its Wert instead of appending again.
                .EingabeDaten.Saetze(.EingabeDaten.Saetze.Count - 1).Name = satzName
                .EingabeDaten.Saetze(.EingabeDaten.Saetze.Count - 1).Wert = satzWertNeu
                .EingabeDaten.Saetze(.EingabeDaten.Saetze.Count - 1).Beschreibung = ""

            End With
        End If
    End Sub


    ''' <summary>
    ''' Sets Beschreibung on the first entry named satzName; fuegeEin defaults to False, so by
    ''' default an unknown name leaves the array unchanged.
    ''' </summary>
    Public Shared Sub aktualisierePositionEingabeDatenSatzBeschreibungLokal(ByRef curPosition As PrivatePositionDataSetForXml, _
                                             ByVal satzName As String, _
                                             ByVal satzBeschreibungNeu As String, _
                                             Optional ByVal fuegeEin As Boolean = False)
#Disable Warning BC42016 ' Implizite Konvertierung von "Object" nach "String".
        If Not IsNothing(curPosition.EingabeDaten.Saetze) Then
            For i = 0 To curPosition.EingabeDaten.Saetze.Count - 1
                If curPosition.EingabeDaten.Saetze(i).Name.Equals(satzName) Then
                    curPosition.EingabeDaten.Saetze(i).Beschreibung = satzBeschreibungNeu
                    Exit Sub
                End If
            Next
        End If
        ' With fuegeEin True the method appends an entry that carries only a name and a
        ' description.
        If fuegeEin Then
            With curPosition
                If Not IsNothing(curPosition.EingabeDaten.Saetze) Then
                    ReDim Preserve .EingabeDaten.Saetze(curPosition.EingabeDaten.Saetze.Count)
                    For i = 0 To curPosition.EingabeDaten.Saetze.Count - 1
                        .EingabeDaten.Saetze(i).Name = curPosition.EingabeDaten.Saetze(i).Name
                        .EingabeDaten.Saetze(i).Wert = curPosition.EingabeDaten.Saetze(i).Wert
                        .EingabeDaten.Saetze(i).Beschreibung = curPosition.EingabeDaten.Saetze(i).Beschreibung
                    Next
                Else
                    .EingabeDaten.Saetze = New Satz(0) {}
                End If
                .EingabeDaten.Saetze(.EingabeDaten.Saetze.Count - 1).Name = satzName
                .EingabeDaten.Saetze(.EingabeDaten.Saetze.Count - 1).Wert = ""
                ' Wert stays empty on the appended entry, and a later call to
                ' aktualisierePositionEingabeDatenSatzWertLokal with the same name fills it in.
                .EingabeDaten.Saetze(.EingabeDaten.Saetze.Count - 1).Beschreibung = satzBeschreibungNeu

            End With
        End If
    End Sub
#Enable Warning BC42016 ' Implizite Konvertierung von "Object" nach "String".


    ''' <summary>
    ''' Looks up by satzNameAlt and then writes name, value and description together; by default,
    ''' when no match exists, it appends an entry with the new values.
    ''' </summary>
    Public Shared Sub aktualisierePositionEingabeDatenSatzEigenschaftenLokal(ByRef curPosition As PrivatePositionDataSetForXml, _
                                             ByVal satzNameAlt As String, _
                                             ByVal satzNameNeu As String, _
                                             ByVal satzWertNeu As String, _
                                             ByVal satzBeschreibungNeu As String, _
                                             Optional ByVal fuegeEin As Boolean = True)
#Disable Warning BC42016 ' Implizite Konvertierung von "Object" nach "String".
        If Not IsNothing(curPosition.EingabeDaten.Saetze) Then
            For i = 0 To curPosition.EingabeDaten.Saetze.Count - 1
                ' Matching uses the old name, but the appended entry below uses satzNameNeu, so a
                ' repeated call with the same old name appends again unless old and new name are
                ' the same.
                If curPosition.EingabeDaten.Saetze(i).Name.Equals(satzNameAlt) Then
                    curPosition.EingabeDaten.Saetze(i).Name = satzNameNeu
                    curPosition.EingabeDaten.Saetze(i).Wert = satzWertNeu
                    curPosition.EingabeDaten.Saetze(i).Beschreibung = satzBeschreibungNeu
                    Exit Sub
                End If
            Next
        End If
        ' Appending is the default (fuegeEin True); passing False turns this into a pure update
        ' that does nothing when the old name is unknown.
        If fuegeEin Then
            With curPosition
                If Not IsNothing(curPosition.EingabeDaten.Saetze) Then
                    ReDim Preserve .EingabeDaten.Saetze(curPosition.EingabeDaten.Saetze.Count)
                    For i = 0 To curPosition.EingabeDaten.Saetze.Count - 1
                        .EingabeDaten.Saetze(i).Name = curPosition.EingabeDaten.Saetze(i).Name
                        .EingabeDaten.Saetze(i).Wert = curPosition.EingabeDaten.Saetze(i).Wert
                        .EingabeDaten.Saetze(i).Beschreibung = curPosition.EingabeDaten.Saetze(i).Beschreibung
                    Next
                Else
                    .EingabeDaten.Saetze = New Satz(0) {}
                End If
                ' All three fields of the new last slot are taken from the arguments, so none is
                ' left empty unless the caller passes an empty string.
                .EingabeDaten.Saetze(.EingabeDaten.Saetze.Count - 1).Name = satzNameNeu
                .EingabeDaten.Saetze(.EingabeDaten.Saetze.Count - 1).Wert = satzWertNeu
                .EingabeDaten.Saetze(.EingabeDaten.Saetze.Count - 1).Beschreibung = satzBeschreibungNeu

            End With
        End If
    End Sub
#Enable Warning BC42016 ' Implizite Konvertierung von "Object" nach "String".

#End Region

#Region "Ergebnisdaten aktualisieren"
    ''' <summary>
    ''' Same as the index-based input version, applied to Ergebnis.Saetze: Ergebnis must exist, and
    ''' an index at or past the end is ignored.
    ''' </summary>
    Public Shared Sub aktualisierePositionErgebnisSatzLokal(ByRef curPosition As PrivatePositionDataSetForXml, _
                                         ByVal satzIndex As Integer, _
                                         ByVal neueErgebnisSatz As Satz)
        If Not IsNothing(curPosition.Ergebnis.Saetze) Then
            ' With 3 result entries, indices 0 to 2 are replaced and index 3 or higher does
            ' nothing.
            If satzIndex < curPosition.Ergebnis.Saetze.Count Then
                curPosition.Ergebnis.Saetze(satzIndex) = neueErgebnisSatz
            End If
        End If

    End Sub
#Disable Warning BC42016 ' Implizite Konvertierung von "Object" nach "String".

    ''' <summary>
    ''' Replaces the first result entry named satzName with the given Satz, or appends it at the end
    ''' when none matches and fuegeEin is True (the default).
    ''' </summary>
    Public Shared Sub aktualisierePositionErgebnisSatzLokal(ByRef curPosition As PrivatePositionDataSetForXml, _
                                         ByVal satzName As String, _
                                         ByVal neueErgebnisSatz As Satz, _
                                         Optional ByVal fuegeEin As Boolean = True)
        If Not IsNothing(curPosition.Ergebnis.Saetze) Then
            For i = 0 To curPosition.Ergebnis.Saetze.Count - 1
                ' The name is compared exactly and case-sensitively; if duplicates exist, later
                ' entries with the same name are never reached.
                If curPosition.Ergebnis.Saetze(i).Name.Equals(satzName) Then
                    curPosition.Ergebnis.Saetze(i) = neueErgebnisSatz
                    Exit Sub
                End If
            Next
        End If
        If fuegeEin Then
            With curPosition
                If Not IsNothing(curPosition.Ergebnis.Saetze) Then
                    ReDim Preserve .Ergebnis.Saetze(curPosition.Ergebnis.Saetze.Count)
                    For i = 0 To curPosition.Ergebnis.Saetze.Count - 1
                        .Ergebnis.Saetze(i) = curPosition.Ergebnis.Saetze(i)
                    Next
                Else
                    .Ergebnis.Saetze = New Satz(0) {}
                End If
                ' The whole Satz goes into the last slot, so its own Name decides how later name
                ' lookups find it, not satzName.
                .Ergebnis.Saetze(.Ergebnis.Saetze.Count - 1) = neueErgebnisSatz

            End With
        End If
    End Sub
#Enable Warning BC42016 ' Implizite Konvertierung von "Object" nach "String".


#Disable Warning BC42016 ' Implizite Konvertierung von "Object" nach "String".
    ''' <summary>
    ''' Renames a result entry; with the default fuegeEin False a missing old name changes nothing.
    ''' </summary>
    Public Shared Sub aktualisierePositionErgebnisSatzNameLokal(ByRef curPosition As PrivatePositionDataSetForXml, _
                                             ByVal satzNameAlt As String, _
                                             ByVal satzNameNeu As String, _
                                             Optional ByVal fuegeEin As Boolean = False)
#Disable Warning BC42016 ' Implizite Konvertierung von "Object" nach "String".
        If Not IsNothing(curPosition.Ergebnis.Saetze) Then
            For i = 0 To curPosition.Ergebnis.Saetze.Count - 1
                If curPosition.Ergebnis.Saetze(i).Name.Equals(satzNameAlt) Then
                    curPosition.Ergebnis.Saetze(i).Name = satzNameNeu
                    Exit Sub
                End If
            Next
        End If
        ' With fuegeEin True, an unknown old name yields a new result entry named satzNameNeu with
        ' empty value and description.
        If fuegeEin Then
            With curPosition
                If Not IsNothing(curPosition.Ergebnis.Saetze) Then
                    ReDim Preserve .Ergebnis.Saetze(curPosition.Ergebnis.Saetze.Count)
                    For i = 0 To curPosition.Ergebnis.Saetze.Count - 1
                        .Ergebnis.Saetze(i).Name = curPosition.Ergebnis.Saetze(i).Name
                        .Ergebnis.Saetze(i).Wert = curPosition.Ergebnis.Saetze(i).Wert
                        .Ergebnis.Saetze(i).Beschreibung = curPosition.Ergebnis.Saetze(i).Beschreibung
                    Next
                Else
                    .Ergebnis.Saetze = New Satz(0) {}
                End If
                ' Count - 1 points at the slot added by ReDim, or at index 0 when the array was
                ' just created.
                .Ergebnis.Saetze(.Ergebnis.Saetze.Count - 1).Name = satzNameNeu
                .Ergebnis.Saetze(.Ergebnis.Saetze.Count - 1).Wert = ""
                .Ergebnis.Saetze(.Ergebnis.Saetze.Count - 1).Beschreibung = ""

            End With
        End If
    End Sub
#Enable Warning BC42016 ' Implizite Konvertierung von "Object" nach "String".

    ''' <summary>
    ''' Sets Wert on the first result entry named satzName and, by default, appends a new entry when
    ''' the name is missing.
    ''' </summary>
    Public Shared Sub aktualisierePositionErgebnisSatzWertLokal(ByRef curPosition As PrivatePositionDataSetForXml, _
                                 ByVal satzName As String, _
                                 ByVal satzWertNeu As String, _
                                 Optional ByVal fuegeEin As Boolean = True)
#Disable Warning BC42016 ' Implizite Konvertierung von "Object" nach "String".
        If Not IsNothing(curPosition.Ergebnis.Saetze) Then
            For i = 0 To curPosition.Ergebnis.Saetze.Count - 1
                If curPosition.Ergebnis.Saetze(i).Name.Equals(satzName) Then
                    curPosition.Ergebnis.Saetze(i).Wert = satzWertNeu
                    Exit Sub
                End If
            Next
        End If
        ' Example: no Saetze yet and satzName X with value 7: a one-slot array is made and index 0
        ' becomes X with Wert 7 and empty Beschreibung.
        If fuegeEin Then
            With curPosition
                If Not IsNothing(curPosition.Ergebnis.Saetze) Then
                    ReDim Preserve .Ergebnis.Saetze(curPosition.Ergebnis.Saetze.Count)
                    For i = 0 To curPosition.Ergebnis.Saetze.Count - 1
                        .Ergebnis.Saetze(i).Name = curPosition.Ergebnis.Saetze(i).Name
                        .Ergebnis.Saetze(i).Wert = curPosition.Ergebnis.Saetze(i).Wert
                        .Ergebnis.Saetze(i).Beschreibung = curPosition.Ergebnis.Saetze(i).Beschreibung
                    Next
                Else
                    .Ergebnis.Saetze = New Satz(0) {}
                End If
                ' The new result entry is named satzName so that getCurPositionErgebnisSatzWert
                ' with the same name returns its value afterwards.
                .Ergebnis.Saetze(.Ergebnis.Saetze.Count - 1).Name = satzName
                .Ergebnis.Saetze(.Ergebnis.Saetze.Count - 1).Wert = satzWertNeu
                .Ergebnis.Saetze(.Ergebnis.Saetze.Count - 1).Beschreibung = ""

            End With
        End If
    End Sub

#Disable Warning BC42016 ' Implizite Konvertierung von "Object" nach "String".
    ''' <summary>
    ''' Sets Beschreibung on the first result entry named satzName; appending happens only when
    ''' fuegeEin is passed as True.
    ''' </summary>
    Public Shared Sub aktualisierePositionErgebnisSatzBeschreibungLokal(ByRef curPosition As PrivatePositionDataSetForXml, _
                                             ByVal satzName As String, _
                                             ByVal satzBeschreibungNeu As String, _
                                             Optional ByVal fuegeEin As Boolean = False)
#Disable Warning BC42016 ' Implizite Konvertierung von "Object" nach "String".
        If Not IsNothing(curPosition.Ergebnis.Saetze) Then
            For i = 0 To curPosition.Ergebnis.Saetze.Count - 1
                If curPosition.Ergebnis.Saetze(i).Name.Equals(satzName) Then
                    curPosition.Ergebnis.Saetze(i).Beschreibung = satzBeschreibungNeu
                    Exit Sub
                End If
            Next
        End If
        ' Only the explicit fuegeEin True path reaches here after a failed lookup; the default
        ' False ends the call without changes.
        If fuegeEin Then
            With curPosition
                If Not IsNothing(curPosition.Ergebnis.Saetze) Then
                    ReDim Preserve .Ergebnis.Saetze(curPosition.Ergebnis.Saetze.Count)
                    For i = 0 To curPosition.Ergebnis.Saetze.Count - 1
                        .Ergebnis.Saetze(i).Name = curPosition.Ergebnis.Saetze(i).Name
                        .Ergebnis.Saetze(i).Wert = curPosition.Ergebnis.Saetze(i).Wert
                        .Ergebnis.Saetze(i).Beschreibung = curPosition.Ergebnis.Saetze(i).Beschreibung
                    Next
                Else
                    .Ergebnis.Saetze = New Satz(0) {}
                End If
                ' The appended result entry gets the name and description, with Wert left empty.
                .Ergebnis.Saetze(.Ergebnis.Saetze.Count - 1).Name = satzName
                .Ergebnis.Saetze(.Ergebnis.Saetze.Count - 1).Wert = ""
                .Ergebnis.Saetze(.Ergebnis.Saetze.Count - 1).Beschreibung = satzBeschreibungNeu

            End With
        End If
    End Sub

    ''' <summary>
    ''' Result-set counterpart of aktualisierePositionEingabeDatenSatzEigenschaftenLokal: find by
    ''' old name, then write new name, value and description, appending by default when none
    ''' matches.
    ''' </summary>
    Public Shared Sub aktualisierePositionErgebnisSatzEigenschaftenLokal(ByRef curPosition As PrivatePositionDataSetForXml, _
                                             ByVal satzNameAlt As String, _
                                             ByVal satzNameNeu As String, _
                                             ByVal satzWertNeu As String, _
                                             ByVal satzBeschreibungNeu As String, _
                                             Optional ByVal fuegeEin As Boolean = True)
#Disable Warning BC42016 ' Implizite Konvertierung von "Object" nach "String".
        If Not IsNothing(curPosition.Ergebnis.Saetze) Then
            For i = 0 To curPosition.Ergebnis.Saetze.Count - 1
                ' All three fields change in place, so after a rename the entry is found only
                ' under satzNameNeu.
                If curPosition.Ergebnis.Saetze(i).Name.Equals(satzNameAlt) Then
                    curPosition.Ergebnis.Saetze(i).Name = satzNameNeu
                    curPosition.Ergebnis.Saetze(i).Wert = satzWertNeu
                    curPosition.Ergebnis.Saetze(i).Beschreibung = satzBeschreibungNeu
                    Exit Sub
                End If
            Next
        End If
        ' An unmatched old name leads to an append here unless the caller passes fuegeEin False.
        If fuegeEin Then
            With curPosition
                If Not IsNothing(curPosition.Ergebnis.Saetze) Then
                    ReDim Preserve .Ergebnis.Saetze(curPosition.Ergebnis.Saetze.Count)
                    For i = 0 To curPosition.Ergebnis.Saetze.Count - 1
                        .Ergebnis.Saetze(i).Name = curPosition.Ergebnis.Saetze(i).Name
                        .Ergebnis.Saetze(i).Wert = curPosition.Ergebnis.Saetze(i).Wert
                        .Ergebnis.Saetze(i).Beschreibung = curPosition.Ergebnis.Saetze(i).Beschreibung
                    Next
                Else
                    .Ergebnis.Saetze = New Satz(0) {}
                End If
                ' The new last slot gets satzNameNeu, not satzNameAlt, which the lookup above
                ' used.
                .Ergebnis.Saetze(.Ergebnis.Saetze.Count - 1).Name = satzNameNeu
                .Ergebnis.Saetze(.Ergebnis.Saetze.Count - 1).Wert = satzWertNeu

                .Ergebnis.Saetze(.Ergebnis.Saetze.Count - 1).Beschreibung = satzBeschreibungNeu

            End With
        End If
    End Sub
#Enable Warning BC42016 ' Implizite Konvertierung von "Object" nach "String".
#End Region

    ''' <summary>
    ''' Returns the Wert of the first input entry named satzName; the position is passed ByVal
    ''' because nothing is written.
    ''' </summary>
    Public Shared Function getCurPositionEingabeDatenSatzWert(ByVal curPosition As PrivatePositionDataSetForXml, _
                              ByVal satzName As String) As String
#Disable Warning BC42016 ' Implizite Konvertierung von "Object" nach "String".
        If Not IsNothing(curPosition.EingabeDaten.Saetze) Then
            For i = 0 To curPosition.EingabeDaten.Saetze.Count - 1
                ' The first match returns at once; when no entry matches or Saetze is Nothing, the
                ' function ends without a Return and yields Nothing, so callers must handle a
                ' missing value.
                If curPosition.EingabeDaten.Saetze(i).Name.Equals(satzName) Then
                    Return curPosition.EingabeDaten.Saetze(i).Wert
                End If
            Next
        End If

    End Function
#Enable Warning BC42016 ' Implizite Konvertierung von "Object" nach "String".

#Disable Warning BC42016 ' Implizite Konvertierung von "Object" nach "String".
    ''' <summary>
    ''' Same lookup over Ergebnis.Saetze; Ergebnis itself must not be Nothing, since .Saetze is read
    ''' from it.
    ''' </summary>
    Public Shared Function getCurPositionErgebnisSatzWert(ByVal curPosition As PrivatePositionDataSetForXml, _
                              ByVal satzName As String) As String
        If Not IsNothing(curPosition.Ergebnis.Saetze) Then
            For i = 0 To curPosition.Ergebnis.Saetze.Count - 1
                If curPosition.Ergebnis.Saetze(i).Name.Equals(satzName) Then
                    ' Returns the first matching Wert; with no match or no array the result is
                    ' Nothing, not an empty string.
                    Return curPosition.Ergebnis.Saetze(i).Wert
                End If
            Next
        End If

    End Function
#Enable Warning BC42016 ' Implizite Konvertierung von "Object" nach "String".


#End Region




End Class
