' Holds the currently open position in the shared CurPosition and moves its input values between
' the project XML file and the text boxes of the open calculation form. Opening copies the
' selected position's properties, input sets and result sets from a reader built on the current
' project's file, then writes each stored input value into its linked text box. Saving clears the
' sets, collects the text-box values back into CurPosition and writes properties and input sets
' through a writer that the caller must assign first. Text boxes are matched to records through
' their Linked tag: the first three characters pick the family (T10, T50, MEM) and the last two
' the number, giving keys such as T10-03. Before new, open or close, continue_AfterDataCheck
' compares the form with CurPosition and asks whether to save.
Option Strict Off
Option Explicit On

Imports MyProjectTreeView
Imports KopfFuss
Imports ProjektDateiLesenSchreibenMitXml
Imports MyControls
Imports SteuerelementeVerwalten
Imports SteuerelementeIdentifizieren

Public Class PositionenVerwaltenMitXmlClass
    Inherits PositionenVerwaltenOberklasse

    ''' <summary>
    ''' Shared by every instance, so exactly one position counts as current program-wide;
    ''' set_CurPositionToVariable fills it and PositionSchliessen blanks it.
    ''' </summary>
    Public Shared CurPosition As StructurenDefinieren.SructurenDefInterface.PrivatePositionDataSetForXml

    Public debug As Boolean = False

#Region "Properties: "
    ' OBJECTS:
    Private _ProjektDateiLesenObj As ProjektDateiLesen
    ''' <summary>
    ''' Assigned from outside before save and delete; SavePosition, HandlePositionOfSimpleStructure
    ''' and PositionLoeschen use it without checking it for Nothing.
    ''' </summary>
    Private _ProjektDateiSchreibenObj As ProjektDateiSchreiben

#End Region
    Sub New()

    End Sub
#Region "OBJEKTE FÜR VARIABLEN:"
    Property ProjektDateiLesenObj() As ProjektDateiLesen
        Set(ByVal Value As ProjektDateiLesen)
            _ProjektDateiLesenObj = Value
        End Set
        Get

            ProjektDateiLesenObj = _ProjektDateiLesenObj
        End Get

    End Property

    Property ProjektDateiSchreibenObj() As ProjektDateiSchreiben
        Set(ByVal Value As ProjektDateiSchreiben)
            _ProjektDateiSchreibenObj = Value
        End Set
        Get

            ProjektDateiSchreibenObj = _ProjektDateiSchreibenObj
        End Get

    End Property

    ' VARIABLES:

