' MELLENIA module forms opened as the program opens them (start-up, then ModulInitialisieren as a
' new position does), an input entered, and the result panel read, under Xvfb.
Imports System.Windows.Forms
Imports MainForms

Public Class ModulFormularTests

    Private Shared Function Finde(ByVal c As Control, ByVal Name As String) As Control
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

    ''' <summary>
    ''' Opens the module with its defaults, enters Eingabe (box name → text, option name → Nothing),
    ''' walks the panels to the design panel, selects the first screw that passes, shows the results
    ''' and returns the chosen screw's node.
    ''' </summary>
    Private Shared Function Rechnen(ByVal Haupt As frm_MainMDI, ByVal Modul As String, ByVal Eingabe As Dictionary(Of String, String)) As TreeNode
        ModulInitialisierenClass.CurCalModul.Key = ""
        Haupt.ModulInitialisierenObj.ModulInitialisieren(Modul, Haupt.frmPosVerwaltung, Haupt, Haupt.frmSTRUCTURE)
        Haupt.ModulInitialisierenObj.set_MyTextBoxeOnDefault()
        Dim F As Form = ModulInitialisierenClass.CurCalModul.CurForm
        Application.DoEvents()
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
    ''' Modul03 (shear joint) and Modul10 (tension perpendicular to grain) open from the module
    ''' table, draw, calculate the screws for the entered load and fill the result panel.
    ''' </summary>
    <Fact>
    Public Sub ModuleOeffnenRechnenUndErgebnisZeigen()
        Dim Uhr As New Timer With {.Interval = 200}
        AddHandler Uhr.Tick, Sub()
                                 For Each F As Form In Application.OpenForms
                                     If F.Modal Then F.Close() : Exit For
                                 Next
                             End Sub
        Dim Haupt As frm_MainMDI = Nothing
        MitMeldung(Sub()
                       Uhr.Start()
                       Dim Arbeitsordner As String = Environment.CurrentDirectory
                       Environment.CurrentDirectory = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
                       Call New Initialisierung.FormInitialisierungClass().InitialisiereProject(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Initialisierung.exe"))
                       Environment.CurrentDirectory = Arbeitsordner
                       Uhr.Stop()
                   End Sub)
        Haupt = Application.OpenForms.OfType(Of frm_MainMDI)().Single()
        Dim V = Ausgabe.AusgabeKonstruktor.OutputVariables
        Try
            ' Modul08 (notch, C24 12/24, h_e 18, V_d 20 kN, permanent) rates no screw in this edition: the
            ' result panel shows the section without reinforcement and the tension force.
            Assert.Null(Rechnen(Haupt, "Modul08", New Dictionary(Of String, String)))
            Assert.Equal("7.41", V("R_d"))
            Assert.Equal("4.06", V("F_t90d"))

            ' C24 members 8 + 12 cm, V_d = 1 kN, medium-term load (k_mod 0.8 in service class 1).
            Dim Sr As TreeNode = Rechnen(Haupt, "Modul03", New Dictionary(Of String, String) From {{"opt_LED3", Nothing}, {"txt_t1", "8"}, {"txt_V_d", "1"}})
            Assert.IsType(Of frm_Modul03)(ModulInitialisierenClass.CurCalModul.CurForm)
            Assert.NotNull(Sr)
            Assert.Equal("8.0", V("t1"))
            Assert.Equal("0.80", V("k_mod1"))
            Assert.Equal("1.00", V("V_d"))
            Assert.StartsWith("1 x " & Sr.Parent.Parent.Parent.Text, V("Schraube"))

            ' C24 beam 12/30, two screws 15 and 25 cm from the loaded edge, F_90d = 15 kN.
            Sr = Rechnen(Haupt, "Modul10", New Dictionary(Of String, String) From {{"txt_V_d", "15"}})
            Assert.NotNull(Sr)
            Assert.Equal("15.00", V("F_90d"))
            Assert.Equal("30.0", V("h"))
            Assert.Equal("C24", V("FKL"))
        Finally
            Haupt.ModulInitialisierenObj.AktuellesBerechnungsModulSchliessen()
            Haupt.BeginInvoke(New Action(AddressOf Haupt.Close))
            Application.Run()
        End Try
    End Sub

End Class
