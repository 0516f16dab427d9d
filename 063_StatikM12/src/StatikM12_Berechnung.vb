' Checks whether a timber bearing loaded perpendicular to the grain carries the design load V_d
' once reinforced with screws, and searches for the smallest screw grid that does.
' get_StatischeParameterM12 fills the Calcul half of a Statik_M12 from its Input half: strength
' values, k_mod, design compressive strength, effective width and length, and k_c90.
' LagerVerstaerkungOK then reads those values for one screw type, so the parameter step must run
' first. Both public entry points take the Statik_M12 by reference, so all results end up in the
' caller's structure. The timber norm setting and FIRM are read on each call.
Imports System.Drawing
Imports MyDBCom.Spracheinstellungen
Imports Ausgabe.Ausgabe3D
Imports AllgemeineRoutinen.AllgemeineRoutinenClass
Imports Statik_DIN
Imports Statik_DIN.Statik_DIN_AnhangF
Imports Statik_DIN.Statik_DIN_1052
Imports StatikSchrauben.AllgemeineSchraubenBerechnungen
Imports StatikStrukturenDefinieren.StatikStructurenDefInterface
Imports StatikQuerschnittswerte.Statik_ParameterQuerschnitt
Imports StatikSchrauben.Statik_SchraubenRedwood
Imports StatikSchrauben.Statik_VM_MELLENIA
Imports StatikSchrauben.Statik_SchraubenSOLLAVO
Imports StatikTechnicalApprovals.GTA614
Imports NormEinstellungen
Imports MyColorClass


Public Class StatikM12_Berechnung

    Private _DBCom As MyDBCom.DBCommands
    Private _Sprache As MyDBCom.Spracheinstellungen
    Private _FIRM As String
    ''' <summary>
    ''' The calculation reads only FIRM and this object; the object must be set before either
    ''' Nachweis method runs, since get_StatischeParameterM12 calls it directly.
    ''' </summary>
    Private _Statik_DIN_AnhangF_Obj As Statik_DIN_AnhangF