#End Region

    ''' <summary>
    ''' Adds every position from the reader to the tree, indexes 0 to CountPositionen - 1 (none when
    ''' the count is 0), and then runs the base structure reading; the reader must already be
    ''' assigned.
    ''' </summary>
    Overloads Sub ProjektStrukturLesen(ByRef frmSTRUCTURE As frm_Structure)
        Dim indexPos As Integer
        ' Lesen der einzelnen Positionen aus dem Dataset
        For indexPos = 0 To _ProjektDateiLesenObj.CountPositionen - 1

            ProjektTreeVerwaltenClass.add_PositionIntoTree(_ProjektDateiLesenObj.getPositionByIndex(indexPos), False, frmSTRUCTURE)

        Next
        MyBase.ProjektStrukturLesen(frmSTRUCTURE)
    End Sub

    ''' <summary>
    ''' For a single-module structure, turns CurPosition into the fixed position SinglePosition with
    ''' empty texts and zero statuses, writes those properties, makes sure a module is loaded,
    ''' resets its text boxes, saves, and adds the position as read back from the file to the tree.
    ''' </summary>
    Overrides Sub HandlePositionOfSimpleStructure(ByRef frmMainMDI As frm_MainMDI, ByRef frmSTRUCTURE As frm_Structure, ByRef frmPosVerwaltung As frm_PositionVerwaltung)

        CurPosition.CurPosProperties.PositionName = "SinglePosition"
        CurPosition.CurPosProperties.ModulIndex = SingleModulKey
        CurPosition.CurPosProperties.Description = ""
        CurPosition.CurPosProperties.StatusBerechnung = 0
        CurPosition.CurPosProperties.StatusNachweis = 0
        CurPosition.CurPosProperties.ErgebnisText = ""
        ' These properties go to the file before the module exists; SavePosition below writes them
        ' again together with the input sets taken from the form.
        ProjektDateiSchreibenObj.aktuallisierePositionEigenschaften(CurPosition)

        ' A module is initialised only when none is loaded (empty Key); an already loaded module
        ' is reused as it is.
        If ModulInitialisierenClass.CurCalModul.Key = "" Then ModulInitialisierenObj.ModulInitialisieren(CurPosition.CurPosProperties.ModulIndex, frmPosVerwaltung, frmMainMDI, frmSTRUCTURE)

        ModulInitialisierenObj.set_MyTextBoxeOnDefault()

        ' Objekte anzeigen
        ModulInitialisierenObj.Set_FirstPanelOfCalModul()

        ' Runs after the text boxes are reset to defaults, so the input sets stored for the new
        ' position hold those default values.
        SavePosition()

        ' The tree entry is taken from the reader by name rather than from CurPosition.
        Dim posDataSet As StructurenDefinieren.SructurenDefInterface.PrivatePositionDataSetForXml = ProjektDateiLesenObj.getPositionByName(CurPosition.CurPosProperties.PositionName)

        ProjektTreeVerwaltenClass.add_PositionIntoTree(posDataSet, True, frmSTRUCTURE)

        frmMainMDI.set_ProgramNameFromXml()
    End Sub

    ''' <summary>
    ''' Only after the data check allows it: the base overload creates the position, the program
    ''' name is refreshed, and the position is saved through the project manager.
    ''' </summary>
    Overloads Sub PositionNeu(ByRef frmMainMDI As frm_MainMDI, ByRef frmSTRUCTURE As frm_Structure, ByRef frmPosVerwaltung As frm_PositionVerwaltung, ByVal ProjekteVerwaltenManagerObj As ProjekteUndPositionenVerwaltenManager)

        ' Abfrage ob Möglichkeit zum weitermachen
        If Not continue_AfterDataCheck(ProjekteVerwaltenManagerObj) Then Exit Sub

        PositionNeu(frmMainMDI, frmSTRUCTURE, frmPosVerwaltung)
        frmMainMDI.set_ProgramNameFromXml()

        ProjekteVerwaltenManagerObj.PositionSpeichern()

    End Sub

    ''' <summary>
    ''' Loads the selected position into CurPosition, switches or reuses the calculation module,
    ''' fills the form from the stored inputs and then runs the base open logic.
    ''' </summary>
    Overloads Sub PositionOeffnen(ByVal SelectedPosition As PrivateClassPositionenVerwalten, ByRef frmMainMDI As frm_MainMDI, ByRef frmSTRUCTURE As frm_Structure, ByRef frmPosVerwaltung As frm_PositionVerwaltung, ByVal ProjekteVerwaltenManagerObj As ProjekteUndPositionenVerwaltenManager, Optional ByVal DataCheck As Boolean = True)

        If DataCheck = True Then
            ' Abfrage ob Möglichkeit zum weitermachen
            If Not continue_AfterDataCheck(ProjekteVerwaltenManagerObj) Then Exit Sub
        End If

        frmMainMDI.Cursor = Cursors.WaitCursor

        ' Must come first: it sets ModulIndex, which decides the module switch below, and the
        ' input sets that set_PositionDataSet writes into the form.
        set_CurPositionToVariable(SelectedPosition)

        ' Example: loaded key A and ModulIndex B close A and initialise B; if both are B, the
        ' loaded form is kept and only its first panel is shown.
        If ModulInitialisierenClass.CurCalModul.Key <> CurPosition.CurPosProperties.ModulIndex Then
            If Not IsNothing(ModulInitialisierenClass.CurCalModul.Key) Then
                'Alle vorhandenen Pos schliessen
                ModulInitialisierenObj.AktuellesBerechnungsModulSchliessen()
            End If

            'Neue Pos initalisieren
            ModulInitialisierenObj.ModulInitialisieren(CurPosition.CurPosProperties.ModulIndex, frmPosVerwaltung, frmMainMDI, frmSTRUCTURE)

        Else
            ' Objekte anzeigen
            ModulInitialisierenObj.Set_FirstPanelOfCalModul()

        End If

        ' Runs after the module form exists, because set_PositionDataSet looks its controls up on
        ' CurForm.
        set_PositionDataSet()
        ' The base overload takes no manager; DataCheck is passed on unchanged.
        PositionOeffnen(SelectedPosition, frmMainMDI, frmSTRUCTURE, frmPosVerwaltung, DataCheck)
        frmMainMDI.set_ProgramNameFromXml()

    End Sub


    ''' <summary>
    ''' Saving the position and saving the project position follow the same path in XML mode.
    ''' </summary>
    Overrides Sub PositionSpeichern()
        SavePosition()

    End Sub
    Overloads Sub PositionSpeichernUnter(ByRef frmMainMDI As frm_MainMDI, ByRef frmPosVerwaltung As frm_PositionVerwaltung)
        MyBase.PositionSpeichernUnter(frmMainMDI, frmPosVerwaltung)
        frmMainMDI.set_ProgramNameFromXml()
    End Sub
    Sub PositionUmbenennen()

    End Sub
    Overloads Sub PositionLoeschen(ByVal SelectedPosition As PrivateClassPositionenVerwalten, ByRef frmSTRUCTURE As frm_Structure)
        ' Asks with message 1004 and the position name; only Cancel stops the delete, any other
        ' answer goes ahead.
        Dim res = MBox.ShowMyMessage(1004, SelectedPosition.Name)

        If res = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        ' The position is removed from the file by name first, then the base overload performs its
        ' own removal.
        ProjektDateiSchreibenObj.loeschePosition(SelectedPosition.Name)

        MyBase.PositionLoeschen(SelectedPosition, frmSTRUCTURE)

    End Sub
    Overloads Sub PositionSchliessen(ByRef frmMainMDI As frm_MainMDI, ByRef frmSTRUCTURE As frm_Structure, ByRef frmPosVerwaltung As frm_PositionVerwaltung, ByVal ProjekteVerwaltenManagerObj As ProjekteUndPositionenVerwaltenManager, Optional ByVal DataCheck As Boolean = True)

        ' With DataCheck False the module is closed without asking about unsaved changes.
        If DataCheck = True Then
            ' Abfrage ob Möglichkeit zum weitermachen
            If Not continue_AfterDataCheck(ProjekteVerwaltenManagerObj) Then Exit Sub
        End If

        'Schliessen ohne check
        If Not IsNothing(ModulInitialisierenClass.CurCalModul.CurForm) Then
            ' The form is disposed before the references are cleared; the emptied Key then differs
            ' from any non-empty ModulIndex, so the next open initialises a module again.
            ModulInitialisierenClass.CurCalModul.CurForm.Dispose()
        End If

        If Not IsNothing(ModulInitialisierenClass.CurCalModul) Then
            ModulInitialisierenClass.CurCalModul.CurForm = Nothing
            ModulInitialisierenClass.CurCalModul.Key = ""
            ModulInitialisierenClass.CurCalModul.TabName_Controls = ""
            ModulInitialisierenClass.CurCalModul.TabName_Labels = ""
        End If

        ' Blanks input and result values in place; the arrays and their record keys stay.
        set_PositionDataToNULL()

        ' An empty PositionName makes continue_AfterDataCheck return True later without comparing
        ' the form.
        If Not IsNothing(CurPosition.CurPosProperties) Then
            CurPosition.CurPosProperties.PositionName = ""
            CurPosition.CurPosProperties.Description = ""
            CurPosition.CurPosProperties.ModulIndex = ""
            CurPosition.CurPosProperties.StatusBerechnung = 0
            CurPosition.CurPosProperties.StatusNachweis = 0
            CurPosition.CurPosProperties.ErgebnisText = ""
        End If

        PositionSchliessen(frmMainMDI, frmSTRUCTURE, frmPosVerwaltung, DataCheck)

        frmMainMDI.set_ProgramNameFromXml()

    End Sub
    ''' <summary>
    ''' Order matters: get_PositionDataSet refreshes CurPosition from the form before anything is
    ''' written; only properties and input sets go to the file here.
    ''' </summary>
    Overrides Sub SavePosition()

        If debug Then
            MessageBox.Show("SavePosition in PositionenVerwaltenMitXmlClass")
        End If
        ' Eigennschaften holen vom Control in die globale Variable
        get_PositionDataSet()

        ' Inhalt speichern in xml datei
        ProjektDateiSchreibenObj.aktuallisierePositionEigenschaften(CurPosition)
        ProjektDateiSchreibenObj.aktualisiereEingabeSaetze(CurPosition)

    End Sub

    ''' <summary>
    ''' Blanks Wert and Beschreibung of every record in both sets, skipping a set whose array is
    ''' Nothing; array length and record keys are kept.
    ''' </summary>
    Protected Overrides Sub set_PositionDataToNULL()
        Dim i As Integer

        'Positionsdaten löschen
        If Not IsNothing(CurPosition.EingabeDaten.Saetze) Then
            For i = 0 To CurPosition.EingabeDaten.Saetze.Length - 1
                CurPosition.EingabeDaten.Saetze(i).Wert = ""
                CurPosition.EingabeDaten.Saetze(i).Beschreibung = ""
            Next i
        End If

        If Not IsNothing(CurPosition.Ergebnis.Saetze) Then
            For i = 0 To CurPosition.Ergebnis.Saetze.Length - 1
                CurPosition.Ergebnis.Saetze(i).Wert = ""
                CurPosition.Ergebnis.Saetze(i).Beschreibung = ""
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Walks the control tree depth-first, children before the control itself, and stores the text
    ''' of every linked MyTextBox in the matching input record of CurPosition; families other than
    ''' T10, T50 and MEM are ignored.
    ''' </summary>
    Protected Overrides Sub set_ValueToVariable(ByVal CurCon As System.Windows.Forms.Control)

        Dim siID As Integer ' Position als Nummer z.B. 02
        Dim childCon As Control

        If CurCon.Controls.Count <> 0 Then
            For Each childCon In CurCon.Controls
                set_ValueToVariable(childCon)
            Next 'Control
        End If

        If TypeOf CurCon Is MyTextBox Then
            Dim myCurCon As MyTextBox = CType(CurCon, MyTextBox)

            If myCurCon.Linked <> "" Then
                ' The last two characters must be numeric or CInt throws; the number is formatted
                ' back to two digits, for example Linked MEM-05 gives 5 and then key MEMO-05.
                siID = CInt(Microsoft.VisualBasic.Right(myCurCon.Linked, 2))
                Select Case Microsoft.VisualBasic.Left(myCurCon.Linked, 3)

                    Case "T10"
                        PositionPropertiesClass.aktualisierePositionEingabeDatenSatzWertLokal(CurPosition, "T10-" & String.Format("{0:00}", siID), myCurCon.Text, True)

                    Case "T50"
                        PositionPropertiesClass.aktualisierePositionEingabeDatenSatzWertLokal(CurPosition, "T50-" & String.Format("{0:00}", siID), myCurCon.Text, True)

                    Case "MEM"
                        PositionPropertiesClass.aktualisierePositionEingabeDatenSatzWertLokal(CurPosition, "MEMO-" & String.Format("{0:00}", siID), myCurCon.Text, True)


                End Select
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reads the module's control table from the program database ordered by Linked, finds each
    ''' named control on the current form and writes the stored input value into every linked text
    ''' box.
    ''' </summary>
    Protected Overrides Sub set_PositionDataSet()
        Dim CurKontRow As DataRow
        Dim CurCon As Control
        Dim CurTabelle As DataTable
        Dim sTxx As Integer 'NN-Wert von Tnn
        Dim SQL As String

        ' The table name comes from the loaded module, so a module must be initialised before this
        ' runs.
        SQL = "SELECT * FROM " & ModulInitialisierenClass.CurCalModul.TabName_Controls & " ORDER BY Linked"
        CurTabelle = MyDBCom.DBCommands.getDataTableFromDB(SQL, DBCom.ConProgrDB)

        For Each CurKontRow In CurTabelle.Rows
            CurCon = SteuerelementIdentifizierenClass.Get_Control(ModulInitialisierenClass.CurCalModul.CurForm, CurKontRow!ControlName)
            If TypeOf CurCon Is MyTextBox Then
                Dim myCurCon As MyTextBox = CType(CurCon, MyTextBox)
                If myCurCon.Linked <> "" Then

                    sTxx = CInt(Microsoft.VisualBasic.Right(myCurCon.Linked, 2))
                    Select Case Microsoft.VisualBasic.Left(myCurCon.Linked, 3)
                        Case "T10"
                            ' Parameter-input boxes also get the stored value through
                            ' ValueForControl before their text is set.
                            If myCurCon.InputTyp = EINGABE_PARA Then
                                ValueForControl.set_ValueToSearchedControl(myCurCon, PositionPropertiesClass.getCurPositionEingabeDatenSatzWert(CurPosition, "T10-" & String.Format("{0:00}", sTxx)), ModulInitialisierenClass.CurCalModul)
                            End If
                            ' If the box already shows the stored value it is first altered (empty
                            ' becomes 0, anything else becomes empty), so the assignment below
                            ' always changes Text; WinForms raises TextChanged only on an actual
                            ' change. Example: box 12 and stored 12 give empty and then 12 again.
                            If myCurCon.Text = PositionPropertiesClass.getCurPositionEingabeDatenSatzWert(CurPosition, "T10-" & String.Format("{0:00}", sTxx)) Then
                                If myCurCon.Text = "" Then
                                    myCurCon.Text = "0"
                                Else
                                    myCurCon.Text = ""
                                End If
                            End If
                            myCurCon.Text = PositionPropertiesClass.getCurPositionEingabeDatenSatzWert(CurPosition, "T10-" & String.Format("{0:00}", sTxx))
                        Case "T50"
                            If myCurCon.InputTyp = EINGABE_PARA Then
                                ValueForControl.set_ValueToSearchedControl(myCurCon, PositionPropertiesClass.getCurPositionEingabeDatenSatzWert(CurPosition, "T50-" & String.Format("{0:00}", sTxx)), ModulInitialisierenClass.CurCalModul)
                            End If
                            If myCurCon.Text = PositionPropertiesClass.getCurPositionEingabeDatenSatzWert(CurPosition, "T50-" & String.Format("{0:00}", sTxx)) Then
                                If myCurCon.Text = "" Then
                                    myCurCon.Text = "0"
                                Else
                                    myCurCon.Text = ""
                                End If
                            End If
                            myCurCon.Text = PositionPropertiesClass.getCurPositionEingabeDatenSatzWert(CurPosition, "T50-" & String.Format("{0:00}", sTxx))

                        Case "MEM"
                            If myCurCon.InputTyp = EINGABE_PARA Then
                                ValueForControl.set_ValueToSearchedControl(myCurCon, PositionPropertiesClass.getCurPositionEingabeDatenSatzWert(CurPosition, "MEMO-" & String.Format("{0:00}", sTxx)), ModulInitialisierenClass.CurCalModul)
                            End If
                            If myCurCon.Text = PositionPropertiesClass.getCurPositionEingabeDatenSatzWert(CurPosition, "MEMO-" & String.Format("{0:00}", sTxx)) Then
                                If myCurCon.Text = "" Then
                                    myCurCon.Text = "0"
                                Else
                                    myCurCon.Text = ""
                                End If
                            End If
                            myCurCon.Text = PositionPropertiesClass.getCurPositionEingabeDatenSatzWert(CurPosition, "MEMO-" & String.Format("{0:00}", sTxx))

                    End Select
                End If
            End If
        Next


    End Sub


    ''' <summary>
    ''' Clears both sets, then refills only the input records from the form's text boxes; result
    ''' values stay blank in CurPosition afterwards, and with no form both sets just stay cleared.
    ''' </summary>
    Protected Overrides Sub get_PositionDataSet()
        Dim CurCon As Control
        Dim i As Integer

        'Positionsdaten löschen-------------------
        If Not IsNothing(CurPosition.EingabeDaten.Saetze) Then
            For i = 0 To CurPosition.EingabeDaten.Saetze.Length - 1
                CurPosition.EingabeDaten.Saetze(i).Wert = ""
                CurPosition.EingabeDaten.Saetze(i).Beschreibung = ""
            Next i
        End If

        If Not IsNothing(CurPosition.Ergebnis.Saetze) Then
            For i = 0 To CurPosition.Ergebnis.Saetze.Length - 1
                CurPosition.Ergebnis.Saetze(i).Wert = ""
                CurPosition.Ergebnis.Saetze(i).Beschreibung = ""
            Next i
        End If
        '---------------------------------------

        If Not IsNothing(ModulInitialisierenClass.CurCalModul.CurForm) Then
            For Each CurCon In ModulInitialisierenClass.CurCalModul.CurForm.Controls
                set_ValueToVariable(CurCon)
            Next CurCon
        End If

    End Sub

    ''' <summary>
    ''' Returns True at once when no module or no open position exists; otherwise, on a changed
    ''' form, message 1002 decides: Yes saves, No goes on without saving, Cancel returns False, and
    ''' any other answer falls through to True.
    ''' </summary>
    Overrides Function continue_AfterDataCheck(ByVal ProjekteVerwaltenManagerObj As ProjekteUndPositionenVerwaltenManager) As Boolean

        If IsNothing(ModulInitialisierenClass.CurCalModul) Or CurPosition.CurPosProperties.PositionName = "" Then
            Return True
        End If

        ' Hinweismeldung, dass Position geändert wurde
        If check_IfTextboxValueHaveChanged() = True Then

            If debug Then
                MessageBox.Show("Position wurde geändert!")
            End If

            Dim res = MBox.ShowMyMessage(1002)

            Select Case res

                Case DialogResult.Yes        'Save Project

                    ' An unnamed project is first saved under a name; if the user leaves it
                    ' unnamed the position is not saved and False is returned.
                    If ProjekteVerwaltenOberklasse.CurProject.ProjectName = "" Then
                        ProjekteVerwaltenManagerObj.ProjektSpeichernUnter(False)
                        If ProjekteVerwaltenOberklasse.CurProject.ProjectName <> "" Then
                            ' Saving through the manager gives this object a fresh writer for the
                            ' manager's FilePath before SavePosition runs.
                            ProjekteVerwaltenManagerObj.PositionenVerwaltenManagerObj.SavePosition()
                        Else
                            Return False
                        End If
                    Else
                        ProjekteVerwaltenManagerObj.PositionenVerwaltenManagerObj.SavePosition()
                    End If

                    Return True

                Case DialogResult.No     'Don't save Project
                    Return True

                Case DialogResult.Cancel       'Go back to current Project
                    Return False
            End Select
        End If

        Return True

    End Function
    ''' <summary>
    ''' Stops at the first changed text box; returns False when no form is loaded.
    ''' </summary>
    Protected Overrides Function check_IfTextboxValueHaveChanged() As Boolean

        'Positionsdaten vergleichen mit Steuerelementen ---------------------------------------
        If Not IsNothing(ModulInitialisierenClass.CurCalModul.CurForm) Then
            For Each CurCon As Control In ModulInitialisierenClass.CurCalModul.CurForm.Controls
                If compare_ValueWithVariable(CurCon) Then
                    Return True
                End If
            Next CurCon
        End If

        Return False

    End Function
    ''' <summary>
    ''' Depth-first like set_ValueToVariable; returns True at the first linked text box whose text
    ''' differs from its stored input value, for example stored T50-02 abc against a box showing
    ''' abd.
    ''' </summary>
    Protected Overrides Function compare_ValueWithVariable(ByVal CurCon As System.Windows.Forms.Control) As Boolean
        Dim sTxx As Integer ' Position als Nummer z.B. 02

        If CurCon.Controls.Count <> 0 Then
            For Each childCon As Control In CurCon.Controls
                'Die Controls druchlaufen
                If compare_ValueWithVariable(childCon) Then
                    Return True
                End If
            Next 'Control
        End If

        If TypeOf CurCon Is MyTextBox Then
            Dim myCurCon As MyTextBox = CType(CurCon, MyTextBox)

            If myCurCon.Linked <> "" Then
                sTxx = CInt(Microsoft.VisualBasic.Right(myCurCon.Linked, 2))
                Select Case Microsoft.VisualBasic.Left(myCurCon.Linked, 3)

                    Case "T10"
                        If PositionPropertiesClass.getCurPositionEingabeDatenSatzWert(CurPosition, "T10-" & String.Format("{0:00}", sTxx)) <> myCurCon.Text Then
                            Return True
                        End If

                    Case "T50"
                        If PositionPropertiesClass.getCurPositionEingabeDatenSatzWert(CurPosition, "T50-" & String.Format("{0:00}", sTxx)) <> myCurCon.Text Then
                            Return True
                        End If

                    Case "MEM"
                        If PositionPropertiesClass.getCurPositionEingabeDatenSatzWert(CurPosition, "MEMO-" & String.Format("{0:00}", sTxx)) <> myCurCon.Text Then
                            Return True
                        End If

                End Select
            End If
        End If

        Return False
    End Function
    ''' <summary>
    ''' Copies the six position properties, then builds a new reader on the current project's
    ''' FileName and replaces the input and result sets with those stored for the selected name.
    ''' </summary>
    Protected Overrides Sub set_CurPositionToVariable(ByVal SelectedPosition As PrivateClassPositionenVerwalten)

        CurPosition.CurPosProperties.PositionName = SelectedPosition.Name
        CurPosition.CurPosProperties.Description = SelectedPosition.Description
        CurPosition.CurPosProperties.ModulIndex = SelectedPosition.ModulIndex
        CurPosition.CurPosProperties.StatusBerechnung = SelectedPosition.StatusBerechnung
        CurPosition.CurPosProperties.StatusNachweis = SelectedPosition.StatusNachweis
        CurPosition.CurPosProperties.ErgebnisText = SelectedPosition.ErgebnisText

        ' This replaces the reader the manager may have assigned, so later reads such as
        ' getPositionByName go through this one.
        _ProjektDateiLesenObj = New ProjektDateiLesen(ProjekteVerwaltenOberklasse.CurProject.FileName, True)

        CurPosition.EingabeDaten = _ProjektDateiLesenObj.getPositionEingabeDaten(SelectedPosition.Name)
        CurPosition.Ergebnis = _ProjektDateiLesenObj.getPositionErgebnis(SelectedPosition.Name)

    End Sub

End Class
