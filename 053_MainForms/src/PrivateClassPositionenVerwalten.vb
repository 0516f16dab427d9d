' Keeps the list of calculation items ("positions") for a project and routes project file handling
' between a database-backed handler and an XML-backed handler. PrivateClassPositionenVerwalten
' holds one item's name, description, two status codes, result text and module index, filled from
' a DataRow, an XML dataset object or a plain name/description pair. PositionenVerwaltenOberklasse
' keeps all such items in one shared ArrayList, looks them up by name, sets the menu and panel
' state for new, opened and closed items, and leaves saving and data checks to subclasses.
' ProjekteUndPositionenVerwaltenManager decides from the file extension and the main form's
' XMLDatenhaltung flag which project handler runs, and passes itself to the position manager so
' both see the same file state. Its properties must be set in order: both project handlers before
' frmMainMDI, and PositionenVerwaltenManagerObj before FilePath, because those setters forward
' values to them.
Imports System.Collections.CollectionBase
Imports StructurenDefinieren.SructurenDefInterface
Imports SteuerelementeVerwalten.ValueForControl
Imports SteuerelementeVerwalten.ValueMyTextBox
Imports AllgemeineRoutinendll.FirmenDefault
Imports AllgemeineRoutinendll.MathFunktions
Imports System.Math
Imports SteuerelementeVerwalten.EnableOfControls
Imports SteuerelementeVerwalten.TextChangedOfControls
Imports SteuerelementeVerwalten.ColorOfLabels
Imports SteuerelementeVerwalten.NumericOfControl
Imports ProjectTextDataReadWrite.DynamicConvert
Imports Constants_StatikGaldetraIxvano
Imports GlobaleVariablen.CalModulDescription


