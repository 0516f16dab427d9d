' Collects the inputs of frm_Modul14_a into the NachweisM14a record (Eingabe, Para and the first
' two EinwirkungenM14 load cases) and keeps the form's controls consistent while the user edits
' them. get_EingabeParameter does the reading: it converts text boxes with Val, looks up material
' and steel-profile data, builds the design loads and finally settles V_Typ from the fastener
' group. The radio-button handlers copy the checked button's Name into hidden text boxes such as
' txt_NKL and txt_LED. get_EingabeParameter later turns those names back into controls through
' get_NKL, get_LED and Get_Control, so those boxes must hold a control name.
' VerstaerkungEinstellen switches the form between timber and steel reinforcement and uses
' HolzBereinigen and StahlBereinigen to clear validation state. DEFINE_LokalHandler wires the
' text-box events.
Imports MyMsgBox.MyInputBox
Imports MyDBCom.DBCommands
Imports SteuerelementeVerwalten.SteuerelementVerwaltenClass
Imports SteuerelementeVerwalten.ButtonsVerwalten
Imports SteuerelementeVerwalten.RadioButtonsVerwalten
Imports SteuerelementeIdentifizieren.SteuerelementIdentifizierenClass
Imports SteuerelementeVerwalten.AusSteuerelementeAuslesen
Imports StatikVerbindungsmittelAllgemein.StatikVerbindungsmittelAllgemeinClass
Imports Wpf3DGrafik.Draw3D
Imports StatikStrukturenDefinieren.StructurenDefinieren
Imports MainMenuProjekt.MainMenuProjekt
Imports MainMenuProjekt.CalModulClass
Imports VMTreeVerwalten.vmTreeVerwalten

Imports StatikM14a.M14aClass

