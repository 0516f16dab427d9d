' Collects the module's input options from the form and mirrors option-button choices into
' dependent controls. get_EingabeParameter fills NachweisM01.Eingabe from the text boxes and radio
' groups. It first calls get_TextEingabeParameter and get_ParameterSchnee, because the snow result
' in NachweisM01.Berechnung.Schnee must exist before the manual-override check reads it. The
' opt*_Changed handlers record the checked button's name in a hidden text box, enable or clear
' dependent inputs, and recompute derived values such as wind pressure (qWind_schreiben), snow
' load and roof area. DEFINE_LokalHandler wires the text-box events, and Tree_VM_AfterSelect
' copies the selected tree node into the info boxes.
Imports System
Imports System.Xml.XPath

Imports StatikM01.StatikM01_Berechnung

Imports StatikDIN1052.LastKombination
Imports System.Math
Imports LastfallKombination
Imports StatikM01.NachweisM01
Imports System.Drawing
Imports VersionsKonverter
Imports System.Windows.Forms

Imports StatikStrukturenDefinieren.StrukturenDefinieren
Imports ProjektDateiLesenSchreibenMitXml
Imports Ausgabe.AssposeWordHelper
Imports Ausgabe.DokSeriennummer
Imports LoadConfig.LoadConfig


Imports StatikQuerschnittswerte.Statik_Querschnittswerte
Imports SteuerelementeVerwalten
Imports SteuerelementeVerwalten.SteuerelementeIdentifizieren
Imports MyControls
Imports MyControls.MyDBAssistent
Imports MyControls.ArrowAssist
Imports MyControls.InputAssist
Imports MyColorEinstellungen
Imports MyColorEinstellungen.MeinFarbEinstellung
Imports VB = Microsoft.VisualBasic
Imports System.Xml.Serialization
Imports VMTreeVerwalten.VM_TreeVerwalten
Imports DateiVerwaltung.DateiVerwaltungen
Imports NormEinstellungen
Imports AllgemeineRoutinen
Imports DemoModus.Demo
Imports Statik_Anschluesse.Nagelanschluesse

