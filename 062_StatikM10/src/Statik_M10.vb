' Checks a beam for tension perpendicular to the grain caused by a connection load F_90d, and
' sizes a screw reinforcement that carries that tension. get_Statik_M10_Einwirkung derives the
' design strength, the tension share F_t90d and the resistance R_90d from the input block.
' get_Statik_M10_SchraubenVerstaerkung then sets the screw length limits, and
' check_Statik_M10SchraubenVerstaerkung tests one screw and works out how many are needed and how
' they are laid out. The calls must run in that order, because each step reads fields the step
' before it wrote into the same ByRef Statik_M10. The two public entry points run the chain for a
' single screw or for every entry of SrListe.
Imports StatikStrukturenDefinieren.StatikStructurenDefInterface
Imports StatikElemente.Statik_Elementeberechnung
Imports StatikVerbindungsmittelAllgemein
Imports StatikSchrauben.Statik_SchraubenTordetro
Imports StatikDIN1052.Statik_DIN1052_Abs12_8
Imports StatikTechnicalApprovals.GTA514
Imports StatikTechnicalApprovals.GTA614
Imports AllgemeineRoutinen.AllgemeineRoutinenClass
Imports VMTreeVerwalten.VM_TreeVerwaltenClass
Imports NormEinstellungen.NormEinstellungenClass
Imports Statik_DIN


Public Class StatikM10_Berechnung

    Private ID_VersagensUrsache As Integer

#Region "Public props"
    Public Property DBCom() As MyDBCom.DBCommands
    Public Property Sprache() As MyDBCom.Spracheinstellungen
    Public Property FIRM As String
    Public Property MBox() As MyMsgBox.ClassMyMsgBox
    Public Property Statik_DIN_AnhangF_Obj() As Statik_DIN.Statik_DIN_AnhangF
#End Region


