' Reads the user's entries from the form's controls into the NachweisM14 input and parameter
' structures, and keeps dependent controls consistent while the user edits. get_EingabeParameter
' is the single collection step. It fills the component count, the wood and steel cross-section
' data, the connector settings, the load-duration and service classes and the loads. It also
' builds two load cases and finally derives V_Typ and the shear-plane multiplier. The RadioButton
' handlers copy the checked button's Name into a companion text box and notify
' RadioButtonsVerwalten. VerstaerkungEinstellen and EinschraubRichtungSchalten enable, clear or
' force related controls, and PicSystemImage is invalidated so the system sketch redraws.
Imports MyDBCom
Imports StatikStrukturenDefinieren
Imports SteuerelementeVerwalten
Imports SteuerelementeIdentifizieren
Imports StandardQuerschnittswerte

Partial Public Class frm_Modul14
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Order inside this method matters: V_Typ is set early, used at the Holz1 copy step, and then
    ''' overwritten from VM_Grp. The load cases need Nutzung.LED to be read before they are built.
    ''' </summary>
    Private Sub get_EingabeParameter()

        'Eingabeparameter setzen
        '=======================

        'Anzahl Bauteile:
        If opt21A.Checked Then
            ' nBauteile later decides ScherflaechenMultiplikator when VM_Grp is above 3.
            NachweisM14.Eingabe.nBauteile = 1
        Else
            NachweisM14.Eingabe.nBauteile = 2
        End If

        'Verstärkung aus Holz
        '--------------------
        If opt22A.Checked Then
            NachweisM14.Eingabe.VerstaerkungHolz = True
        Else
            NachweisM14.Eingabe.VerstaerkungHolz = False
        End If

        'Ermittelt NachweisM14.Para.V_Typ
        If opt21A.Checked Then
            ' Four combinations: opt21A with opt22A gives "HH", opt21A alone gives "SH", opt22A
            ' alone gives "HHH", and neither gives "SHS". Only the "SH"/"SHS" test at the Holz1
            ' copy step reads this value before it is replaced.
            If opt22A.Checked Then
                '1K-Träger mit Holzverstärkung
                '=============================
                NachweisM14.Para.V_Typ = "HH"
            Else
                '1K-Träger mit Stahlverstärkung
                '-----------------------------
                NachweisM14.Para.V_Typ = "SH"
            End If
        Else
            If opt22A.Checked Then
                '2K-Träger mit Holzverstärkung
                '=============================
                NachweisM14.Para.V_Typ = "HHH"
            Else
                '2K-Träger mit Stahlverstärkung
                '------------------------------
                NachweisM14.Para.V_Typ = "SHS"
            End If
        End If

        'Systemlänge
        '-----------
        NachweisM14.Eingabe.LSys = TextBoxVerwaltung.ValSng(txt_LSys.Text) * 100




        ' With wood reinforcement, the second component's combos fill Holz1; otherwise the steel
        ' data fills Para.Stahl and Holz1 is filled later from Holz2.
        If NachweisM14.Eingabe.VerstaerkungHolz Then
            '2.Holzbauteil
            If Me.dd_MatBauteil2.SelectedIndex = -1 Then
                ' With no selection only the Name is cleared; the material lookups below still run
                ' with the same SelectedItem.
                NachweisM14.Para.Holz1.MatProp.Material.Name = ""
            Else
                NachweisM14.Para.Holz1.MatProp.Material.Name = CStr(dd_MatBauteil2.SelectedItem)
            End If

            ' get_MaterialListIndex is called once per field with the same key, and each call
            ' supplies one property of the found entry.
            NachweisM14.Para.Holz1.MatProp.Material.IndexTabM1 = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil2.SelectedItem)).IndexTabM1
            NachweisM14.Para.Holz1.MatProp.Material.IndexTabM2 = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil2.SelectedItem)).IndexTabM2
            NachweisM14.Para.Holz1.MatProp.Material.HWS = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil2.SelectedItem)).HWS

            ' When nothing is selected only FKL.Name is cleared, so FKL.Index keeps whatever value
            ' it already had.
            If Me.dd_FKLBauteil2.SelectedIndex = -1 Then
                NachweisM14.Para.Holz1.MatProp.FKL.Name = ""
            Else
                ' The index is taken by position from Liste2FKL, so the combo's item order must
                ' match that list.
                NachweisM14.Para.Holz1.MatProp.FKL.Index = MaterialVerwObj.Liste2FKL(dd_FKLBauteil2.SelectedIndex).Index
                NachweisM14.Para.Holz1.MatProp.FKL.Name = CStr(dd_FKLBauteil2.SelectedItem)
            End If

            NachweisM14.Para.Holz1.MatProp.Material.Index = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil2.SelectedItem)).Index

            'Holzparameter 2.Bauteil ermitteln
            '----------------------------------
            NachweisM14.Para.Holz1.t = TextBoxVerwaltung.ValSng(txt_b2.Text)
            NachweisM14.Para.Holz1.h = TextBoxVerwaltung.ValSng(txt_h2.Text)
            'Aufweitung Querschnnittswerte durchfüren:
            NachweisM14.Para.Holz1.Querschnittswerte.QuerschnittsID = 1

            NachweisM14.Para.Holz1.HolzSpalten.SpaltGefahr = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil2.SelectedItem)).Spaltgefahr
            ' Holz1 gets VM_Schaft False, while Holz2 below gets True.
            NachweisM14.Para.Holz1.VM_Schaft = False
            ' The angle is π/2, about 1.5708.
            NachweisM14.Para.Holz1.KF_Winkel = CSng(Math.PI / 2.0)
        Else
            'Stahlprofil 2.Bauteil
            '---------------------
            Dim MyRadioButton As RadioButton = CType(IIf(Me.opt24A.Checked, opt24A, opt24B), RadioButton)

            NachweisM14.Para.Stahl.Bezeichnung = MyRadioButton.Text
            ' The grade strength comes from the button's Tag divided by 10, for example a Tag of
            ' "235" gives 23.5.
            NachweisM14.Para.Stahl.f_yk = TextBoxVerwaltung.ValSng(CStr(MyRadioButton.Tag)) / 10

            ' For opt23B the two text boxes become width and height of a rectangle with
            ' QuerschnittsID 1, and get_StandardQuerschnittsParameter derives the remaining
            ' section values from them.
            If Me.opt23B.Checked Then
                'Flachstahl
                '----------
                NachweisM14.Para.Stahl.Flachstahl = True
                NachweisM14.Para.Stahl.t = TextBoxVerwaltung.ValSng(txt_bStahl.Text)
                NachweisM14.Para.Stahl.h = TextBoxVerwaltung.ValSng(txt_hStahl.Text)
                NachweisM14.Para.Stahl.Querschnittswerte.b = NachweisM14.Para.Stahl.t
                NachweisM14.Para.Stahl.Querschnittswerte.h = NachweisM14.Para.Stahl.h
                NachweisM14.Para.Stahl.Querschnittswerte.QuerschnittsID = 1
                Statik_StandardQuerschnittswerte.get_StandardQuerschnittsParameter(NachweisM14.Para.Stahl.Querschnittswerte)
            Else
                'Profilstahl
                '-----------
                NachweisM14.Para.Stahl.Flachstahl = False
                ' The profile is looked up by name, with single quotes doubled so a name
                ' containing an apostrophe stays inside the SQL literal (O'X becomes O''X).
                Dim myDatatable As DataTable = DBCommands.getDataTableFromDB("SELECT * FROM Tab_StahlbauProfile WHERE ProfilName='" & Replace(CStr(Me.dd_ProfilStahl.SelectedItem), "'", "''") & "';", DBCom.ConNormDB)
                ' If no row matches, the Querschnittswerte keep their previous values.
                If myDatatable.Rows.Count <> 0 Then
                    NachweisM14.Para.Stahl.ProfilName = CStr(myDatatable.Rows(0)("ProfilName"))
                    NachweisM14.Para.Stahl.Querschnittswerte.A = CSng(myDatatable.Rows(0)("A"))
                    ' The net values A_n and Iy_n are set equal to the gross table values.
                    NachweisM14.Para.Stahl.Querschnittswerte.A_n = NachweisM14.Para.Stahl.Querschnittswerte.A
                    NachweisM14.Para.Stahl.Querschnittswerte.Iy = CSng(myDatatable.Rows(0)("Iy"))
                    NachweisM14.Para.Stahl.Querschnittswerte.Iy_n = NachweisM14.Para.Stahl.Querschnittswerte.Iy
                    NachweisM14.Para.Stahl.Querschnittswerte.minWy_n = CSng(myDatatable.Rows(0)("Wy"))
                    NachweisM14.Para.Stahl.Querschnittswerte.Sy_o = CSng(myDatatable.Rows(0)("Sy"))


                    ' The dimension columns are divided by 10, for example 200 becomes 20.0.
                    NachweisM14.Para.Stahl.Querschnittswerte.b = CSng(myDatatable.Rows(0)("b") / 10)
                    NachweisM14.Para.Stahl.Querschnittswerte.h = CSng(myDatatable.Rows(0)("h") / 10)
                    NachweisM14.Para.Stahl.Querschnittswerte.h2c = CSng(myDatatable.Rows(0)("h2c") / 10)
                    ' Stahl.t takes column s, while column t goes to t_Gurt.
                    NachweisM14.Para.Stahl.t = CSng(myDatatable.Rows(0)("s") / 10)

                    NachweisM14.Para.Stahl.Querschnittswerte.t_Gurt = CSng(myDatatable.Rows(0)("t") / 10)

                End If
            End If
        End If

        'Holzbautei (oder Holbauteil 1 bei HzH-Querschnitt)
        '-------------------------------------------------
        If Me.dd_MatBauteil1.SelectedIndex = -1 Then
            NachweisM14.Para.Holz2.MatProp.Material.Name = ""
        Else
            NachweisM14.Para.Holz2.MatProp.Material.Name = CStr(dd_MatBauteil1.SelectedItem)
        End If
        NachweisM14.Para.Holz2.MatProp.Material.IndexTabM1 = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil1.SelectedItem)).IndexTabM1
        NachweisM14.Para.Holz2.MatProp.Material.IndexTabM2 = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil1.SelectedItem)).IndexTabM2

        NachweisM14.Para.Holz2.MatProp.Material.HWS = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil1.SelectedItem)).HWS

        If Me.dd_FKLBauteil1.SelectedIndex = -1 Then
            NachweisM14.Para.Holz2.MatProp.FKL.Name = ""
        Else
            ' Like the second component, but indexed into Liste1FKL by the combo position.
            NachweisM14.Para.Holz2.MatProp.FKL.Index = MaterialVerwObj.Liste1FKL(dd_FKLBauteil1.SelectedIndex).Index
            NachweisM14.Para.Holz2.MatProp.FKL.Name = CStr(dd_FKLBauteil1.SelectedItem)
        End If

        NachweisM14.Para.Holz2.MatProp.Material.Index = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil1.SelectedItem)).Index

        'Holzparameter 1.Bauteil ermittlen
        NachweisM14.Para.Holz2.t = TextBoxVerwaltung.ValSng(txt_b1.Text)
        NachweisM14.Para.Holz2.h = TextBoxVerwaltung.ValSng(txt_h1.Text)
        'Aufweitung Querschnnittswerte durchfüren:
        NachweisM14.Para.Holz2.Querschnittswerte.QuerschnittsID = 1

        NachweisM14.Para.Holz2.HolzSpalten.SpaltGefahr = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil1.SelectedItem)).Spaltgefahr
        NachweisM14.Para.Holz2.VM_Schaft = True
        NachweisM14.Para.Holz2.KF_Winkel = CSng(Math.PI / 2.0)

        '3-3: Wahl der Verbindungsmittel
        '===============================
        'Richtung Verbindungsmittel
        If opt33A.Checked Then
            ' opt33A sets both the input flag and the connector direction flag, so the two always
            ' agree.
            NachweisM14.Eingabe.RichtungVH = True
            NachweisM14.Para.VM.von1zu2 = True
        Else
            NachweisM14.Eingabe.RichtungVH = False
            NachweisM14.Para.VM.von1zu2 = False
        End If

        ' VM_Grp is the numeric Tag of the checked button in grp31. Val yields 0 for a non-numeric
        ' or empty Tag. The value is compared with 3 near the end of this method.
        NachweisM14.Para.VM.VM_Grp = CInt(Val(RadioButtonsVerwalten.SelectedRadioButton(grp31).Tag))
        'VM vorgebohrt
        If cbox_31.Checked Then
            ' Vorgebohrt is read again from cbox_31 further down, with the same result.
            NachweisM14.Para.VM.Vorgebohrt = True
        Else
            NachweisM14.Para.VM.Vorgebohrt = False
        End If
        'Überblattung
        '------------
        NachweisM14.Para.VM.Setztiefe = TextBoxVerwaltung.ValSng(txt_sVM.Text)


        'Anordnung der Verstärkung:
        '==========================
        If opt32A.Checked Then
            ' opt32A gives two connectors, and any other choice gives one.
            NachweisM14.Eingabe.nVM = 2
        Else
            NachweisM14.Eingabe.nVM = 1
        End If
        NachweisM14.Eingabe.ALFA_Sr_GRAD = TextBoxVerwaltung.ValSng(txt_ALFA_Sr_GRAD.Text)
        ' Degrees are converted to radians, for example 45 gives about 0.7854.
        NachweisM14.Eingabe.ALFA_Sr_RAD = CSng(Math.PI * NachweisM14.Eingabe.ALFA_Sr_GRAD / 180)

        NachweisM14.Eingabe.aVerstaerkung = TextBoxVerwaltung.ValSng(txt_aGrp1.Text)
        ' n_VM_Grp is fixed at 4 regardless of the controls.
        NachweisM14.Eingabe.n_VM_Grp = 4


        ' The FIRM check selects where the load-duration class comes from: the btn_31 button or
        ' the radio choice held in txt_LED.
        If FIRM = "ELBETIA" Then
            'Klassenwahl KLED für die NKL2
            '=============================
            NachweisM14.Eingabe.Nutzung.LED = get_KLED_fromButton(btn_31)

            ' A class of 0 means no valid choice, so the label is cleared.
            If NachweisM14.Eingabe.Nutzung.LED = 0 Then
                NachweisM14.Eingabe.Nutzung.LED_Text = ""
            Else
                NachweisM14.Eingabe.Nutzung.LED_Text = btn_31.Text
            End If
        Else
            'Klassenwahl KLED ueber Anhang F
            '-------------------------------
            NachweisM14.Eingabe.Nutzung.LED = StatikM_Berechnung_Obj.Statik_DIN_AnhangF_Obj.get_LED(txt_LED.Text, ModulInitialisierenClass.CurCalModul.CurForm)
            ' A class of 0 means no valid choice, so the label is cleared.
            If NachweisM14.Eingabe.Nutzung.LED = 0 Then
                NachweisM14.Eingabe.Nutzung.LED_Text = ""
            Else
                ' txt_LED holds the Name of the checked LED button, written by optLED_Changed, so
                ' Get_Control finds that button and its caption becomes the label.
                NachweisM14.Eingabe.Nutzung.LED_Text = SteuerelementIdentifizierenClass.Get_Control(Me, txt_LED.Text).Text
            End If
        End If
        ' The parameter string always comes from btn_31.Tag, in both branches.
        NachweisM14.Eingabe.Nutzung.ParaStringKLED = CStr(btn_31.Tag)

        'Nutzungsklasse ueber Anhang E
        '-----------------------------
        NachweisM14.Eingabe.Nutzung.NKL = StatikM_Berechnung_Obj.Statik_DIN_AnhangF_Obj.get_NKL(txt_NKL.Text, ModulInitialisierenClass.CurCalModul.CurForm)
        ' txt_NKL holds the Name written by optNKL_Changed. Unlike LED, the label here is the
        ' control's Tag, not its Text.
        If NachweisM14.Eingabe.Nutzung.NKL = 0 Then
            NachweisM14.Eingabe.Nutzung.NKL_Text = ""
        Else
            NachweisM14.Eingabe.Nutzung.NKL_Text = CStr(SteuerelementIdentifizierenClass.Get_Control(Me, txt_NKL.Text).Tag)
        End If

        NachweisM14.Eingabe.check_GTN = chk_GTN.Checked

        'Für Eigenfrequenz-Nachweis:
        NachweisM14.Eingabe.check_Eigenfrequenz = chk_Eigenfrequenz.Checked

        'Definition LastfallKombinationObj
        '=================================
        'Anzahl der Spalten = AnzIntervalle+1 sonst geht das SystemZeichnen nicht
        'Erster Lastfall (g)
        With LastfallKombinationObj
            ' Case 1 has KLED 1 and case 2 takes the class just read. ReDim without Preserve
            ' discards any earlier SG contents.
            .EinzelLastfall(1).ID_LF = 0
            .EinzelLastfall(1).KLED = 1
            .EinzelLastfall(1).LGrp = 0
            .EinzelLastfall(1).Beschreibung = lab_t41head.Text
            ReDim .EinzelLastfall(1).SG(1, AnzIntervalle)
            .EinzelLastfall(1).Aussergew = False

            'Zweites la-Gruppe 12 (q)
            .EinzelLastfall(2).ID_LF = 1
            .EinzelLastfall(2).KLED = NachweisM14.Eingabe.Nutzung.LED
            .EinzelLastfall(2).LGrp = 0
            .EinzelLastfall(2).Beschreibung = lab_t42head.Text
            ReDim .EinzelLastfall(2).SG(1, AnzIntervalle)
            .EinzelLastfall(2).Aussergew = False
        End With


        ' The bar array is recreated with upper bound 1, dropping previous bars.
        ReDim StatikVV.Statik_SystemDefinition.StatischesSystem.Staebe(1)

        ''Lasteragung ermitteln
        ''========================
        NachweisM14.Eingabe.g = TextBoxVerwaltung.ValSng(txt_g.Text) / 100
        NachweisM14.Eingabe.q1 = TextBoxVerwaltung.ValSng(txt_q.Text) / 100

        'NachweisM14.Para erweitern
        '--------------------------
        If NachweisM14.Para.V_Typ = "SH" Or NachweisM14.Para.V_Typ = "SHS" Then
            ' For steel types, Holz1 is set to Holz2 so the wood slot not filled by a
            ' reinforcement member still carries the main member's data.
            NachweisM14.Para.Holz1 = NachweisM14.Para.Holz2
        End If
        ' These flags and angles are reset on every read, whatever was set before.
        NachweisM14.Para.ZwischenSchichtVorh = False
        NachweisM14.Para.VerstaerkungVorh = False
        NachweisM14.Para.ALFA_RAD = 0
        NachweisM14.Para.ALFA_XY_RAD = 0
        NachweisM14.Para.VM.ALFA_VM_GRAD = 90
        NachweisM14.Para.VM.Vorgebohrt = cbox_31.Checked

        ' This replaces the earlier V_Typ. VM_Grp 4 with two components and wood reinforcement
        ' gives multiplier 2 and "HH". VM_Grp 2 with steel reinforcement gives multiplier 1 and
        ' "SHS".
        If NachweisM14.Para.VM.VM_Grp > 3 Then
            '2 Schrauben vorhanden
            If NachweisM14.Eingabe.nBauteile = 2 Then
                NachweisM14.Para.ScherflaechenMultiplikator = 2
            Else
                NachweisM14.Para.ScherflaechenMultiplikator = 1
            End If
            If NachweisM14.Eingabe.VerstaerkungHolz Then
                'Holz-Holz-Anschluss:
                NachweisM14.Para.V_Typ = "HH"
            Else
                'Stahl-Holz-Anschluss:
                NachweisM14.Para.V_Typ = "SH"
            End If
        Else
            'nur eine Schraube, wird aber als 2 abgetragen
            NachweisM14.Para.ScherflaechenMultiplikator = 1
            If NachweisM14.Eingabe.VerstaerkungHolz Then
                'Holz-Holz-Anschluss:
                NachweisM14.Para.V_Typ = "HHH"
            Else
                'Stahl-Holz-Anschluss:
                NachweisM14.Para.V_Typ = "SHS"
            End If
        End If

        ' Setztiefe is read again from the same text box as above.
        NachweisM14.Para.VM.Setztiefe = TextBoxVerwaltung.ValSng(txt_sVM.Text)

        NachweisM14.Para.MessageOnError = False
    End Sub

    ''' <summary>
    ''' The Name is written only when the button is checked and differs, so an unchecked button
    ''' never overwrites the text and an unchanged value is not rewritten. Senders other than
    ''' RadioButton are ignored.
    ''' </summary>
    Private Sub optNKL_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim D As RadioButton = CType(sender, RadioButton)

            If D.Checked And (txt_NKL.Text <> D.Name) Then
                txt_NKL.Text = D.Name
            End If
            RadioButtonsVerwalten.RadioButtonCheckedChanced(D)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the LED choice, whose Name get_EingabeParameter later resolves through
    ''' txt_LED.
    ''' </summary>
    Private Sub optLED_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim D As RadioButton = CType(sender, RadioButton)

            If D.Checked And (txt_LED.Text <> D.Name) Then
                txt_LED.Text = D.Name
            End If
            RadioButtonsVerwalten.RadioButtonCheckedChanced(D)
        End If
    End Sub

    ''' <summary>
    ''' After mirroring, the screw-direction state is recomputed. With opt21A and opt22A, opt32B is
    ''' enabled. Without opt21A, a checked opt32B is moved to opt32A and opt32B is disabled. With
    ''' opt21A but not opt22A, opt32B's enabled state is left unchanged.
    ''' </summary>
    Private Sub VerstaerkungsAnordnung_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim D As RadioButton = CType(sender, RadioButton)

            If D.Checked And (txt_nVerstaerkung.Text <> D.Name) Then
                txt_nVerstaerkung.Text = D.Name
            End If
            RadioButtonsVerwalten.RadioButtonCheckedChanced(D)
            EinschraubRichtungSchalten()

            'Schraubenrichtung:
            'Verstaerkung
            If Me.opt21A.Checked Then
                'Einschraubrichtung ist immer wählbar
                If Me.opt22A.Checked Then
                    Me.opt32B.Enabled = True
                End If
            Else
                'Einschraubrichtung ist immer paraellel zur Faser
                If Me.opt32B.Checked Then
                    Me.opt32A.Checked = True
                End If
                Me.opt32B.Enabled = False
            End If
            PicSystemImage.Invalidate()
        End If
    End Sub

    Private Sub EinschraubRichtungSchalten()
        ' And binds tighter than Or, so this is true whenever opt21B or opt22B is checked. In that
        ' case opt33A is forced and grp34 is locked.
        If opt21A.Checked And opt22B.Checked Or opt21B.Checked Or opt22B.Checked Then
            Me.opt33A.Checked = True
            Me.grp34.Enabled = False
        Else
            Me.grp34.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' VerstaerkungEinstellen runs before EinschraubRichtungSchalten, so the direction logic sees
    ''' the controls after the reinforcement switch.
    ''' </summary>
    Private Sub VerstaerkungsMaterial_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim D As RadioButton = CType(sender, RadioButton)

            If D.Checked And (txt_MatVerstaerkung.Text <> D.Name) Then
                txt_MatVerstaerkung.Text = D.Name
            End If
            RadioButtonsVerwalten.RadioButtonCheckedChanced(D)
            VerstaerkungEinstellen()
            EinschraubRichtungSchalten()

            PicSystemImage.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' The steel variant affects which steel inputs are editable, so the reinforcement controls are
    ''' re-set here too.
    ''' </summary>
    Private Sub VarianteStahlQuerschnitt_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim D As RadioButton = CType(sender, RadioButton)

            If D.Checked And (txt_VarStahlQuerschnitt.Text <> D.Name) Then
                txt_VarStahlQuerschnitt.Text = D.Name
            End If
            RadioButtonsVerwalten.RadioButtonCheckedChanced(D)
            VerstaerkungEinstellen()
            PicSystemImage.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Switches the form between wood and steel reinforcement. It shows or hides grp24 and grp25,
    ''' sets MustInput and default texts, and clears the inactive inputs and their error markers.
    ''' continueCheck(2) runs after either branch.
    ''' </summary>
    Private Sub VerstaerkungEinstellen()
        If Me.opt22A.Checked Then
            'Verstaärkung aus Holz
            '---------------------
            'Panel grp23 ausschalrn
            Me.grp23.Enabled = False

            Me.grp24.Visible = True
            ' The first material is preselected only when the list has entries, so an empty list
            ' leaves the selection unchanged.
            If dd_MatBauteil2.Items.Count > 0 Then dd_MatBauteil2.SelectedIndex = 0
            txt_b2.MustInput = True
            txt_b2.Text = "0.00"
            txt_h2.MustInput = True
            txt_h2.Text = "0.00"

            grp25.Visible = False
            Me.dd_ProfilStahl.SelectedIndex = -1
            Me.opt24A.Checked = True
            Me.txt_sVM.Enabled = True

            'Ausgebenden Querschnitt bereinigen
            '----------------------------------
            StahlBereinigen()
            ' StahlBereinigen has just made b2/h2 mandatory. The steel boxes are emptied and
            ' checked again so their state matches their new optional status.
            txt_bStahl.MustInput = False
            txt_bStahl.Text = ""
            TextBoxVerwaltungObj.Check_InputTextBox(txt_bStahl)
            txt_hStahl.MustInput = False
            txt_hStahl.Text = ""
            TextBoxVerwaltungObj.Check_InputTextBox(txt_hStahl)

            ' grp32 is enabled here, while the steel branch disables it after forcing opt32C.
            Me.grp32.Enabled = True
        Else
            'Panel grp23 einschalten
            Me.grp23.Enabled = True

            Me.grp24.Visible = False

            txt_b2.MustInput = False
            txt_b2.Text = ""
            TextBoxVerwaltungObj.Check_InputTextBox(txt_b2)

            txt_h2.MustInput = False
            txt_h2.Text = ""
            TextBoxVerwaltungObj.Check_InputTextBox(txt_h2)

            Me.dd_MatBauteil2.SelectedIndex = -1

            grp25.Visible = True

            ' opMittig is true when opt23A is not checked. Then the profile combo is cleared and
            ' disabled, and the width/height boxes are enabled, mandatory and preset to "0.00".
            ' Otherwise the first profile is preselected and the boxes are emptied, optional and
            ' disabled.
            Dim opMittig As Boolean
            Dim myVal As String
            If Me.opt23A.Checked Then
                opMittig = False
                myVal = ""
            Else
                opMittig = True
                myVal = "0.00"
            End If

            If opMittig Then
                Me.dd_ProfilStahl.SelectedIndex = -1
                txt_bStahl.MustInput = True
                txt_hStahl.MustInput = True
            Else
                If Me.dd_ProfilStahl.Items.Count > 0 Then Me.dd_ProfilStahl.SelectedIndex = 0
                txt_bStahl.MustInput = False
                txt_hStahl.MustInput = False
            End If
            dd_ProfilStahl.Enabled = Not opMittig

            txt_bStahl.Text = myVal
            TextBoxVerwaltungObj.Check_InputTextBox(txt_bStahl)
            txt_bStahl.Enabled = opMittig

            txt_hStahl.Text = myVal
            TextBoxVerwaltungObj.Check_InputTextBox(txt_hStahl)
            txt_hStahl.Enabled = opMittig

            ' With steel reinforcement the Setztiefe box is set to "0.0" and locked, so
            ' get_EingabeParameter reads 0 from it.
            txt_sVM.Text = "0.0"
            txt_sVM.Enabled = False

            Me.opt32C.Checked = True
            Me.grp32.Enabled = False

            'Ausgebenden Querschnitt bereinigen
            '----------------------------------
            HolzBereinigen()

        End If
        continueCheck(2)
    End Sub

    ''' <summary>
    ''' Resets the error number and mandatory flag of b2/h2 and passes the zeroed number to
    ''' SET_ErrorProvider to update the error display.
    ''' </summary>
    Private Sub HolzBereinigen()
        txt_b2.ErrorNr = 0
        txt_b2.MustInput = False
        frmMainMDI.SET_ErrorProvider(txt_b2, txt_b2.ErrorNr)
        txt_h2.ErrorNr = 0
        txt_h2.MustInput = False
        frmMainMDI.SET_ErrorProvider(txt_h2, txt_h2.ErrorNr)
    End Sub

    ''' <summary>
    ''' Clears the steel boxes' errors the same way, then makes b2/h2 mandatory and runs
    ''' TextBoxesChange on them so their validation state is refreshed.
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
    ''' Only mirrors the grade button's Name. get_EingabeParameter reads the grade directly from
    ''' opt24A/opt24B.
    ''' </summary>
    Private Sub StahlGuete_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim D As RadioButton = CType(sender, RadioButton)

            If D.Checked And (txt_StahlGuete.Text <> D.Name) Then
                txt_StahlGuete.Text = D.Name
            End If
            RadioButtonsVerwalten.RadioButtonCheckedChanced(D)
        End If
    End Sub

    ''' <summary>
    ''' The redraw sits outside the type check, so any sender triggers it.
    ''' </summary>
    Private Sub WahlVerbindungsmittel_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim D As RadioButton = CType(sender, RadioButton)

            If D.Checked And (txt_VM.Text <> D.Name) Then
                txt_VM.Text = D.Name
            End If
            RadioButtonsVerwalten.RadioButtonCheckedChanced(D)
        End If
        PicSystemImage.Invalidate()
    End Sub

    ''' <summary>
    ''' The checked or unchecked button's Tag is written to txt_ALFA_Sr_GRAD, which
    ''' get_EingabeParameter converts to ALFA_Sr_RAD.
    ''' </summary>
    Private Sub AnordnungVM_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim D As RadioButton = CType(sender, RadioButton)

            If D.Checked And (txt_VMAnordnung.Text <> D.Name) Then
                txt_VMAnordnung.Text = D.Name
            End If
            RadioButtonsVerwalten.RadioButtonCheckedChanced(D)
            txt_ALFA_Sr_GRAD.Text = CStr(D.Tag)
            ' cbox_31 is available only with opt32C; otherwise it is cleared and locked, so
            ' Vorgebohrt reads False.
            If Me.opt32C.Checked Then
                Me.cbox_31.Enabled = True
            Else
                Me.cbox_31.Checked = False
                Me.cbox_31.Enabled = False
            End If

            PicSystemImage.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Same as WahlVerbindungsmittel_Changed: mirror the Name, notify RadioButtonsVerwalten, and
    ''' redraw for any sender.
    ''' </summary>
    Private Sub EinbringrichtungVM_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim D As RadioButton = CType(sender, RadioButton)

            If D.Checked And (txt_Richtung.Text <> D.Name) Then
                txt_Richtung.Text = D.Name
            End If
            RadioButtonsVerwalten.RadioButtonCheckedChanced(D)
        End If
        PicSystemImage.Invalidate()
    End Sub

End Class
