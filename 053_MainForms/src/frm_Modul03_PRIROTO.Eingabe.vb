' Turns the input controls of the form into one parameter set for the calculation, and keeps those
' controls consistent with each other. The read-only property reads text boxes, drop-downs and
' radio buttons. It converts angles to radians and scales thicknesses and loads by fixed factors,
' then derives the connection type, grain angles and clamp angles. For some layer orders it also
' swaps the two timber parts. The radio-button handlers write the Name of the checked button into
' a matching text box, which the property later reads back for LED and NKL; they also enable,
' clear or lock dependent inputs and redraw the system picture. The custom text boxes get their
' Enter, TextChanged and Leave handlers only through DEFINE_LokalHandler.
Imports System
Imports System.Linq


Imports System.Drawing
Imports System.Windows.Forms

Imports AllgemeineRoutinen.AllgemeineRoutinenClass
Imports SteuerelementeVerwalten.RadioButtonsVerwalten

Partial Public Class frm_Modul03_PRIROTO
    Inherits System.Windows.Forms.Form


#Region "Parameterinput"
#Region "Gets"
    ''' <summary>
    ''' Belastungen immer in kN, Scherfläche immer für senkrechte Lastableitung, db immer in cm
    ''' </summary>
    Private ReadOnly Property EingabeParameter() As StatikM03.StatikM03_Berechnung.Statik_M03
        Get

            ' Inside the Get, EingabeParameter names the property's own return variable, so every
            ' assignment below fills the value the caller receives; the set is rebuilt from the
            ' controls on each read. The clamp flag is set to True here, and that flag decides the
            ' branch taken in the clamp-angle block at the end.
            EingabeParameter.Connection.VM.Klammer30Gedreht = True
            EingabeParameter.Connection.VM.von1zu2 = True

            If IsNumeric(txt_ALFA1.Text) Then

                ' Degrees become radians by dividing by 180 and multiplying by pi, so an entry of
                ' 45 gives about 0.7854. TextWithDecimalPoint is applied before Val, because Val
                ' reads only a point as the decimal separator. A non-numeric entry yields 0
                ' instead of an error.
                EingabeParameter.Connection.ALFA_RAD = CSng(Val(TextWithDecimalPoint(txt_ALFA1.Text)) / 180 * Math.PI)

            Else

                EingabeParameter.Connection.ALFA_RAD = 0

            End If

            If IsNumeric(txt_ALFA_XY.Text) Then

                EingabeParameter.Connection.ALFA_XY_RAD = CSng(Val(TextWithDecimalPoint(txt_ALFA_XY.Text)) / 180 * Math.PI)

            Else

                EingabeParameter.Connection.ALFA_XY_RAD = 0

            End If

            ' An empty field counts as 90, while text that is present but not numeric gives 0;
            ' unlike the two angles above, this value stays in degrees.
            If txt_BetaSr.Text = "" Then

                EingabeParameter.Connection.VM.ALFA_VM_GRAD = 90

            ElseIf IsNumeric(txt_BetaSr.Text) Then

                EingabeParameter.Connection.VM.ALFA_VM_GRAD = CSng(Val(TextWithDecimalPoint(txt_BetaSr.Text)))

            Else

                EingabeParameter.Connection.VM.ALFA_VM_GRAD = 0

            End If

            EingabeParameter.Connection.VM.Vorgebohrt = opt16B.Checked

            ' The shear-area multiplier is 2 only when opt11A is checked and opt12A is not;
            ' otherwise it is 1. When opt11A is off, optSchnittigkeit_CheckedChanged forces
            ' opt12B.
            If opt11A.Checked Then

                If opt12A.Checked Then
                    EingabeParameter.Connection.ScherflaechenMultiplikator = 1
                Else
                    EingabeParameter.Connection.ScherflaechenMultiplikator = 2
                End If

            Else

                EingabeParameter.Connection.ScherflaechenMultiplikator = 1

            End If


            ' A non-numeric setting depth becomes 0. SetztiefeSchalten writes 0.0 into this box
            ' and disables it for two option combinations, so those cases arrive here as 0.
            If IsNumeric(txt_sVM.Text) Then

                EingabeParameter.Connection.VM.Setztiefe = CSng(Val(TextWithDecimalPoint(txt_sVM.Text)))

            Else

                EingabeParameter.Connection.VM.Setztiefe = 0

            End If

            ' The connection type comes from two choices: opt11A with opt13 gives HH, opt11A alone
            ' gives SH, opt13 alone gives HHH, and neither gives HSH. The grain-angle and swap
            ' steps below compare against these exact strings.
            If opt11A.Checked Then
                If opt13.Checked Then
                    EingabeParameter.Connection.V_Typ = "HH"
                Else
                    EingabeParameter.Connection.V_Typ = "SH"

                End If
            ElseIf opt13.Checked Then
                EingabeParameter.Connection.V_Typ = "HHH"
            Else
                EingabeParameter.Connection.V_Typ = "HSH"

            End If
            EingabeParameter.Connection.MessageOnError = False

            ' Loads are taken only when numeric and are divided by 1000, so 2500 becomes 2.5;
            ' empty or invalid text leaves the field unassigned here. The handlers clear txt_N_d
            ' for some choices, which therefore skips N_d.
            If IsNumeric(txt_V_d.Text) Then EingabeParameter.V_d = CSng(Val(TextWithDecimalPoint(txt_V_d.Text)) / 1000)
            If IsNumeric(txt_N_d.Text) Then EingabeParameter.N_d = CSng(Val(TextWithDecimalPoint(txt_N_d.Text)) / 1000)
            ' get_LED turns the stored radio-button name into a number. When that number is not 0,
            ' Get_Control finds the control of that name on this form, and its Text becomes
            ' LED_Text. The name reaches txt_LED through optLED_Changed, so both depend on the
            ' same control names.
            EingabeParameter.LED = StatikM_Berechnung_Obj.Statik_DIN_AnhangF_Obj.get_LED(txt_LED.Text, ModulInitialisierenClass.CurCalModul.CurForm)
            If EingabeParameter.LED = 0 Then
                EingabeParameter.LED_Text = ""
            Else

                EingabeParameter.LED_Text = SteuerelementeIdentifizieren.SteuerelementIdentifizierenClass.Get_Control(Me, txt_LED.Text).Text

            End If


            ' NKL follows the same pattern as LED above, with the name written by optNKL_Changed.
            EingabeParameter.NKL = StatikM_Berechnung_Obj.Statik_DIN_AnhangF_Obj.get_NKL(txt_NKL.Text, ModulInitialisierenClass.CurCalModul.CurForm)
            If EingabeParameter.NKL = 0 Then
                EingabeParameter.NKL_Text = ""
            Else
                EingabeParameter.NKL_Text = SteuerelementeIdentifizieren.SteuerelementIdentifizierenClass.Get_Control(Me, txt_NKL.Text).Text
            End If

            'Erstes Holz
            If dd_MatBauteil1.SelectedIndex = -1 Then

                EingabeParameter.Connection.Holz1.MatProp.Material.Name = ""

            Else

                EingabeParameter.Connection.Holz1.MatProp.Material.Name = CStr(dd_MatBauteil1.SelectedItem)

            End If

            EingabeParameter.Connection.Holz1.MatProp.Material.IndexTabM1 = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil1.SelectedItem)).IndexTabM1
            EingabeParameter.Connection.Holz1.MatProp.Material.HWS = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil1.SelectedItem)).HWS
            ' The FKL index is read from Liste1FKL at the drop-down's position, so that list and
            ' the drop-down must stay in the same order; no selection stores -1.
            If dd_FKLBauteil1.SelectedIndex = -1 Then EingabeParameter.Connection.Holz1.MatProp.FKL.Index = -1 Else EingabeParameter.Connection.Holz1.MatProp.FKL.Index = MaterialVerwObj.Liste1FKL(dd_FKLBauteil1.SelectedIndex).Index
            EingabeParameter.Connection.Holz1.MatProp.Material.Index = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil1.SelectedItem)).Index

            If dd_FKLBauteil1.SelectedIndex = -1 Then

                EingabeParameter.Connection.Holz1.MatProp.FKL.Name = ""

            Else

                EingabeParameter.Connection.Holz1.MatProp.FKL.Name = CStr(dd_FKLBauteil1.SelectedItem)

            End If

            ' Thickness is divided by 10, so 24 becomes 2.4; non-numeric text leaves t unassigned.
            If IsNumeric(txt_t1.Text) Then EingabeParameter.Connection.Holz1.t = CSng(Val(TextWithDecimalPoint(txt_t1.Text)) / 10)

            EingabeParameter.Connection.Holz1.HolzSpalten.SpaltGefahr = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil1.SelectedItem)).Spaltgefahr

            EingabeParameter.Connection.Holz1.VM_Schaft = False

            ' For HH only ALFA_XY counts for part 1; for the other three types, ALFA and ALFA_XY
            ' are added. VM_Schaft is False for this part and True for the other two.
            If EingabeParameter.Connection.V_Typ = "HH" Then

                EingabeParameter.Connection.Holz1.KF_Winkel = EingabeParameter.Connection.ALFA_XY_RAD

            Else

                EingabeParameter.Connection.Holz1.KF_Winkel = EingabeParameter.Connection.ALFA_RAD + EingabeParameter.Connection.ALFA_XY_RAD

            End If
            ' The two steps fold the angle: above pi/2 it is mirrored to pi minus itself, then a
            ' negative result is negated. For sums from -pi/2 to 3pi/2 this ends between 0 and
            ' pi/2. Example: 120 degrees (2.094) becomes 1.047, and 200 degrees (3.491) becomes
            ' -0.349 and then 0.349. The negation must come second because it catches results of
            ' the mirror step.
            If EingabeParameter.Connection.Holz1.KF_Winkel > (Math.PI / 2) Then

                EingabeParameter.Connection.Holz1.KF_Winkel = Math.PI - EingabeParameter.Connection.Holz1.KF_Winkel

            End If
            If EingabeParameter.Connection.Holz1.KF_Winkel < 0 Then

                EingabeParameter.Connection.Holz1.KF_Winkel = -EingabeParameter.Connection.Holz1.KF_Winkel

            End If

            'Zweites Holz'

            If dd_MatBauteil2.SelectedIndex = -1 Then

                EingabeParameter.Connection.Holz2.MatProp.Material.Name = ""

            Else

                EingabeParameter.Connection.Holz2.MatProp.Material.Name = CStr(dd_MatBauteil2.SelectedItem)

            End If

            ' Part 2 is read like part 1, except that the FKL index comes from Liste2FKL at the
            ' drop-down's position.
            EingabeParameter.Connection.Holz2.MatProp.Material.IndexTabM1 = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil2.SelectedItem)).IndexTabM1
            EingabeParameter.Connection.Holz2.MatProp.Material.HWS = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil2.SelectedItem)).HWS

            If dd_FKLBauteil2.SelectedIndex = -1 Then EingabeParameter.Connection.Holz2.MatProp.FKL.Index = -1 Else EingabeParameter.Connection.Holz2.MatProp.FKL.Index = MaterialVerwObj.Liste2FKL(dd_FKLBauteil2.SelectedIndex).Index

            If dd_FKLBauteil2.SelectedIndex = -1 Then

                EingabeParameter.Connection.Holz2.MatProp.FKL.Name = ""

            Else

                EingabeParameter.Connection.Holz2.MatProp.FKL.Name = CStr(dd_FKLBauteil2.SelectedItem)

            End If


            EingabeParameter.Connection.Holz2.MatProp.Material.Index = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil2.SelectedItem)).Index

            If IsNumeric(txt_t2.Text) Then EingabeParameter.Connection.Holz2.t = CSng(Val(TextWithDecimalPoint(txt_t2.Text)) / 10)

            EingabeParameter.Connection.Holz2.HolzSpalten.SpaltGefahr = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil2.SelectedItem)).Spaltgefahr
            EingabeParameter.Connection.Holz2.VM_Schaft = True
            ' For HHH and HSH, part 2 uses only ALFA_XY; for HH and SH it uses the sum. The result
            ' is folded into range exactly as for part 1.
            If EingabeParameter.Connection.V_Typ = "HHH" Or EingabeParameter.Connection.V_Typ = "HSH" Then
                EingabeParameter.Connection.Holz2.KF_Winkel = EingabeParameter.Connection.ALFA_XY_RAD
            Else
                EingabeParameter.Connection.Holz2.KF_Winkel = EingabeParameter.Connection.ALFA_RAD + EingabeParameter.Connection.ALFA_XY_RAD
            End If
            If EingabeParameter.Connection.Holz2.KF_Winkel > (Math.PI / 2) Then
                EingabeParameter.Connection.Holz2.KF_Winkel = Math.PI - EingabeParameter.Connection.Holz2.KF_Winkel
            End If
            If EingabeParameter.Connection.Holz2.KF_Winkel < 0 Then EingabeParameter.Connection.Holz2.KF_Winkel = -EingabeParameter.Connection.Holz2.KF_Winkel


            ' Three flags come straight from opt17B, opt17C and opt31A. With opt17A checked, the
            ' third part gets fixed values instead of a lookup (empty names, indices -1 or 0, HWS
            ' True, no splitting risk), since optZwischenschicht_CheckedChanged empties its
            ' drop-downs in that state.
            EingabeParameter.Connection.ZwischenSchichtVorh = opt17B.Checked
            EingabeParameter.Connection.VerstaerkungVorh = opt17C.Checked
            EingabeParameter.Connection.StarreZwischenSchicht = opt31A.Checked

            If opt17A.Checked Then

                EingabeParameter.Connection.Verstaerkung.MatProp.Material.Name = ""
                EingabeParameter.Connection.Verstaerkung.MatProp.Material.IndexTabM1 = 0
                EingabeParameter.Connection.Verstaerkung.MatProp.Material.HWS = True
                EingabeParameter.Connection.Verstaerkung.MatProp.Material.Index = -1
                EingabeParameter.Connection.Verstaerkung.MatProp.FKL.Index = -1
                EingabeParameter.Connection.Verstaerkung.MatProp.FKL.Name = ""
                EingabeParameter.Connection.Verstaerkung.HolzSpalten.SpaltGefahr = False

            Else

                ' Otherwise the third part is read like the timber parts, from the drop-down that
                ' optZwischenschicht_CheckedChanged filled with the list for opt17B or opt17C,
                ' using Liste3FKL for the FKL index.
                If dd_MatBauteil3.SelectedIndex = -1 Then

                    EingabeParameter.Connection.Verstaerkung.MatProp.Material.Name = ""

                Else

                    EingabeParameter.Connection.Verstaerkung.MatProp.Material.Name = CStr(dd_MatBauteil3.SelectedItem)

                End If

                EingabeParameter.Connection.Verstaerkung.MatProp.Material.IndexTabM1 = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil3.SelectedItem)).IndexTabM1
                EingabeParameter.Connection.Verstaerkung.MatProp.Material.HWS = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil3.SelectedItem)).HWS

                If dd_FKLBauteil3.SelectedIndex = -1 Then EingabeParameter.Connection.Verstaerkung.MatProp.FKL.Index = -1 Else EingabeParameter.Connection.Verstaerkung.MatProp.FKL.Index = MaterialVerwObj.Liste3FKL(dd_FKLBauteil3.SelectedIndex).Index

                If dd_FKLBauteil3.SelectedIndex = -1 Then

                    EingabeParameter.Connection.Verstaerkung.MatProp.FKL.Name = ""

                Else

                    EingabeParameter.Connection.Verstaerkung.MatProp.FKL.Name = CStr(dd_FKLBauteil3.SelectedItem)

                End If

                EingabeParameter.Connection.Verstaerkung.MatProp.Material.Index = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil3.SelectedItem)).Index
                EingabeParameter.Connection.Verstaerkung.HolzSpalten.SpaltGefahr = MaterialVerwObj.get_MaterialListIndex(CStr(dd_MatBauteil3.SelectedItem)).Spaltgefahr

            End If

            ' This line sits outside the branch, so with opt17A the cleared box simply leaves t
            ' unassigned. The third part always uses ALFA_XY alone and is folded the same way.
            If IsNumeric(txt_t3.Text) Then EingabeParameter.Connection.Verstaerkung.t = CSng(Val(TextWithDecimalPoint(txt_t3.Text)) / 10)

            EingabeParameter.Connection.Verstaerkung.VM_Schaft = True
            EingabeParameter.Connection.Verstaerkung.KF_Winkel = EingabeParameter.Connection.ALFA_XY_RAD

            If EingabeParameter.Connection.Verstaerkung.KF_Winkel > (Math.PI / 2) Then EingabeParameter.Connection.Verstaerkung.KF_Winkel = Math.PI - EingabeParameter.Connection.Verstaerkung.KF_Winkel
            If EingabeParameter.Connection.Verstaerkung.KF_Winkel < 0 Then EingabeParameter.Connection.Verstaerkung.KF_Winkel = -EingabeParameter.Connection.Verstaerkung.KF_Winkel

            ' The swap happens after all grain angles are computed, so each part carries its own
            ' angle and material with it. The grp21 and grp22 captions are swapped in step, so
            ' each caption stays with its part.
            If EingabeParameter.Connection.V_Typ = "SH" Or EingabeParameter.Connection.V_Typ = "HSH" Or EingabeParameter.Connection.V_Typ = "HHH" Then 'Vorzeichen ändert die Ursache-Wirkungs-Beziehung

                Dim Bauteil2Temp As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterHolz
                Bauteil2Temp = EingabeParameter.Connection.Holz1
                EingabeParameter.Connection.Holz1 = EingabeParameter.Connection.Holz2
                EingabeParameter.Connection.Holz2 = Bauteil2Temp
                EingabeParameter.CaptionHolz1 = grp22.Text
                EingabeParameter.CaptionHolz2 = grp21.Text
            Else
                EingabeParameter.CaptionHolz1 = grp21.Text
                EingabeParameter.CaptionHolz2 = grp22.Text
            End If
            EingabeParameter.CaptionStahl = grp23.Text


            ' Steel grade: the checked button's Text becomes the designation, and its Tag divided
            ' by 10 becomes f_yk, so a Tag of 355 gives 35.5. If none of the four is checked, both
            ' fields stay unassigned.
            If opt21.Checked Then
                EingabeParameter.Connection.Stahl.Bezeichnung = opt21.Text
                EingabeParameter.Connection.Stahl.f_yk = CSng(Val(opt21.Tag) / 10)
            ElseIf opt22.Checked Then
                EingabeParameter.Connection.Stahl.Bezeichnung = opt22.Text
                EingabeParameter.Connection.Stahl.f_yk = CSng(Val(opt22.Tag) / 10)
            ElseIf opt23.Checked Then
                EingabeParameter.Connection.Stahl.Bezeichnung = opt23.Text
                EingabeParameter.Connection.Stahl.f_yk = CSng(Val(opt23.Tag) / 10)
            ElseIf opt24.Checked Then
                EingabeParameter.Connection.Stahl.Bezeichnung = opt24.Text
                EingabeParameter.Connection.Stahl.f_yk = CSng(Val(opt24.Tag) / 10)
            End If

            ' Steel thickness uses the same divide-by-10 rule as the timber parts.
            If IsNumeric(txt_tSt.Text) Then EingabeParameter.Connection.Stahl.t = CSng(Val(TextWithDecimalPoint(txt_tSt.Text)) / 10)
            EingabeParameter.Korrosionsgefahr = chk_21.Checked

            ' Clamp angles: ALFA of exactly 0 gives 30 degrees for both. Below 60 degrees,
            ' including negative ALFA, H2 is 270 degrees and H1 is 270 degrees minus ALFA; for
            ' example, 40 degrees gives H1 of 230 degrees (4.014). From 60 degrees on, both are
            ' half of ALFA, so 90 degrees gives 45 degrees.
            If EingabeParameter.Connection.VM.Klammer30Gedreht Then
                If EingabeParameter.Connection.ALFA_RAD = 0 Then
                    EingabeParameter.Connection.BETA_H2 = CSng(Math.PI / 6) '= 30 Grad
                    EingabeParameter.Connection.BETA_H1 = EingabeParameter.Connection.BETA_H2
                ElseIf EingabeParameter.Connection.ALFA_RAD < CSng(Math.PI / 3) Then
                    EingabeParameter.Connection.BETA_H2 = CSng((Math.PI * 270 / 180))
                    EingabeParameter.Connection.BETA_H1 = EingabeParameter.Connection.BETA_H2 - EingabeParameter.Connection.ALFA_RAD
                Else
                    EingabeParameter.Connection.BETA_H2 = EingabeParameter.Connection.ALFA_RAD / 2
                    EingabeParameter.Connection.BETA_H1 = EingabeParameter.Connection.BETA_H2
                End If
            Else
                EingabeParameter.Connection.BETA_H2 = 0
                EingabeParameter.Connection.BETA_H1 = EingabeParameter.Connection.ALFA_RAD
            End If

        End Get
    End Property
#End Region

#Region "Sets"

    ''' <summary>
    ''' Each radio handler stores the checked button's Name in a text box, writing only when the
    ''' value differs. RadioButtonCheckedChanced also runs for the button being unchecked, because
    ''' CheckedChanged fires for both buttons.
    ''' </summary>
    Private Sub optNKL_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If TypeOf sender Is System.Windows.Forms.RadioButton Then

            Dim CurOpt As RadioButton = CType(sender, RadioButton)

            If CurOpt.Checked And txt_NKL.Text <> CurOpt.Name Then txt_NKL.Text = CurOpt.Name

            RadioButtonCheckedChanced(CurOpt)

        End If

    End Sub

    ''' <summary>
    ''' This stores the name that get_LED and Get_Control read back in EingabeParameter.
    ''' </summary>
    Private Sub optLED_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If TypeOf sender Is System.Windows.Forms.RadioButton Then

            Dim CurOpt As RadioButton = CType(sender, RadioButton)
            If CurOpt.Checked And txt_LED.Text <> CurOpt.Name Then txt_LED.Text = CurOpt.Name

            RadioButtonCheckedChanced(CurOpt)

        End If

    End Sub

    ''' <summary>
    ''' Walks the control tree depth first, handling children before the control itself. Every
    ''' MyTextBox it finds gets the three event handlers and is added to ColOfMyControlInM03. Run it
    ''' once per tree: a second pass would attach each handler again and add each box twice.
    ''' </summary>
    Private Sub DEFINE_LokalHandler(ByVal CurControl As Control)

        If CurControl.Controls.Count <> 0 Then

            Dim GroupControl As Control

            For Each GroupControl In CurControl.Controls

                DEFINE_LokalHandler(GroupControl)

            Next

        End If

        If TypeOf (CurControl) Is MyControls.MyTextBox Then

            Dim TBox As MyControls.MyTextBox = CType(CurControl, MyControls.MyTextBox)
            AddHandler TBox.Enter, AddressOf TBoxM03Enter
            AddHandler TBox.TextChanged, AddressOf TBoxM03TextChanged
            AddHandler TBox.Leave, AddressOf TBoxM03Leave

            ColOfMyControlInM03.Add(TBox)

        End If

    End Sub

    Private Sub optSchnittigkeit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If TypeOf sender Is System.Windows.Forms.RadioButton Then

            Dim CurOpt As RadioButton = CType(sender, RadioButton)

            Dim isEnabled As Boolean

            ' Only the newly checked button changes other controls.
            If CurOpt.Checked Then

                If txt_Schnittigkeit.Text <> CurOpt.Name Then txt_Schnittigkeit.Text = CurOpt.Name

                ' Without opt11A, opt12A, opt12B and opt17B are locked, opt12B is forced checked,
                ' and opt17B gives way to opt17A; these Checked assignments raise their own
                ' CheckedChanged events. This state is what makes the multiplier in
                ' EingabeParameter 1.
                If opt11A.Checked Then

                    isEnabled = True

                Else

                    isEnabled = False
                    opt12B.Checked = True

                    If opt17B.Checked Then opt17A.Checked = True

                End If

                opt12A.Enabled = isEnabled
                opt12B.Enabled = isEnabled

                If Not isEnabled And opt17B.Checked Then opt17A.Checked = True

                opt17B.Enabled = isEnabled

                ' The setting-depth box, the parts and the picture are refreshed after the option
                ' states are settled, so each refresh sees the final combination.
                SetztiefeSchalten()
                BauteileSetzen()
                PicSystemImage.Invalidate()

            End If

            RadioButtonCheckedChanced(CurOpt)

        End If

    End Sub

    Private Sub optScherfugen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If TypeOf sender Is System.Windows.Forms.RadioButton Then

            Dim CurOpt As RadioButton = CType(sender, RadioButton)

            If CurOpt.Checked Then

                If txt_Scherfugen.Text <> CurOpt.Name Then txt_Scherfugen.Text = CurOpt.Name

                ' opt12B or opt16B clears and disables the N_d box, so EingabeParameter then skips
                ' N_d. optVorgebohrt_CheckedChanged applies the same rule, so the box stays
                ' consistent whichever option changes.
                If opt12B.Checked Or opt16B.Checked Then

                    txt_N_d.Text = ""
                    txt_N_d.Enabled = False

                Else

                    txt_N_d.Enabled = True

                End If

                PicSystemImage.Invalidate()

            End If

            RadioButtonCheckedChanced(CurOpt)

            ' BauteileSetzen runs for the unchecked button's event as well as the checked one's.
            BauteileSetzen()

        End If

    End Sub

    Private Sub optSchichtfolge_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If TypeOf sender Is System.Windows.Forms.RadioButton Then

            Dim CurOpt As RadioButton = CType(sender, RadioButton)

            If CurOpt.Checked Then

                ' A change of layer order affects both the setting-depth lock and the connection
                ' type, so both are refreshed before redrawing.
                If txt_Schichtfolge.Text <> CurOpt.Name Then txt_Schichtfolge.Text = CurOpt.Name

                SetztiefeSchalten()

                BauteileSetzen()

                PicSystemImage.Invalidate()

            End If

            RadioButtonCheckedChanced(CurOpt)

        End If

    End Sub

    Private Sub SetztiefeSchalten()

        ' And binds tighter than Or, so the box is locked at 0.0 (passed through KommaInPunkt) for
        ' opt11A with opt14 or for opt11B with opt15. In every other case it is reopened and
        ' check_Setztiefe runs.
        If opt11A.Checked And opt14.Checked Or opt11B.Checked And opt15.Checked Then

            txt_sVM.Text = KommaInPunkt("0.0")
            txt_sVM.Enabled = False


        Else

            txt_sVM.Enabled = True
            check_Setztiefe()

        End If

    End Sub

    ''' <summary>
    ''' Mirrors the checkbox as 1 or 0 into txt_chk21; EingabeParameter reads chk_21.Checked
    ''' directly instead.
    ''' </summary>
    Private Sub chk_21_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chk_21.CheckedChanged

        If chk_21.Checked Then

            txt_chk21.Text = CStr(1)

        Else

            txt_chk21.Text = CStr(0)

        End If

    End Sub

    Private Sub optVorgebohrt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If TypeOf sender Is System.Windows.Forms.RadioButton Then

            Dim CurOpt As RadioButton = CType(sender, RadioButton)

            If CurOpt.Checked Then

                If txt_Vorgebohrt.Text <> CurOpt.Name Then txt_Vorgebohrt.Text = CurOpt.Name

                ' This is the same N_d rule as in optScherfugen_CheckedChanged, because either
                ' option alone locks the load.
                If opt12B.Checked Or opt16B.Checked Then

                    txt_N_d.Text = ""
                    txt_N_d.Enabled = False

                Else

                    txt_N_d.Enabled = True

                End If

            End If

            RadioButtonCheckedChanced(CurOpt)

        End If


    End Sub

    Private Sub optKlammerWinkel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If TypeOf sender Is System.Windows.Forms.RadioButton Then

            Dim CurOpt As RadioButton = CType(sender, RadioButton)

            If CurOpt.Checked Then

                If txt_Klammer.Text <> CurOpt.Name Then txt_Klammer.Text = CurOpt.Name

            End If

            ' The picture is redrawn for both the checked and the unchecked button.
            PicSystemImage.Invalidate()

            RadioButtonCheckedChanced(CurOpt)


        End If

    End Sub


    Private Sub optZwischenschicht_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If TypeOf sender Is System.Windows.Forms.RadioButton Then

            Dim CurOpt As RadioButton = CType(sender, RadioButton)

            If CurOpt.Checked Then

                If txt_ZS.Text <> CurOpt.Name Then txt_ZS.Text = CurOpt.Name

                ' opt17A disables the third group, empties its thickness and both drop-downs, and
                ' makes the thickness optional. opt17B loads list Modul03-3, takes its titles from
                ' lab_t32head and shows opt31A and opt31B. The remaining case loads Modul03-4,
                ' uses lab_t33head and hides those buttons. In both filled cases the thickness is
                ' required, and MinDefInclude is False only when MinDef is 0.
                If opt17A.Checked Then

                    grp31.Enabled = False
                    txt_t3.Text = ""
                    dd_MatBauteil3.Items.Clear()
                    dd_FKLBauteil3.Items.Clear()
                    txt_t3.MinDefInclude = True
                    txt_t3.MustInput = False

                ElseIf opt17B.Checked Then

                    MaterialVerwObj.ListeMaterialItialisieren(dd_MatBauteil3, "Modul03-3")
                    btn_P03.Text = lab_t32head.Text
                    grp31.Text = lab_t32head.Text
                    grp31.Enabled = True
                    opt31A.Visible = True
                    opt31B.Visible = True
                    If txt_t3.MinDef = 0 Then
                        txt_t3.MinDefInclude = False
                    Else
                        txt_t3.MinDefInclude = True
                    End If
                    txt_t3.MustInput = True

                Else

                    MaterialVerwObj.ListeMaterialItialisieren(dd_MatBauteil3, "Modul03-4")
                    btn_P03.Text = lab_t33head.Text

                    grp31.Text = lab_t33head.Text
                    grp31.Enabled = True
                    opt31A.Visible = False
                    opt31B.Visible = False

                    If txt_t3.MinDef = 0 Then
                        txt_t3.MinDefInclude = False
                    Else
                        txt_t3.MinDefInclude = True
                    End If

                    txt_t3.MustInput = True

                End If

                ' Revalidation runs after MustInput and MinDefInclude are set, so the error marker
                ' and the group check apply the new requirement.
                TextBoxVerwaltungObj.TextBoxesChange(txt_t3)
                frmMainMDI.SET_ErrorProvider(txt_t3, txt_t3.ErrorNr)
                continueCheck(txt_t3.GrpIndex)

                PicSystemImage.Invalidate()

            End If

            RadioButtonCheckedChanced(CurOpt)

        End If

    End Sub

    Private Sub optStahlguete_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If TypeOf sender Is System.Windows.Forms.RadioButton Then

            Dim CurOpt As RadioButton = CType(sender, RadioButton)

            ' The stored name is separate from EingabeParameter, which reads the steel buttons'
            ' Checked, Text and Tag directly.
            If CurOpt.Checked And txt_Stahlguete.Text <> CurOpt.Name Then txt_Stahlguete.Text = CurOpt.Name

            RadioButtonCheckedChanced(CurOpt)

        End If

    End Sub

    Private Sub optStarreZwischenschicht_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If TypeOf sender Is System.Windows.Forms.RadioButton Then

            Dim CurOpt As RadioButton = CType(sender, RadioButton)
            ' EingabeParameter reads opt31A.Checked directly as StarreZwischenSchicht; this text
            ' box only records the choice.
            If CurOpt.Checked And txt_starr.Text <> CurOpt.Name Then txt_starr.Text = CurOpt.Name
            RadioButtonCheckedChanced(CurOpt)

        End If

    End Sub

    Private Sub optVMFormEinstellen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If TypeOf sender Is System.Windows.Forms.RadioButton Then

            Dim CurOpt As RadioButton = CType(sender, RadioButton)
            ' The name is stored only; nothing in EingabeParameter reads txt_VMGeo.
            If CurOpt.Checked And txt_VMGeo.Text <> CurOpt.Name Then txt_VMGeo.Text = CurOpt.Name
            RadioButtonCheckedChanced(CurOpt)

        End If

    End Sub

#End Region
#End Region


End Class
