' Manages the calculation positions of a project: building the structure tree from them, and
' creating, opening, saving, closing and deleting them. The shared CurPosition holds the active
' position's properties plus three string arrays (T10, T50, MEMO), which mirror the linked text
' boxes on the current calculation module's form. Opening loads a Tab_PosDaten row into the arrays
' with set_CurPositionToVariable, then writes them into the form with set_PositionDataSet. Saving
' walks the form's controls recursively to refill the arrays and hands CurPosition to DBCom.
' Before opening, creating or closing, continue_AfterDataCheck compares the form with the arrays
' and may ask the user to save or cancel.
Imports MyDBCom
Imports SteuerelementeVerwalten
Imports SteuerelementeIdentifizieren

Public Class PositionenVerwaltenClass
    Inherits PositionenVerwaltenOberklasse


    ''' <summary>
    ''' Shared by every instance, so there is one active position for the whole program. Every loop
    ''' here uses the arrays from index 1 up to UBound.
    ''' </summary>
    Public Shared CurPosition As StructurenDefinieren.SructurenDefInterface.PrivatePositionDataSet

    Private debug As Boolean = False


    'Ist ein Projekt mit mehreren Positionen geladen, werden diese in den StrukturBaum geladen
    Public Sub ProjektStrukturLesen(ByRef frmSTRUCTURE As frm_Structure)
        Dim SqlString As String
        Dim PosTabReader As DataTable
        Dim PosRow As DataRow

        ' Every row of Tab_ProjektVerwaltung in the project database becomes a tree node. The
        ' False passed here differs from HandlePositionOfSimpleStructure, which passes True for
        ' its freshly created position.
        SqlString = "SELECT * FROM Tab_ProjektVerwaltung"
        PosTabReader = DBCommands.getDataTableFromDB(SqlString, DBCom.ConProjectDB)

        For Each PosRow In PosTabReader.Rows
            ProjektTreeVerwaltenClass.add_PositionIntoTree(PosRow, False, frmSTRUCTURE)
        Next

        ' For this FIRM value, rows of an additional table from the program database are added to
        ' the same tree after the project positions.
        If FIRM = "RENSAVIK" Then
            ' Aufbauten

            SqlString = "SELECT * FROM rensavikTab_Aufbauten"
            PosTabReader = DBCommands.getDataTableFromDB(SqlString, DBCom.ConProgrDB)

            For Each PosRow In PosTabReader.Rows
                ProjektTreeVerwaltenClass.add_PositionIntoTree(PosRow, False, frmSTRUCTURE)
            Next

        End If


        ' Only for this FIRM value is the module tree expanded completely after loading.
        If FIRM = "GALDETRA" Then
            frmSTRUCTURE.tree_Module.ExpandAll()
        End If


        ' The current calculation module reference is cleared once the tree is built.
        ModulInitialisierenClass.CurCalModul = Nothing

    End Sub

    ''' <summary>
    ''' Creates the single implicit position "SinglePosition". It fills the properties, inserts rows
    ''' into both project tables and loads the module if none is active. It then resets the text
    ''' boxes to their defaults, saves, and reads the new row back to add it to the tree.
    ''' </summary>
    Public Overrides Sub HandlePositionOfSimpleStructure(ByRef frmMainMDI As frm_MainMDI, ByRef frmSTRUCTURE As frm_Structure, ByRef frmPosVerwaltung As frm_PositionVerwaltung)
        CurPosition.CurPosProperties.PositionName = "SinglePosition"
        CurPosition.CurPosProperties.ModulIndex = SingleModulKey
        CurPosition.CurPosProperties.Description = ""
        CurPosition.CurPosProperties.StatusBerechnung = 0
        CurPosition.CurPosProperties.StatusNachweis = 0
        CurPosition.CurPosProperties.ErgebnisText = ""


        ' Both project tables get a row holding only PositionName before SavePosition below writes
        ' the position's data through DBCom.
        DBCommands.AddTableRow("PositionName", "SinglePosition", "Tab_ProjektVerwaltung", DBCom.ConProjectDB)
        DBCommands.AddTableRow("PositionName", "SinglePosition", "Tab_PosDaten", DBCom.ConProjectDB)

        ' The module is initialized only when no module key is set; otherwise the already loaded
        ' module form is reused.
        If ModulInitialisierenClass.CurCalModul.Key = "" Then
            ModulInitialisierenObj.ModulInitialisieren(CurPosition.CurPosProperties.ModulIndex, frmPosVerwaltung, frmMainMDI, frmSTRUCTURE)
        End If


        ' Defaults are applied before SavePosition, so the arrays written to DBCom hold the
        ' module's default values rather than leftovers from an earlier position.
        ModulInitialisierenObj.set_MyTextBoxeOnDefault()
        ModulInitialisierenObj.Set_FirstPanelOfCalModul()


        SavePosition()



        Dim mytable As DataTable

        ' The row is looked up by the fixed name just inserted; Rows(0) requires that insert to
        ' have produced a row.
        mytable = DBCommands.getDataTableFromDB("SELECT * FROM Tab_ProjektVerwaltung WHERE PositionName='" & CurPosition.CurPosProperties.PositionName & "';", DBCom.ConProjectDB)

        ProjektTreeVerwaltenClass.add_PositionIntoTree(mytable.Rows(0), True, frmSTRUCTURE)


        frmMainMDI.set_ProgramName()

    End Sub


    ''' <summary>
    ''' Nothing is created when the data check returns False (the user cancelled, or a required
    ''' project save-as was aborted). Otherwise the base overload creates the position and the main
    ''' form's program name is refreshed.
    ''' </summary>
    Public Overloads Sub PositionNeu(ByRef frmMainMDI As frm_MainMDI, ByRef frmSTRUCTURE As frm_Structure, ByRef frmPosVerwaltung As frm_PositionVerwaltung, ProjekteVerwaltenManagerObj As ProjekteUndPositionenVerwaltenManager)
        'Hier können vorher noch Daten geprüft und abgefragt werden
        If continue_AfterDataCheck(ProjekteVerwaltenManagerObj) = False Then Exit Sub



        'Hier kann nun die Position erzeugt werden

        PositionNeu(frmMainMDI, frmSTRUCTURE, frmPosVerwaltung)
        frmMainMDI.set_ProgramName()

    End Sub


    ''' <summary>
    ''' The order matters here. First the optional unsaved-data check, then the position's
    ''' properties and arrays are loaded from the database, then the matching module is made active,
    ''' and only then are the arrays pushed into that module's controls.
    ''' </summary>
    Public Overloads Sub PositionOeffnen(ByVal SelectedPosition As PrivateClassPositionenVerwalten, ByRef frmMainMDI As frm_MainMDI, ByRef frmSTRUCTURE As frm_Structure, ByRef frmPosVerwaltung As frm_PositionVerwaltung, ProjekteVerwaltenManagerObj As ProjekteUndPositionenVerwaltenManager, Optional DataCheck As Boolean = True)
        If DataCheck = True Then
            If continue_AfterDataCheck(ProjekteVerwaltenManagerObj) = False Then Exit Sub
        End If

        frmMainMDI.Cursor = Cursors.WaitCursor
        set_CurPositionToVariable(SelectedPosition)


        ' A position from a different module closes the loaded module (when a key exists) and
        ' initializes the position's own module. With the same module, the form is kept and only
        ' its first panel is reactivated.
        If ModulInitialisierenClass.CurCalModul.Key <> CurPosition.CurPosProperties.ModulIndex Then

            If Not IsNothing(ModulInitialisierenClass.CurCalModul.Key) Then
                ModulInitialisierenObj.AktuellesBerechnungsModulSchliessen()
            End If

            ModulInitialisierenObj.ModulInitialisieren(CurPosition.CurPosProperties.ModulIndex, frmPosVerwaltung, frmMainMDI, frmSTRUCTURE)
        Else
            ModulInitialisierenObj.Set_FirstPanelOfCalModul()
        End If


        ' This must follow module initialization because it reads the active module's control
        ' table name and form.
        set_PositionDataSet()

        PositionOeffnen(SelectedPosition, frmMainMDI, frmSTRUCTURE, frmPosVerwaltung, True)
        frmMainMDI.set_ProgramName()

    End Sub

    Public Overrides Sub PositionSpeichern()
        SavePosition()
    End Sub

    ''' <summary>
    ''' The base class does the save-as; afterwards the program name shown by the main form is
    ''' updated.
    ''' </summary>
    Public Sub PositionSpeichernUnter(ByRef frmMainMDI As frm_MainMDI, ByRef frmPosVerwaltung As frm_PositionVerwaltung)
        MyBase.PositionSpeichernUnter(frmMainMDI, frmPosVerwaltung)
        frmMainMDI.set_ProgramName()
    End Sub

    Public Sub PositionUmbenennen()

        ' Diese Funktion wird nicht mehr benötigt

    End Sub

    ''' <summary>
    ''' Message 1004 asks for confirmation with the position name. Only Cancel aborts; any other
    ''' answer deletes the position's rows from both project tables and then lets the base class
    ''' remove it.
    ''' </summary>
    Public Sub PositionLoeschen(ByVal SelectedPosition As PrivateClassPositionenVerwalten, ByRef frmSTRUCTURE As frm_Structure)
        Dim dialog_result As DialogResult

        dialog_result = MBox.ShowMyMessage(1004, SelectedPosition.Name)

        If dialog_result = DialogResult.Cancel Then Exit Sub

        DBCommands.DelTableRow("PositionName", SelectedPosition.Name, "Tab_ProjektVerwaltung", DBCom.ConProjectDB)
        DBCommands.DelTableRow("PositionName", SelectedPosition.Name, "Tab_PosDaten", DBCom.ConProjectDB)


        MyBase.PositionLoeschen(SelectedPosition, frmSTRUCTURE)
    End Sub

    Public Overloads Sub PositionSchliessen(ByRef frmMainMDI As frm_MainMDI, ByRef frmSTRUCTURE As frm_Structure, ByRef frmPosVerwaltung As frm_PositionVerwaltung, ProjekteVerwaltenManagerObj As ProjekteUndPositionenVerwaltenManager, Optional DataCheck As Boolean = True)
        'Hier können vorher noch Daten geprüft und abgefragt werden

        If DataCheck = True Then
            If continue_AfterDataCheck(ProjekteVerwaltenManagerObj) = False Then Exit Sub
        End If


        ' The module form is disposed and then the reference is cleared. Later IsNothing checks on
        ' CurForm, in get_PositionDataSet and check_IfTextboxValueHaveChanged, then skip all form
        ' work.
        If Not IsNothing(ModulInitialisierenClass.CurCalModul.CurForm) Then
            ModulInitialisierenClass.CurCalModul.CurForm.Dispose()
        End If

        If Not IsNothing(ModulInitialisierenClass.CurCalModul) Then
            ModulInitialisierenClass.CurCalModul.CurForm = Nothing
            ModulInitialisierenClass.CurCalModul.Key = ""
            ModulInitialisierenClass.CurCalModul.TabName_Controls = ""
            ModulInitialisierenClass.CurCalModul.TabName_Labels = ""
        End If

        ' The arrays and properties are emptied before the base close runs. An empty PositionName
        ' makes a later continue_AfterDataCheck return True without prompting.
        set_PositionDataToNULL()

        If Not IsNothing(CurPosition.CurPosProperties) Then
            With CurPosition.CurPosProperties
                .PositionName = ""
                .Description = ""
                .ModulIndex = ""
                .StatusBerechnung = 0
                .StatusNachweis = 0
                .ErgebnisText = ""
            End With
        End If

        PositionSchliessen(frmMainMDI, frmSTRUCTURE, frmPosVerwaltung, DataCheck)

        frmMainMDI.set_ProgramName()


    End Sub

    ''' <summary>
    ''' Refreshes the arrays from the form, then assigns the whole CurPosition to the two DBCom
    ''' properties, one for each project table.
    ''' </summary>
    Public Overrides Sub SavePosition()

        get_PositionDataSet()

        DBCom.DataIntoProjektverwaltung = CurPosition
        DBCom.DataIntoPositionen = CurPosition

    End Sub

    ''' <summary>
    ''' Every slot is blanked first. A slot whose text box is not on the form is therefore saved as
    ''' empty instead of keeping the previous position's value.
    ''' </summary>
    Protected Overrides Sub get_PositionDataSet()
        Dim i As Integer
        Dim CurCon As Control

        'LÖschen des alten Datasets
        For i = 1 To UBound(CurPosition.T10)
            CurPosition.T10(i) = ""
        Next

        For i = 1 To UBound(CurPosition.T50)
            CurPosition.T50(i) = ""
        Next

        For i = 1 To UBound(CurPosition.MEMO)
            CurPosition.MEMO(i) = ""
        Next


        'Zuweisen der einzelnen Werte
        If Not IsNothing(ModulInitialisierenClass.CurCalModul.CurForm) Then
            ' Only top-level controls are iterated here; set_ValueToVariable descends into nested
            ' containers itself.
            For Each CurCon In ModulInitialisierenClass.CurCalModul.CurForm.Controls
                set_ValueToVariable(CurCon)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Performs the same blanking as get_PositionDataSet, but reads nothing from the form; used
    ''' when a position is closed.
    ''' </summary>
    Protected Overrides Sub set_PositionDataToNULL()
        Dim i As Integer

        'LÖschen des alten Datasets
        For i = 1 To UBound(CurPosition.T10)
            CurPosition.T10(i) = ""
        Next

        For i = 1 To UBound(CurPosition.T50)
            CurPosition.T50(i) = ""
        Next

        For i = 1 To UBound(CurPosition.MEMO)
            CurPosition.MEMO(i) = ""
        Next

    End Sub

    ''' <summary>
    ''' The text box's Linked value encodes the target. Its first three characters pick the array
    ''' and its last two characters give the index. For example, "T10-03" yields LinkTyp "T10" and
    ''' value 3, so the text goes to T10(3).
    ''' </summary>
    Protected Overrides Sub set_ValueToVariable(ByVal CurCon As Control)

        Dim value As Integer
        Dim MyTextbox As MyControls.MyTextBox
        Dim LinkTyp As String
        Dim CurChildCon As Control


        ' A nonzero Controls.Count converts to True. Children are processed first, so text boxes
        ' inside panels or group boxes are reached at any depth.
        If CurCon.Controls.Count Then
            For Each CurChildCon In CurCon.Controls
                set_ValueToVariable(CurChildCon)
            Next
        End If



        If TypeOf CurCon Is MyControls.MyTextBox Then
            MyTextbox = CType(CurCon, MyControls.MyTextBox)

            If MyTextbox.Linked <> "" Then
                value = CInt(Strings.Right(MyTextbox.Linked, 2))
                LinkTyp = Strings.Left(MyTextbox.Linked, 3)

                Select Case LinkTyp

                    Case "T10"
                        ' Strings.Right keeps only the last 10 characters, so "ABCDEFGHIJKL" is
                        ' stored as "CDEFGHIJKL". T50 keeps the last 50, and MEMO keeps the whole
                        ' text.
                        CurPosition.T10(value) = Strings.Right(MyTextbox.Text, 10)
                    Case "T50"
                        CurPosition.T50(value) = Strings.Right(MyTextbox.Text, 50)
                    Case "MEM"
                        CurPosition.MEMO(value) = MyTextbox.Text
                End Select

            End If
        End If


    End Sub

    Protected Overrides Sub set_PositionDataSet()
        Dim CurData As DataTable
        Dim CurRow As DataRow
        Dim CurCon As Control
        Dim MyTextbox As MyControls.MyTextBox
        Dim CurIndex As Integer

        Dim SqlString As String

        ' The module's control table, read from the program database and sorted by Linked, drives
        ' the loop. Each ControlName is resolved on the module form, and only MyTextBox controls
        ' with a Linked value are filled.
        SqlString = "SELECT * FROM " & ModulInitialisierenClass.CurCalModul.TabName_Controls & " ORDER BY Linked"
        CurData = DBCommands.getDataTableFromDB(SqlString, DBCom.ConProgrDB)

        For Each CurRow In CurData.Rows 'für jedes Feld des Moduls
            CurCon = SteuerelementIdentifizierenClass.Get_Control(ModulInitialisierenClass.CurCalModul.CurForm, CStr(CurRow("ControlName")))

            If TypeOf CurCon Is MyControls.MyTextBox Then   ' nicht jedes Control muß ausgefüllt sein

                MyTextbox = CType(CurCon, MyControls.MyTextBox)

                If MyTextbox.Linked <> "" Then
                    CurIndex = CInt(Microsoft.VisualBasic.Strings.Right(MyTextbox.Linked, 2))       'Variable für den Index der Statikdaten
                    Select Case Microsoft.VisualBasic.Left(MyTextbox.Linked, 3)
                        Case "T10"
                            ' For EINGABE_PARA inputs, ValueForControl is given the stored value
                            ' before the text is set.
                            If MyTextbox.InputTyp = EINGABE_PARA Then
                                ValueForControl.set_ValueToSearchedControl(MyTextbox, CurPosition.T10(CurIndex), ModulInitialisierenClass.CurCalModul)
                            End If

                            ' If the text already equals the stored value, it is first switched to
                            ' a different value: "0" when empty, "" otherwise. The final
                            ' assignment therefore always changes the text, and handlers bound to
                            ' text changes run. For example, stored "" and text "" goes "0" then
                            ' "".
                            If CType(MyTextbox, System.Windows.Forms.TextBox).Text = CurPosition.T10(CurIndex) Then
                                If CType(MyTextbox, System.Windows.Forms.TextBox).Text = "" Then
                                    CType(MyTextbox, System.Windows.Forms.TextBox).Text = "0"
                                Else
                                    CType(MyTextbox, System.Windows.Forms.TextBox).Text = ""
                                End If

                            End If
                            CType(MyTextbox, System.Windows.Forms.TextBox).Text = CurPosition.T10(CurIndex)
                        Case "T50"
                            If MyTextbox.InputTyp = EINGABE_PARA Then
                                ValueForControl.set_ValueToSearchedControl(MyTextbox, CurPosition.T50(CurIndex), ModulInitialisierenClass.CurCalModul)
                            End If

                            If CType(MyTextbox, System.Windows.Forms.TextBox).Text = CurPosition.T50(CurIndex) Then
                                If CType(MyTextbox, System.Windows.Forms.TextBox).Text = "" Then
                                    CType(MyTextbox, System.Windows.Forms.TextBox).Text = "0"
                                Else
                                    CType(MyTextbox, System.Windows.Forms.TextBox).Text = ""
                                End If

                            End If

                            CType(MyTextbox, System.Windows.Forms.TextBox).Text = CurPosition.T50(CurIndex)
                        ' MEMO values follow the same pattern as T10 and T50, but are written in
                        ' full.
                        Case "MEM"
                            If MyTextbox.InputTyp = EINGABE_PARA Then
                                ValueForControl.set_ValueToSearchedControl(MyTextbox, CurPosition.MEMO(CurIndex), ModulInitialisierenClass.CurCalModul)
                            End If

                            If CType(MyTextbox, System.Windows.Forms.TextBox).Text = CurPosition.MEMO(CurIndex) Then
                                If CType(MyTextbox, System.Windows.Forms.TextBox).Text = "" Then
                                    CType(MyTextbox, System.Windows.Forms.TextBox).Text = "0"
                                Else
                                    CType(MyTextbox, System.Windows.Forms.TextBox).Text = ""
                                End If

                            End If
                            CType(MyTextbox, System.Windows.Forms.TextBox).Text = CurPosition.MEMO(CurIndex)

                    End Select
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Returns True without asking when no module is set or no position is open. Otherwise, if any
    ''' linked text differs from the arrays, message 1002 offers Yes (save and continue), No
    ''' (continue without saving) or Cancel (abort). Any other result falls through to True.
    ''' </summary>
    Public Overrides Function continue_AfterDataCheck(ProjekteVerwaltenManagerObj As ProjekteUndPositionenVerwaltenManager) As Boolean
        Dim dialog_result As DialogResult

        If IsNothing(ModulInitialisierenClass.CurCalModul) Or CurPosition.CurPosProperties.PositionName = "" Then Return True


        If check_IfTextboxValueHaveChanged() = True Then
            dialog_result = MBox.ShowMyMessage(1002)

            Select Case dialog_result

                Case DialogResult.Yes
                    ' An unnamed project is first saved through save-as. If the name is still
                    ' empty afterwards, the user aborted, so False stops the calling action
                    ' without saving the position.
                    If ProjekteVerwaltenOberklasse.CurProject.ProjectName = "" Then
                        ProjekteVerwaltenManagerObj.ProjektSpeichernUnter(False)

                        If Not ProjekteVerwaltenOberklasse.CurProject.ProjectName = "" Then
                            'Position speichern
                            SavePosition()
                        Else
                            Return False
                        End If

                    Else
                        SavePosition()
                    End If

                    Return True

                Case DialogResult.No
                    'Position nicht speichern
                    Return True

                Case DialogResult.Cancel
                    'Kein speichern, Aktion abbrechen
                    Return False

            End Select

        End If

        Return True

    End Function

    ''' <summary>
    ''' Stops at the first differing control; without a module form it reports no change.
    ''' </summary>
    Protected Overrides Function check_IfTextboxValueHaveChanged() As Boolean
        Dim CurCon As Control

        If Not IsNothing(ModulInitialisierenClass.CurCalModul.CurForm) Then
            For Each CurCon In ModulInitialisierenClass.CurCalModul.CurForm.Controls

                If compare_ValueWithVariable(CurCon) = True Then
                    Return True
                End If

            Next
        End If


        Return False

    End Function

    ''' <summary>
    ''' Applies the same truncation as set_ValueToVariable, so both sides are compared in stored
    ''' form. A 12-character T10 text counts as unchanged when its last 10 characters equal
    ''' T10(value). Nested controls are checked before the control itself.
    ''' </summary>
    Protected Overrides Function compare_ValueWithVariable(ByVal CurCon As Control) As Boolean
        Dim value As Integer
        Dim MyTextbox As MyControls.MyTextBox
        Dim LinkTyp As String
        Dim CurChildCon As Control

        If CurCon.Controls.Count Then
            For Each CurChildCon In CurCon.Controls

                If compare_ValueWithVariable(CurChildCon) = True Then
                    Return True
                End If

            Next
        End If


        If TypeOf CurCon Is MyControls.MyTextBox Then
            MyTextbox = CType(CurCon, MyControls.MyTextBox)

            If MyTextbox.Linked <> "" Then
                value = CInt(Strings.Right(MyTextbox.Linked, 2))
                LinkTyp = Strings.Left(MyTextbox.Linked, 3)


                Select Case LinkTyp

                    Case "T10"

                        If CurPosition.T10(value) <> Strings.Right(MyTextbox.Text, 10) Then
                            Return True
                        End If

                    Case "T50"
                        If CurPosition.T50(value) <> Strings.Right(MyTextbox.Text, 50) Then
                            Return True
                        End If
                    Case "MEM"
                        If CurPosition.MEMO(value) <> MyTextbox.Text Then
                            Return True
                        End If

                End Select

            End If
        End If

        Return False


    End Function

    ''' <summary>
    ''' Copies the selected position's properties, then loads its Tab_PosDaten row into the arrays.
    ''' </summary>
    Protected Overrides Sub set_CurPositionToVariable(ByVal SelectedPosition As PrivateClassPositionenVerwalten)

        CurPosition.CurPosProperties.PositionName = SelectedPosition.Name
        CurPosition.CurPosProperties.Description = SelectedPosition.Description
        CurPosition.CurPosProperties.ModulIndex = SelectedPosition.ModulIndex
        CurPosition.CurPosProperties.StatusBerechnung = SelectedPosition.StatusBerechnung
        CurPosition.CurPosProperties.StatusNachweis = SelectedPosition.StatusNachweis
        CurPosition.CurPosProperties.ErgebnisText = SelectedPosition.ErgebnisText


        Dim datRow As DataTable
        Dim i As Integer

        ' Single quotes in the name are doubled so the SQL literal stays intact. Rows(0) below
        ' requires a row for this name.
        datRow = DBCommands.getDataTableFromDB("SELECT * FROM Tab_PosDaten WHERE PositionName='" & Replace(CurPosition.CurPosProperties.PositionName, "'", "''") & "';", DBCom.ConProjectDB)


        ' Column names are the prefix plus a two-digit index, for example i = 3 gives "T10-03".
        ' DBNull values become "".
        For i = 1 To UBound(CurPosition.T10)
            CurPosition.T10(i) = CStr(IIf(IsDBNull(datRow.Rows(0).Item("T10-" & String.Format("{0:00}", i))), "", datRow.Rows(0).Item("T10-" & String.Format("{0:00}", i))))

        Next

        For i = 1 To UBound(CurPosition.T50)
            CurPosition.T50(i) = CStr(IIf(IsDBNull(datRow.Rows(0).Item("T50-" & String.Format("{0:00}", i))), "", datRow.Rows(0).Item("T50-" & String.Format("{0:00}", i))))
        Next

        For i = 1 To UBound(CurPosition.MEMO)
            CurPosition.MEMO(i) = CStr(IIf(IsDBNull(datRow.Rows(0).Item("MEM-" & String.Format("{0:00}", i))), "", datRow.Rows(0).Item("Mem-" & String.Format("{0:00}", i))))
        Next

    End Sub

End Class