Partial Public Class frm_Modul14_a
    Inherits Form

    ''' <summary>
    ''' Fills NachweisM14a from the form in a fixed order: first the reinforcement member (timber
    ''' Holz1 or steel Stahl), then the main member Holz2, the fastener, the service and
    ''' load-duration classes, and the loads. The V_Typ set at the start drives the Holz1 assignment
    ''' further down and is then overwritten at the end, so moving blocks changes results. Val
    ''' returns 0 for empty or non-numeric text and only accepts a period as the decimal separator.
    ''' </summary>
    Private Sub get_EingabeParameter()
        NachweisM14a.Eingabe.SchnittkraefteBerechnen = True
        NachweisM14a.Eingabe.SchraubeDurchgehend = False
        'Holzverstärkung
        If opt22A.Checked Then
            NachweisM14a.Eingabe.VerstaerkungHolz = True
            NachweisM14a.Para.V_Typ = "HHH"
        Else
            NachweisM14a.Eingabe.VerstaerkungHolz = False
            NachweisM14a.Para.V_Typ = "SHS"
        End If
        ' The entered system length is multiplied by 100, e.g. 4.5 becomes 450.
        NachweisM14a.Eingabe.LSys = CSng(Val(txt_LSys.Text) * 100) 'in cm
        NachweisM14a.Eingabe.dL = CSng(Val(txt_a_V.Text)) '1. Bauteildicke
        NachweisM14a.Eingabe.L_Kopplung = CSng(Val(txt_L_V.Text)) ' min. Formteildicke bzw. Dicke des SH-Furniers nach Zustimmung im Einzelfall
        NachweisM14a.Eingabe.L_Lager = CSng(Val(txt_Lager.Text))
        If NachweisM14a.Eingabe.VerstaerkungHolz Then
            'aus Eingabemaske auslesen
            '1. Holzbauteil
            NachweisM14a.Para.Holz1.Querschnittswerte.nBauteile = 2
            ' With no selection the name is cleared. The lookups below still run with the empty
            ' selection.
            If dd_MatBauteil2.SelectedIndex = -1 Then
                NachweisM14a.Para.Holz1.MatProp.Material.Name = ""
            Else
                NachweisM14a.Para.Holz1.MatProp.Material.Name = CStr(dd_MatBauteil2.SelectedItem)
            End If
            ' get_MaterialListIndex is called once per field with the same name, and each call
            ' supplies one property of the same list entry.
            NachweisM14a.Para.Holz1.MatProp.Material.IndexTabM1 = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil2.SelectedItem)).IndexTabM1
            NachweisM14a.Para.Holz1.MatProp.Material.IndexTabM2 = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil2.SelectedItem)).IndexTabM2
            NachweisM14a.Para.Holz1.MatProp.Material.HWS = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil2.SelectedItem)).HWS
            ' The FKL entry comes from Liste2FKL, the list that MatBauteil_Selected fills for
            ' dd_FKLBauteil2 with list number 2.
            NachweisM14a.Para.Holz1.MatProp.FKL.Index = MaterialVerwObj.Liste2FKL(dd_FKLBauteil2.SelectedIndex).Index
            If dd_FKLBauteil2.SelectedIndex = -1 Then
                NachweisM14a.Para.Holz1.MatProp.FKL.Name = ""
            Else
                NachweisM14a.Para.Holz1.MatProp.FKL.Name = CStr(dd_FKLBauteil2.SelectedItem)
            End If
            NachweisM14a.Para.Holz1.MatProp.Material.Index = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil2.SelectedItem)).Index 'Empfehlung 02.05.2010
            NachweisM14a.Para.Holz1.t = CSng(Val(txt_b2.Text))
            NachweisM14a.Para.Holz1.h = CSng(Val(txt_h2.Text))
            NachweisM14a.Para.Holz1.Querschnittswerte.QuerschnittsID = 1
            NachweisM14a.Para.Holz1.HolzSpalten.SpaltGefahr = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil2.SelectedItem)).Spaltgefahr
            NachweisM14a.Para.Holz1.VM_Schaft = False
            NachweisM14a.Para.Holz1.KF_Winkel = Math.PI / 2
        Else 'Stahl
            '1. Stahlprofil
            NachweisM14a.Para.Stahl.Querschnittswerte.nBauteile = 2
            ' IIf picks opt24A when it is checked and otherwise opt24B. The chosen button supplies
            ' both the grade text and the strength value.
            Dim curRadioButton As RadioButton = CType(IIf(opt24A.Checked, opt24A, opt24B), RadioButton)
            NachweisM14a.Para.Holz1.MatProp.Material.Index = 1000
            NachweisM14a.Para.Stahl.Bezeichnung = curRadioButton.Text
            ' The button's Tag is divided by 10, e.g. a Tag of "235" gives 23.5.
            NachweisM14a.Para.Stahl.f_yk = CSng(Val(curRadioButton.Tag) / 10)
            ' opt23B means flat steel, whose section comes from the typed thickness and height.
            ' Otherwise a rolled profile is read from the database.
            If opt23B.Checked Then
                NachweisM14a.Para.Stahl.Flachstahl = True
                NachweisM14a.Para.Stahl.t = CSng(Val(txt_bStahl.Text))
                NachweisM14a.Para.Stahl.h = CSng(Val(txt_hStahl.Text))
                NachweisM14a.Para.Stahl.Querschnittswerte.b = NachweisM14a.Para.Stahl.t
                NachweisM14a.Para.Stahl.Querschnittswerte.h = NachweisM14a.Para.Stahl.h
                NachweisM14a.Para.Stahl.Querschnittswerte.QuerschnittsID = 1
                ' The section record is passed with b, h and QuerschnittsID already set, so these
                ' must be assigned before this call.
                StandardQuerschnittswerte.Statik_StandardQuerschnittswerte.get_StandardQuerschnittsParameter(NachweisM14a.Para.Stahl.Querschnittswerte)
            Else
                NachweisM14a.Para.Stahl.Flachstahl = False
                ' Single quotes in the profile name are doubled so the name stays inside the SQL
                ' string literal.
                Dim tmpDatatable As DataTable = getDataTableFromDB("SELECT * FROM Tab_StahlbauProfile WHERE ProfilName='" & Replace(CStr(dd_ProfilStahl.SelectedItem), "'", "''") & "';", DBCom.ConNormDB)
                ' If no profile row matches, the Stahl section fields keep whatever values they
                ' already had.
                If tmpDatatable.Rows.Count <> 0 Then
                    NachweisM14a.Para.Stahl.ProfilName = CStr(tmpDatatable.Rows(0).Item("ProfilName"))
                    NachweisM14a.Para.Stahl.Querschnittswerte.A = CSng(tmpDatatable.Rows(0).Item("A"))
                    ' The net values A_n and Iy_n are set equal to the gross table values.
                    NachweisM14a.Para.Stahl.Querschnittswerte.A_n = NachweisM14a.Para.Stahl.Querschnittswerte.A
                    NachweisM14a.Para.Stahl.Querschnittswerte.Iy = CSng(tmpDatatable.Rows(0).Item("Iy"))
                    NachweisM14a.Para.Stahl.Querschnittswerte.Iy_n = NachweisM14a.Para.Stahl.Querschnittswerte.Iy
                    NachweisM14a.Para.Stahl.Querschnittswerte.minWy_n = CSng(tmpDatatable.Rows(0).Item("Wy"))
                    NachweisM14a.Para.Stahl.Querschnittswerte.Sy_o = CSng(tmpDatatable.Rows(0).Item("Sy"))
                    ' The dimension columns b, h, h2c, s and t are divided by 10, e.g. a table
                    ' value of 200 gives 20.
                    NachweisM14a.Para.Stahl.Querschnittswerte.b = CSng(tmpDatatable.Rows(0).Item("b") / 10)
                    NachweisM14a.Para.Stahl.Querschnittswerte.h = CSng(tmpDatatable.Rows(0).Item("h") / 10)
                    NachweisM14a.Para.Stahl.Querschnittswerte.h2c = CSng(tmpDatatable.Rows(0).Item("h2c") / 10)
                    NachweisM14a.Para.Stahl.t = CSng(tmpDatatable.Rows(0).Item("s") / 10)
                    NachweisM14a.Para.Stahl.Querschnittswerte.t_Gurt = CSng(tmpDatatable.Rows(0).Item("t") / 10)
                End If
            End If
        End If
        '2.Bauteil
        If dd_MatBauteil1.SelectedIndex = -1 Then
            NachweisM14a.Para.Holz2.MatProp.Material.Name = ""
        Else
            NachweisM14a.Para.Holz2.MatProp.Material.Name = CStr(dd_MatBauteil1.SelectedItem)
        End If
        NachweisM14a.Para.Holz2.MatProp.Material.IndexTabM1 = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil1.SelectedItem)).IndexTabM1
        NachweisM14a.Para.Holz2.MatProp.Material.IndexTabM2 = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil1.SelectedItem)).IndexTabM2
        NachweisM14a.Para.Holz2.MatProp.Material.HWS = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil1.SelectedItem)).HWS
        ' Uses Liste1FKL, which MatBauteil_Selected fills for dd_FKLBauteil1 with list number 1.
        NachweisM14a.Para.Holz2.MatProp.FKL.Index = MaterialVerwObj.Liste1FKL(dd_FKLBauteil1.SelectedIndex).Index
        If dd_FKLBauteil1.SelectedIndex = -1 Then
            NachweisM14a.Para.Holz2.MatProp.FKL.Name = ""
        Else
            NachweisM14a.Para.Holz2.MatProp.FKL.Name = CStr(dd_FKLBauteil1.SelectedItem)
        End If
        NachweisM14a.Para.Holz2.MatProp.Material.Index = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil1.SelectedItem)).Index   'Empfehlung 02.05.2010
        NachweisM14a.Para.Holz2.t = CSng(Val(txt_b1.Text))
        NachweisM14a.Para.Holz2.h = CSng(Val(txt_h1.Text))
        NachweisM14a.Para.Holz2.Querschnittswerte.QuerschnittsID = 1
        NachweisM14a.Para.Holz2.HolzSpalten.SpaltGefahr = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil1.SelectedItem)).Spaltgefahr
        ' Only the main member Holz2 is marked as holding the fastener shank; Holz1 was set to
        ' False above.
        NachweisM14a.Para.Holz2.VM_Schaft = True
        NachweisM14a.Para.Holz2.KF_Winkel = Math.PI / 2
        'VM einlesen
        NachweisM14a.Para.VM.VM_Grp = CInt(Val(SteuerelementeVerwalten.RadioButtonsVerwalten.SelectedRadioButton(grp31).Tag))
        If cbox_31.Checked Then
            NachweisM14a.Para.VM.Vorgebohrt = True
        Else
            NachweisM14a.Para.VM.Vorgebohrt = False
        End If
        NachweisM14a.Para.VM.Setztiefe = CSng(Val(txt_sVM.Text))
        'Anordnung VM
        If opt32A.Checked Then 'beidseitig
            ' opt32A gives two fasteners and every other arrangement gives one. The steel setup
            ' forces opt32C, so steel always ends with nVM = 1.
            NachweisM14a.Eingabe.nVM = 2
        Else 'einseitig
            NachweisM14a.Eingabe.nVM = 1
        End If
        ' The angle is typed in degrees and converted to radians, e.g. 90 gives π/180 × 90 ≈
        ' 1.5708. AnordnungVM_Changed fills this box from the arrangement button's Tag.
        NachweisM14a.Eingabe.ALFA_Sr_GRAD = CSng(Val(txt_ALFA_Sr_GRAD.Text))
        NachweisM14a.Eingabe.ALFA_Sr_RAD = CSng(Math.PI * NachweisM14a.Eingabe.ALFA_Sr_GRAD / 180)
        'Einwirkungen übergeben
        If FIRM = "ELBETIA" Then
            NachweisM14a.Eingabe.Nutzung.LED = get_KLED_fromButton(btn_31)
            ' A class of 0 means nothing usable was selected, so the description stays empty.
            If NachweisM14a.Eingabe.Nutzung.LED = 0 Then
                NachweisM14a.Eingabe.Nutzung.LED_Text = ""
            Else
                NachweisM14a.Eingabe.Nutzung.LED_Text = btn_31.Text
            End If
        Else
            NachweisM14a.Eingabe.Nutzung.LED = StatikM_Berechnung_Obj.Statik_DIN_AnhangF_Obj.get_LED(txt_LED.Text, ModulInitialisierenClass.CurCalModul.CurForm)   '1, 2, 3 (nicht: 4, 5)
            If NachweisM14a.Eingabe.Nutzung.LED = 0 Then
                NachweisM14a.Eingabe.Nutzung.LED_Text = ""
            Else
                NachweisM14a.Eingabe.Nutzung.LED_Text = Get_Control(Me, txt_LED.Text).Text
            End If
        End If
        NachweisM14a.Eingabe.Nutzung.NKL = StatikM_Berechnung_Obj.Statik_DIN_AnhangF_Obj.get_NKL(txt_NKL.Text, ModulInitialisierenClass.CurCalModul.CurForm)    ' 1, 2, 3
        If NachweisM14a.Eingabe.Nutzung.NKL = 0 Then
            NachweisM14a.Eingabe.Nutzung.NKL_Text = ""
        Else
            ' For the service class the stored description is the selected control's Tag rather
            ' than its Text.
            NachweisM14a.Eingabe.Nutzung.NKL_Text = CStr(Get_Control(Me, txt_NKL.Text).Tag)
        End If
        ' The inputs are divided by 100, e.g. 250 becomes 2.5.
        NachweisM14a.Eingabe.g = CSng(Val(txt_g.Text) / 100) 'kN/m²
        NachweisM14a.Eingabe.q1 = CSng(Val(txt_q.Text) / 100) 'kN/m²
        'Bemessungsparameter
        NachweisM14a.Ergebnisse.EinwirkungenM14(0).q_d = CSng(1.35 * NachweisM14a.Eingabe.g)
        NachweisM14a.Ergebnisse.EinwirkungenM14(0).KLED = 1
        ' With LED 1 the variable load is also factored by 1.35, otherwise by 1.5. For g = 2.0 and
        ' q1 = 3.0 this gives 2.7 + 4.05 = 6.75 against 2.7 + 4.5 = 7.2.
        If NachweisM14a.Eingabe.Nutzung.LED = 1 Then
            NachweisM14a.Ergebnisse.EinwirkungenM14(1).q_d = CSng(1.35 * NachweisM14a.Eingabe.g + 1.35 * NachweisM14a.Eingabe.q1)
            NachweisM14a.Ergebnisse.EinwirkungenM14(1).KLED = NachweisM14a.Eingabe.Nutzung.LED
        Else
            NachweisM14a.Ergebnisse.EinwirkungenM14(1).q_d = CSng(1.35 * NachweisM14a.Eingabe.g + 1.5 * NachweisM14a.Eingabe.q1)
            NachweisM14a.Ergebnisse.EinwirkungenM14(1).KLED = NachweisM14a.Eingabe.Nutzung.LED
        End If
        ' This test uses the V_Typ from the start of the method, before it is reassigned below. In
        ' the steel case (SHS), Holz1 receives Holz2 and so replaces the Holz1 values set earlier.
        If NachweisM14a.Para.V_Typ = "SH" Or NachweisM14a.Para.V_Typ = "SHS" Then
            NachweisM14a.Para.Holz1 = NachweisM14a.Para.Holz2
        End If
        'Anlaufwerte
        NachweisM14a.Para.ZwischenSchichtVorh = False
        NachweisM14a.Para.VerstaerkungVorh = False
        NachweisM14a.Para.ALFA_RAD = 0
        NachweisM14a.Para.ALFA_XY_RAD = 0
        NachweisM14a.Para.VM.ALFA_VM_GRAD = 90
        NachweisM14a.Para.VM.Vorgebohrt = cbox_31.Checked
        ' The fastener group decides the final connection type. Groups above 3 get the two-member
        ' types HH or SH, and the rest keep HHH or SHS. Both branches set the shear-plane
        ' multiplier to 1.
        If NachweisM14a.Para.VM.VM_Grp > 3 Then '03.05.2010 nach mündlicher Auskunft
            '2 Scherfuegen bei St/H/H
            NachweisM14a.Para.ScherflaechenMultiplikator = 1
            If NachweisM14a.Eingabe.VerstaerkungHolz Then
                NachweisM14a.Para.V_Typ = "HH"
            Else
                NachweisM14a.Para.V_Typ = "SH"
            End If
        Else
            NachweisM14a.Para.ScherflaechenMultiplikator = 1
            If NachweisM14a.Eingabe.VerstaerkungHolz Then
                NachweisM14a.Para.V_Typ = "HHH"
            Else
                NachweisM14a.Para.V_Typ = "SHS"
            End If
        End If
        NachweisM14a.Para.VM.Setztiefe = CSng(Val(txt_sVM.Text))
        NachweisM14a.Para.MessageOnError = False
    End Sub

    ''' <summary>
    ''' Copies the checked button's Name into txt_NKL, from which get_EingabeParameter resolves the
    ''' service class. The same routine runs for the button being unchecked, so the Checked test
    ''' keeps that event from overwriting the name. The inequality test avoids a redundant
    ''' TextChanged.
    ''' </summary>
    Private Sub optNKL_Changed(ByVal sender As Object, ByVal e As EventArgs)
        ' die Callingroutine, die für die weitern Ereignisse zuständig ist

        If TypeOf sender Is RadioButton Then
            Dim curRadioButton As RadioButton = CType(sender, RadioButton)
            If curRadioButton.Checked And txt_NKL.Text <> curRadioButton.Name Then
                txt_NKL.Text = curRadioButton.Name
            End If
            ' Called for both the checked and the unchecked button of a switch, not only the newly
            ' checked one.
            RadioButtonCheckedChanced(curRadioButton)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as optNKL_Changed, for the load-duration class stored in txt_LED and later read
    ''' through get_LED and Get_Control.
    ''' </summary>
    Private Sub optLED_Changed(ByVal sender As Object, ByVal e As EventArgs)
        ' die Callingroutine, die für die weitern Ereignisse zuständig ist

        If TypeOf sender Is RadioButton Then
            Dim curRadioButton As RadioButton = CType(sender, RadioButton)
            If curRadioButton.Checked And txt_LED.Text <> curRadioButton.Name Then
                txt_LED.Text = curRadioButton.Name
            End If
            RadioButtonCheckedChanced(curRadioButton)
        End If
    End Sub

    ''' <summary>
    ''' Besides recording the name, this rebuilds the reinforcement part of the form. Because it
    ''' fires for both buttons of a switch, VerstaerkungEinstellen runs twice, and each run reads
    ''' the current opt22A state.
    ''' </summary>
    Private Sub VerstaerkungsMaterial_Changed(ByVal sender As Object, ByVal e As EventArgs)
        ' die Callingroutine, die für die weitern Ereignisse zuständig ist

        If TypeOf sender Is RadioButton Then
            Dim curRadioButton As RadioButton = CType(sender, RadioButton)
            If curRadioButton.Checked And txt_MatVerstaerkung.Text <> curRadioButton.Name Then
                txt_MatVerstaerkung.Text = curRadioButton.Name
            End If
            RadioButtonCheckedChanced(curRadioButton)
            VerstaerkungEinstellen()
            ' Forces the system sketch to repaint with the new reinforcement type.
            PicSystemImage.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Switching between rolled profile and flat steel reruns VerstaerkungEinstellen, which enables
    ''' either the profile list or the flat-steel size boxes.
    ''' </summary>
    Private Sub VarianteStahlQuerschnitt_Changed(ByVal sender As Object, ByVal e As EventArgs)
        ' die Callingroutine, die für die weitern Ereignisse zuständig ist

        If TypeOf sender Is RadioButton Then
            Dim curRadioButton As RadioButton = CType(sender, RadioButton)
            If curRadioButton.Checked And txt_VarStahlQuerschnitt.Text <> curRadioButton.Name Then
                txt_VarStahlQuerschnitt.Text = curRadioButton.Name
            End If
            RadioButtonCheckedChanced(curRadioButton)
            VerstaerkungEinstellen()
            PicSystemImage.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Sets the enabled state, required-input flags and default texts of the reinforcement controls
    ''' from opt22A (timber) or the steel options. The required-input flags it sets are the ones
    ''' get_EingabeParameter relies on when it reads the matching boxes.
    ''' </summary>
    Private Sub VerstaerkungEinstellen()
        If opt22A.Checked Then 'Holz
            grp23.Enabled = False
            grp24.Enabled = True
            ' The count check keeps SelectedIndex 0 from being set on an empty list.
            If dd_MatBauteil2.Items.Count > 0 Then dd_MatBauteil2.SelectedIndex = 0
            txt_b2.MustInput = True
            txt_b2.Text = "0.00"
            txt_h2.MustInput = True
            txt_h2.Text = "0.00"
            grp25.Enabled = False
            dd_ProfilStahl.SelectedIndex = -1
            ' Resets the steel grade to opt24A so a later switch to steel starts from a defined
            ' grade.
            opt24A.Checked = True
            txt_sVM.Enabled = True
            ' Clears the steel size errors and marks txt_b2 and txt_h2 as required again.
            ' MustInput is set back to False on the steel boxes afterwards.
            StahlBereinigen()
            txt_bStahl.MustInput = False
            txt_bStahl.Text = ""
            TextBoxVerwaltungObj.Check_InputTextBox(txt_bStahl)
            txt_hStahl.MustInput = False
            txt_hStahl.Text = ""
            TextBoxVerwaltungObj.Check_InputTextBox(txt_hStahl)
            grp32.Enabled = True
        Else 'Stahl
            grp23.Enabled = True
            grp24.Enabled = False
            txt_b2.MustInput = False
            txt_b2.Text = ""
            ' Each box is rechecked after its flag and text change, so the validation state
            ' matches the now optional, empty box.
            TextBoxVerwaltungObj.Check_InputTextBox(txt_b2)
            txt_h2.MustInput = False
            txt_h2.Text = ""
            TextBoxVerwaltungObj.Check_InputTextBox(txt_h2)
            dd_MatBauteil2.SelectedIndex = -1
            grp25.Enabled = True
            'Flachstahl oder Walzprofil
            Dim bStahl As String
            Dim FlachstahlFLAG As Boolean
            ' opt23A selects a rolled profile with empty size boxes. Otherwise flat steel is used
            ' and the boxes start at "0.00" and must be filled.
            If opt23A.Checked Then
                FlachstahlFLAG = False
                bStahl = ""
            Else
                FlachstahlFLAG = True
                bStahl = "0.00"
            End If
            If FlachstahlFLAG Then
                dd_ProfilStahl.SelectedIndex = -1
                txt_bStahl.MustInput = True
                txt_hStahl.MustInput = True
            Else
                If dd_ProfilStahl.Items.Count > 0 Then dd_ProfilStahl.SelectedIndex = 0
                txt_bStahl.MustInput = False
                txt_hStahl.MustInput = False
            End If
            dd_ProfilStahl.Enabled = Not FlachstahlFLAG
            txt_bStahl.Text = bStahl
            TextBoxVerwaltungObj.Check_InputTextBox(txt_bStahl)
            txt_bStahl.Enabled = FlachstahlFLAG
            txt_hStahl.Text = bStahl
            TextBoxVerwaltungObj.Check_InputTextBox(txt_hStahl)
            txt_hStahl.Enabled = FlachstahlFLAG
            'VM
            txt_sVM.Text = "0.0"
            txt_sVM.Enabled = False
            opt32C.Checked = True
            grp32.Enabled = False
            ' Runs after the timber boxes were checked, so any error shown for them is cleared.
            HolzBereinigen()
        End If
        continueCheck(2)
    End Sub

    ''' <summary>
    ''' Resets the error number of the timber reinforcement size boxes to 0 and makes them optional.
    ''' The error provider is refreshed with that 0 so no marker remains.
    ''' </summary>
    Private Sub HolzBereinigen()
        'hier erfolgt die Bereinigung der Fehler von 
        txt_b2.ErrorNr = 0
        txt_b2.MustInput = False
        frmMainMDI.SET_ErrorProvider(txt_b2, txt_b2.ErrorNr)
        txt_h2.ErrorNr = 0
        txt_h2.MustInput = False
        frmMainMDI.SET_ErrorProvider(txt_h2, txt_h2.ErrorNr)
    End Sub

    ''' <summary>
    ''' Does the same reset for the flat-steel boxes and then makes the timber boxes required.
    ''' TextBoxesChange re-evaluates the timber boxes under the new flag.
    ''' </summary>
    Private Sub StahlBereinigen()
        txt_bStahl.ErrorNr = 0
        txt_bStahl.MustInput = False
        frmMainMDI.SET_ErrorProvider(txt_bStahl, txt_bStahl.ErrorNr)
        txt_hStahl.ErrorNr = 0
        txt_hStahl.MustInput = False
        frmMainMDI.SET_ErrorProvider(txt_hStahl, txt_hStahl.ErrorNr)
        txt_b2.MustInput = True
        txt_h2.MustInput = True
        TextBoxVerwaltungObj.TextBoxesChange(txt_b2)
        TextBoxVerwaltungObj.TextBoxesChange(txt_h2)
    End Sub

    ''' <summary>
    ''' Same pattern as optNKL_Changed, for the steel grade stored in txt_StahlGuete.
    ''' </summary>
    Private Sub StahlGuete_Changed(ByVal sender As Object, ByVal e As EventArgs)
        ' die Callingroutine, die für die weitern Ereignisse zuständig ist

        If TypeOf sender Is RadioButton Then
            Dim curRadioButton As RadioButton = CType(sender, RadioButton)
            If curRadioButton.Checked And txt_StahlGuete.Text <> curRadioButton.Name Then
                txt_StahlGuete.Text = curRadioButton.Name
            End If
            RadioButtonCheckedChanced(curRadioButton)
        End If
    End Sub

    ''' <summary>
    ''' Records the chosen fastener type in txt_VM. The repaint is outside the type check, so it
    ''' happens for any sender.
    ''' </summary>
    Private Sub WahlVerbindungsmittel_Changed(ByVal sender As Object, ByVal e As EventArgs)
        ' die Callingroutine, die für die weitern Ereignisse zuständig ist

        If TypeOf sender Is RadioButton Then
            Dim curRadioButton As RadioButton = CType(sender, RadioButton)
            If curRadioButton.Checked And txt_VM.Text <> curRadioButton.Name Then
                txt_VM.Text = curRadioButton.Name
            End If
            RadioButtonCheckedChanced(curRadioButton)
        End If
        PicSystemImage.Invalidate()
    End Sub

    ''' <summary>
    ''' Besides recording the arrangement, this copies the button's Tag into txt_ALFA_Sr_GRAD as the
    ''' force angle in degrees.
    ''' </summary>
    Private Sub AnordnungVM_Changed(ByVal sender As Object, ByVal e As EventArgs)
        ' die Callingroutine, die für die weitern Ereignisse zuständig ist

        If TypeOf sender Is RadioButton Then
            Dim curRadioButton As RadioButton = CType(sender, RadioButton)
            If curRadioButton.Checked And txt_VMAnordnung.Text <> curRadioButton.Name Then
                txt_VMAnordnung.Text = curRadioButton.Name
            End If
            RadioButtonCheckedChanced(curRadioButton)
            'Winkel der Kraft in Faserrichtung
            txt_ALFA_Sr_GRAD.Text = CStr(curRadioButton.Tag)
            ' Pre-drilling is offered only with opt32C. Any other arrangement unchecks and
            ' disables cbox_31, so get_EingabeParameter then reads Vorgebohrt as False.
            If opt32C.Checked Then
                cbox_31.Enabled = True
            Else
                cbox_31.Checked = False
                cbox_31.Enabled = False
            End If
            PicSystemImage.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Walks the control tree depth first, children before the control itself. Each MyTextBox found
    ''' gets the Enter, TextChanged and Leave handlers and is added to ColOfMyControlInM14. A second
    ''' call on the same tree attaches the handlers again and adds the boxes twice.
    ''' </summary>
    Private Sub DEFINE_LokalHandler(ByVal CurControl As Control)
        'in der Method DEFINE_LokalHandler wird der Handler zugewiesen, der eine Behandlung der Textboxagenmaß ermöglicht
        Dim curKlasseM14 As MyControls.MyTextBox
        Dim curSubControl As Control
        For Each curSubControl In CurControl.Controls
            DEFINE_LokalHandler(curSubControl)
        Next
        If TypeOf CurControl Is MyControls.MyTextBox Then
            curKlasseM14 = CType(CurControl, MyControls.MyTextBox)
            AddHandler curKlasseM14.Enter, AddressOf TBoxM14Enter
            AddHandler curKlasseM14.TextChanged, AddressOf TBoxM14TextChanged
            AddHandler curKlasseM14.Leave, AddressOf TBoxM14Leave
            ColOfMyControlInM14.Add(curKlasseM14)
        End If
    End Sub
    ''' <summary>
    ''' Refills the matching strength-class list when a material is chosen. dd_MatBauteil1 fills
    ''' dd_FKLBauteil1 as list 1, and any other combo box fills dd_FKLBauteil2 as list 2. These
    ''' lists are the ones get_EingabeParameter indexes through Liste1FKL and Liste2FKL.
    ''' </summary>
    Private Sub MatBauteil_Selected(ByVal sender As Object, ByVal e As EventArgs)
        If TypeOf sender Is ComboBox Then
            Dim curComboBox As ComboBox = CType(sender, ComboBox)
            If curComboBox.Name = "dd_MatBauteil1" Then
                MaterialVerwObj.listeFKLInitialisieren(dd_FKLBauteil1, MaterialVerwObj.get_MaterialListIndex(CStr(curComboBox.SelectedItem)), 1)
                ' The selected index is stored as text, e.g. the third entry gives "2", and -1
                ' when nothing is selected.
                txt_MatBauteil1.Text = CStr(curComboBox.SelectedIndex)
            Else
                MaterialVerwObj.listeFKLInitialisieren(dd_FKLBauteil2, MaterialVerwObj.get_MaterialListIndex(CStr(curComboBox.SelectedItem)), 2)
                txt_MatBauteil2.Text = CStr(curComboBox.SelectedIndex)
            End If
        End If
    End Sub

End Class