#Region "Structures"
    ''' <summary>
    ''' Holds the whole calculation state in one value, so each step reads and writes its fields
    ''' through ByRef.
    ''' </summary>
    Public Structure Statik_M10
        Dim Eingabe As Statik_M10_Eingabe
        Dim Einwirkung As Statik_M10_Einwirkung
        Dim SchraubenVerstaerkung As Statik_M10_SchraubenVerstaerkung
    End Structure

    ''' <summary>
    ''' Input filled by the caller; h divides several results, so it must be nonzero.
    ''' </summary>
    Public Structure Statik_M10_Eingabe
        Dim b As Single
        Dim h As Single

        Dim n90 As Integer
        Dim n As Integer
        Dim TypNrAnschluss As Integer
        Dim AnschlussID As Integer
        Dim h_1 As Single
        Dim a_r As Single
        Dim a_1 As Single
        Dim l_g As Single
        Dim a2Stange As Single
        Dim d_VM As Single
        Dim t_VM As Single
        Dim einseitig As Boolean

        Dim MatIndex As Integer
        Dim MatGrpIndex As Integer

        Dim NKL As Integer
        Dim LED As Integer

        Dim MatName As String
        Dim MatFKL As String
        Dim NKL_Text As String
        Dim LED_Text As String
        Dim NameAnschlussTyp As String

        Dim F_90d As Single
        Dim TabM1Grp As Integer

        Dim Kragarm As Boolean
        Dim a_zu_h As Single

    End Structure

    ''' <summary>
    ''' Filled by get_Statik_M10_Einwirkung; its a_r can differ from Eingabe.a_r after the l_g
    ''' branch runs.
    ''' </summary>
    Public Structure Statik_M10_Einwirkung
        Dim a As Single
        Dim Alfa As Single
        Dim k_s As Single
        Dim k_r As Single
        Dim k_g As Single
        Dim k_g2 As Single
        Dim t_ef As Single
        Dim k_Mod As Single
        Dim g_M As Single
        Dim f_vd As Single
        Dim R_90d As Single
        Dim F_t90d As Single
        Dim F90d_ZU_R90d As Single
        Dim charWerte As StatikCharakteristischeWerte
        Dim f__t90d As Single
        Dim a_r As Single
    End Structure

    ''' <summary>
    ''' The length limits are set in get_Statik_M10_SchraubenVerstaerkung; VM and n_ef are written
    ''' during each screw check.
    ''' </summary>
    Public Structure Statik_M10_SchraubenVerstaerkung
        Dim VM As StatikParameterVerbindungsmittelDimensionierung
        Dim l_adc As Single
        Dim l_adt As Single
        Dim max_l As Single
        Dim min_l As Single
        Dim a_1c As Single
        Dim a_2 As Single
        Dim a_2c As Single
        Dim max_d As Single
        Dim n_ef As Single
    End Structure

#End Region

#Region "Methoden"

    ''' <summary>
    ''' Outcome shows in the fields the check writes back to CurSr (l_ef, R_axd, R_axk, Anzahl) and
    ''' in SchraubenVerstaerkung.n_ef.
    ''' </summary>
    Public Sub Nachweis_M10_SelectedScrew(ByRef M10 As Statik_M10, ByRef CurSr As PrivateVM_Parameter)

        get_Statik_M10_Einwirkung(M10)
        get_Statik_M10_SchraubenVerstaerkung(M10)
        check_Statik_M10SchraubenVerstaerkung(M10, CurSr)


    End Sub


    Public Sub Nachweis_M10_ForAllScrews(ByRef M10 As Statik_M10)


        ' Rejects a connection too close to the loaded edge unless LED is 4, e.g. h = 40 and h_1 =
        ' 35 gives 5 / 40 = 0.125 < 0.2; the single-screw entry point does not make this test.
        If (M10.Eingabe.h - M10.Eingabe.h_1) / M10.Eingabe.h < 0.2 And M10.Eingabe.LED <> 4 Then
            MBox.ShowMyMessage(11001)
            For i As Integer = 0 To UBound(SrListe)
                SrListe(i).VM_Node.ImageIndex = 1
                SrListe(i).VM_Node.SelectedImageIndex = 1
            Next
            Exit Sub
        End If

        get_Statik_M10_Einwirkung(M10)
        get_Statik_M10_SchraubenVerstaerkung(M10)

        ' CurSr is passed ByRef, so each list entry also receives the values the check computes;
        ' image 0 marks a pass, 1 a failure.
        For i As Integer = 0 To UBound(SrListe)
            If check_Statik_M10SchraubenVerstaerkung(M10, SrListe(i)) Then
                SrListe(i).VM_Node.ImageIndex = 0
                SrListe(i).VM_Node.SelectedImageIndex = 0
            Else
                SrListe(i).VM_Node.ImageIndex = 1
                SrListe(i).VM_Node.SelectedImageIndex = 1
            End If
        Next

    End Sub


    Public Sub get_Statik_M10_Einwirkung(ByRef M10 As Statik_M10)

        M10.Eingabe.a_zu_h = M10.Eingabe.a_1 / M10.Eingabe.h

        'charakteristische Festigkeiten holen
        M10.Einwirkung.charWerte = Statik_DIN_AnhangF_Obj.get_charFestigkeiten(M10.Eingabe.MatIndex, M10.Eingabe.b)

        'Bemessungswerte
        M10.Einwirkung.k_Mod = Statik_DIN_AnhangF_Obj.get_kMod(M10.Eingabe.MatGrpIndex, M10.Eingabe.NKL, M10.Eingabe.LED)

        M10.Einwirkung.g_M = M10.Einwirkung.charWerte.GAMMA_M
        ' Design strength is f_t90k times k_mod over gamma_M, e.g. 0.5 * 0.8 / 1.3 = 0.308.
        M10.Einwirkung.f__t90d = (M10.Einwirkung.charWerte.f_t90k * M10.Einwirkung.k_Mod) / M10.Einwirkung.g_M


        'Querzugbeanspruchung
        M10.Einwirkung.a = M10.Eingabe.h - M10.Eingabe.h_1
        M10.Einwirkung.Alfa = M10.Einwirkung.a / M10.Eingabe.h
        ' The share of F_90d taken as tension falls from 1 at Alfa = 0 to 0 at Alfa = 1; Alfa =
        ' 0.5 gives 1 - 0.75 + 0.25 = 0.5.
        M10.Einwirkung.F_t90d = (1 - 3 * M10.Einwirkung.Alfa ^ 2 + 2 * M10.Einwirkung.Alfa ^ 3) * M10.Eingabe.F_90d

        'Querzugspannung
        M10.Einwirkung.k_s = Max(1, 0.7 + 1.4 * M10.Eingabe.a_r / M10.Eingabe.h)
        M10.Einwirkung.a_r = M10.Eingabe.a_r
        M10.Einwirkung.k_r = 0

        ' k_r is n over the sum of squared ratios h_1 / (h_1 + (i - 1) a_1), e.g. n = 2, h_1 = 30,
        ' a_1 = 10 sums 1 + 0.5625 and gives 1.28; n must be at least 1 for a finite result.
        For i As Integer = 1 To M10.Eingabe.n
            M10.Einwirkung.k_r = M10.Einwirkung.k_r + (M10.Eingabe.h_1 / (M10.Eingabe.h_1 + (i - 1) * M10.Eingabe.a_1)) ^ 2
        Next
        M10.Einwirkung.k_r = M10.Eingabe.n / M10.Einwirkung.k_r

        ' A two-sided connection doubles both the t_VM limit and the d_VM multiple; a
        ' TypNrAnschluss matching no case leaves t_ef at whatever value the structure already
        ' held.
        If M10.Eingabe.einseitig Then
            Select Case M10.Eingabe.TypNrAnschluss
                Case 0
                    M10.Einwirkung.t_ef = Min(M10.Eingabe.b, M10.Eingabe.t_VM, 12 * M10.Eingabe.d_VM)
                Case 1
                    M10.Einwirkung.t_ef = Min(M10.Eingabe.b, M10.Eingabe.t_VM, 15 * M10.Eingabe.d_VM)
                Case 2
                    M10.Einwirkung.t_ef = Min(M10.Eingabe.b, M10.Eingabe.t_VM, 6 * M10.Eingabe.d_VM)
                Case 3
                    M10.Einwirkung.t_ef = Min(M10.Eingabe.b, 5)
            End Select
        Else
            Select Case M10.Eingabe.TypNrAnschluss
                Case 0
                    M10.Einwirkung.t_ef = Min(M10.Eingabe.b, 2 * M10.Eingabe.t_VM, 24 * M10.Eingabe.d_VM)
                Case 1
                    M10.Einwirkung.t_ef = Min(M10.Eingabe.b, 2 * M10.Eingabe.t_VM, 30 * M10.Eingabe.d_VM)
                Case 2
                    M10.Einwirkung.t_ef = Min(M10.Eingabe.b, 2 * M10.Eingabe.t_VM, 12 * M10.Eingabe.d_VM)
                Case 3
                    M10.Einwirkung.t_ef = Min(M10.Eingabe.b, 10)
                Case 4
                    ' Example: d_VM = 1.2, n90 = 3, a2Stange = 5 gives 7.2 + 2 * 5 = 17.2, then
                    ' capped by b.
                    M10.Einwirkung.t_ef = Min(M10.Eingabe.b, 6 * M10.Eingabe.d_VM + (M10.Eingabe.n90 - 1) * Math.Min(6 * M10.Eingabe.d_VM, M10.Eingabe.a2Stange))
            End Select
        End If


        ' k_g and k_g2 scale R_90d by the length l_g; for a cantilever only l_g below h halves it.
        If M10.Eingabe.Kragarm Then
            If M10.Eingabe.l_g < M10.Eingabe.h Then
                M10.Einwirkung.k_g = 1
                M10.Einwirkung.k_g2 = 0.5
            Else
                M10.Einwirkung.k_g = 1
                M10.Einwirkung.k_g2 = 1
            End If

        Else
            If M10.Eingabe.l_g > 0 Then
                If M10.Eingabe.l_g <= 0.5 * M10.Eingabe.h Then
                    ' k_s above was worked out from the entered a_r, while the row count in the
                    ' screw check uses this one.
                    M10.Einwirkung.a_r = 2 * M10.Eingabe.a_r + M10.Eingabe.l_g
                    M10.Einwirkung.k_g = 1
                    M10.Einwirkung.k_g2 = 0.5
                ElseIf M10.Eingabe.l_g < 2 * M10.Eingabe.h Then
                    ' Example: l_g = h gives k_g = 0.75; as l_g nears 2 h, k_g nears 1 and meets
                    ' the branch below.
                    M10.Einwirkung.k_g = M10.Eingabe.l_g / (4 * M10.Eingabe.h) + 0.5
                    M10.Einwirkung.k_g2 = 1
                Else
                    M10.Einwirkung.k_g = 1
                    M10.Einwirkung.k_g2 = 1
                End If

            Else
                M10.Einwirkung.k_g = 1
                M10.Einwirkung.k_g2 = 1
            End If

        End If

        ' Multiplies all reduction factors by a term that grows with a / h (6.5 + 4.5 = 11 at a /
        ' h = 0.5), by the area term raised to 0.8 and by the design strength.
        M10.Einwirkung.R_90d = M10.Einwirkung.k_g * M10.Einwirkung.k_g2 * M10.Einwirkung.k_s * M10.Einwirkung.k_r * _
                                (6.5 + 18 * M10.Einwirkung.a ^ 2 / M10.Eingabe.h ^ 2) * _
                                (M10.Einwirkung.t_ef * M10.Eingabe.h * 100) ^ 0.8 * _
                                M10.Einwirkung.f__t90d * 10 / 1000
    End Sub

    Public Sub get_Statik_M10_SchraubenVerstaerkung(ByRef M10 As Statik_M10)
        ' l_adc is the distance a = h - h_1 from the check above; a screw is only accepted with a
        ' length from 0.7 h to h, e.g. 28 to 40 for h = 40.
        M10.SchraubenVerstaerkung.l_adc = M10.Einwirkung.a
        M10.SchraubenVerstaerkung.min_l = 0.7 * M10.Eingabe.h

        M10.SchraubenVerstaerkung.max_l = M10.Eingabe.h

        M10.SchraubenVerstaerkung.a_1c = 5
        M10.SchraubenVerstaerkung.a_2 = 2.5
        M10.SchraubenVerstaerkung.a_2c = 3

    End Sub

    Private Function check_Statik_M10SchraubenVerstaerkung(ByRef M10 As Statik_M10, ByRef CurSr As PrivateVM_Parameter) As Boolean
        Dim Anz1, Anz2, SrtoReihe As Integer
        Dim n_reihig As Single
        Dim AbstandsTabelle As PrivateVM_Abstaende
        Dim isOK As Boolean
        Dim Anzahlstif, Anzahlreihen As Integer

        isOK = True


        '------------------------------------------------------------------------------------------------------------------
        'Eingemörtelte Länge in den Holzbalken


        CurSr.l_ef = Min(M10.SchraubenVerstaerkung.l_adc, CurSr.b - M10.SchraubenVerstaerkung.l_adc)
        ' The embedded length is the shorter part of the screw on either side of l_adc, e.g. b =
        ' 30 and l_adc = 10 give 10; below 4 d_1 it counts as 0 and the screw fails the length
        ' test.
        If CurSr.l_ef < 4 * CurSr.d_1 Then CurSr.l_ef = 0


        'VM Berechnungs Werte kopieren
        M10.SchraubenVerstaerkung.VM.MainParas = CurSr


        'Teelementlängen ermitteln wenn Kopf in Holzbalken ist dann bis Ankerabstand Max Wert ansonsten nach Sr b
        If M10.SchraubenVerstaerkung.l_adc < 4 * M10.SchraubenVerstaerkung.VM.MainParas.d_1 Then
            ' The head part uses the embedment l_adc, capped by the head length of the screw.
            M10.SchraubenVerstaerkung.VM.VMKopf.L_ef = 0
        Else
            M10.SchraubenVerstaerkung.VM.VMKopf.L_ef = Math.Min(M10.SchraubenVerstaerkung.l_adc, CurSr.bKopf)
        End If


        If (M10.Eingabe.h - M10.SchraubenVerstaerkung.l_adc) < 4 * M10.SchraubenVerstaerkung.VM.MainParas.d_1 Then
            ' The tip part lies in the remaining h - l_adc = h_1, capped by the screw's own b;
            ' like the head, it drops to 0 below 4 d_1.
            M10.SchraubenVerstaerkung.VM.VMSpitze.L_ef = 0
        Else
            M10.SchraubenVerstaerkung.VM.VMSpitze.L_ef = Math.Min(M10.Eingabe.h - M10.SchraubenVerstaerkung.l_adc, CurSr.b)
        End If


        ' Only the head and tip parts count toward the axial resistance here.
        M10.SchraubenVerstaerkung.VM.VMSchaft.L_ef = 0

        'Rohdichte 

        M10.SchraubenVerstaerkung.VM.VMKopf.ROH_Mat = M10.Einwirkung.charWerte.ROH
        M10.SchraubenVerstaerkung.VM.VMSpitze.ROH_Mat = M10.Einwirkung.charWerte.ROH

        'Beta
        M10.SchraubenVerstaerkung.VM.VMKopf.ParaWT.BETA_Grad = 90
        ' Both parts get the same angle of 90 and the same material values, so the resistance
        ' routine sees one timber on both sides.
        M10.SchraubenVerstaerkung.VM.VMSpitze.ParaWT.BETA_Grad = 90

        'kmod
        M10.SchraubenVerstaerkung.VM.VMKopf.k_mod = M10.Einwirkung.k_Mod
        M10.SchraubenVerstaerkung.VM.VMSpitze.k_mod = M10.Einwirkung.k_Mod

        'GammaM
        M10.SchraubenVerstaerkung.VM.VMKopf.GAMMA_M_Mat = M10.Einwirkung.charWerte.GAMMA_M
        M10.SchraubenVerstaerkung.VM.VMSpitze.GAMMA_M_Mat = M10.Einwirkung.charWerte.GAMMA_M

        'Material_ID
        M10.SchraubenVerstaerkung.VM.VMKopf.MatID = M10.Einwirkung.charWerte.MatIndex
        M10.SchraubenVerstaerkung.VM.VMSpitze.MatID = M10.Einwirkung.charWerte.MatIndex
        M10.SchraubenVerstaerkung.VM.VMKopf.MatGrpID = M10.Einwirkung.charWerte.MatGrpIndex
        M10.SchraubenVerstaerkung.VM.VMSpitze.MatGrpID = M10.Einwirkung.charWerte.MatGrpIndex

        'Beanspruchbarkeit Verbindungsmittel
        If CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            ' Under any other norm only VM_ID 514 or 614 calls a resistance routine; with another
            ' ID, R_axd comes back as the value copied in from CurSr.
            get_R_ax_Schraube(M10.SchraubenVerstaerkung.VM)
        Else
            Select Case CurSr.VM_ID
                Case 514
                    GTA514_get_Rax(M10.SchraubenVerstaerkung.VM)
                Case 614
                    GTA614_get_Rax(M10.SchraubenVerstaerkung.VM)
            End Select
        End If

        CurSr.R_axd = M10.SchraubenVerstaerkung.VM.MainParas.R_axd
        ' A zero resistance fails the screw and also keeps the division by R_axd below from
        ' running.
        If CurSr.R_axd = 0 Then isOK = False

        CurSr.R_axk = M10.SchraubenVerstaerkung.VM.MainParas.R_axk


        'Bohrloch Ermittlung
        n_reihig = (M10.Eingabe.b - 2 * (M10.SchraubenVerstaerkung.a_2c * CurSr.d_1)) / (M10.SchraubenVerstaerkung.a_2 * CurSr.d_1)

        'L Wert überprüfungen
        If CurSr.l_s < M10.SchraubenVerstaerkung.min_l Or CurSr.l_s > M10.SchraubenVerstaerkung.max_l Or CurSr.l_ef = 0 Then isOK = False

        ' Counting runs only when R_axd is nonzero, l_s lies within the length limits and l_ef is
        ' nonzero; otherwise False is returned and Anzahl is not touched.
        If isOK Then
            ' Example: F_t90d = 12, R_axd = 5 gives n_ef = 3, which the non-DIN branch raises to
            ' Anz1 = 4.
            M10.SchraubenVerstaerkung.n_ef = Math.Ceiling(M10.Einwirkung.F_t90d / CurSr.R_axd)
            'DIN 10 
            Select Case CurrentNorm.NormKennung_TIMBER
                Case "DIN1052:2008-12"
                    Anz1 = M10.SchraubenVerstaerkung.n_ef
                Case Else
                    ' Rounded up, so that Anz1^0.9 reaches n_ef: n_ef = 2 gives 2^(1/0.9) = 2.16,
                    ' so Anz1 = 3.
                    Anz1 = Math.Ceiling(M10.SchraubenVerstaerkung.n_ef ^ (1 / 0.9))
            End Select


            ' The spacings from this table, not the fixed factors set earlier, decide rows and
            ' screws per row, each as a multiple of d_1.
            AbstandsTabelle = get_aVM_M10(CurSr.VM_Typ)

            'min Reihe im Stab
            If M10.Einwirkung.a_r = 0 Then
                Anz2 = 2

            Else
                ' Example: a_r = 20, d_VM = 1.6, d_1 = 0.8, a1 = 5 gives floor(17.6 / 4) + 3 = 7
                ' rows. a_r here is the one get_Statik_M10_Einwirkung worked out.
                Anz2 = Math.Floor((M10.Einwirkung.a_r - M10.Eingabe.d_VM - CurSr.d_1) / (AbstandsTabelle.a1 * CurSr.d_1)) + 3
            End If


            ' Example: b = 20, a2c = 3, a2 = 2.5, d_1 = 0.8 gives floor(15.2 / 2) + 1 = 8 screws
            ' across the width.
            SrtoReihe = Math.Floor((M10.Eingabe.b - 2 * AbstandsTabelle.a2c * CurSr.d_1) / (AbstandsTabelle.a2 * CurSr.d_1)) + 1

            'Prüfung ob Schrauben im Stab nicht mehr untergebracht werden können
            If Anz1 > Anz2 * SrtoReihe Then
                'Diese Schraubenanzahl (n_ef) kann nicht im Stab (Querschnitt) untergebracht werden.
                isOK = False
                ' Capacity is rows times screws per row, e.g. Anz2 = 2 and SrtoReihe = 8 hold 16,
                ' so Anz1 = 20 fails.
                M10.SchraubenVerstaerkung.n_ef = 0
            Else
                isOK = True

                'Schrauben auf die Schraubenreihen aufteilen.
                Anzahlreihen = Math.Ceiling(Anz1 / SrtoReihe)

                ' Example: Anz1 = 4 and SrtoReihe = 8 give one row, raised to two with two screws
                ' each; with a_r = 0 even a single screw is set out in two rows of one.
                If Anzahlreihen = 1 And Anz1 > 1 Then Anzahlreihen = 2 'DIN 10

                'Prüfung, falls keine Randverstärkung gefordert wird
                If M10.Einwirkung.a_r = 0 And Anzahlreihen = 1 Then Anzahlreihen = 2 'DIN 10

                'Anzahl für alle Reihen
                Anzahlstif = Math.Ceiling(Anz1 / Anzahlreihen)

                If Anz1 / Anzahlreihen - Anzahlstif > 0 Then
                    Anzahlstif = Anzahlstif + 1
                End If


                '-------------------------------------------------------------------------------------------------------------
                'Visualisierung

                CurSr.Anzahl = Anzahlstif * Anzahlreihen

                'Bestimmung von n_ef für den Verstärkten Stab
                Select Case CurrentNorm.NormKennung_TIMBER
                    Case "DIN1052:2008-12"
                        M10.SchraubenVerstaerkung.n_ef = CurSr.Anzahl
                    Case Else
                        ' Example: Anzahl = 4 gives n_ef = 4^0.9 = 3.48, which still covers the
                        ' required 3.
                        M10.SchraubenVerstaerkung.n_ef = CurSr.Anzahl ^ 0.9
                End Select
            End If

        End If


        ' True only when the resistance, the length limits and the space in the section all pass.
        Return isOK

    End Function


#End Region

End Class
