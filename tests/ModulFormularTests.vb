' MELLENIA module forms opened as the program opens them (start-up, then ModulInitialisieren as a
' new position does), an input entered, and the result panel read, under Xvfb; their captions and the
' panel checks of their inputs.
Imports System.Windows.Forms
Imports MainForms

Public Class ModulFormularTests

    Friend Shared Function Finde(ByVal c As Control, ByVal Name As String) As Control
        If c.Name = Name Then Return c
        For Each k As Control In c.Controls
            Dim r As Control = Finde(k, Name)
            If r IsNot Nothing Then Return r
        Next
        Return Nothing
    End Function

    Private Shared Function ErsteGueltigeSchraube(ByVal Knoten As TreeNodeCollection) As TreeNode
        For Each n As TreeNode In Knoten
            If n.Nodes.Count = 0 AndAlso IsNumeric(n.Tag) AndAlso n.ImageIndex = 0 Then Return n
            Dim r As TreeNode = ErsteGueltigeSchraube(n.Nodes)
            If r IsNot Nothing Then Return r
        Next
        Return Nothing
    End Function

    ''' <summary>Module forms whose captions come from their label tables (one entry a module).</summary>
    Private Shared ReadOnly ModuleMitBeschriftung As String() = {"Modul01", "Modul03", "Modul0303", "Modul06", "Modul0601", "Modul07", "Modul08", "Modul10", "Modul12", "Modul13", "Modul14"}

    Private Shared Function Steuerelemente(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(k) {k}.Concat(Steuerelemente(k)))
    End Function

    ''' <summary>Starts the program as its Sub Main does (closing its start dialogs) and returns the main window.</summary>
    Friend Shared Function Starten() As frm_MainMDI
        ' 051_HBV (Modul0601) writes its model files to the Desktop folder, which a fresh machine may lack.
        IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
        Dim Uhr As New Timer With {.Interval = 200}
        AddHandler Uhr.Tick, Sub()
                                 For Each F As Form In Application.OpenForms
                                     If F.Modal Then F.Close() : Exit For
                                 Next
                             End Sub
        MitMeldung(Sub()
                       Uhr.Start()
                       Dim Arbeitsordner As String = Environment.CurrentDirectory
                       Environment.CurrentDirectory = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
                       Call New Initialisierung.FormInitialisierungClass().InitialisiereProject(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Initialisierung.exe"))
                       Environment.CurrentDirectory = Arbeitsordner
                       Uhr.Stop()
                   End Sub)
        Return Application.OpenForms.OfType(Of frm_MainMDI)().Single()
    End Function

    Friend Shared Sub Beenden(ByVal Haupt As frm_MainMDI)
        Haupt.ModulInitialisierenObj.AktuellesBerechnungsModulSchliessen()
        Haupt.BeginInvoke(New Action(AddressOf Haupt.Close))
        Application.Run()
    End Sub

    ''' <summary>Opens the module as a new position does: module form with its control table's defaults.</summary>
    Friend Shared Function Oeffnen(ByVal Haupt As frm_MainMDI, ByVal Modul As String) As Form
        ModulInitialisierenClass.CurCalModul.Key = ""
        Haupt.ModulInitialisierenObj.ModulInitialisieren(Modul, Haupt.frmPosVerwaltung, Haupt, Haupt.frmSTRUCTURE)
        Haupt.ModulInitialisierenObj.set_MyTextBoxeOnDefault()
        Application.DoEvents()
        Return ModulInitialisierenClass.CurCalModul.CurForm
    End Function

    ''' <summary>
    ''' Opens the module with its defaults, enters Eingabe (box name → text, option name → Nothing),
    ''' walks the panels to the design panel, selects the first screw that passes, shows the results
    ''' and returns the chosen screw's node.
    ''' </summary>
    Friend Shared Function Rechnen(ByVal Haupt As frm_MainMDI, ByVal Modul As String, ByVal Eingabe As Dictionary(Of String, String)) As TreeNode
        Dim F As Form = Oeffnen(Haupt, Modul)
        For Each E In Eingabe
            Dim c As Control = Finde(F, E.Key)
            If TypeOf c Is RadioButton Then CType(c, RadioButton).Checked = True Else c.Text = E.Value
        Next
        Dim Schraube As TreeNode = Nothing
        For i As Integer = 1 To 5
            CType(Finde(F, "btn_P0" & i), RadioButton).PerformClick()
            Application.DoEvents()
            If i = 4 Then
                Dim Baum As TreeView = Finde(F, "Tree_VM")
                Schraube = ErsteGueltigeSchraube(Baum.Nodes)
                Baum.SelectedNode = Schraube
            End If
        Next
        Assert.True(Finde(F, "P05").Visible)
        Return Schraube
    End Function

    ''' <summary>
    ''' The current module's results text (TextKey) drawn as its panel draws it, on a bitmap four
    ''' times the panel's height: its lowest drawn pixel lies within the panel.
    ''' </summary>
    Friend Shared Sub PanelZeigtAlleZeilen(ByVal Haupt As frm_MainMDI, ByVal TextKey As String)
        PanelZeigtAlleZeilen(Finde(ModulInitialisierenClass.CurCalModul.CurForm, "PicErgebnis"), Haupt.AusgabeFormelObj, Haupt.DBCom, TextKey)
    End Sub

    Friend Shared Sub PanelZeigtAlleZeilen(ByVal Bild As Control, ByVal Formel As Ausgabe.AusgabeFormel, ByVal DB As MyDBCom.DBCommands, ByVal TextKey As String)
        Dim Code As String = CStr(MyDBCom.DBCommands.getDataTableFromDB("SELECT TextCode FROM Tab_TextCodeForOutput WHERE TextKey='" & TextKey & "';", DB.ConProgrDB).Rows(0)(0))
        Using Hoch As New Drawing.Bitmap(Bild.ClientSize.Width, Bild.ClientSize.Height * 4), g As Drawing.Graphics = Drawing.Graphics.FromImage(Hoch)
            g.Clear(Drawing.Color.White)
            Ausgabe.AusgabeTabulator.InitialisiereBITMAP(Hoch)
            Formel.SendOutputToDisplay(g, Code, New Collections.ArrayList, Nothing)
            Dim Unten As Integer = Enumerable.Range(0, Hoch.Height).Reverse().First(Function(y) Enumerable.Range(0, Hoch.Width).Any(Function(x) Hoch.GetPixel(x, y).ToArgb() <> Drawing.Color.White.ToArgb()))
            Assert.True(Unten < Bild.ClientSize.Height, TextKey & ": drawn to " & Unten & ", panel " & Bild.ClientSize.Height)
        End Using
    End Sub

    ''' <summary>
    ''' Modul03 (shear joint), Modul06 (secondary beam connection) and Modul10 (tension perpendicular
    ''' to grain) open from the module table, draw, calculate the screws for the entered load and
    ''' fill the result panel, which shows every row of its text at the start size (Modul08's too).
    ''' </summary>
    <Fact>
    Public Sub ModuleOeffnenRechnenUndErgebnisZeigen()
        Dim Haupt As frm_MainMDI = Starten()
        Dim V = Ausgabe.AusgabeKonstruktor.OutputVariables
        Try
            ' Modul08 (notch, C24 12/24, h_e 18, V_d 20 kN, permanent) rates no screw in this edition: the
            ' result panel shows the section without reinforcement and the tension force.
            Assert.Null(Rechnen(Haupt, "Modul08", New Dictionary(Of String, String)))
            Assert.Equal("7.41", V("R_d"))
            Assert.Equal("4.06", V("F_t90d"))
            PanelZeigtAlleZeilen(Haupt, "M08-D-DIN1052-08")

            ' C24 members 8 + 12 cm, V_d = 1 kN, medium-term load (k_mod 0.8 in service class 1).
            Dim Sr As TreeNode = Rechnen(Haupt, "Modul03", New Dictionary(Of String, String) From {{"opt_LED3", Nothing}, {"txt_t1", "8"}, {"txt_V_d", "1"}})
            Assert.IsType(Of frm_Modul03)(ModulInitialisierenClass.CurCalModul.CurForm)
            Assert.NotNull(Sr)
            Assert.Equal("8.0", V("t1"))
            Assert.Equal("0.80", V("k_mod1"))
            Assert.Equal("1.00", V("V_d"))
            Assert.StartsWith("1 x " & Sr.Parent.Parent.Parent.Text, V("Schraube"))
            PanelZeigtAlleZeilen(Haupt, "M03-D-DIN1052-08")

            ' C24 main beam 12/24, secondary beam 10/20, 10 kN: crossed pairs, some thirty rows.
            Assert.NotNull(Rechnen(Haupt, "Modul06", New Dictionary(Of String, String)))
            Assert.Equal("True", V("Paare"))
            PanelZeigtAlleZeilen(Haupt, "M06-D-DIN1052-08")

            ' C24 beam 12/30, two screws 15 and 25 cm from the loaded edge, F_90d = 15 kN.
            Sr = Rechnen(Haupt, "Modul10", New Dictionary(Of String, String) From {{"txt_V_d", "15"}})
            Assert.NotNull(Sr)
            Assert.Equal("15.00", V("F_90d"))
            Assert.Equal("30.0", V("h"))
            Assert.Equal("C24", V("FKL"))
            PanelZeigtAlleZeilen(Haupt, "M10-D-DIN1052-08")
        Finally
            Beenden(Haupt)
        End Try
    End Sub

    ''' <summary>
    ''' Each module form of the edition, opened with its defaults, shows captions: on each panel it
    ''' opens, no label, group box, option, panel button or box in view shows its own name (panels and
    ''' pictures show no text).
    ''' </summary>
    <Fact>
    Public Sub ModulFormulare_ZeigenBeschriftungenStattSteuerelementnamen()
        Dim Haupt As frm_MainMDI = Starten()
        Try
            For Each Modul In ModuleMitBeschriftung
                Dim F As Form = Oeffnen(Haupt, Modul)
                Dim Namen As New HashSet(Of String)
                For Each Knopf In Steuerelemente(F).OfType(Of RadioButton)().Where(Function(k) k.Name Like "btn_P0#" AndAlso k.Enabled).ToList()
                    Knopf.PerformClick()
                    Application.DoEvents()
                    Namen.UnionWith(Steuerelemente(F).Where(Function(c) c.Visible AndAlso Not TypeOf c Is Panel AndAlso Not TypeOf c Is PictureBox AndAlso c.Name <> "" AndAlso c.Text = c.Name AndAlso c.Parent.ClientRectangle.IntersectsWith(c.Bounds)).Select(Function(c) c.Name))
                Next
                Assert.True(Namen.Count = 0, Modul & ": " & String.Join(", ", Namen))
            Next
        Finally
            Beenden(Haupt)
        End Try
    End Sub

    ''' <summary>
    ''' continueCheck finds a box's panel through its GrpIndex: a value out of range (Modul07, screw angle
    ''' 120°, allowed 0..90) and an empty required box (Modul03, V_d) are marked and keep the later panels
    ''' disabled; the results panel waits for a screw (a type node selected in the tree is none). A cross
    ''' check's mark (Modul08, notch height against beam height) goes once the other box makes it true. A
    ''' screw length alone selects no screw, and the sketch draws without one.
    ''' </summary>
    <Fact>
    Public Sub FalscheOderFehlendeEingabe_SperrtFolgendePanels()
        Dim Haupt As frm_MainMDI = Starten()
        Try
            Dim F As Form = Oeffnen(Haupt, "Modul07")
            Dim Winkel As Control = Finde(F, "txt_BetaSr")
            Winkel.Text = "120"
            Assert.NotEqual("", Haupt.MainErrProv.GetError(Winkel))
            Assert.False(Finde(F, "btn_P05").Enabled Or Finde(F, "btn_P06").Enabled)
            Winkel.Text = "45"
            Assert.True(Finde(F, "btn_P05").Enabled)
            Assert.False(Finde(F, "btn_P06").Enabled)

            F = Oeffnen(Haupt, "Modul03")
            Dim V_d As Control = Finde(F, "txt_V_d")
            V_d.Text = ""
            Assert.NotEqual("", Haupt.MainErrProv.GetError(V_d))
            Assert.False(Finde(F, "btn_P04").Enabled Or Finde(F, "btn_P05").Enabled)
            V_d.Text = "1"
            CType(Finde(F, "btn_P04"), RadioButton).PerformClick()
            Dim Baum As TreeView = Finde(F, "Tree_VM")
            Baum.SelectedNode = Baum.Nodes(0)
            Assert.False(Finde(F, "btn_P05").Enabled)
            Baum.SelectedNode = ErsteGueltigeSchraube(Baum.Nodes)
            Assert.True(Finde(F, "btn_P05").Enabled)

            ' Modul08, beam 24 cm high: a notch h_e = 5 < 0.3 · 24 is marked; with the beam 15 cm high
            ' (5 >= 4.5) it is free again.
            F = Oeffnen(Haupt, "Modul08")
            Dim h_e As Control = Finde(F, "txt_h_e")
            h_e.Text = "5"
            Assert.NotEqual("", Haupt.MainErrProv.GetError(h_e))
            Assert.False(Finde(F, "btn_P04").Enabled)
            Finde(F, "txt_h").Text = "15"
            Assert.Equal("", Haupt.MainErrProv.GetError(h_e))
            Assert.True(Finde(F, "btn_P04").Enabled)

            ' A screw length typed before the other screw boxes selects no screw: the sketch draws none.
            For Each Modul In {"Modul08", "Modul10", "Modul12"}
                F = Oeffnen(Haupt, Modul)
                Finde(F, "txt_lSr").Text = "L=240mm"
                Dim Skizze As Control = Finde(F, "PicSystemImage")
                Using Bild As New Drawing.Bitmap(Skizze.Width, Skizze.Height)
                    Skizze.DrawToBitmap(Bild, Skizze.ClientRectangle)
                End Using
            Next
        Finally
            Beenden(Haupt)
        End Try
    End Sub

    ''' <summary>
    ''' Under SIA 265 a module read from the module table takes its own print key, not that of the
    ''' module read before it.
    ''' </summary>
    <Fact>
    Public Sub ModulUnterSIA265_HatSeinenDruckschluessel()
        Dim Haupt As frm_MainMDI = Starten()
        Try
            ModulInitialisierenClass.CurModul.PrintKey = "Modul03"
            NormenLesen(Haupt.DBCom, "SIA")
            Haupt.ModulInitialisierenObj.get_ModulProperties("Modul07", Haupt, Haupt.frmPosVerwaltung)
            ModulInitialisierenClass.CurModul.CurForm.Dispose()
            Assert.Equal("Modul07", ModulInitialisierenClass.CurModul.PrintKey)
        Finally
            NormenLesen(Haupt.DBCom)
            Beenden(Haupt)
        End Try
    End Sub

End Class