''' <summary>
''' Plain holder for one item's data; the three constructors differ only in where the values come
''' from, and every property simply reads or writes its backing field.
''' </summary>
Public Class PrivateClassPositionenVerwalten
    ''' <summary>
    ''' Stays True for items built from a DataRow or an XML dataset object; only the
    ''' name/description constructor sets it to False.
    ''' </summary>
    Dim IsPosition As Boolean = True
    Dim PosName As String
    Dim PosDescription As String
    Dim PosStatusBerechnung As Integer
    Dim PosStatusNachweis As Integer
    Dim PosErgebnisText As String
    Dim PosModulIndex As String

        Public Sub New(ByVal TableRow As DataRow)
            ' PositionName and both status columns are converted without a DBNull check, so the
            ' row must hold real values in them; CType on a DBNull value raises an exception.
            Me.PosName = CType(TableRow("PositionName"), String)
            ' IIf evaluates both branches before choosing, and a DBNull column yields an empty
            ' string, so Description, ErgebnisText and ModulIndex are never DBNull for rows loaded
            ' here.
            Me.PosDescription = CStr(IIf(IsDBNull(TableRow("PosBeschreibung")), "", TableRow("PosBeschreibung")))
            Me.PosStatusBerechnung = CType(TableRow("StatusBerechnung"), Integer)
            Me.PosStatusNachweis = CType(TableRow("StatusNachweis"), Integer)
            Me.PosErgebnisText = CStr(IIf(IsDBNull(TableRow("ErgebnisText")), "", TableRow("ErgebnisText")))
            Me.PosModulIndex = CStr(IIf(IsDBNull(TableRow("ModulIndex")), "", TableRow("ModulIndex")))
        End Sub

        ''' <summary>
        ''' Builds a non-position entry from a name and description only; both status fields stay at
        ''' 0 and the text fields stay Nothing.
        ''' </summary>
        Public Sub New(ByVal ItemName As String, ByVal ItemDescription As String)
            IsPosition = False
            PosName = ItemName
            PosDescription = ItemDescription
        End Sub

        ''' <summary>
        ''' Reads every value from CurPosProperties of the given XML dataset object, so that object
        ''' and its CurPosProperties must not be Nothing.
        ''' </summary>
        Public Sub New(ByVal privPosDataSetObj As PrivatePositionDataSetForXml)
            Me.PosName = privPosDataSetObj.CurPosProperties.PositionName
            ' A Nothing description becomes an empty string, matching the DataRow constructor, so
            ' callers comparing text see "" instead of Nothing from either source.
            Me.PosDescription = CStr(IIf(privPosDataSetObj.CurPosProperties.Description Is Nothing, "", privPosDataSetObj.CurPosProperties.Description))
            Me.PosStatusBerechnung = privPosDataSetObj.CurPosProperties.StatusBerechnung
            Me.PosStatusNachweis = privPosDataSetObj.CurPosProperties.StatusNachweis
            Me.PosErgebnisText = CStr(IIf(privPosDataSetObj.CurPosProperties.ErgebnisText Is Nothing, "", privPosDataSetObj.CurPosProperties.ErgebnisText))
            Me.PosModulIndex = CStr(IIf(privPosDataSetObj.CurPosProperties.ModulIndex Is Nothing, "", privPosDataSetObj.CurPosProperties.ModulIndex))
        End Sub

        ''' <summary>
        ''' Only calls Finalize on this object; it does not take the item out of PositionenCol,
        ''' which PositionLoeschen does separately through delete_PositionByName before calling
        ''' this.
        ''' </summary>
        Public Sub Remove()
            Me.Finalize()
        End Sub

        Public Property Name() As String
            Get
                Return PosName
            End Get
            Set(ByVal Value As String)
                PosName = Value
            End Set
        End Property

        Public Property Description() As String
            Get
                Return PosDescription
            End Get
            Set(ByVal Value As String)
                PosDescription = Value
            End Set
        End Property

        Public Property StatusBerechnung() As Integer
            Get
                Return PosStatusBerechnung
            End Get
            Set(ByVal Value As Integer)
                PosStatusBerechnung = Value
            End Set
        End Property

        Public Property StatusNachweis() As Integer
            Get
                Return PosStatusNachweis
            End Get
            Set(ByVal Value As Integer)
                PosStatusNachweis = Value
            End Set
        End Property

        Public Property ErgebnisText() As String
            Get
                Return PosErgebnisText
            End Get
            Set(ByVal Value As String)
                PosErgebnisText = Value
            End Set
        End Property

        Public Property ModulIndex() As String
            Get
                Return PosModulIndex
            End Get
            Set(ByVal Value As String)
                PosModulIndex = Value
            End Set
        End Property


    End Class

    ''' <summary>
    ''' Abstract base for position managers: shared item list and lookups, fixed UI steps for new,
    ''' open, save-as, delete and close, and abstract hooks each subclass fills for loading, saving
    ''' and checking data.
    ''' </summary>
    Public MustInherit Class PositionenVerwaltenOberklasse
        ' Datenbankverbindung 
        Protected _DBCom As MyDBCom.DBCommands

        ''' <summary>
        ''' Copied from DBCom.FIRM whenever DBCom is assigned; every firm-specific branch below
        ''' reads it through FIRM.
        ''' </summary>
        Protected _FIRM As String

        Protected _MBox As MyMsgBox.ClassMyMsgBox

        ''' <summary>
        ''' The manager class builds a file-dialog key from the last two characters of this key on a
        ''' ProjekteVerwaltenClass object, which has its own SingleModulKey.
        ''' </summary>
        Protected _SingleModulKey As String

        Protected _ModulInitialisierenObj As ModulInitialisierenClass

        ' Werte die von der Eingabemaske reinkommen 
        Protected _EINGABE_PARA As Integer


        ''' <summary>
        ''' Calculation status codes 0 to 2.
        ''' </summary>
        Public Const NICHT_BERECHNET As Integer = 0
        Public Const AKTUALISIERUNG_ERFORDERLICH As Integer = 1
        Public Const BERECHNET As Integer = 2

        ''' <summary>
        ''' Proof status codes 0 to 3.
        ''' </summary>
        Public Const NICHT_NACHGEWIESEN As Integer = 0
        Public Const GEBRAUCHSTAUGLICHKEIT_NICHT_NACHGEWIESEN As Integer = 1
        Public Const TRAGFAEHIGKEIT_NICHT_NACHGEWIESEN As Integer = 2
        Public Const NACHWEISE_EINGEHALTEN As Integer = 3

        ''' <summary>
        ''' Shared by every instance and subclass, so all managers see one list of
        ''' PrivateClassPositionenVerwalten objects; the name lookups below search it in insertion
        ''' order.
        ''' </summary>
        Public Shared PositionenCol As New ArrayList()

#Region "Eigenschaften"
        Public Property DBCom() As MyDBCom.DBCommands
            Get
                Return _DBCom
            End Get
            Set(ByVal Value As MyDBCom.DBCommands)
                _DBCom = Value
                ' FIRM stays Nothing until DBCom is assigned, so DBCom must be set before any
                ' method that branches on FIRM runs.
                _FIRM = DBCom.FIRM

            End Set
        End Property

        Public ReadOnly Property FIRM() As String
            Get
                Return _FIRM
            End Get
        End Property

        Public Property MBox() As MyMsgBox.ClassMyMsgBox
            Get
                Return _MBox
            End Get
            Set(ByVal Value As MyMsgBox.ClassMyMsgBox)
                _MBox = Value
            End Set
        End Property

        ''' <summary> 
        '''  Kann z.B. _GALDETRA, _FAUSTFORMEL, _SONDER sein 
        ''' </summary> 
        Public Property SingleModulKey() As String
            Get
                Return _SingleModulKey
            End Get
            Set(ByVal Value As String)
                _SingleModulKey = Value
            End Set
        End Property

        Public Property EINGABE_PARA() As Integer
            Get
                Return _EINGABE_PARA
            End Get
            Set(ByVal Value As Integer)
                _EINGABE_PARA = Value
            End Set
        End Property

        Public Property ModulInitialisierenObj() As ModulInitialisierenClass
            Get
                Return _ModulInitialisierenObj
            End Get
            Set(ByVal Value As ModulInitialisierenClass)
                _ModulInitialisierenObj = Value
            End Set
        End Property

