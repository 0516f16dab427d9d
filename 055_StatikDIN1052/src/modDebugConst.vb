''' <summary>
''' Loads the list of actions (Einwirkungen) from the program database, keeps it in a shared array
''' and ties each entry to a context-menu item by name, then filters, reads back and looks up those
''' entries. A second class computes the effective bending stiffness of a layered composite
''' cross-section by the gamma method, splits a screw's length into head and tip parts, and derives
''' stresses, fastener forces and utilisation ratios for one layer. DBCom, Sprache, MainMenuObj and
''' the menu collection must be set before InitialisiereEinwirkungen runs.
''' get_SpannungenVerbundquerschnitt reads the TFK values and EI_ef_TFK that
''' get_QuerschnittsParameterVerbundquerschnitt writes, so that routine must run first.
''' </summary>
Public Class Statik_DIN1052_Abs7_1_2_Tab4
    ''' <summary>
    ''' Shared by all instances and indexed by row position in the query result, so an entry's index
    ''' equals its ListNr; entries for rows skipped during loading are not filled in.
    ''' </summary>
    Public Shared PropertiesEinwirkungen() As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivatePropertiesContextMenuEinwirkungen
    Private SelectedControlKombi As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateControlKombi_Einwirkungen

    Private _DBCom As MyDBCom.DBCommands
    Private _Sprache As MyDBCom.Spracheinstellungen
    Private _frmMainMDI_ContextMenuEinwirkungen_MenuItems As System.Windows.Forms.Menu.MenuItemCollection
    Private _MainMenuObj As MainMenuProjekt.MainMenuClass

    Public Property DBCom() As MyDBCom.DBCommands
        Get
            Return Me._DBCom
        End Get
        Set(ByVal value As MyDBCom.DBCommands)
            Me._DBCom = value
        End Set
    End Property

    Public Property Sprache() As MyDBCom.Spracheinstellungen
        Get
            Return Me._Sprache
        End Get
        Set(ByVal value As MyDBCom.Spracheinstellungen)
            Me._Sprache = value
        End Set
    End Property

    Public Property frmMainMDI_ContextMenuEinwirkungen_MenuItems() As System.Windows.Forms.Menu.MenuItemCollection
        Get
            Return Me._frmMainMDI_ContextMenuEinwirkungen_MenuItems
        End Get
        Set(ByVal value As System.Windows.Forms.Menu.MenuItemCollection)
            Me._frmMainMDI_ContextMenuEinwirkungen_MenuItems = value
        End Set
    End Property

    Public Property MainMenuObj() As MainMenuProjekt.MainMenuClass
        Get
            Return Me._MainMenuObj
        End Get
        Set(ByVal value As MainMenuProjekt.MainMenuClass)
            Me._MainMenuObj = value
        End Set
    End Property

    ''' <summary>
    ''' The text column is picked by the current language code, and rows are ordered by
    ''' EinwirkungID, so the array order follows the ID order.
    ''' </summary>
    Public Sub InitialisiereEinwirkungen()
        Dim i As Integer
        Dim sSQL As String = "SELECT Tab_Einwirkungen.EinwirkungID, Tab_Einwirkungen.LED, Tab_Einwirkungen.xi0, Tab_Einwirkungen.xi1, Tab_Einwirkungen.xi2, Tab_Language." & Sprache.LandesKennungInput & " FROM Tab_Einwirkungen INNER JOIN Tab_Language ON Tab_Einwirkungen.TextID = Tab_Language.TextIndex ORDER BY Tab_Einwirkungen.EinwirkungID;"
        Dim myDataTable As DataTable = MyDBCom.DBCommands.getDataTableFromDB(sSQL, DBCom.ConProgrDB)

        ' The array is sized to every returned row, including rows that the check below skips.
        ReDim PropertiesEinwirkungen(myDataTable.Rows.Count - 1)

        For Each row As DataRow In myDataTable.Rows
            ' A text of "-" marks an action with no wording in this language; such a row gets no
            ' data and no menu item.
            If row(Sprache.LandesKennungInput) <> "-" Then
                PropertiesEinwirkungen(i).EinwirkungID = row("EinwirkungID")
                ' The name must match a menu item already in the context menu; ID 7 gives
                ' "MenuItem0007".
                PropertiesEinwirkungen(i).MenuItemName = "MenuItem" & PropertiesEinwirkungen(i).EinwirkungID.ToString("0000")
                PropertiesEinwirkungen(i).MenuItemText = row(Sprache.LandesKennungInput)
                PropertiesEinwirkungen(i).LED = row("LED")
                ' The LED value is appended to "optLED" to form the text key looked up in the
                ' current language.
                PropertiesEinwirkungen(i).LED_Text = DBCom.get_TextByTextID("optLED" & PropertiesEinwirkungen(i).LED, Sprache.LandesKennungInput)
                PropertiesEinwirkungen(i).Xi0 = row("xi0")
                PropertiesEinwirkungen(i).Xi1 = row("xi1")
                PropertiesEinwirkungen(i).Xi2 = row("xi2")
                PropertiesEinwirkungen(i).ListNr = i
                PropertiesEinwirkungen(i).MyMenuItem = MainMenuObj.get_MenuItemByName(PropertiesEinwirkungen(i).MenuItemName, frmMainMDI_ContextMenuEinwirkungen_MenuItems)
                ' The menu text set here is the key that get_SelectedKLEDfromContextMenu later
                ' matches against, so each text must be distinct for that lookup to find the
                ' intended entry.
                PropertiesEinwirkungen(i).MyMenuItem.Text = PropertiesEinwirkungen(i).MenuItemText
            End If
            ' The counter advances for skipped rows too, keeping array index, row position and
            ' ListNr in step.
            i += 1
        Next row
    End Sub

    ''' <summary>
    ''' Reads the module/control combination, resolves the label and text box named in it on the
    ''' given form, and turns its semicolon list of action IDs into menu item names.
    ''' </summary>
    Private Sub get_EinstellungenContextMenuEinwirkungen(ByRef CurControlKombi As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateControlKombi_Einwirkungen, _
                                                         ByVal CurCalModul_Key As String, _
                                                         ByVal CurCalModul_CurForm As System.Windows.Forms.Form)

        Dim i As Integer

        ' Single quotes in the module key are doubled so the key stays inside the SQL string
        ' literal; the control ID is an integer and is appended unquoted.
        Dim sSQL As String = "SELECT * FROM Tab_ModulEinwirkungKombi WHERE (ModulID='" & Replace(CurCalModul_Key, "'", "''") & "' AND ControlID=" & CurControlKombi.ID & ");"
        Dim myDataTable As DataTable = MyDBCom.DBCommands.getDataTableFromDB(sSQL, DBCom.ConProgrDB)

        ' Only the first matching row is used; if the combination has no row, Rows(0) raises an
        ' exception.
        CurControlKombi.SelectedItemLabel = SteuerelementeIdentifizieren.SteuerelementIdentifizierenClass.Get_Control(CurCalModul_CurForm, myDataTable.Rows(0)("LabelName"))
        CurControlKombi.SelectedItemTextBox = SteuerelementeIdentifizieren.SteuerelementIdentifizierenClass.Get_Control(CurCalModul_CurForm, myDataTable.Rows(0)("TextBoxName"))
        CurControlKombi.Items = Split(myDataTable.Rows(0)("MenuItems"), ";")
        For i = 0 To UBound(CurControlKombi.Items)
            ' Each stored entry gets the prefix as it stands, so "12" becomes "MenuItem12".
            CurControlKombi.Items(i) = "MenuItem" & CurControlKombi.Items(i)
        Next i

    End Sub

    ''' <summary>
    ''' Hides every loaded action menu item, then shows only those whose ID appears in the
    ''' module/control combination's list.
    ''' </summary>
    Private Sub Set_PropertiesOfContextMenuEinwirkungen(ByVal ControlID As Integer, ByVal CurCalModul_Key As String)
        Dim i, j As Integer

        Dim sSQL As String = "SELECT * FROM Tab_ModulEinwirkungKombi WHERE (ModulID='" & Replace(CurCalModul_Key, "'", "''") & "' AND ControlID=" & ControlID & ");"
        Dim myDataTable As DataTable = MyDBCom.DBCommands.getDataTableFromDB(sSQL, DBCom.ConProgrDB)

        Dim CurEinwirkungen() As String = Split(myDataTable.Rows(0)("MenuItems"), ";")

        For j = 0 To UBound(PropertiesEinwirkungen)
            ' Entries skipped during loading have no menu item, hence the Nothing check.
            If PropertiesEinwirkungen(j).MyMenuItem IsNot Nothing Then
                PropertiesEinwirkungen(j).MyMenuItem.Visible = False
            End If
        Next

        For i = 0 To UBound(CurEinwirkungen)
            For j = 0 To UBound(PropertiesEinwirkungen)
                ' The string entry is compared with the integer ID under late binding, which
                ' converts the string to a number, so "0012" and "12" both match ID 12.
                If CurEinwirkungen(i) = PropertiesEinwirkungen(j).EinwirkungID Then
                    PropertiesEinwirkungen(j).MyMenuItem.Visible = True
                End If
            Next j
        Next i

    End Sub

    ''' <summary>
    ''' Matches the clicked item by its text; the loop does not stop, so with duplicate texts the
    ''' last match wins, and with no match the default value of the return type is returned.
    ''' </summary>
    Public Function get_SelectedKLEDfromContextMenu(ByVal SelectedItem As System.Windows.Forms.MenuItem) As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivatePropertiesContextMenuEinwirkungen
        Dim i As Integer

        For i = 0 To UBound(PropertiesEinwirkungen)
            If SelectedItem.Text = PropertiesEinwirkungen(i).MenuItemText Then
                get_SelectedKLEDfromContextMenu = PropertiesEinwirkungen(i)
            End If
        Next i

    End Function

    ''' <summary>
    ''' Returns the first entry with the given ID; with no match the default value of the return
    ''' type is returned.
    ''' </summary>
    Public Function get_EinwirkungByID(ByVal CurID As Integer) As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivatePropertiesContextMenuEinwirkungen
        Dim i As Integer

        For i = 0 To UBound(PropertiesEinwirkungen)
            If PropertiesEinwirkungen(i).EinwirkungID = CurID Then
                Return PropertiesEinwirkungen(i)
            End If
        Next i

    End Function

