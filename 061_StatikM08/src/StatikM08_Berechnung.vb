''' <summary>
''' Checks a notched timber beam support. It derives the reduced shear capacity at the notch and the
''' transverse tension force the notch causes. It then tests whether a reinforcement screw can carry
''' that force with a number of screws that fits across the beam width. Both public entry points
''' fill the cross-section results and the spacing factors in one Statik_Ausklinkung passed ByRef,
''' then run the screw check for one given screw or for every entry of
''' VM_TreeVerwaltenClass.SrListe. Statik_DIN_AnhangF_Obj and DBCom must be set first: material
''' values come from the former, and firm names choose the capacity branches.
''' </summary>
Public Class StatikM08_Berechnung
#Region "Signale"
    Structure Statik_Ausklinkung_Eingabe
        Dim b As Double
        Dim h As Double
        Dim h_e As Double
        Dim c As Double
        Dim eps As Double
        Dim MatIndex As Double
        Dim NKL As Double
        Dim LED As Double
        Dim MatName As String
        Dim MatFKL As String
        Dim NKL_Text As String
        Dim LED_Text As String
        Dim V_d As Double
        Dim TabM1Grp As Integer
        Dim MatGrpIndex As Integer
        Dim VonUnten As Boolean
        Dim ParaWT As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterSOLLAVO_WT
    End Structure

    Structure Statik_Ausklinkung_NachweisQuerschnitt
        Dim k_v As Double
        Dim k_eps As Double

        Dim k_n As Double
        Dim k_90 As Double

        Dim k_cr As Single
        Dim b_ef As Single

        Dim k_Mod As Double
        Dim g_M As Double
        Dim f_vd As Double

        Dim alfa As Double

        Dim R_d As Double
        Dim max_R_d As Double
        Dim charWerte As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikCharakteristischeWerte
    End Structure

    Structure Statik_Ausklinkung_SchraubenVerstaerkung
        Dim F_t90d As Double
        Dim l_ad As Double
        Dim max_l As Double
        Dim min_l As Double
        Dim erf_lo As Double
        Dim a_1c As Double
        Dim a_2 As Double
        Dim a_2c As Double
        Dim max_d As Double
        Dim lSr_u As Double
        Dim lSr_o As Double
        Dim l_ef As Double
        Dim l_ef_u As Double
        Dim l_ef_o As Double
        Dim f_1k As Double
        Dim f_2k As Double
        Dim R_axk As Double
        Dim R_axd As Double
        Dim g_M As Double
        Dim sVM As Double

        Dim n_ef As Single
    End Structure
    Structure Statik_Ausklinkung
        Dim Eingabe As Statik_Ausklinkung_Eingabe
        Dim NW_Querschnitt As Statik_Ausklinkung_NachweisQuerschnitt
        Dim SchraubenVerstaerkung As Statik_Ausklinkung_SchraubenVerstaerkung
    End Structure
#End Region

    Private _DBCom As MyDBCom.DBCommands
    Private _Sprache As MyDBCom.Spracheinstellungen
    Private _FIRM As String

    Private _Statik_DIN_AnhangF_Obj As Statik_DIN.Statik_DIN_AnhangF

    Property DBCom() As MyDBCom.DBCommands
        Get
            Return _DBCom
        End Get
        Set(ByVal value As MyDBCom.DBCommands)
            _DBCom = value
            ' FIRM is taken from the newly stored object at assignment time and keeps that value
            ' until DBCom is assigned again.
            _FIRM = DBCom.FIRM
        End Set
    End Property
    Property Sprache() As MyDBCom.Spracheinstellungen
        Get
            Return _Sprache
        End Get
        Set(ByVal value As MyDBCom.Spracheinstellungen)
            _Sprache = value
        End Set
    End Property
    ReadOnly Property FIRM() As String
        Get
            Return _FIRM
        End Get
    End Property
    Property Statik_DIN_AnhangF_Obj() As Statik_DIN.Statik_DIN_AnhangF
        Get
            Return _Statik_DIN_AnhangF_Obj
        End Get
        Set(ByVal value As Statik_DIN.Statik_DIN_AnhangF)
            _Statik_DIN_AnhangF_Obj = value
        End Set
    End Property

    ''' <summary>
    ''' The Boolean result of the check is dropped, so callers only see what the check writes into
    ''' AK and CurSr, such as Anzahl, l_ef, R_axk and R_axd.
    ''' </summary>
    Public Sub Nachweis_Ausklinkung_SelectedScrew(ByRef AK As Statik_Ausklinkung, ByRef CurSr As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateVM_Parameter)
        Call get_Statik_Ausklinkung(AK, Statik_DIN_AnhangF_Obj)
        Call get_Statik_AusklinkungSchraubenVerstaerkung(AK)
        Call check_Statik_AKSchraubenverstaerkung(AK, CurSr)
    End Sub
    ''' <summary>
    ''' AK is shared by every pass of the loop, so afterwards AK.SchraubenVerstaerkung holds the
    ''' values of the last screw; each screw's outcome is kept only as tree image index 0 (pass) or
    ''' 1 (fail).
    ''' </summary>
    Public Sub Nachweis_Ausklinkung_ForAllScrews(ByRef AK As Statik_Ausklinkung)
        Call get_Statik_Ausklinkung(AK, Statik_DIN_AnhangF_Obj)
        ' SrListe needs at least one entry here, because this step reads SrListe(0).
        Call get_Statik_AusklinkungSchraubenVerstaerkung(AK)
        For i As Integer = 0 To UBound(VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe)
            If check_Statik_AKSchraubenverstaerkung(AK, VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(i)) Then
                VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(i).VM_Node.ImageIndex = 0
                VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(i).VM_Node.SelectedImageIndex = 0
            Else
                VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(i).VM_Node.ImageIndex = 1
                VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(i).VM_Node.SelectedImageIndex = 1
            End If
        Next
    End Sub

    Private Sub get_Statik_Ausklinkung(ByRef AK As Statik_Ausklinkung, ByVal Statik_DIN_AnhangF_Obj As Statik_DIN.Statik_DIN_AnhangF)
        ' Characteristic strengths depend on the material index and the width b; their
        ' MatGrpIndex, not the input's, picks k_n below.
        AK.NW_Querschnitt.charWerte = Statik_DIN_AnhangF_Obj.get_charFestigkeiten(CInt(AK.Eingabe.MatIndex), AK.Eingabe.b)
        ' Groups not listed leave k_n at whatever AK already held, which is 0 for a new structure
        ' and then makes k_90, k_v and R_d zero.
        Select Case AK.NW_Querschnitt.charWerte.MatGrpIndex
            Case 0, 1, 12, 13, 14, 22 'Nadelholz, Konstruktionsvollholz, Laubholz (Buche, Eiche)
                AK.NW_Querschnitt.k_n = 5.0
            Case 3, 4, 15 'Brettschichtholz
                AK.NW_Querschnitt.k_n = 6.5
            Case 5, 21 'Furnierschichtholz
                AK.NW_Querschnitt.k_n = 4.5
        End Select
        ' Under DIN1052:2008-12 the full width counts for shear; any other timber code reduces it
        ' by k_cr of the material group.
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            AK.NW_Querschnitt.k_cr = 1
            AK.NW_Querschnitt.b_ef = CSng(AK.Eingabe.b)
        Else
            AK.NW_Querschnitt.k_cr = Statik_DIN_AnhangF_Obj.get_k_cr(AK.NW_Querschnitt.charWerte.MatGrpIndex)
            AK.NW_Querschnitt.b_ef = CSng(AK.NW_Querschnitt.k_cr * AK.Eingabe.b)
        End If

        AK.NW_Querschnitt.alfa = AK.Eingabe.h_e / AK.Eingabe.h
        ' h enters scaled by 10 (cm to mm, the unit given for h_e in the Iso class). Example h =
        ' 20, h_e = 15, c = 5, k_n = 5: alfa = 0.75, sqrt(200) = 14.14, sqrt(0.1875) = 0.433,
        ' 0.8·5/20·sqrt(1.333 − 0.5625) = 0.176, so k_90 = 5/(14.14·0.609) ≈ 0.58. With h_e = h,
        ' alfa is 1, both root terms vanish and k_90 becomes infinite.
        AK.NW_Querschnitt.k_90 = AK.NW_Querschnitt.k_n / (Math.Sqrt(AK.Eingabe.h * 10) * (Math.Sqrt(AK.NW_Querschnitt.alfa * (1 - AK.NW_Querschnitt.alfa)) + 0.8 * AK.Eingabe.c / AK.Eingabe.h * Math.Sqrt(1 / AK.NW_Querschnitt.alfa - AK.NW_Querschnitt.alfa ^ 2)))
        ' Exactly 90° is handled on its own, so tan of π/2 is never evaluated; eps is in degrees.
        ' Example eps = 45°, h = 20: tan = 1, k_eps = 1 + 1.1/sqrt(200) ≈ 1.078.
        If AK.Eingabe.eps = 90 Then
            AK.NW_Querschnitt.k_eps = 1
        Else
            Dim r_eps As Double = (AK.Eingabe.eps / 180) * Math.PI
            AK.NW_Querschnitt.k_eps = 1 + 1.1 / (Math.Tan(r_eps) * Math.Sqrt(AK.Eingabe.h * 10 * Math.Tan(r_eps)))
        End If
        AK.NW_Querschnitt.k_v = AllgemeineRoutinen.AllgemeineRoutinenClass.Min(1, AK.NW_Querschnitt.k_90 * AK.NW_Querschnitt.k_eps)
        ' k_Mod is looked up with the input's MatGrpIndex, and NKL and LED are converted to
        ' Integer with CInt.
        AK.NW_Querschnitt.k_Mod = Statik_DIN_AnhangF_Obj.get_kMod(AK.Eingabe.MatGrpIndex, CInt(AK.Eingabe.NKL), CInt(AK.Eingabe.LED))
        AK.NW_Querschnitt.g_M = AK.NW_Querschnitt.charWerte.GAMMA_M
        AK.NW_Querschnitt.f_vd = AK.NW_Querschnitt.charWerte.f_vk * AK.NW_Querschnitt.k_Mod / AK.NW_Querschnitt.g_M

        ' max_R_d is the shear resistance of the residual height h_e over the effective width,
        ' using the 1.5 peak factor of a rectangular section. R_d scales it by k_v. Example f_vd =
        ' 0.15, b_ef = 12, h_e = 15: max_R_d = 18, R_d = 0.58·18 ≈ 10.4.
        AK.NW_Querschnitt.max_R_d = AK.NW_Querschnitt.f_vd * AK.NW_Querschnitt.b_ef * AK.Eingabe.h_e / 1.5
        AK.NW_Querschnitt.R_d = AK.NW_Querschnitt.k_v * AK.NW_Querschnitt.max_R_d
    End Sub
    Private Sub get_Statik_AusklinkungSchraubenVerstaerkung(ByRef AK As Statik_Ausklinkung)

        ' Uses alfa from get_Statik_Ausklinkung, which must run first. Example alfa = 0.75:
        ' 3·0.0625 − 2·0.015625 = 0.156, so F_t90d ≈ 0.20·V_d; alfa = 1 gives 0.
        AK.SchraubenVerstaerkung.F_t90d = 1.3 * AK.Eingabe.V_d * (3 * (1 - AK.NW_Querschnitt.alfa) ^ 2 - 2 * (1 - AK.NW_Querschnitt.alfa) ^ 3)
        AK.SchraubenVerstaerkung.l_ad = AK.Eingabe.h - AK.Eingabe.h_e
        AK.SchraubenVerstaerkung.erf_lo = 0
        ' With the required length fixed at 0, min_l is 0, so only max_l = h bounds the screw
        ' length in the check.
        AK.SchraubenVerstaerkung.min_l = AK.SchraubenVerstaerkung.erf_lo
        If AK.SchraubenVerstaerkung.min_l > AK.Eingabe.h Then
            AK.SchraubenVerstaerkung.min_l = AK.Eingabe.h
        End If
        AK.SchraubenVerstaerkung.max_l = AK.Eingabe.h
        ' The first list entry's type sets the spacing factors for every screw checked afterwards.
        ' Both listed types use the same values, and any other type leaves a_1c, a_2 and a_2c as
        ' AK held them.
        Select Case VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(0).VM_Typ
            Case "WT-T"
                AK.SchraubenVerstaerkung.a_1c = 5.0
                AK.SchraubenVerstaerkung.a_2 = 2.5
                AK.SchraubenVerstaerkung.a_2c = 3.0
            Case "ASSY VG"
                AK.SchraubenVerstaerkung.a_1c = 5.0
                AK.SchraubenVerstaerkung.a_2 = 2.5
                AK.SchraubenVerstaerkung.a_2c = 3.0
        End Select
    End Sub

    ''' <summary>
    ''' Returns True when the screw length fits and some count up to n carries F_t90d; on success
    ''' CurSr.Anzahl holds that count. The early exit below skips the final writes, leaving CurSr's
    ''' capacity fields from an earlier call.
    ''' </summary>
    Private Function check_Statik_AKSchraubenverstaerkung(ByRef AK As Statik_Ausklinkung, ByRef CurSr As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateVM_Parameter) As Boolean
        Dim i, n As Integer
        Dim MaxRaxd As Double = Nothing
        Dim MaxRaxk As Double = Nothing
        Dim myBool As Boolean = True
        Dim lSchraube_Wand As Single

        '*****************************************************************************
        'Bestimmung des charakteristischen Wertes der Tragfähigkeit
        AK.Eingabe.VonUnten = True
        ' Direction and WT parameters are reset on every call, whatever the caller put into
        ' Eingabe.
        AK.Eingabe.ParaWT.ALFA_Grad = 0
        AK.Eingabe.ParaWT.BETA_Grad = 90
        AK.Eingabe.ParaWT.kaxSH = 1

        CurSr.g_M = AK.NW_Querschnitt.charWerte.GAMMA_M
        CurSr.g_Max = AK.NW_Querschnitt.charWerte.GAMMA_M

        ' If even the unreduced capacity max_R_d is below V_d, no reinforcement is assessed.
        If AK.NW_Querschnitt.max_R_d < AK.Eingabe.V_d Or CurSr.l_s > AK.SchraubenVerstaerkung.max_l Then
            myBool = False
            GoTo Item2_Exit
        End If

        'Bestimmung des Überstandes  'Überstand, der bei dem einfachen FE-Modell verwendet werden muss, um die Schraubenlänge
        '                       'als Eingabe zu verwenden. Der Überstand s_VM definiert die Schraubenlänge, die nicht verstärkt werden soll

        If CurSr.l_s > AK.Eingabe.h Then
            myBool = False
        End If

        ' sVM is the head offset from the bottom face that puts the screw's midpoint on the notch
        ' line at h − h_e. Example h = 20, h_e = 15, l_s = 8: sVM = 5 − 4 = 1, and the screw spans
        ' 1 to 9 with 4 on each side. If half the screw exceeds the notch depth, the screw starts
        ' at the face.
        If CurSr.l_s / 2 > AK.Eingabe.h - AK.Eingabe.h_e Then
            AK.SchraubenVerstaerkung.sVM = 0
        Else
            AK.SchraubenVerstaerkung.sVM = AK.Eingabe.h - AK.Eingabe.h_e - CurSr.l_s / 2
            ' This is true only when l_s/2 > h_e, i.e. the screw would pass the top face. SOLLAVO then
            ' rejects the screw; other firms shift it so that it ends flush at h.
            If AK.SchraubenVerstaerkung.sVM + CurSr.l_s > AK.Eingabe.h Then
                If Statik_DIN_AnhangF_Obj.DBCom.FIRM = "SOLLAVO" Then
                    myBool = False
                Else
                    AK.SchraubenVerstaerkung.sVM = AK.Eingabe.h - CurSr.l_s
                End If
                GoTo Item1_Exit
            End If
        End If
Item1_Exit:
        ' The flush shift sets sVM to h − l_s; the clamp keeps the offset at 0 or more.
        If AK.SchraubenVerstaerkung.sVM < 0 Then
            AK.SchraubenVerstaerkung.sVM = 0
        End If

        ' FIRM here is this class's own copy from DBCom, while the other firm tests read
        ' Statik_DIN_AnhangF_Obj.DBCom.FIRM; both must name the same firm for the branches to
        ' agree.
        If FIRM <> "SOLLAVO" And CurSr.Kopfform <> "Zylinderkopf" Then
            'Alle Schrauben bei der Ausklinkung sind in der Wand angeschraubt
            '⇒ eine Entfernung (s_VM) des Oberkante der Ausklinkung
            'ergibt sich durch die Anschraubung an der Holzbalken
            AK.SchraubenVerstaerkung.sVM = 0
        End If

        '……………………………………………………………………………………………………
        'Kopfseitiger Eindrehteil (lSr,u) und spitzenseitiger Eindrehteil (lSr,o)
        'der Verstärkungsschraube:

        AK.SchraubenVerstaerkung.lSr_u = Math.Max(0, AK.Eingabe.h - AK.Eingabe.h_e - AK.SchraubenVerstaerkung.sVM)
        ' lSr_u is the part below the notch line and lSr_o the rest of the screw within the beam
        ' height; with the example, lSr_u = 5 − 1 = 4 and lSr_o = 8 − 4 = 4.
        AK.SchraubenVerstaerkung.lSr_o = Math.Min(CurSr.l_s, AK.Eingabe.h) - AK.SchraubenVerstaerkung.lSr_u


        If Statik_DIN_AnhangF_Obj.DBCom.FIRM = "SOLLAVO" Then
            ' Length beyond b + bKopf counts as lying in the wall. Substituting it, the first
            ' branch reduces to l_ef_u = min(lSr_u, b) and l_ef_o = min(lSr_o, bKopf). The Else
            ' branch swaps b and bKopf, but it does not run because VonUnten is set True at the
            ' start.
            lSchraube_Wand = CurSr.l_s - (CurSr.b + CurSr.bKopf)
            If AK.Eingabe.VonUnten = True Then
                AK.SchraubenVerstaerkung.l_ef_u = Math.Min(AK.SchraubenVerstaerkung.lSr_u, CurSr.l_s - CurSr.bKopf - lSchraube_Wand)
                AK.SchraubenVerstaerkung.l_ef_o = Math.Min(AK.SchraubenVerstaerkung.lSr_o, CurSr.l_s - CurSr.b - lSchraube_Wand)
            Else
                AK.SchraubenVerstaerkung.l_ef_u = Math.Min(AK.SchraubenVerstaerkung.lSr_u, CurSr.l_s - CurSr.b - lSchraube_Wand)
                AK.SchraubenVerstaerkung.l_ef_o = Math.Min(AK.SchraubenVerstaerkung.lSr_o, CurSr.l_s - CurSr.bKopf - lSchraube_Wand)
            End If
        Else
            lSchraube_Wand = 0
            If AK.Eingabe.VonUnten = True Then
                AK.SchraubenVerstaerkung.l_ef_u = AK.SchraubenVerstaerkung.lSr_u
                AK.SchraubenVerstaerkung.l_ef_o = AK.SchraubenVerstaerkung.lSr_o
            Else
                AK.SchraubenVerstaerkung.l_ef_u = AK.SchraubenVerstaerkung.lSr_u
                AK.SchraubenVerstaerkung.l_ef_o = AK.SchraubenVerstaerkung.lSr_o
            End If
        End If
        ' The weaker side governs. An effective length under four thread diameters is set to 0;
        ' with d_1 = 0.65, any l_ef below 2.6 becomes 0.
        AK.SchraubenVerstaerkung.l_ef = AllgemeineRoutinen.AllgemeineRoutinenClass.Min(AK.SchraubenVerstaerkung.l_ef_u, AK.SchraubenVerstaerkung.l_ef_o)
        If AK.SchraubenVerstaerkung.l_ef < 4 * CurSr.d_1 Then
            AK.SchraubenVerstaerkung.l_ef = 0
        End If

        ' Firms other than TORDETRO and SOLLAVO leave MaxRaxd at 0, so any positive F_t90d fails.
        Select Case Statik_DIN_AnhangF_Obj.DBCom.FIRM
            Case "TORDETRO"
                If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                    CurSr.f_1k = StatikSchrauben.AllgemeineSchraubenBerechnungen.get_faxk(CurSr, AK.NW_Querschnitt.charWerte.ROH, 0)
                    ' get_R_ax_TORDETRO writes R_axd and R_axk into CurSr, which are read back
                    ' right after; l_ef, the 90° angle and k_Mod are passed in.
                    StatikSchrauben.Statik_SchraubenTordetro.get_R_ax_TORDETRO(CurSr, AK.SchraubenVerstaerkung.l_ef, 90.0, CSng(AK.NW_Querschnitt.k_Mod), 1.0, 1.3, 1.3)
                    MaxRaxd = CurSr.R_axd
                    MaxRaxk = CurSr.R_axk
                Else
                    'Anpassung an den Technical Approval

                    CurSr.f_1k = StatikSchrauben.AllgemeineSchraubenBerechnungen.get_faxk(CurSr, AK.NW_Querschnitt.charWerte.ROH, 0)
                    ' Other timber codes take the characteristic and design values from the GTA614
                    ' routines, using density ROH and the section's g_M.
                    MaxRaxk = StatikTechnicalApprovals.GTA614.GTA614_get_Raxk(CurSr, AK.SchraubenVerstaerkung.l_ef, 90, AK.NW_Querschnitt.charWerte.ROH)
                    MaxRaxd = StatikTechnicalApprovals.GTA614.GTA614_get_Raxd(CurSr, AK.NW_Querschnitt.k_Mod, AK.SchraubenVerstaerkung.l_ef, 90, AK.NW_Querschnitt.charWerte.ROH, AK.NW_Querschnitt.g_M)
                End If

            Case "SOLLAVO"
                '……………………………………………………………………………………………………
                'Bestimmung der charakteristischen Tragfähigkeit RaxK

                CurSr.f_1k = StatikSchrauben.Statik_SchraubenSOLLAVO.get_SOLLAVO_WT_f1k(Math.Max(380, AK.NW_Querschnitt.charWerte.ROH), CurSr.xf1k)
                ' The SOLLAVO capacity takes the smaller of l_ef_u and l_ef_o directly, so the 4·d_1
                ' cut-off above does not lower it.
                CurSr.R_axk = CSng(CurSr.f_1k * CurSr.d_1 * Math.Min(AK.SchraubenVerstaerkung.l_ef_u, AK.SchraubenVerstaerkung.l_ef_o))
                MaxRaxk = CurSr.R_axk

                ' Design value = k_Mod·R_axk/g_M; for example k_Mod = 0.9, g_M = 1.3 and R_axk =
                ' 10 give 6.92.
                MaxRaxd = AK.NW_Querschnitt.k_Mod * MaxRaxk / AK.NW_Querschnitt.g_M
        End Select

        ' For this type with d_1 = 0.65, a fixed 3 replaces the two edge distances 2·a_2c·d_1.
        ' Example b = 12: (12 − 3)/(2.5·0.65) = 5.54, so n = 6. Otherwise, with d_1 = 0.8: (12 −
        ' 4.8)/2.0 = 3.6, so n = 4.
        If CurSr.VM_Typ = "WT-T" And CurSr.d_1 = 0.65F Then
            If AK.Eingabe.b - 3 < 0 Then
                n = 0
            Else
                n = CInt(Math.Floor((AK.Eingabe.b - 3) / (AK.SchraubenVerstaerkung.a_2 * CurSr.d_1)) + 1)
            End If
        Else
            If AK.Eingabe.b - 2 * (AK.SchraubenVerstaerkung.a_2c * CurSr.d_1) < 0 Then
                n = 0
            Else
                n = CInt(Math.Floor((AK.Eingabe.b - 2 * (AK.SchraubenVerstaerkung.a_2c * CurSr.d_1)) / (AK.SchraubenVerstaerkung.a_2 * CurSr.d_1)) + 1)
            End If
        End If

        If CurSr.l_s > AK.SchraubenVerstaerkung.max_l Or CurSr.l_s < AK.SchraubenVerstaerkung.min_l Then
            myBool = False
        End If

        If n <= 0 Then myBool = False

        If myBool = True Then
            ' Finds the smallest count whose n_ef·MaxRaxd reaches F_t90d. Example F_t90d = 20,
            ' MaxRaxd = 6.92, code other than DIN1052:2008-12: i = 3 gives 2.69·6.92 = 18.6 and i
            ' = 4 gives 3.48·6.92 = 24.1, so Anzahl = 4. If no i up to n suffices, myBool stays
            ' False and Anzahl is unchanged.
            For i = 1 To n
                If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                    AK.SchraubenVerstaerkung.n_ef = i
                Else
                    AK.SchraubenVerstaerkung.n_ef = i ^ 0.9
                End If

                If AK.SchraubenVerstaerkung.F_t90d > AK.SchraubenVerstaerkung.n_ef * MaxRaxd Then
                    myBool = False
                Else
                    myBool = True
                    CurSr.Anzahl = i
                    Exit For
                End If
            Next
        End If

        ' These values are copied for both outcomes of the count search, so a failing screw still
        ' shows its l_ef and capacities.
        CurSr.l_ef = CSng(AK.SchraubenVerstaerkung.l_ef)
        CurSr.R_axk = MaxRaxk
        CurSr.R_axd = MaxRaxd
        CurSr.g_Max = CurSr.g_M

Item2_Exit:
        check_Statik_AKSchraubenverstaerkung = myBool
    End Function
End Class