#End Region

        ''' <summary>
        ''' Removes only the first item whose Name equals the search text; if none matches the list
        ''' is left unchanged.
        ''' </summary>
        Public Shared Sub delete_PositionByName(ByVal SearchedPosition As String)
            Dim Position As PrivateClassPositionenVerwalten

            With PositionenCol
                For i As Integer = 1 To .Count
                    ' The loop counts from 1 while ArrayList is zero-based, hence i - 1 for both
                    ' reading and removing.
                    Position = .Item(i - 1)
                    If Position.Name = SearchedPosition Then
                        PositionenCol.RemoveAt(i - 1)
                        ' Leaving right after RemoveAt keeps the loop from reading indexes that
                        ' shifted down by one after the removal.
                        Exit For
                    End If
                Next i
            End With

        End Sub

        ''' <summary>
        ''' Returns the first item whose Name equals the search text; if none matches the loop ends
        ''' and the function returns Nothing, so callers must check the result.
        ''' </summary>
        Public Shared Function get_PositionByName(ByVal SearchedPosition As String) As PrivateClassPositionenVerwalten

            For Each Position As PrivateClassPositionenVerwalten In PositionenCol
                If Position.Name = SearchedPosition Then
                    Return Position
                End If
            Next

        End Function

        ''' <summary>
        ''' Compares with ignoreCase True, so "Pos1" and "POS1" count as the same name here, while
        ''' get_PositionByName and delete_PositionByName compare with the plain = operator.
        ''' </summary>
        Public Shared Function check_IfPositionNameAlreadyExist(ByVal NewPosName As String) As Boolean
            For Each currentPositon As PrivateClassPositionenVerwalten In PositionenCol
                If String.Compare(currentPositon.Name, NewPosName, True) = 0 Then
                    Return True
                End If
            Next
            Return False
        End Function

        ''' <summary>
        ''' Walks the form's top-level controls; every MyTextBox is reset to its DefaultValue, and
        ''' any other control that has children is handed to SubAllMyTextBoxesReset to reach nested
        ''' boxes.
        ''' </summary>
        Public Shared Sub AllMyTextBoxesReset(ByVal CurForm As Form)
            Dim CurControl As Control
            Dim CurTextBox As MyControls.MyTextBox

            For Each CurControl In CurForm.Controls

                If TypeOf CurControl Is MyControls.MyTextBox Then
                    CurTextBox = CType(CurControl, MyControls.MyTextBox)
                    ' Calculation-type boxes also push their default into the current calculation
                    ' module, so the module's stored value matches the reset box.
                    If CurTextBox.InputTyp = MyInputTypes.INPUT_CALC Then
                        set_ValueToSearchedControl(CurTextBox, CurTextBox.DefaultValue, ModulInitialisierenClass.CurCalModul)
                    End If

                    ' Zweiter Test, ob das Textfeld auf Default steht (nur nötig für TextChanged Event 
                    ' da dort immer ein Sub TextChanged ausgelöst wird 
                    If CurTextBox.Text = CurTextBox.DefaultValue Then
                        ' Example: with default "5" and text "5", the text goes to "" and back to
                        ' "5"; with default "" it goes to "0" and back to "", so the final
                        ' assignment always changes the text.
                        If CurTextBox.Text = "" Then
                            CurTextBox.Text = "0"
                        Else
                            CurTextBox.Text = ""
                        End If
                    End If

                    CurTextBox.Text = CurTextBox.DefaultValue
                Else
                    ' Only containers with children need the recursive walk; controls without
                    ' children are skipped.
                    If CurControl.Controls.Count <> 0 Then
                        SubAllMyTextBoxesReset(CurControl)
                    End If
                End If
            Next

        End Sub

        ''' <summary>
        ''' Same reset as AllMyTextBoxesReset for one container's children, calling itself for
        ''' nested containers so boxes at any depth are reached.
        ''' </summary>
        Private Shared Sub SubAllMyTextBoxesReset(ByVal MyControl As Control)
            Dim CurControl As Control
            Dim CurTextBox As MyControls.MyTextBox
            For Each CurControl In MyControl.Controls
                If TypeOf CurControl Is MyControls.MyTextBox Then
                    CurTextBox = CType(CurControl, MyControls.MyTextBox)
                    If CurTextBox.InputTyp = MyInputTypes.INPUT_CALC Then set_ValueToSearchedControl(CurTextBox, CurTextBox.DefaultValue, ModulInitialisierenClass.CurCalModul)

                    'Zweiter Test, ob das Textfeld auf Default steht (nur nötig für TextChanged Event 
                    ' da dort immer ein Sub TextChanged aufgelöst wird  
                    If CurTextBox.Text = CurTextBox.DefaultValue Then
                        If CurTextBox.Text = "" Then
                            CurTextBox.Text = "0"
                        Else
                            CurTextBox.Text = ""
                        End If
                    End If

                    CurTextBox.Text = CurTextBox.DefaultValue
                Else
                    If CurControl.Controls.Count <> 0 Then
                        SubAllMyTextBoxesReset(CurControl)
                    End If
                End If

            Next
        End Sub

        ''' <summary>
        ''' Hooks each subclass must fill; the fixed steps below only change menus, panels and the
        ''' shared list, leaving loading, saving and data checks to these.
        ''' </summary>
        Public MustOverride Sub HandlePositionOfSimpleStructure(ByRef frmMainMDI As frm_MainMDI, _
                                                    ByRef frmSTRUCTURE As frm_Structure, _
                                                    ByRef frmPosVerwaltung As frm_PositionVerwaltung)
        ' Abschnitt der frei gestaltet werden muss 
        Public MustOverride Sub PositionSpeichern()
        Public MustOverride Sub SavePosition()
        Protected MustOverride Sub get_PositionDataSet() ' pub->prot
        Protected MustOverride Sub set_PositionDataToNULL() 'pub->prot
        Protected MustOverride Sub set_ValueToVariable(ByVal CurCon As Control) 'pub->prot
        Protected MustOverride Sub set_PositionDataSet() 'pub->prot
        ''' <summary>
        ''' The manager class calls this before opening a project and stops when it returns False.
        ''' </summary>
        Public MustOverride Function continue_AfterDataCheck(ByVal ProjekteVerwaltenManagerObj As ProjekteUndPositionenVerwaltenManager) As Boolean
        Protected MustOverride Function check_IfTextboxValueHaveChanged() As Boolean ' pub->prot
        Protected MustOverride Function compare_ValueWithVariable(ByVal CurCon As Control) As Boolean ' pub->prot
        Protected MustOverride Sub set_CurPositionToVariable(ByVal SelectedPosition As PrivateClassPositionenVerwalten)  'pub->prot

        ' Abschnitt der fest vorgegeben ist 
        Public Sub ProjektStrukturLesen(ByRef frmSTRUCTURE As frm_Structure)
            If FIRM = "GALDETRA" Then
                frmSTRUCTURE.tree_Module.ExpandAll()
            End If

            ModulInitialisierenClass.CurCalModul = Nothing
        End Sub

        Public Sub PositionNeu(ByRef frmMainMDI As frm_MainMDI, _
                               ByRef frmSTRUCTURE As frm_Structure, _
                               ByRef frmPosVerwaltung As frm_PositionVerwaltung)

            Dim result As System.Windows.Forms.DialogResult

            'Msgbox funktioniert leider nicht, da sie im Sub Dialog_Neubefehl aufgerufen wird, das von dieser Funktion aus aufgerufen wird

            result = ModulInitialisierenObj.DialogInitialisieren("Dialog03", _
                                                                 frmPosVerwaltung, _
                                                                 frmMainMDI)
            If result = DialogResult.Cancel Then Return

            ' Only GALDETRA switches to the item panel and hides the selection and structure panels.
            If FIRM = "GALDETRA" Then
                'Panel1 Position
                frmMainMDI.MainMDI_Panel1.Visible = True
                'Panel2 StructureAuswahl
                frmMainMDI.MainMDI_Panel2.Visible = False
                'Panel3 Struktur
                frmMainMDI.MainMDI_Panel3.Visible = False
                ModulInitialisierenObj.Set_FirstPanelOfCalModul()
            End If

            ' Enable- /Disable-funktionen der Menüpunkte des Hauptmenus können nicht vollständig 
            ' in eine Funktion ausgelagert werden 
            frmMainMDI.MenuItem_0203.Enabled = True
            frmMainMDI.MenuItem_0204.Enabled = True
            frmMainMDI.MenuItem_0205.Enabled = False
            frmMainMDI.MenuItem_0206.Enabled = False

            frmSTRUCTURE.MenuItem03.Enabled = False 'Position speichern
            frmSTRUCTURE.MenuItem04.Enabled = False 'Position schließen

            frmMainMDI.MenuItem_0207.Enabled = True ' Modul durchführen
            If FIRM = "GALDETRA" Then frmMainMDI.MenuItem_0200_A.Enabled = True ' Bauteil laden
            frmMainMDI.btn_MainMenu0203.Enabled = True 'Position speichern
            frmMainMDI.btn_MainMenu0204.Enabled = True 'Position schließen
            frmMainMDI.btn_MainMenu0205.Enabled = False 'Position schließen
            frmMainMDI.btn_MainMenu0207.Enabled = True ' Modul durchführen

            frmMainMDI.MenuItem_0100.Enabled = True ' Position neu
            frmMainMDI.MenuItem_0503.Enabled = False 'Grundeingabefelder füllen
            frmMainMDI.MenuItem_0505.Enabled = False 'Modul neu Berechnen

        End Sub

        ''' <summary>
        ''' Applies the same panel and menu state as PositionNeu without showing a dialog, and also
        ''' resets the main form's cursor to the default.
        ''' </summary>
        Public Sub PositionOeffnen(ByVal SelectedPosition As PrivateClassPositionenVerwalten, _
                                   ByRef frmMainMDI As frm_MainMDI, _
                                   ByRef frmSTRUCTURE As frm_Structure, _
                                   ByRef frmPosVerwaltung As frm_PositionVerwaltung, _
                                   Optional ByVal DataCheck As Boolean = True)

            If FIRM = "GALDETRA" Then
                frmMainMDI.MainMDI_Panel1.Visible = True
                frmMainMDI.MainMDI_Panel2.Visible = False
                frmMainMDI.MainMDI_Panel3.Visible = False
                ModulInitialisierenObj.Set_FirstPanelOfCalModul()
            End If

            ' Enable- /Disable-funktionen der Menüpunkte des Hauptmenus können nicht vollständig 
            ' in eine Funktion ausgelagert werden 
            frmMainMDI.MenuItem_0203.Enabled = True
            frmMainMDI.MenuItem_0204.Enabled = True
            frmMainMDI.MenuItem_0205.Enabled = False
            frmMainMDI.MenuItem_0206.Enabled = False

            frmSTRUCTURE.MenuItem03.Enabled = False 'Position speichern
            frmSTRUCTURE.MenuItem04.Enabled = False 'Position schließen

            frmMainMDI.MenuItem_0207.Enabled = True ' Modul durchführen
            If FIRM = "GALDETRA" Then frmMainMDI.MenuItem_0200_A.Enabled = True ' Bauteil laden
            frmMainMDI.Cursor = System.Windows.Forms.Cursors.Default
            frmMainMDI.btn_MainMenu0203.Enabled = True 'Position speichern
            frmMainMDI.btn_MainMenu0204.Enabled = True 'Position schließen
            frmMainMDI.btn_MainMenu0205.Enabled = False 'Position schließen
            frmMainMDI.btn_MainMenu0207.Enabled = True ' Modul durchführen

            frmMainMDI.MenuItem_0100.Enabled = True ' Position neu
            frmMainMDI.MenuItem_0503.Enabled = False 'Grundeingabefelder füllen
            frmMainMDI.MenuItem_0505.Enabled = False 'Modul neu Berechnen

        End Sub

        Public Sub PositionSpeichernUnter(ByRef frmMainMDI As frm_MainMDI, _
                                          ByRef frmPosVerwaltung As frm_PositionVerwaltung)
            ' Shows the save-as dialog and ignores its DialogResult.
            ModulInitialisierenObj.DialogInitialisieren("Dialog05", _
                                                        frmPosVerwaltung, _
                                                        frmMainMDI)
        End Sub

        Public Sub PositionUmbenennen()
        End Sub

        ''' <summary>
        ''' Removes the selected tree node, moves the selection to its previous sibling or, for a
        ''' first child, its parent, then drops the item from the shared list by name; the tree must
        ''' have a selected node.
        ''' </summary>
        Public Sub PositionLoeschen(ByVal SelectedPosition As PrivateClassPositionenVerwalten, _
                                    ByRef frmSTRUCTURE As frm_Structure)

            Dim NewSelectedObject As TreeNode
            Dim SelectedNode As TreeNode

            SelectedNode = frmSTRUCTURE.tree_Module.SelectedNode

            ' Example: deleting the first child of a module selects the module; deleting the third
            ' child selects the second. A top-level first node has no parent, so the selection
            ' becomes Nothing.
            If SelectedNode.PrevNode Is Nothing Then
                NewSelectedObject = SelectedNode.Parent
            Else
                NewSelectedObject = SelectedNode.PrevNode
            End If

            ' The new target is chosen before Remove, because the node's PrevNode and Parent are
            ' read from the node that is being removed.
            SelectedNode.Remove()
            frmSTRUCTURE.tree_Module.SelectedNode = NewSelectedObject
            delete_PositionByName(SelectedPosition.Name)
            ' Hier muss selbst eine Overload Funktion anstatt der Remove Funktion benutzt werden 
            ' die den Node aus der PositionCol Arraylist löscht 
            SelectedPosition.Remove()

        End Sub

        ''' <summary>
        ''' Reverses the opened-item menu state: save, close and module-run entries off, 0205 and
        ''' 0206 on, plus 0401 and 0402 off.
        ''' </summary>
        Public Sub PositionSchliessen(ByRef frmMainMDI As frm_MainMDI, _
                                      ByRef frmSTRUCTURE As frm_Structure, _
                                      ByRef frmPosVerwaltung As frm_PositionVerwaltung, _
                                      Optional ByVal DataCheck As Boolean = True)

            ' Enable- /Disable-funktionen der Menüpunkte des Hauptmenus können nicht vollständig 
            ' in eine Funktion ausgelagert werden 
            frmMainMDI.MenuItem_0203.Enabled = False
            frmMainMDI.MenuItem_0204.Enabled = False
            frmMainMDI.MenuItem_0205.Enabled = True
            frmMainMDI.MenuItem_0206.Enabled = True

            frmSTRUCTURE.MenuItem03.Enabled = True 'Position speichern
            frmSTRUCTURE.MenuItem04.Enabled = True 'Position schließen

            frmMainMDI.MenuItem_0207.Enabled = False ' Modul durchführen
            If FIRM = "GALDETRA" Then frmMainMDI.MenuItem_0200_A.Enabled = False ' Bauteil laden

            frmMainMDI.MenuItem_0401.Enabled = False
            frmMainMDI.MenuItem_0402.Enabled = False
            frmMainMDI.btn_MainMenu0203.Enabled = False 'Position speichern
            frmMainMDI.btn_MainMenu0204.Enabled = False 'Position schließen
            frmMainMDI.btn_MainMenu0205.Enabled = True 'Position schließen
            frmMainMDI.btn_MainMenu0207.Enabled = False ' Modul durchführen

            frmMainMDI.MenuItem_0503.Enabled = True 'Grundeingabefelder füllen
            frmMainMDI.MenuItem_0505.Enabled = True 'Modul neu Berechnen

            ' For that firm the item panel is hidden and the selection and structure panels
            ' return; for every other firm the item management form is shown instead.
            If FIRM = "GALDETRA" Then
                frmMainMDI.MainMDI_Panel1.Visible = False
                'Panel2 StructureAuswahl
                frmMainMDI.MainMDI_Panel2.Visible = True
                'Panel3 Struktur
                frmMainMDI.MainMDI_Panel3.Visible = True
                ' Only GALDETRA disables creating a new item. Other firms get the item management
                ' form instead.
                frmMainMDI.MenuItem_0100.Enabled = False 'Position neu
            Else
                frmPosVerwaltung.Show()
            End If

        End Sub
    End Class

    ''' <summary>
    ''' Front object the main form talks to: it tracks the project file path and format, hands
    ''' project work to the database or XML handler, and passes position work to
    ''' PositionenVerwaltenManagerObj with itself as the shared context.
    ''' </summary>
    Public Class ProjekteUndPositionenVerwaltenManager

        ''' <summary>
        ''' When True, message boxes trace which save path runs; it is fixed at False here.
        ''' </summary>
        Private debug As Boolean = False

        Private _DBCom As MyDBCom.DBCommands

        Private _frmMainMDI As frm_MainMDI

        Private _PositionenVerwaltenManagerObj As PositionenVerwaltenManager

        Private _ProjektVerwaltenObj As ProjekteVerwaltenClass
        Private _ProjektVerwaltenMitXmlObj As ProjekteVerwaltenMitXmlClass

        ''' <summary>
        ''' True when the file extension marks an XML project; set by FilePath and forced by
        ''' ProjektNeu and ProjektSpeichernUnter, and copied to the position manager each time.
        ''' </summary>
        Private _IsFileXml As Boolean
        Private _FilePath As String
        Private _FileExtension As String
        Private _FilePathWithoutExtension As String

#Region "Eigeschaften"

        Public Property DBCom() As MyDBCom.DBCommands
            Get
                Return _DBCom
            End Get
            Set(ByVal Value As MyDBCom.DBCommands)
                _DBCom = Value
            End Set
        End Property

        Public Property frmMainMDI() As frm_MainMDI
            Get
                Return _frmMainMDI
            End Get
            Set(ByVal Value As frm_MainMDI)
                ' Both project handlers receive the form, so they must be assigned before this
                ' property is set.
                _frmMainMDI = Value
                _ProjektVerwaltenObj.frmMainMDI = _frmMainMDI
                _ProjektVerwaltenMitXmlObj.frmMainMDI = _frmMainMDI
            End Set
        End Property

        Public Property PositionenVerwaltenManagerObj() As PositionenVerwaltenManager
            Get
                Return _PositionenVerwaltenManagerObj
            End Get
            Set(ByVal Value As PositionenVerwaltenManager)
                _PositionenVerwaltenManagerObj = Value
            End Set
        End Property

        Public Property ProjektVerwaltenObj() As ProjekteVerwaltenClass
            Get
                Return _ProjektVerwaltenObj
            End Get
            Set(ByVal Value As ProjekteVerwaltenClass)
                _ProjektVerwaltenObj = Value
            End Set
        End Property

        Public Property ProjektVerwaltenMitXmlObj() As ProjekteVerwaltenMitXmlClass
            Get
                Return _ProjektVerwaltenMitXmlObj
            End Get
            Set(ByVal Value As ProjekteVerwaltenMitXmlClass)
                _ProjektVerwaltenMitXmlObj = Value
            End Set
        End Property

        Public Property FilePath() As String
            Get
                Return _FilePath
            End Get
            Set(ByVal Value As String)
                _FilePath = Value
                ' Splits at the last dot; example "C:\p\proj.xmdb" gives extension "xmdb" and path
                ' "C:\p\proj".
                _FileExtension = _FilePath.Substring(_FilePath.LastIndexOf(".") + 1)
                _FilePathWithoutExtension = _FilePath.Substring(0, _FilePath.LastIndexOf("."))
                ' Any extension starting with lower-case "x" counts as XML, so "xml" and "xmdb"
                ' both do, while "mdb" and an upper-case "XML" do not.
                If _FileExtension.Equals("xml") Or _FileExtension.StartsWith("x") Then
                    _IsFileXml = True
                Else
                    _IsFileXml = False
                End If
                ' Forwards format and path to the position manager, so it must be assigned before
                ' FilePath is set.
                Me.PositionenVerwaltenManagerObj.IsFileXml = Me.IsFileXml
                Me.PositionenVerwaltenManagerObj.FilePath = _FilePath
            End Set
        End Property

        Public ReadOnly Property FileExtension() As String
            Get
                Return _FileExtension
            End Get
        End Property

        Public ReadOnly Property FilePathWithoutExtension() As String
            Get
                Return _FilePathWithoutExtension
            End Get
        End Property

        Public ReadOnly Property IsFileXml() As Boolean
            Get
                Return _IsFileXml
            End Get
        End Property

#End Region

        ''' <summary>
        ''' Sets the XML flag from the main form's XMLDatenhaltung setting before delegating, so the
        ''' position manager saves in the same format as the new project.
        ''' </summary>
        Public Function ProjektNeu() As Boolean
            If frmMainMDI.XMLDatenhaltung Then
                Me._IsFileXml = True
                Me.PositionenVerwaltenManagerObj.IsFileXml = Me.IsFileXml
                Return Me.ProjektVerwaltenMitXmlObj.ProjektNeu(Me)
            Else
                ' Wenn eine XML Datei erzeugt wird, muss das Flag IsFileXml zurückgestztr werden.
                ' denn die Sql-Variante geht erst mal als neue Projekt auf!!.
                Me._IsFileXml = False
                Me.PositionenVerwaltenManagerObj.IsFileXml = Me.IsFileXml
                Return Me.ProjektVerwaltenObj.ProjektNeu(Me)
            End If
        End Function

        Public Sub ProjektSpeichernUnter(ByVal konvertiereDatenFormat As Boolean)
            If frmMainMDI.XMLDatenhaltung Then
                ' Keeps the format the project had before this call, because the next line
                ' overwrites the flag; the XML handler receives both.
                Dim warXml As Boolean = Me.IsFileXml
                Me._IsFileXml = True
                Me.PositionenVerwaltenManagerObj.IsFileXml = Me.IsFileXml
                If Me.debug Then
                    MessageBox.Show("warXml: " & warXml)
                    MessageBox.Show("IsFileXml: " & Me._IsFileXml)
                End If
                Me.ProjektVerwaltenMitXmlObj.ProjektSpeichernUnter(konvertiereDatenFormat, Me, warXml)
            Else
                ' The database branch always passes False for both the previous-format flag and
                ' the conversion flag.
                Dim warXml As Boolean = False
                ' Wenn eine XML Datei erzeugt wird, muss das Flag IsFileXml zurückgestztr werden.
                ' denn die Sql-Variante geht erst mal als neue Projekt auf!!.
                Me._IsFileXml = False
                Me.PositionenVerwaltenManagerObj.IsFileXml = Me.IsFileXml
                Me.ProjektVerwaltenObj.ProjektSpeichernUnter(False, Me, warXml)
            End If
        End Sub

        ''' <summary>
        ''' Forces the XML format and hands the target file name and createNew straight to the XML
        ''' handler.
        ''' </summary>
        Public Sub ProjektSpeichernUnter(ByVal xmlName As String, ByVal createNew As Boolean, Optional ByVal warXml As Boolean = False)
            Me._IsFileXml = True
            Me.PositionenVerwaltenManagerObj.IsFileXml = Me.IsFileXml
            Me.ProjektVerwaltenMitXmlObj.ProjektSpeichernUnter(Me, createNew, xmlName, warXml)
        End Sub

        Public Sub KonvertiereDatenformat(ByVal xmlName As String, ByVal createNew As Boolean)
            Me.ProjektVerwaltenMitXmlObj.KonvertiereDatenformat(xmlName, createNew)
        End Sub


        Public Function ProjektOeffnen() As Boolean

            ' A failed data check on the open item stops before the file dialog appears.
            If Not Me.PositionenVerwaltenManagerObj.continue_AfterDataCheck(Me) Then
                Return False
            End If
            Dim result As Boolean
            ' The dialog key is the last two characters of the module key plus "ProjectOpen"; a
            ' key of "_SONDER" gives "ERProjectOpen".
            If Me.frmMainMDI.DialogDateiOpenOK(Right(Me.ProjektVerwaltenObj.SingleModulKey, 2) & "ProjectOpen") Then

                'PositionenVerwaltenManagerObj erklärt das Dateiformat !!!
                Me.FilePath = Me.frmMainMDI.OpenFileDialog.FileName
                'damit ist IsFileXml richtig gesetzt!
                'Hier wurde vor version DOTNET2003 auch die Routine Positionenschliessen aufgerufen. zurück ins Menü
                'Das kann nicht mehr funktionieren, wenn das Menü bereits gesperrt wurde und gar nicht mehr geht.(bei version 2003
                'wird sowieso das Projekt erst bei der ersten Position geöffnet)

                'wenn eine Position geöffnet ist und der Bearbeiter will eine neue Datei öffnen, so wird noch alles gespeichert
                'nicht ausbügeln, pos muss vorher abgespeichert sein!
                If Not (IsNothing(ModulInitialisierenClass.CurCalModul) _
                    Or (PositionenVerwaltenClass.CurPosition.CurPosProperties.PositionName = "" _
                    And PositionenVerwaltenMitXmlClass.CurPosition.CurPosProperties.PositionName = "")) Then
                    With Me.PositionenVerwaltenManagerObj
                        .PositionSchliessen(Me.frmMainMDI, Me.frmMainMDI.frmSTRUCTURE, Me.frmMainMDI.frmPosVerwaltung, Me, False)
                    End With
                End If

                'nochmal aufrufen um nicht darüberzufügen
                Me.ProjectRead(Me.frmMainMDI.OpenFileDialog.FileName)
                With Me.ProjektVerwaltenObj
                    ' The project flag is cleared and set to the current project's name through
                    ' the database commands in both formats.
                    .DBCom.ProjektFlagEntfernen()
                    .DBCom.ProjektFlagSetzen(ProjekteVerwaltenOberklasse.CurProject.ProjectName)
                End With
            Else
                Return False
            End If

            ' In XML mode an XML file opens through the XML handler; a database file opens through
            ' the database handler and then gets an XML copy named path plus ".x" plus extension,
            ' so "C:\p\proj.mdb" yields "C:\p\proj.xmdb".
            If Me.frmMainMDI.XMLDatenhaltung Then
                'die flag ist vorerst Versionsbedingt falsch, wird aber nachher wenn vorhanden geprüft
                ' Ohne die Flay geht es in der Version .NET2003 nicht!

                If Me.IsFileXml Then
                    Return Me.ProjektVerwaltenMitXmlObj.ProjektOeffnen(Me)
                Else
                    ' wenn Datenbankaufruf
                    result = Me.ProjektVerwaltenObj.ProjektOeffnen(Me)
                    ' With no copy yet, one is written at the derived name; with an existing copy,
                    ' message 1029 is shown, Yes runs the save-as overload with conversion on, and
                    ' any other answer writes to the derived name with createNew True.
                    If Not System.IO.File.Exists(Me._FilePathWithoutExtension & ".x" & Me.FileExtension) Then
                        Me.ProjektSpeichernUnter(Me._FilePathWithoutExtension & ".x" & Me.FileExtension, True, False)
                    Else
                        If Me.frmMainMDI.MBox.ShowMyMessage(1029, Me._FilePathWithoutExtension & ".x" & Me.FileExtension) = DialogResult.Yes Then
                            Me.ProjektSpeichernUnter(True)
                        Else
                            Me.ProjektSpeichernUnter(Me._FilePathWithoutExtension & ".x" & Me.FileExtension, True, False)
                        End If
                    End If
                    ' Returns the database open result; the outcome of writing the XML copy does
                    ' not change it.
                    Return result
                End If
            Else
                Return Me.ProjektVerwaltenObj.ProjektOeffnen(Me)
            End If
        End Function

        ''' <summary>
        ''' Setting FilePath first updates the extension and XML flag that pick the reader below.
        ''' </summary>
        Public Sub ProjectRead(ByVal FileDirectory As String)
            Me.FilePath = FileDirectory
            If Me.frmMainMDI.XMLDatenhaltung Then
                If Me.IsFileXml Then
                    Me.ProjektVerwaltenMitXmlObj.ProjectRead(FileDirectory)
                Else
                    ' In XML mode a non-XML file shows message 1028, then is still read by the
                    ' database handler.
                    Me.frmMainMDI.MBox.ShowMyMessage(1028)
                    Me.ProjektVerwaltenObj.ProjectRead(FileDirectory)
                End If
            Else
                Me.ProjektVerwaltenObj.ProjectRead(FileDirectory)
            End If
        End Sub


        Public Function ControledProgramExit() As Boolean
            ' The XML handler's exit check runs only when both the file and the main form's
            ' setting say XML; otherwise the database position manager is checked.
            If Me.IsFileXml And Me.frmMainMDI.XMLDatenhaltung Then
                If Me.debug Then
                    MessageBox.Show("Positionsspeichern Mit XML erforderlich? ")
                End If
                Return ProjekteVerwaltenOberklasse.ControledProgramExit(Me.PositionenVerwaltenManagerObj.PositionentVerwaltenMitXmlObj, Me)
            Else
                If Me.debug Then
                    MessageBox.Show("Positionsspeichern erforderlich? ")
                End If
                Return ProjekteVerwaltenOberklasse.ControledProgramExit(Me.PositionenVerwaltenManagerObj.PositionenVerwaltenObj, Me)
            End If
        End Function

        Public Sub ProjektStrukturLesen(ByRef frmSTRUCTURE As frm_Structure)

            Me.PositionenVerwaltenManagerObj.ProjektStrukturLesen(frmSTRUCTURE)

        End Sub

        Public Sub PositionNeu(ByRef frmMainMDI As frm_MainMDI, _
                               ByRef frmSTRUCTURE As frm_Structure, _
                               ByRef frmPosVerwaltung As frm_PositionVerwaltung)
            ' This and the position methods below pass through to the position manager, adding Me
            ' where the call takes it so the manager can reach the file state and project
            ' handlers.
            Me.PositionenVerwaltenManagerObj.PositionNeu(frmMainMDI, frmSTRUCTURE, frmPosVerwaltung, Me)
        End Sub


        Public Sub PositionOeffnen(ByVal SelectedPosition As PrivateClassPositionenVerwalten, _
                                   ByRef frmMainMDI As frm_MainMDI, _
                                   ByRef frmSTRUCTURE As frm_Structure, _
                                   ByRef frmPosVerwaltung As frm_PositionVerwaltung, _
                                   Optional ByVal DataCheck As Boolean = True)
            Me.PositionenVerwaltenManagerObj.PositionOeffnen(SelectedPosition, frmMainMDI, frmSTRUCTURE, frmPosVerwaltung, Me, DataCheck)
        End Sub

        Public Sub PositionSpeichern()
            Me.PositionenVerwaltenManagerObj.PositionSpeichern()
        End Sub

        Public Sub PositionSpeichernUnter(ByRef frmMainMDI As frm_MainMDI, _
                                                       ByRef frmPosVerwaltung As frm_PositionVerwaltung)

            Me.PositionenVerwaltenManagerObj.PositionSpeichernUnter(frmMainMDI, frmPosVerwaltung)
        End Sub

        Public Sub PositionUmbenennen()
            Me.PositionenVerwaltenManagerObj.PositionUmbenennen()
        End Sub

        Public Sub PositionLoeschen(ByVal SelectedPosition As PrivateClassPositionenVerwalten, _
                                    ByRef frmSTRUCTURE As frm_Structure)

            Me.PositionenVerwaltenManagerObj.PositionLoeschen(SelectedPosition, frmSTRUCTURE)

        End Sub

        Public Sub PositionSchliessen(ByRef frmMainMDI As frm_MainMDI, _
                                      ByRef frmSTRUCTURE As frm_Structure, _
                                      ByRef frmPosVerwaltung As frm_PositionVerwaltung, _
                                      Optional ByVal DataCheck As Boolean = True)
            ' DataCheck is passed on, so ProjektOeffnen's call with False closes without a data
            ' check.
            Me.PositionenVerwaltenManagerObj.PositionSchliessen(frmMainMDI, frmSTRUCTURE, frmPosVerwaltung, Me, DataCheck)
        End Sub

        Public Sub SavePosition()
            If Me.debug Then
                MessageBox.Show("Position muss gespeichert werden")
            End If
            Me.PositionenVerwaltenManagerObj.SavePosition()
        End Sub

        ''' <summary>
        ''' Returns the position manager's check with this manager as context; ProjektOeffnen makes
        ''' the same call before opening a file.
        ''' </summary>
        Public Function continue_AfterDataCheck() As Boolean
            Return Me.PositionenVerwaltenManagerObj.continue_AfterDataCheck(Me)
        End Function

    End Class