End Class

Public Class Statik_DIN1052_Abs8_6_2

    ''' <summary>
    ''' Runs twice: pass 0 uses slip modulus VM.K and writes TFK and EI_ef_TFK, pass 1 uses VM.K_ser
    ''' and writes GTK and EI_ef_GTK.
    ''' </summary>
    Public Shared Sub get_QuerschnittsParameterVerbundquerschnitt(ByRef CurQS As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterVerbundQuerschnitt)
        Dim WerteTab As Integer
        Dim i As Integer

        For WerteTab = 0 To 1
            Dim j As Integer
            Dim K As Double
            Dim M_ef, ME_ef As Single
            Dim z_GM, gammaStern As Single

            Dim Verb(UBound(CurQS.TQS)) As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateParameterVerbundTeilquerschnitt1
            ME_ef = 0
            M_ef = 0
            K = 0

            For i = 0 To UBound(CurQS.TQS)
                j = i

                If WerteTab = 0 Then
                    gammaStern = CurQS.TQS(j).VM.K
                Else
                    gammaStern = CurQS.TQS(j).VM.K_ser
                End If

                ' The rigid case is selected by VM.K in both passes; gamma = 1 treats the layer as
                ' fully connected and avoids dividing by a zero slip modulus.
                If CurQS.TQS(j).VM.K = 0 Then
                    Verb(i).gamma = 1
                Else
                    ' gamma = 1 / (1 + pi² · E · A · e / (K · l_ef²)), with 9.8696... being pi²;
                    ' if the fraction equals 1, gamma is 0.5, and wider spacing e or a softer
                    ' fastener drives gamma toward 0.
                    Verb(i).gamma = (((1 + (9.869604401089358 * CurQS.TQS(j).CharWerte.E_0mean * CurQS.TQS(j).QGeo.A * CurQS.TQS(j).VM.eVM) / (gammaStern * CurQS.L_ef ^ 2))) ^ (-1))
                End If

                M_ef = M_ef + Verb(i).gamma * CurQS.TQS(j).QGeo.A * CurQS.TQS(j).CharWerte.E_0mean
                ME_ef = ME_ef + Verb(i).gamma * CurQS.TQS(j).QGeo.A * CurQS.TQS(j).CharWerte.E_0mean * CurQS.TQS(j).z0i
            Next i

            ' Centroid of the gamma-weighted axial stiffnesses; two layers with equal gamma·E·A at
            ' z0 = 0 and 10 give z_GM = 5.
            z_GM = ME_ef / M_ef

            For i = 0 To UBound(CurQS.TQS)

                With CurQS.TQS(i)
                    Dim idx As Integer = i

                    ' Distance of the layer from that centroid, z_GM - z0i; in the example above
                    ' this gives +5 and -5.
                    Verb(i).zAi = -(.z0i - z_GM)
                    ' Accumulates EI_ef = sum of E · (Iy + gamma · A · a²) over all layers.
                    K = K + .CharWerte.E_0mean * (.QGeo.Iy + Verb(i).gamma * .QGeo.A * Verb(i).zAi ^ 2)

                    If WerteTab = 0 Then
                        .TFK = Verb(idx)
                    Else
                        .GTK = Verb(idx)
                    End If
                End With
            Next i

            If WerteTab = 0 Then
                CurQS.EI_ef_TFK = K
            Else
                CurQS.EI_ef_GTK = K
            End If

        Next WerteTab

    End Sub

    ''' <summary>
    ''' Splits the screw length l_s into head-side and tip-side effective lengths for layer 1,
    ''' clamps both parts, mirrors them into layer 2 and derives the setting depth.
    ''' </summary>
    Public Shared Sub get_SchraubenEinteilungQuerschnitt103(ByVal Var As Integer, ByRef s_def As Single, ByRef CurTQS1 As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateParameterVerbundTeilquerschnitt2, ByRef CurTQS2 As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateParameterVerbundTeilquerschnitt2, ByVal CurSr As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateVM_Parameter)
        Dim dummy_f As Single

        With CurTQS1
            Select Case .VM.VM_ParaM03.MainParas.VM_ID
                Case 472
                    .VM.VM_ParaM03.VMKopf.L_ef = Math.Min(CurSr.l_s / 2, CurSr.bKopf)
                    .VM.VM_ParaM03.VMSpitze.L_ef = Math.Min(CurSr.l_s / 2, CurSr.b)
                ' For these fastener IDs the split depends on Var; other IDs except 472, and Var
                ' values outside 0 to 2, leave the stored lengths unchanged.
                Case 514, 600, 614, 620, 670, 681, 695
                    Select Case Var
                        Case 0  ' VM-Anordnung nach Bild 16b
                            .VM.VM_ParaM03.VMKopf.L_ef = CurSr.l_s / 2
                            .VM.VM_ParaM03.VMSpitze.L_ef = CurSr.l_s / 2
                        Case 1  ' VM-Anordnung nach Bild 16c
                            ' Split in proportion to the squared densities; l_s = 100 with ROH 350
                            ' and 450 gives head 100 · 122500 / 325000 ≈ 37.7 and tip ≈ 62.3.
                            .VM.VM_ParaM03.VMKopf.L_ef = CurSr.l_s * .CharWerte.ROH ^ 2 / (.CharWerte.ROH ^ 2 + CurTQS2.CharWerte.ROH ^ 2)
                            .VM.VM_ParaM03.VMSpitze.L_ef = CurSr.l_s * CurTQS2.CharWerte.ROH ^ 2 / (.CharWerte.ROH ^ 2 + CurTQS2.CharWerte.ROH ^ 2)
                        Case 2  ' VM-Anordnung nach Bild 16a
                            ' The head part is the screw's length within layer 1's height along
                            ' the screw axis, h / sin(alpha), minus s_def; the tip gets the rest.
                            .VM.VM_ParaM03.VMKopf.L_ef = (.QGeo.h) / Math.Sin(.VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI) - s_def
                            .VM.VM_ParaM03.VMSpitze.L_ef = CurSr.l_s - .VM.VM_ParaM03.VMKopf.L_ef
                        Case Else

                    End Select
            End Select

            ' L_ef(K)
            If .VM.VM_ParaM03.VMKopf.L_ef > (.QGeo.h) / Math.Sin(.VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI) Then
                ' Caps the head part at layer 1's height along the screw axis and moves the excess
                ' to the tip, so the sum stays l_s; with h = 40 and alpha = 90° a head of 50
                ' becomes 40 and the tip grows by 10.
                dummy_f = .VM.VM_ParaM03.VMKopf.L_ef - (.QGeo.h) / Math.Sin(.VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI)
                .VM.VM_ParaM03.VMKopf.L_ef = (.QGeo.h) / Math.Sin(.VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI)
                .VM.VM_ParaM03.VMSpitze.L_ef = .VM.VM_ParaM03.VMSpitze.L_ef + dummy_f
            End If

            ' L_ef(K)
            If 4 * CurSr.d_1 > .VM.VM_ParaM03.VMKopf.L_ef Then
                ' Raises the head part to at least four times d_1 and takes the difference from
                ' the tip; d_1 = 6 gives a minimum of 24.
                dummy_f = 4 * CurSr.d_1 - .VM.VM_ParaM03.VMKopf.L_ef
                .VM.VM_ParaM03.VMKopf.L_ef = 4 * CurSr.d_1
                .VM.VM_ParaM03.VMSpitze.L_ef = .VM.VM_ParaM03.VMSpitze.L_ef - dummy_f
            End If

            'Nachweis Spitze nicht größer als Höhe zulässig
            If .VM.VM_ParaM03.VMSpitze.L_ef > (CurTQS2.QGeo.h) / Math.Sin(CurTQS2.VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI) Then
                dummy_f = .VM.VM_ParaM03.VMSpitze.L_ef - (CurTQS2.QGeo.h) / Math.Sin(CurTQS2.VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI)
                .VM.VM_ParaM03.VMSpitze.L_ef = (CurTQS2.QGeo.h) / Math.Sin(CurTQS2.VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI)
                .VM.VM_ParaM03.VMKopf.L_ef = .VM.VM_ParaM03.VMKopf.L_ef + dummy_f
            End If

            ' L_ef(S)
            If 4 * CurSr.d_1 > .VM.VM_ParaM03.VMSpitze.L_ef Then
                ' The tip minimum of 4 · d_1 is applied last, so it takes precedence over the
                ' earlier caps.
                dummy_f = 4 * CurSr.d_1 - .VM.VM_ParaM03.VMSpitze.L_ef
                .VM.VM_ParaM03.VMSpitze.L_ef = 4 * CurSr.d_1
                .VM.VM_ParaM03.VMKopf.L_ef = .VM.VM_ParaM03.VMKopf.L_ef - dummy_f
            End If

            'L-Beiwert
            CurTQS2.VM.VM_ParaM03.VMSpitze.L_ef = .VM.VM_ParaM03.VMKopf.L_ef
            ' Layer 2 gets the mirrored values: its tip takes layer 1's head length and its head
            ' takes layer 1's tip length.
            CurTQS2.VM.VM_ParaM03.VMKopf.L_ef = .VM.VM_ParaM03.VMSpitze.L_ef

            ' Setztiefe
            .VM.VM_ParaM03.Setztiefe = (.QGeo.h) / Math.Sin(.VM.VM_ParaM03.ALFA_VM_GRAD / 180 * Math.PI) - .VM.VM_ParaM03.VMKopf.L_ef
        End With

    End Sub

    ''' <summary>
    ''' Stresses for layer NrTQS from design moment Md, shear Vd and the TFK gamma values; each
    ''' utilisation is the stress divided by k_mod · f_k / gammaM.
    ''' </summary>
    Public Shared Sub get_SpannungenVerbundquerschnitt(ByVal CurQS As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterVerbundQuerschnitt, ByVal NrTQS As Integer, ByRef Einwirkungen As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikSpannungenVerbundQuerschnitt, ByVal CurCalModul_Key As String)
        Dim i As Integer
        Dim AnBill, IyBill, SigmaV As Single
        With CurQS
            Dim j As Integer = NrTQS

            ' Anteil der Brettlage am realen Gesamtquerschnitt
            If .TQS(j).A_n = 0 Then
                ' A zero net area is treated as equal to the gross area, which also avoids a
                ' division by zero.
                AnBill = 1
            Else
                AnBill = .TQS(j).QGeo.A / .TQS(j).A_n
            End If

            ' Anteil der Brettlage am realen Biegetraegheitsmoment
            If .TQS(j).I_n = 0 Then
                IyBill = 1
            Else
                IyBill = .TQS(j).QGeo.Iy / .TQS(j).I_n
            End If

            'Biegungsspannungen
            Einwirkungen.M_id = Einwirkungen.Md / .EI_ef_TFK * .TQS(j).CharWerte.E_0mean * .TQS(j).I_n
            ' Top and bottom edge stresses combine the layer's share of the composite action
            ' (gamma · a) with its own bending over half its height, with opposite signs for the
            ' two edges.
            Einwirkungen.SigmaMo = Einwirkungen.Md / .EI_ef_TFK * .TQS(j).CharWerte.E_0mean * (.TQS(j).TFK.gamma * .TQS(j).TFK.zAi * AnBill - IyBill * .TQS(j).QGeo.h / 2)
            Einwirkungen.SigmaMu = Einwirkungen.Md / .EI_ef_TFK * .TQS(j).CharWerte.E_0mean * (.TQS(j).TFK.gamma * .TQS(j).TFK.zAi * AnBill + IyBill * .TQS(j).QGeo.h / 2)
            Einwirkungen.NUE_M = Math.Abs(AllgemeineRoutinen.AllgemeineRoutinenClass.Max(Math.Abs(Einwirkungen.SigmaMo), Math.Abs(Einwirkungen.SigmaMu)) / (Einwirkungen.k_mod_M * .TQS(j).CharWerte.f_mk / Einwirkungen.gammaM))

            'Normalkraft
            Einwirkungen.SigmaN = Einwirkungen.Md / .EI_ef_TFK * .TQS(j).CharWerte.E_0mean * (.TQS(j).TFK.gamma * .TQS(j).TFK.zAi * AnBill)
            ' Axial force over the net area, or over the gross area when no net area is given.
            Einwirkungen.N_id = Einwirkungen.SigmaN * IIf(.TQS(j).A_n = 0, .TQS(j).QGeo.A, .TQS(j).A_n)
            ' A positive stress is checked against tensile strength f_t0k, anything else against
            ' compressive strength f_c0k.
            If Einwirkungen.SigmaN > 0 Then
                Einwirkungen.NUE_N = Math.Abs(Einwirkungen.SigmaN / (Einwirkungen.k_mod_n * .TQS(j).CharWerte.f_t0k / Einwirkungen.gammaM))
            Else
                Einwirkungen.NUE_N = Math.Abs(Einwirkungen.SigmaN / (Einwirkungen.k_mod_n * .TQS(j).CharWerte.f_c0k / Einwirkungen.gammaM))
            End If

            'Verbindungsmittelkraefte
            SigmaV = 0
            ' For the last layer, module "Modul13" has no fastener force; other modules use layer
            ' 0's term instead of summing over all layers.
            If NrTQS = UBound(.TQS) Then
                If CurCalModul_Key = "Modul13" Then
                    SigmaV = 0
                Else
                    SigmaV = (.TQS(0).TFK.gamma * .TQS(0).CharWerte.E_0mean * .TQS(0).QGeo.A * .TQS(0).TFK.zAi * .TQS(0).VM.eVM)
                End If
            Else
                For i = 0 To NrTQS
                    With .TQS(i)
                        SigmaV = SigmaV + (.TFK.gamma * .CharWerte.E_0mean * .QGeo.A * .TFK.zAi * .VM.eVM)
                    End With
                Next i
            End If

            ' Fastener force = Vd · sum(gamma · E · A · a · e) / EI_ef, checked against the
            ' resistance of layer NrTQS's fastener.
            Einwirkungen.F_VM = Einwirkungen.Vd * SigmaV / .EI_ef_TFK
            Einwirkungen.NUE_VM = Math.Abs(Einwirkungen.F_VM / .TQS(NrTQS).VM.R_horVMd)

            'Schubspannungen
            SigmaV = 0
            ' Static moment of the layers before NrTQS; for layer 0 this loop does not run.
            For i = 0 To NrTQS - 1
                With .TQS(i)
                    SigmaV = SigmaV + .TFK.gamma * .CharWerte.E_0mean * .QGeo.A * (-1 * .TFK.zAi)
                End With
            Next i
            ' Adds the part of layer j from its edge to the neutral axis: 0.5 · b · (h/2 - a)²,
            ' weighted by gamma and E.
            SigmaV = SigmaV + (.TQS(j).TFK.gamma * .TQS(j).CharWerte.E_0mean * 0.5 * ((0.5 * .TQS(j).QGeo.h - .TQS(j).TFK.zAi) ^ 2) * .TQS(j).QGeo.b)
            ' Shear stress tau = Vd · S / (b · EI_ef), with b the width of layer j.
            Einwirkungen.Tau = Einwirkungen.Vd * SigmaV / (.TQS(j).QGeo.b * .EI_ef_TFK)
            Einwirkungen.NUE_V = Math.Abs(Einwirkungen.Tau / (Einwirkungen.k_mod_V * .TQS(j).CharWerte.f_vk / Einwirkungen.gammaM))
        End With

    End Sub

End Class

Public Class Statik_DIN1052_Abs9


End Class