Partial Public Class frm_Modul01
    Inherits Form


    ''' <summary>
    ''' Eingabedaten für die Berechnung übertragen
    ''' </summary>
    Private Function get_EingabeParameter() As StatikEingabeM01

        'Texteingabefelder an Berechnungsprozess übergeben
        get_TextEingabeParameter()

        'Schnee ermitteln
        get_ParameterSchnee()

        'Schneelast wurde vor der Berechnung überschrieben
        If NachweisM01.Berechnung.Schnee.Zone = "0" Then
            NachweisM01.Berechnung.Schnee.sk = TextBoxVerwaltung.ValSng(Me.txt_s.Text) / 10000000.0!
        End If

        With NachweisM01.Eingabe
            .hFirst = TextBoxVerwaltung.ValSng(Me.txt_optHoehe.Text)
            ' Ridge height bands: 10 or less gives 1, 10 to 18 gives 2, above 18 gives 3. For
            ' example, 12.5 gives 2. Keep these in step with qWind_schreiben.
            Select Case .hFirst
                Case Is <= 10.0!
                    .hID = 1
                Case Is <= 18.0!
                    .hID = 2
                Case Else
                    .hID = 3
            End Select

            ' The limit is strict, so exactly 1000 still counts as at most 1000 and sets HuNN1000
            ' to True, while 1000.5 sets it to False.
            If TextBoxVerwaltung.ValSng(Me.txt_HueNN.Text) > 1000.0! Then
                .HuNN1000 = False
            Else
                .HuNN1000 = True
            End If

            ' WLZ is the numeric Tag of the checked button in grp24. Val yields 0 for a
            ' non-numeric Tag, which matches the manual-entry case handled in optWLZ_Changed.
            .WLZ = Val(RadioButtonsVerwalten.SelectedRadioButton(Me.grp24).Tag)
            ' chk_31 feeds NorddtTiefebene only under DIN1055. Under the other load norms the same
            ' box is read as WindgeschuetzteLage in get_ParameterSchnee.
            If NormEinstellungenClass.CurrentNorm.NormKennung_LOADS = "DIN1055" Then
                .NorddtTiefebene = CBool(IIf(Me.chk_31.Checked, True, False))
            Else
                .NorddtTiefebene = False
            End If
          
            ' A typed wind pressure is passed on only when opt_WLZ0 is checked. Otherwise qWindDef
            ' is 0 and the value is left to the calculation.
            If Me.opt_WLZ0.Checked = True Then
                .qWindDef = TextBoxVerwaltung.ValSng(Me.txt_qWind.Text)
            Else
                .qWindDef = 0.0!
            End If

            ' StandortID is one-based, so the first list entry gives 1 and an empty list gives 0.
            ' optWLZ_Changed clears this list for manual wind entry.
            If Me.dd_Standort.Items.Count = 0 Then
                .StandortID = 0
                .StandortText = ""
            Else
                .StandortID = Me.dd_Standort.SelectedIndex + 1
                .StandortText = Me.dd_Standort.SelectedItem
            End If

            ' The basic wind speed is read for every timber norm except the one compared here,
            ' which gets 0 instead.
            If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
                .v_b0 = TextBoxVerwaltung.ValSng(Me.txt_vb0.Text)
            Else
                .v_b0 = 0.0!
            End If

            .DN_Grad = TextBoxVerwaltung.ValSng(Me.txt_DN.Text)
            .e_Sp = TextBoxVerwaltung.ValSng(Me.txt_eSp.Text)
            ' Scaling by 100 turns the typed value 4.5 into 450. A_Dach is scaled by 10000, so
            ' 12.5 becomes 125000. L_Gl, LFirst and LOrtgang are always reset to 0 here.
            .L_Sp = TextBoxVerwaltung.ValSng(Me.txt_lSp.Text) * 100.0!
            .L_Gl = 0.0!
            .LFirst = 0.0!
            .LOrtgang = 0.0!
            .A_Dach = TextBoxVerwaltung.ValSng(Me.txt_A.Text) * 10000.0!
            .SattelDach = Me.opt24.Checked
            ' IIf evaluates both texts before choosing, and the label of the checked button, opt24
            ' or opt25, becomes the roof-form text.
            .Dachform = CStr(IIf(Me.opt24.Checked = True, Me.opt24.Text, Me.opt25.Text))
            .ExponierteLage = Me.chk_expoLage.Checked

            ' g and s_0 are both divided by 1000, so 500 becomes 0.5. s_0 uses a different factor
            ' from the sk override above.
            .g = TextBoxVerwaltung.ValSng(Me.txt_g.Text) / 1000.0!
            .s_0 = TextBoxVerwaltung.ValSng(Me.txt_s.Text) / 1000.0!
            'BDK Pkt 6.2   ok
            If Me.opt41.Checked Then
                .DaeDruckfest = False
                .E_Dae = 0.0!
                .Sima10 = 0.0!
                .SrAnordnung = Me.lab_t46head.Text
            Else
                .DaeDruckfest = True
                .E_Dae = TextBoxVerwaltung.ValSng(Me.txt_E_Dae.Text) / 10.0!
                .Sima10 = TextBoxVerwaltung.ValSng(Me.txt_Sig10.Text) / 10.0!
                .SrAnordnung = Me.lab_t47head.Text
            End If
            .d_Dae = TextBoxVerwaltung.ValSng(Me.txt_d_Dae.Text) / 10.0!
            .tUK1 = TextBoxVerwaltung.ValSng(Me.txt_t1UK.Text) / 10.0!
            'BDK Pkt 6.4
            .EinSchraubWinkel_GRAD = TextBoxVerwaltung.ValSng(Me.txt_AlfaSr.Text)

            Dim hGL_Text As String
            ' The glued-laminate branch uses material index 5 and takes both section sizes from
            ' text boxes. The OSB branch fixes bGL at 20 and reads hGL from the Tag of the checked
            ' button in P_GL_OSB, so a Tag "220" gives 22. MatIndexSp is 5 in either case.
            If Me.opt_Mat1GL.Checked Then
                .MatGLisNH = True
                .MatName = Me.opt_Mat1GL.Text
                .bGL = TextBoxVerwaltung.ValSng(Me.txt_hGL.Text) / 10.0!
                .hGL = TextBoxVerwaltung.ValSng(Me.txt_bGL.Text) / 10.0!
                .MatIndexGL = 5   'BSH
            Else
                .MatGLisNH = False
                .MatName = Me.opt_Mat2GL.Text
                hGL_Text = RadioButtonsVerwalten.SelectedRadioButton(Me.P_GL_OSB).Tag
                .bGL = 20.0!
                .hGL = TextBoxVerwaltung.ValSng(hGL_Text) / 10.0!
                .MatIndexGL = 136  'OSB

            End If
            .MatIndexSp = 5
        End With

        Return (NachweisM01.Eingabe)

    End Function

    ''' <summary>
    ''' Übertragen der Textinput Werte
    ''' </summary>
    Private Sub get_TextEingabeParameter()
        ' Copies the project header and descriptive texts unchanged, with no validation or
        ' scaling.
        With NachweisM01.Eingabe
            .txt1 = Me.txt_Projekt.Text
            .txt2 = Me.txt_Auftrag.Text
            .txt3 = Me.txt_Strasse.Text
            .txt4 = Me.txt_Ort.Text
            .txt5 = Me.txt_Tel.Text
            .txt6 = Me.txt_Fax.Text
            .txt7 = Me.txt_Mail.Text
            .EindeckungText = Me.txt_gText.Text
            .NameDae = Me.txt_DaeName.Text

        End With
    End Sub
    ''' <summary>
    ''' Parameter rund um die Schneelast
    ''' </summary>
    Private Sub get_ParameterSchnee()

        ' Sets the inputs on the shared Schnee object before calling the norm-specific routine,
        ' which then computes sk from them. Callers read sk only after this method returns.
        With NachweisM01.Berechnung.Schnee

            'Neigungswinkel
            .DF_1.ALFA_Grad = TextBoxVerwaltung.ValSng(Me.txt_DN.Text)
            ' The roof angle is taken from the same txt_DN field as DN_Grad, and Schneefanggitter
            ' is always False here.
            .DF_1.Schneefanggitter = False

            'BT Höhe über Meeresspiegel
            .A = TextBoxVerwaltung.ValSng(Me.txt_HueNN.Text)
            'Schneelastzone
            .Zone = RadioButtonsVerwalten.SelectedRadioButton(Me.grp32).Tag
            .SLZ_Text = RadioButtonsVerwalten.SelectedRadioButton(Me.grp32).Text
            .SLZ_ID = .Zone

            If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
                ' The region list maps the combo's zero-based SelectedIndex to an ID through
                ' RegionID_List, so the list order must match the combo entries.
                .Region_ID = RegionID_List(Me.dd_Region.SelectedIndex)
                .RegionText = Me.dd_Region.SelectedItem
            Else
                .Region_ID = 0
                .RegionText = ""
            End If

            ' Under DIN1055, WindgeschuetzteLage is forced to False before the calculation. Under
            ' the remaining norms other than SIA, it comes from chk_31 and Cur_EC1 computes the
            ' load.
            If NormEinstellungenClass.CurrentNorm.NormKennung_LOADS = "DIN1055" Then
                .WindgeschuetzteLage = False
                StatikDIN1055.Statik_DIN1055_T5.get_Schneelast_DIN1055T5_2005(NachweisM01.Berechnung.Schnee)
            ElseIf NormEinstellungenClass.CurrentNorm.NormKennung_LOADS = "SIA" Then
                
            Else
                .WindgeschuetzteLage = Me.chk_31.Checked

                Cur_EC1.get_Schneelast_EC1_2004(NachweisM01.Berechnung.Schnee)
            End If
        End With

    End Sub

    Private Sub optDachform_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        ' CheckedChanged fires for both the button being unchecked and the one being checked. Only
        ' the checked one writes its name, but RadioButtonCheckedChanced is called for both.
        If TypeOf sender Is RadioButton Then
            Dim opt As RadioButton = CType(sender, RadioButton)
            If opt.Checked And Not Me.txt_optDach.Text = opt.Name Then
                Me.txt_optDach.Text = opt.Name
            End If
            RadioButtonsVerwalten.RadioButtonCheckedChanced(opt)
            ' For these FIRM values the roof area is recomputed as lSp times lTraufe, doubled when
            ' opt24 is checked. With 5 and 10 that gives 100 for opt24 and 50 otherwise, formatted
            ' with txt_A.Format.
            If FIRM = "MELLENIA" Or FIRM = "VELRETIX" Then
                If Me.opt24.Checked Then
                    Me.txt_A.Text = AllgemeineRoutinenClass.KommaInPunkt((TextBoxVerwaltung.ValSng(Me.txt_lSp.Text) * 2.0! * TextBoxVerwaltung.ValSng(Me.txt_lTraufe.Text)).ToString(Me.txt_A.Format))
                Else
                    Me.txt_A.Text = AllgemeineRoutinenClass.KommaInPunkt((TextBoxVerwaltung.ValSng(Me.txt_lSp.Text) * 1.0! * TextBoxVerwaltung.ValSng(Me.txt_lTraufe.Text)).ToString(Me.txt_A.Format))
                End If
            End If
        End If
    End Sub

    Private Sub optHuNN_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Only records the checked button's name in txt_optHNN. The sea-level limit itself is read
        ' from txt_HueNN in get_EingabeParameter.
        If TypeOf sender Is RadioButton Then
            Dim opt As RadioButton = CType(sender, RadioButton)
            If opt.Checked And Not Me.txt_optHNN.Text = opt.Name Then
                Me.txt_optHNN.Text = opt.Name
            End If
            RadioButtonsVerwalten.RadioButtonCheckedChanced(opt)
        End If
    End Sub

    Private Sub optWLZ_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim opt As RadioButton = CType(sender, RadioButton)
            If opt.Checked Then
                If opt.Checked And Not Me.txt_optWLZ.Text = opt.Name Then
                    Me.txt_optWLZ.Text = opt.Name
                End If
                ' Tag 0 switches to manual pressure entry. The location list and vb0 are cleared
                ' and disabled, and txt_qWind becomes mandatory with a minimum of 0.15.
                If CInt(opt.Tag) = 0 Then
                    Me.dd_Standort.Items.Clear()
                    Me.dd_Standort.Enabled = False
                    Me.btn_DB_Wind.Enabled = False
                    Me.txt_vb0.Text = ""
                    Me.txt_vb0.Enabled = False
                    Me.txt_vb0.MustInput = False
                    Me.chk_expoLage.Checked = False
                    Me.chk_expoLage.Enabled = False
                    Me.txt_qWind.Enabled = True
                    Me.txt_qWind.MinDef = 0.15
                    Me.txt_qWind.MustInput = True
                Else
                    Me.dd_Standort.Enabled = True
                    ' With the exposed-location box checked, this block is skipped and the
                    ' location list, vb0 and qWind settings stay as they were.
                    If Not Me.chk_expoLage.Checked Then
                        Select Case NormEinstellungenClass.CurrentNorm.KennungNAD_EC1
                            Case "F"
                                Me.btn_DB_Wind.Enabled = True
                        End Select
                        Me.txt_vb0.Enabled = True
                        Me.txt_vb0.MustInput = True
                        If NormEinstellungenClass.CurrentNorm.KennungNAD_EC1 = "A" Then
                            Me.chk_expoLage.Enabled = True
                        End If
                        Me.txt_qWind.Enabled = False
                        Me.txt_qWind.MinDef = 0
                        Me.txt_qWind.MustInput = False
                        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                            ' The list content key is the ListeStandortSituation entry at Tag
                            ' minus 1 with "0" appended, so Tag 2 uses index 1.
                            ComboBoxVerwalten.set_ListContent(Me.dd_Standort, ListeStandortSituation(CInt(opt.Tag) - 1) & "0")
                        Else
                            Me.dd_Standort.Items.Clear()
                            Me.dd_Standort.Enabled = False
                        End If
                        ' Recomputes txt_qWind from the newly chosen zone. It runs after
                        ' dd_Standort is refilled because qWind_schreiben reads its SelectedIndex.
                        qWind_schreiben()
                    End If
                End If
                ' Both boxes are revalidated and their error markers refreshed after their enabled
                ' and mandatory states change, then continueCheck runs for qWind's group.
                TextBoxVerwaltungObj.TextBoxesChange(Me.txt_vb0)
                frmMainMDI.SET_ErrorProvider(Me.txt_vb0, Me.txt_vb0.ErrorNr)
                TextBoxVerwaltungObj.TextBoxesChange(Me.txt_qWind)
                frmMainMDI.SET_ErrorProvider(Me.txt_qWind, Me.txt_qWind.ErrorNr)
                continueCheck(Me.txt_qWind.GrpIndex)
            End If
            RadioButtonsVerwalten.RadioButtonCheckedChanced(opt)
        End If
    End Sub

    ''' <summary>
    ''' Writes the derived wind pressure into txt_qWind for the checked grp24 zone and selected
    ''' location. The table-based branch uses the height band, while the other branch passes the raw
    ''' height.
    ''' </summary>
    Private Sub qWind_schreiben()
        Dim hID As Integer
        ' These height bands must match those in get_EingabeParameter: up to 10 gives 1, up to 18
        ' gives 2, above that 3. Unlike there, the text is read with Val.
        Select Case Val(Me.txt_optHoehe.Text)
            Case Is <= 10.0
                hID = 1
            Case Is <= 18.0
                hID = 2
            Case Else
                hID = 3
        End Select

        ' The table result is written with two decimals through KommaInPunkt, and hID is used only
        ' in this branch.
        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            Me.txt_qWind.Text = AllgemeineRoutinenClass.KommaInPunkt(StatikDIN1055.Statik_DIN1055_T4.get_Geschwindigkeitsdruck(CInt(Val(RadioButtonsVerwalten.SelectedRadioButton(Me.grp24).Tag)), Me.dd_Standort.SelectedIndex + 1, hID).ToString("0.00"))
        ElseIf NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "SIA265" Then

        Else
            ' The basic wind speed must be set on Cur_EC1 before get_Geschwindigkeitsdruck is
            ' called. If txt_vb0 holds a validation error, qWind is emptied instead of computed.
            Cur_EC1.Basiswindgeschwindigkeit = TextBoxVerwaltung.ValSng(Me.txt_vb0.Text)
            If Me.txt_vb0.ErrorNr = 0 Then
                ' The result is multiplied by 10000 before formatting, so a returned 0.000065
                ' shows as "0.65".
                Me.txt_qWind.Text = AllgemeineRoutinenClass.KommaInPunkt((10000.0! * Cur_EC1.get_Geschwindigkeitsdruck(CInt(Val(RadioButtonsVerwalten.SelectedRadioButton(Me.grp24).Tag)), Me.dd_Standort.SelectedIndex + 1, CSng(Val(Me.txt_optHoehe.Text)), Me.chk_expoLage.Checked)).ToString("0.00"))
            Else
                Me.txt_qWind.Text = ""
            End If
        End If
    End Sub

    Private Sub optEigenlast_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim bEnabled As Boolean
            Dim sText, sWert As String
            Dim opt As RadioButton = CType(sender, RadioButton)
            If opt.Checked And Not Me.txt_optg.Text = opt.Name Then
                Me.txt_optg.Text = opt.Name
            End If
            ' opt_g4 is the free-entry choice, and it empties and enables both fields. Any other
            ' button fills txt_gText from its label starting at character 17 and txt_g from its
            ' Tag, then locks both.
            If opt.Name = "opt_g4" Then
                sText = ""
                sWert = ""
                bEnabled = True
            Else
                sText = opt.Text
                ' Mid is one-based, so the first 16 label characters are dropped, and a label of
                ' 16 characters or fewer yields "".
                sText = Mid(sText, 17)
                sWert = CStr(opt.Tag)
                bEnabled = False
            End If
            Me.txt_gText.Text = sText
            Me.txt_gText.Enabled = bEnabled
            Me.txt_g.Text = sWert
            Me.txt_g.Enabled = bEnabled
            RadioButtonsVerwalten.RadioButtonCheckedChanced(opt)
        End If
    End Sub

    Private Sub optSchneelast_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim bEnabled As Boolean
            Dim sWert As String
            Dim opt As RadioButton = CType(sender, RadioButton)
            If opt.Checked And Not Me.txt_opts.Text = opt.Name Then
                Me.txt_opts.Text = opt.Name
            End If
            ' opt_s0 allows typing the snow load and disables chk_31 and the snow database button.
            ' Any other zone computes sk through get_ParameterSchnee and shows it locked.
            If opt.Name = "opt_s0" Then
                sWert = ""
                bEnabled = True
                Me.btn_DB_Schnee.Enabled = False
                Me.chk_31.Checked = False
                Me.chk_31.Enabled = False
            Else
                If NormEinstellungenClass.CurrentNorm.KennungNAD_EC1 = "F" Then
                    Me.chk_31.Enabled = True
                End If
                Select Case NormEinstellungenClass.CurrentNorm.KennungNAD_EC1
                    Case "F"
                        Me.btn_DB_Schnee.Enabled = True
                End Select
                get_ParameterSchnee()
                ' This reverses the division by 10000000 in get_EingabeParameter. Format "0"
                ' rounds to a whole number, so a computed sk of 0.00000851 shows as "85".
                sWert = (10000000.0! * NachweisM01.Berechnung.Schnee.sk).ToString("0")
                bEnabled = False
            End If
            Me.txt_s.Text = sWert
            Me.txt_s.Enabled = bEnabled
            RadioButtonsVerwalten.RadioButtonCheckedChanced(opt)
        End If
    End Sub

    Private Sub optDaemmstoff_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim bmp As Bitmap
        Dim bDruckfest As Boolean
        Dim newSize As Size
        If TypeOf sender Is RadioButton Then
            Dim faktorX, faktorY As Single
            Dim opt As RadioButton = CType(sender, RadioButton)
            If opt.Checked And Not Me.txt_opt4.Text = opt.Name Then
                Me.txt_opt4.Text = opt.Name
            End If
            ' With opt41 checked, the stiffness inputs are emptied with their errors reset, and an
            ' OSB selection is moved back to opt_Mat1GL before OSB is disabled, so OSB only
            ' remains with pressure-resistant insulation.
            If Me.opt41.Checked Then
                bDruckfest = False
                Me.txt_E_Dae.Text = ""
                Me.txt_Sig10.Text = ""
                Me.txt_E_Dae.ErrorNr = 0
                Me.txt_Sig10.ErrorNr = 0
                If Me.opt_Mat2GL.Checked Then
                    Me.opt_Mat1GL.Checked = True
                End If
                Me.opt_Mat2GL.Enabled = False
                Me.P_GL_OSB.Enabled = False
                bmp = CType(Me.picbox_V1B.Image, Bitmap)
            Else
                bDruckfest = True
                ' For pressure-resistant insulation the two inputs are revalidated, OSB becomes
                ' selectable, and opt51A is forced, since all three opt51 buttons are then
                ' disabled.
                TextBoxVerwaltungObj.Check_InputTextBox(Me.txt_E_Dae)
                TextBoxVerwaltungObj.Check_InputTextBox(Me.txt_Sig10)
                Me.opt_Mat2GL.Enabled = True
                bmp = CType(Me.picbox_V2B.Image, Bitmap)
                Me.opt51A.Checked = True
            End If
            Me.opt51A.Enabled = Not bDruckfest
            Me.opt51B.Enabled = Not bDruckfest
            Me.opt51C.Enabled = Not bDruckfest
            Me.txt_E_Dae.Enabled = bDruckfest
            Me.txt_Sig10.Enabled = bDruckfest
            frmMainMDI.SET_ErrorProvider(Me.txt_E_Dae, Me.txt_E_Dae.ErrorNr)
            frmMainMDI.SET_ErrorProvider(Me.txt_Sig10, Me.txt_Sig10.ErrorNr)
            continueCheck(Me.txt_E_Dae.GrpIndex)
            RadioButtonsVerwalten.RadioButtonCheckedChanced(opt)

            ' Both ratios are reduced to the smaller one so the image keeps its aspect ratio
            ' inside PicSystemImage. For a 300x200 box and a 600x300 bitmap, 0.5 and 0.667 give
            ' 0.5 and a 300x150 image.
            faktorX = CSng(Me.PicSystemImage.Width / bmp.Width)
            faktorY = CSng(Me.PicSystemImage.Height / bmp.Height)
            If faktorX < faktorY Then
                faktorY = faktorX
            Else
                faktorX = faktorY
            End If
            newSize.Width = CInt(faktorX * bmp.Width)
            newSize.Height = CInt(faktorY * bmp.Height)
            ' The scaled copy is only shown for these FIRM values and while NachweisM01.Optimieren
            ' is False.
            If (FIRM = "TORDETRO" Or FIRM = "MELLENIA" Or FIRM = "VELRETIX") And Not NachweisM01.Optimieren Then
                Me.PicSystemImage.Image = New Bitmap(bmp, newSize)
                Me.PicSystemImage.Refresh()
            End If
        End If
    End Sub

    Private Sub optMatGL_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim opt As RadioButton = CType(sender, RadioButton)
            If opt.Checked And Not Me.txt_optGLMat.Text = opt.Name Then
                Me.txt_optGLMat.Text = opt.Name
            End If
            ' Choosing opt_Mat1GL resets the OSB group to opt_GL21 and activates the laminate
            ' group, while choosing the other material does the reverse with opt_GL11.
            If Me.opt_Mat1GL.Checked Then
                Me.P_GL_OSB.Enabled = False
                Me.opt_GL21.Checked = True
                Me.P_GL_NH.Enabled = True
                ' Setting Checked to True on a button that is already checked raises no
                ' CheckedChanged event, so the selection font is applied directly in that case.
                If Me.opt_GL11.Checked Then
                    RadioButtonsVerwalten.set_FontSelectedControl(Me.opt_GL11, True)
                Else
                    Me.opt_GL11.Checked = True
                End If
            Else
                Me.P_GL_NH.Enabled = False
                Me.opt_GL11.Checked = True
                Me.P_GL_OSB.Enabled = True
                If Me.opt_GL21.Checked Then
                    RadioButtonsVerwalten.set_FontSelectedControl(Me.opt_GL21, True)
                Else
                    Me.opt_GL21.Checked = True
                End If
            End If
            RadioButtonsVerwalten.RadioButtonCheckedChanced(opt)
        End If
    End Sub

    Private Sub optGL1_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim opt As RadioButton = CType(sender, RadioButton)
            If opt.Checked And Not Me.txt_optGL1.Text = opt.Name Then
                Me.txt_optGL1.Text = opt.Name
            End If
            RadioButtonsVerwalten.RadioButtonCheckedChanced(opt)
            Dim bEnabled As Boolean
            ' Every button except opt_GL15 carries its section in the Tag. Characters 5 to 7 go to
            ' txt_hGL and characters 1 to 3 to txt_bGL, so a Tag starting "080" with "160" at
            ' position 5 gives bGL 80 and hGL 160.
            If opt.Name <> "opt_GL15" Then
                bEnabled = False
                Me.txt_hGL.Text = CStr(TextBoxVerwaltung.ValSng(Mid(CStr(opt.Tag), 5, 3)))
                Me.txt_bGL.Text = CStr(TextBoxVerwaltung.ValSng(Mid(CStr(opt.Tag), 1, 3)))
            Else
                bEnabled = True
            End If
            Me.txt_bGL.Enabled = bEnabled
            Me.txt_hGL.Enabled = bEnabled
        End If
    End Sub

    Private Sub optGL2_Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is RadioButton Then
            Dim opt As RadioButton = CType(sender, RadioButton)
            If opt.Checked And Not Me.txt_optGL2.Text = opt.Name Then
                Me.txt_optGL2.Text = opt.Name
            End If
            RadioButtonsVerwalten.RadioButtonCheckedChanced(opt)
        End If
    End Sub

    ''' <summary>
    ''' Recurses into child controls before handling the control itself, so every MyTextBox at any
    ''' depth gets the three handlers and is added to ColOfMyControlInM01. Each call attaches
    ''' another set, so calling it twice on the same tree makes each event fire twice.
    ''' </summary>
    Private Sub DEFINE_LokalHandler(ByVal CurControl As Control)
        Dim tb As MyControls.MyTextBox
        Dim ctrl As Control
        If CurControl.Controls.Count <> 0 Then
            For Each ctrl In CurControl.Controls
                DEFINE_LokalHandler(ctrl)
            Next
        End If
        If TypeOf CurControl Is MyControls.MyTextBox Then
            tb = CType(CurControl, MyControls.MyTextBox)
            AddHandler tb.Enter, AddressOf TBoxM01Enter
            AddHandler tb.TextChanged, AddressOf TBoxM01TextChanged
            AddHandler tb.Leave, AddressOf TBoxM01Leave
            ColOfMyControlInM01.Add(tb)
        End If
    End Sub

    Private Sub Tree_VM_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tree_VM.AfterSelect
        ' Nothing happens unless CheckCurrentTextBox is True. Nodes with image index 1 or 3 clear
        ' the four info boxes, and any other node is copied into them by VM_TreeVerwaltenObj.
        If CheckCurrentTextBox Then
            If Me.Tree_VM.SelectedNode.ImageIndex = 1 Or Me.Tree_VM.SelectedNode.ImageIndex = 3 Then
                Me.txt_dSr.Text = ""
                Me.txt_lSr.Text = ""
                Me.txt_Kopfform.Text = ""
                Me.txt_SrTyp.Text = ""
            Else
                VM_TreeVerwaltenObj.set_SelectedTreeNodeIntoInfoBoxes(Me.Tree_VM.SelectedNode, Me.txt_SrTyp, Me.txt_Kopfform, Me.txt_dSr, Me.txt_lSr, CheckCurrentTextBox)
            End If
        End If
    End Sub

End Class