#Region "Properties"
    Property DBCom() As MyDBCom.DBCommands
        Get
            Return _DBCom
        End Get
        Set(ByVal value As MyDBCom.DBCommands)
            _DBCom = value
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
    Property FIRM() As String
        Get
            Return _FIRM
        End Get
        Set(ByVal value As String)
            _FIRM = value
        End Set
    End Property
    Property Statik_DIN_AnhangF_Obj() As Statik_DIN_AnhangF
        Get
            Return _Statik_DIN_AnhangF_Obj
        End Get
        Set(ByVal value As Statik_DIN_AnhangF)
            _Statik_DIN_AnhangF_Obj = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' A value type, so it is passed ByRef to get the calculated fields back.
    ''' </summary>
    Structure Statik_M12
        Public Input As Statik_M12_Eingabe
        Public Calcul As Statik_M12_Berechnung
    End Structure

    Structure Statik_M12_Eingabe
        Public bT As Single
        Public hT As Single
        Public bLager As Single
        Public lLager As Single
        Public L1 As Single
        Public dl_Lager As Single
        Public LagerTyp As Integer
        Public LagerText As String

        Public MatFKLIndex As Integer
        Public MatGrpIndex As Integer
        Public NKL As Integer
        Public LED As Integer
        Public MatName As String
        Public MatFKL As String

        Public NKL_Text As String
        Public LED_Text As String

        Public V_d As Single

        Public TabM1Grp As Integer
    End Structure

    ''' <summary>
    ''' After a passing check, n0 is the number of screw rows along the bearing length, n90 the
    ''' number of columns across B, and n their product.
    ''' </summary>
    Structure Statik_M12_Berechnung
        Public charWerte As StatikCharakteristischeWerte
        Public aSr As PrivateVM_Abstaende

        Public k_mod As Single
        Public g_M As Single
        Public f_c90d As Single

        Public R_90d As Single
        Public R_190d As Single
        Public R_290d As Single

        Public R_axd As Single
        Public R_tuk As Single
        Public R_kid As Single

        Public k_c90 As Single
        Public l_ef1 As Single
        Public l_ef2 As Single
        Public l_ef As Single

        Public B As Single
        Public cal_lLager As Single

        Public f_1Alfak As Single
        Public k_axSH As Single

        Public n As Integer
        Public n0 As Integer
        Public n90 As Integer
        Public n_ef As Integer

    End Structure

#Region "Nachweis M12 SelectedScrew..."
    ''' <summary>
    ''' Fills the parameters and then tests only CurSr; the Boolean result is dropped, so the caller
    ''' reads the outcome from the counts and spacings left in M12.Calcul.
    ''' </summary>
    Sub Nachweis_M12_SelectedScrew(ByVal CurSr As PrivateVM_Parameter, ByRef M12 As Statik_M12)

        get_StatischeParameterM12(M12)
        LagerVerstaerkungOK(CurSr, M12)

    End Sub
    Sub Nachweis_M12_ForAllScrews(ByRef M12 As Statik_M12)

        ' The parameters depend only on the input, so they are computed once and shared by every
        ' screw type checked below.
        get_StatischeParameterM12(M12)

        ' Each screw writes its own values into the same M12.Calcul, so after the loop M12 holds
        ' the results of the last list entry, whether it passed or failed.
        For iCount = 0 To UBound(VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe)
            If LagerVerstaerkungOK(VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(iCount), M12) = True Then
                ' Image index 0 marks a screw type that can reinforce this bearing, and 1 marks
                ' one that cannot.
                VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(iCount).VM_Node.ImageIndex = 0
                VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(iCount).VM_Node.SelectedImageIndex = 0
            Else
                VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(iCount).VM_Node.ImageIndex = 1
                VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(iCount).VM_Node.SelectedImageIndex = 1
            End If
        Next

    End Sub
#End Region
#Region "Private Functions..."
    Private Sub get_StatischeParameterM12(ByRef M12 As Statik_M12)

        M12.Calcul.charWerte = Statik_DIN_AnhangF_Obj.get_charFestigkeiten(M12.Input.MatFKLIndex, M12.Input.hT)
        M12.Calcul.k_mod = Statik_DIN_AnhangF_Obj.get_kMod(M12.Input.MatGrpIndex, M12.Input.NKL, M12.Input.LED)
        M12.Calcul.g_M = M12.Calcul.charWerte.GAMMA_M
        ' Design strength is k_mod / gamma_M * f_c90k; for example 0.8 / 1.3 * 2.5 gives about
        ' 1.54.
        M12.Calcul.f_c90d = M12.Calcul.k_mod / M12.Calcul.g_M * M12.Calcul.charWerte.f_c90k
        ' Only the narrower of beam and bearing width carries load, e.g. bT 12 and bLager 10 give
        ' B = 10.
        M12.Calcul.B = Min(M12.Input.bT, M12.Input.bLager)

        ' The bearing length is extended by up to 3 on each side, never by more than lLager. For
        ' LagerTyp 1, one side is also limited by dl_Lager: lLager 10 with dl_Lager 1 gives 10 + 3
        ' + 1 = 14, while other types give 16.
        If M12.Input.LagerTyp = 1 Then
            M12.Calcul.l_ef1 = M12.Input.lLager + Min(3, M12.Input.lLager) + Min(3, M12.Input.lLager, M12.Input.dl_Lager)
        Else
            M12.Calcul.l_ef1 = M12.Input.lLager + Min(3, M12.Input.lLager) + Min(3, M12.Input.lLager)
        End If

        ' LV is the free length beyond the bearing: L1 50 with lLager 10 gives 40, and L1 below
        ' lLager gives 0. A negative L1 is kept as it is.
        Dim LV As Single
        If M12.Input.L1 < 0 Then
            LV = M12.Input.L1
        Else
            LV = Math.Max(0, M12.Input.L1 - M12.Input.lLager)
        End If

        ' k_c90 is raised only when LV is negative or at least 2 * hT; otherwise k_c90 is 1
        ' with the full bearing length. Material groups the Select below does not raise keep
        ' these values too.
        M12.Calcul.cal_lLager = M12.Input.lLager
        M12.Calcul.k_c90 = 1
        ' With hT 20, LV must be 40 or more, or negative, to reach the raised values.
        If LV < 0 Or LV >= 2 * M12.Input.hT Then ' lb,end <0
            If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                Select Case M12.Input.MatGrpIndex
                    Case 0, 1, 12, 13 ' Nadelvollholz
                        M12.Calcul.cal_lLager = M12.Input.lLager
                        M12.Calcul.k_c90 = 1.5
                    Case 3, 4, 15 ' BSH
                        M12.Calcul.cal_lLager = M12.Input.lLager
                        M12.Calcul.k_c90 = 1.75
                    Case Else
                End Select
            Else
                ' Under other norms, only bearings up to 400 long get the raised k_c90. For
                ' glulam the calculated length is capped at 40.
                If M12.Input.lLager <= 400 Then
                    Select Case M12.Input.MatGrpIndex
                        Case 0, 1, 12, 13 ' Nadelvollholz
                            M12.Calcul.cal_lLager = M12.Input.lLager
                            M12.Calcul.k_c90 = 1.5
                        Case 3, 4, 15 ' BSH
                            M12.Calcul.cal_lLager = Min(40, M12.Input.lLager)
                            M12.Calcul.k_c90 = 1.75
                        Case Else
                    End Select
                Else
                    M12.Calcul.k_c90 = 1
                End If
            End If
        Else
            M12.Calcul.cal_lLager = M12.Input.lLager
            M12.Calcul.k_c90 = 1
        End If

    End Sub
    Private Function LagerVerstaerkungOK(ByVal CurSr As PrivateVM_Parameter, ByRef M12 As Statik_M12) As Boolean

        ' A screw longer than the beam height is rejected before any spacing is worked out.
        If CurSr.l_s > M12.Input.hT Then
            LagerVerstaerkungOK = False
            Exit Function
        End If


        Dim iCount, jCount, iEndSH As Integer
        Dim iCountSC As Integer
        Dim Ae90tp As PrivateVM_Abstaende
        ' TORDETRO runs a second pass, in which ASSY VG uses wider a1c and narrower a2 spacing.
        ' The other types repeat the same values.
        Select Case FIRM
            Case "TORDETRO"
                iEndSH = 2
            Case Else
                iEndSH = 1
        End Select
        ' Each pass sets the basic spacings a1, a1c, a2, a2c for the screw type, then tries grids
        ' with them; a later pass runs only if the earlier one found no passing grid.
        For iCount = 1 To iEndSH
            Select Case CurSr.VM_Typ
                Case "ASSY VG"
                    If iCount = 1 Then
                        M12.Calcul.aSr.a1 = 5.0 * CurSr.d_1
                        M12.Calcul.aSr.a1c = 5.0 * CurSr.d_1
                        M12.Calcul.aSr.a2 = 5.0 * CurSr.d_1
                        M12.Calcul.aSr.a2c = 3.0 * CurSr.d_1
                    Else
                        M12.Calcul.aSr.a1 = 5.0 * CurSr.d_1
                        M12.Calcul.aSr.a1c = 7.0 * CurSr.d_1
                        M12.Calcul.aSr.a2 = 3.0 * CurSr.d_1
                        M12.Calcul.aSr.a2c = 3.0 * CurSr.d_1
                    End If
                    ' Both norm branches below call the same routines with the same arguments.
                    M12.Calcul.f_1Alfak = get_faxk(CurSr, M12.Calcul.charWerte.ROH, 0)
                    M12.Calcul.R_tuk = CurSr.f_uk
                    If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                        M12.Calcul.R_axd = GTA614_get_Raxd(CurSr, M12.Calcul.k_mod, CurSr.b, 90, M12.Calcul.charWerte.ROH, M12.Calcul.charWerte.GAMMA_M)
                        M12.Calcul.R_kid = GTA614_get_Rkid(M12.Calcul.charWerte.ROH, CurSr.d_1)
                    Else
                        M12.Calcul.R_axd = GTA614_get_Raxd(CurSr, M12.Calcul.k_mod, CurSr.b, 90, M12.Calcul.charWerte.ROH, M12.Calcul.charWerte.GAMMA_M)
                        M12.Calcul.R_kid = GTA614_get_Rkid(M12.Calcul.charWerte.ROH, CurSr.d_1)
                    End If


                Case "DoTec/MZS plus", "EASYfast plus"
                    M12.Calcul.aSr.a1 = 5.0 * CurSr.d_1
                    M12.Calcul.aSr.a1c = 10.0 * CurSr.d_1
                    M12.Calcul.aSr.a2 = 5.0 * CurSr.d_1
                    M12.Calcul.aSr.a2c = 4.0 * CurSr.d_1

                    M12.Calcul.f_1Alfak = get_faxk(CurSr, M12.Calcul.charWerte.ROH, 0)
                    ' R_tuk is set here only for d_1 of 0.8 and 1.
                    Select Case CurSr.d_1
                        Case 0.8F
                            M12.Calcul.R_tuk = 23
                        Case 1
                            M12.Calcul.R_tuk = 25
                        Case Else
                    End Select
                    ' The axial resistance is the lower of tensile capacity R_tuk / 1.25 and
                    ' withdrawal k_mod / gamma_M * f_1Alfak * b * d_1.
                    M12.Calcul.R_axd = Min(M12.Calcul.R_tuk / 1.25, M12.Calcul.k_mod / M12.Calcul.g_M * M12.Calcul.f_1Alfak * CurSr.b * CurSr.d_1)
                    M12.Calcul.R_kid = get_MELLENIA_VG_Rkid(M12.Calcul.charWerte.ROH, CurSr.d_1)
                Case "WT-T"
                    M12.Calcul.aSr.a1 = 5.0 * CurSr.d_1
                    M12.Calcul.aSr.a1c = 5.0 * CurSr.d_1
                    M12.Calcul.aSr.a2 = 5.0 * CurSr.d_1
                    If CurSr.d_1 = 0.65F Then
                        M12.Calcul.aSr.a2c = 1.5
                    Else
                        M12.Calcul.aSr.a2c = 3.0 * CurSr.d_1
                    End If

                    ' Density below 380 is lifted to 380, so ROH 350 gives xf1k * 144400.
                    M12.Calcul.f_1Alfak = CurSr.xf1k * (Math.Max(380.0, M12.Calcul.charWerte.ROH)) ^ 2
                    ' For this type, the head length bKopf adds to the threaded length b in the
                    ' withdrawal term.
                    M12.Calcul.R_axd = M12.Calcul.k_mod / M12.Calcul.g_M * M12.Calcul.f_1Alfak * (CurSr.b + CurSr.bKopf) * CurSr.d_1
                    M12.Calcul.R_kid = get_WT_Rkid(M12.Calcul.charWerte.ROH, CurSr.d_1)
                Case Else
            End Select
            M12.Calcul.l_ef = CurSr.l_s
            ' This local L1 is how far the beam is wider than the bearing; it is not Input.L1.
            Dim L1 As Single = M12.Input.bT - M12.Calcul.B

            ' Any beam overhang across the width counts towards the edge distance, but never below
            ' a2 / 2. With a2 4, a2c 2.4 and L1 2: Max(2, 1.4) = 2.
            M12.Calcul.aSr.a2c = Max(M12.Calcul.aSr.a2 / 2, M12.Calcul.aSr.a2c - L1 / 2)
            ' Columns needed across B: (10 - 2 * 2) / 4 = 1.5 rounds up to 2.
            Dim nC As Integer = Math.Ceiling(((M12.Calcul.B - 2 * M12.Calcul.aSr.a2c) / M12.Calcul.aSr.a2))


            ' For LagerTyp 1 the end distance is reduced by dl_Lager but kept at least d_1 / 2.
            ' Other types start from half of a1.
            If M12.Input.LagerTyp = 1 Then
                M12.Calcul.aSr.a1c = Max(CurSr.d_1 / 2, Max(0, M12.Calcul.aSr.a1c - M12.Input.dl_Lager))
            Else
                M12.Calcul.aSr.a1c = M12.Calcul.aSr.a1 / 2
            End If

            ' Rows along the bearing: lLager 10, a1c 2, d_1 0.8 and a1 4 give (10 - 2 - 0.4) / 4 =
            ' 1.9, rounded up to 2. If nC or nR is zero or less, no grid is tried and the pass
            ' fails.
            Dim nR As Integer = Math.Ceiling((M12.Input.lLager - M12.Calcul.aSr.a1c - CurSr.d_1 / 2) / M12.Calcul.aSr.a1)

            ' Columns form the outer loop, so every row count is tried with one column before a
            ' second column is used.
            For jCount = 1 To nC
                ' One column sits at the centre: with B 10, j 1 gives a2c 5 and a2 0. With j 2,
                ' a2c is 2.5 and a2 is (10 - 5) / 1 = 5.
                Ae90tp.a2c = Max(M12.Calcul.aSr.a2c, M12.Calcul.B / (2 * jCount))
                If jCount = 1 Then
                    Ae90tp.a2 = 0
                Else
                    Ae90tp.a2 = (M12.Calcul.B - 2 * Ae90tp.a2c) / (jCount - 1)
                End If
                ' The rows spread evenly over the bearing length between the two end distances, so
                ' adding a row widens nothing and only narrows a1.
                For iCountSC = 1 To nR
                    Ae90tp.a1c = Math.Max(M12.Calcul.aSr.a1c - M12.Input.dl_Lager, M12.Calcul.aSr.a1 / 2)
                    If iCountSC = 1 Then
                        Ae90tp.a1 = 0
                    Else
                        Ae90tp.a1t = M12.Calcul.aSr.a1 / 2
                        If M12.Input.LagerTyp = 1 Then
                            Ae90tp.a1 = (M12.Input.lLager - Math.Max(M12.Calcul.aSr.a1c - M12.Input.dl_Lager, M12.Calcul.aSr.a1 / 2) - M12.Calcul.aSr.a1 / 2) / (iCountSC - 1)
                        Else
                            Ae90tp.a1 = (M12.Input.lLager - 2 * M12.Calcul.aSr.a1 / 2) / (iCountSC - 1)
                        End If
                    End If


                    ' l_ef is the screw length. The second effective length runs from the screw
                    ' tips over the row spacing. For LagerTyp 1 the end side adds at most l_ef,
                    ' limited by the distance to the end.
                    If M12.Input.LagerTyp = 1 Then
                        M12.Calcul.l_ef2 = M12.Calcul.l_ef + (iCountSC - 1) * Ae90tp.a1 + Min(M12.Calcul.l_ef, Ae90tp.a1c + M12.Input.dl_Lager)
                    Else
                        M12.Calcul.l_ef2 = 2 * M12.Calcul.l_ef + (iCountSC - 1) * Ae90tp.a1
                    End If


                    ' Resistance at the contact face is the pressed area times k_c90 and f_c90d,
                    ' plus each screw's lower of withdrawal and buckling resistance. Both branches
                    ' give the same value.
                    If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                        M12.Calcul.R_190d = M12.Calcul.k_c90 * M12.Calcul.B * M12.Calcul.l_ef1 * M12.Calcul.f_c90d + jCount * iCountSC * Min(M12.Calcul.R_axd, M12.Calcul.R_kid)
                    Else
                        M12.Calcul.R_190d = M12.Calcul.k_c90 * M12.Calcul.B * M12.Calcul.l_ef1 * M12.Calcul.f_c90d + (jCount * iCountSC) ^ 1 * Min(M12.Calcul.R_axd, M12.Calcul.R_kid)
                    End If
                    ' Resistance at the screw tips spreads over the full beam width bT and length
                    ' l_ef2.
                    M12.Calcul.R_290d = M12.Input.bT * M12.Calcul.l_ef2 * M12.Calcul.f_c90d
                    M12.Calcul.R_90d = Min(M12.Calcul.R_190d, M12.Calcul.R_290d)

                    ' The first grid whose lower resistance exceeds V_d is stored in M12.Calcul
                    ' and ends the search. Equality counts as a failure.
                    If M12.Calcul.R_90d > M12.Input.V_d Then
                        M12.Calcul.aSr = Ae90tp
                        M12.Calcul.n0 = iCountSC
                        M12.Calcul.n90 = jCount
                        M12.Calcul.n = M12.Calcul.n0 * M12.Calcul.n90
                        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                            M12.Calcul.n_ef = M12.Calcul.n
                        Else
                            M12.Calcul.n_ef = M12.Calcul.n ^ 1
                        End If

                        Return True
                    End If
                Next


            Next



        Next

        ' Reached only when no grid in any pass exceeded V_d.
        Return False
    End Function
#End Region

End Class
