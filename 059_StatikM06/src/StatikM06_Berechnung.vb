Imports System.Math
Imports MatrixVektorAlgebra
Imports MatrixVektorAlgebra.VektorenRechnung
Imports StatikSchrauben
Imports StatikStrukturenDefinieren.StatikStructurenDefInterface
Imports VMTreeVerwalten.VM_TreeVerwaltenClass
Imports NormEinstellungen.NormEinstellungenClass

''' <summary>
''' Joint of a secondary beam (NT) to a main beam (HT) with inclined screws, for frm_Modul06.
''' Geometry, penetration scan and tension perpendicular to grain follow StatikM06_BerechnungIso;
''' here the screws come from SrListe, the timber values from Statik_DIN_AnhangF_Obj and the
''' tension perpendicular to grain from StatikM10_BerechnungObj. All results go into Statik_M06.
''' </summary>
Public Class StatikM06_Berechnung

    Private _DBCom As MyDBCom.DBCommands

    Public Property DBCom() As MyDBCom.DBCommands
        Get
            Return _DBCom
        End Get
        Set(ByVal value As MyDBCom.DBCommands)
            _DBCom = value
            ' The factory never sets FIRM, so it is taken from DBCom, as in M07.
            FIRM = value.FIRM
        End Set
    End Property

    Public Property Sprache() As MyDBCom.Spracheinstellungen
    Public Property FIRM As String
    Public Property Statik_DIN_AnhangF_Obj() As Statik_DIN.Statik_DIN_AnhangF
    Public Property StatikM10_BerechnungObj() As StatikM10.StatikM10_Berechnung

#Region "Structures"
    ''' <summary>
    ''' Input and results of one joint. The methods take it ByRef and write back into it.
    ''' SrHtNt is the screw from HT into NT, SrNtHt (pairs only) the one from NT into HT.
    ''' </summary>
    Public Structure Statik_M06
        Public Eingabe As Statik_M06_Eingabe
        Public Geo As Statik_M06_Geo
        Public SrHtNt As Statik_M06_Schraube
        Public SrNtHt As Statik_M06_Schraube
        Public QuerZugHt As StatikM10.StatikM10_Berechnung.Statik_M10
        Public QuerZugNT As StatikM10.StatikM10_Berechnung.Statik_M10
        Public QuerZugNW As Boolean
        Public nGrp As Integer
        Public n_ef As Single
        Public maxR_tk As Single
        Public maxR_td As Single
        Public maxR_cd As Single
        Public SrALFA_GRAD As Single
    End Structure

    Public Structure Statik_M06_Eingabe
        Public MatHt As StatikParameterHolz
        Public MatNt As StatikParameterHolz
        Public HtRiegel As Boolean
        Public SrPaare As Boolean
        Public Torsionssteif As Boolean
        Public SrVar As Integer
        Public nSrGrp As Integer
        Public LED As Integer
        Public NKL As Integer
        Public LED_Text As String
        Public NKL_Text As String
        Public AddText As String
        Public V_d As Single
    End Structure

    ''' <summary>
    ''' Angles in degrees (_GRAD) and radians; vSr1/vSr2 are the unit directions of the NT->HT and
    ''' HT->NT screws; AlfaV1Ht and AlfaV2Nt their inclinations to HT and NT.
    ''' </summary>
    Public Structure Statik_M06_Geo
        Public Alfa_H_GRAD As Single
        Public Alfa_V_GRAD As Single
        Public Alfa_H As Single
        Public Alfa_V As Single
        Public AlfaV1Ht As Single
        Public AlfaV2Nt As Single
        Public dAlfaSr As Single
        Public vSr1() As Single
        Public vSr2() As Single
        Public mMassHtH As Single
        Public mMassHtV As Single
        Public mMassNt As Single
        Public Min_d_LSrO As Single
        Public a90 As Single
        Public aNt As PrivateVM_Abstaende
    End Structure

    ''' <summary>
    ''' One screw direction: SrO is its part in the member at the head, SrU the part at the point.
    ''' </summary>
    Public Structure Statik_M06_Schraube
        Public SrO As Statik_M06_SchraubenTeil
        Public SrU As Statik_M06_SchraubenTeil
        Public L_SchachtO As Single
        Public L_SchachtU As Single
        Public L_FreiO As Single
        Public L_FreiU As Single
        Public HH_Faktor As Single
        Public Eps As Single
    End Structure

    Public Structure Statik_M06_SchraubenTeil
        Public L_GeWi As Single
        Public Min_aGeWiSchwerpunkt As Single
        Public ParaWT As StatikParameterSOLLAVO_WT
        Public SP_O() As Single
        Public SP_S() As Single
        Public f_1k As Single
        Public g_M As Single
        Public k_mod As Single
    End Structure
#End Region

    ' Geometry of the last M06GeometrieRechnen, read by the penetration scan.
    Private vFaserHT(2), vFaserNT(2) As Single
    Private TopLayerHT, BottomLayerHT, SideLayerHT, TopLayerNT, BottomLayerNT, SideLayerNT As VektorFlaeche
    Private WinkelHtNt_Ht, WinkelHtNt_Nt, WinkelNtHt_Ht, WinkelNtHt_Nt As Single   'Neigung der Schraube zur Fläche [rad]
    Private FaserHtNt_Ht, FaserHtNt_Nt, FaserNtHt_Ht, FaserNtHt_Nt As Single       'Winkel Schraube-Faser [rad]
    Private ALFA_RAD_Schr, DELTA_ALFA_Schr, ALFASchr_Horizontal_HT, gm2 As Single
    Private bHT, hHT, bNT, hNT As Single
    ' Scratch parts of the current screw: HtNt_Ht = SrHtNt.SrO, HtNt_Nt = SrHtNt.SrU,
    ' NtHt_Nt = SrNtHt.SrO, NtHt_Ht = SrNtHt.SrU.
    Private HtNt_Ht, HtNt_Nt, NtHt_Nt, NtHt_Ht As StatikM06_FastenerSegment

    ''' <summary>
    ''' Checks every screw in SrListe and marks its tree node: image 0 suitable, 1 unsuitable.
    ''' </summary>
    Public Sub Nachweis_M06_ForAllScrews(ByRef M06 As Statik_M06)
        MaterialparameterM06(M06)
        M06GeometrieRechnen(45, M06)
        For sr As Integer = 0 To UBound(SrListe)
            SrListe(sr).VM_Okay = AnschlussRechnen(SrListe(sr), M06)
            SrListe(sr).VM_Node.ImageIndex = IIf(SrListe(sr).VM_Okay, 0, 1)
            SrListe(sr).VM_Node.SelectedImageIndex = SrListe(sr).VM_Node.ImageIndex
        Next
    End Sub

    ''' <summary>
    ''' Runs the check for one screw and leaves its layout and capacities in M06.
    ''' </summary>
    Public Function Nachweis_M06_SelectedScrew(ByRef CurSr As PrivateVM_Parameter, ByRef M06 As Statik_M06) As Boolean
        MaterialparameterM06(M06)
        M06GeometrieRechnen(45, M06)
        Return AnschlussRechnen(CurSr, M06)
    End Function

    ''' <summary>
    ''' Statik_DIN_AnhangF_Obj must be set. Both members read k_mod from the same NKL and LED.
    ''' </summary>
    Public Sub MaterialparameterM06(ByRef M06 As Statik_M06)
        With M06.Eingabe
            .MatHt.MatProp.charWerte = Statik_DIN_AnhangF_Obj.get_charFestigkeiten(.MatHt.MatProp.FKL.Index, .MatHt.t)
            .MatHt.MatProp.k_mod = Statik_DIN_AnhangF_Obj.get_kMod(.MatHt.MatProp.Material.Index, .NKL, .LED)
            .MatNt.MatProp.charWerte = Statik_DIN_AnhangF_Obj.get_charFestigkeiten(.MatNt.MatProp.FKL.Index, .MatNt.t)
            .MatNt.MatProp.k_mod = Statik_DIN_AnhangF_Obj.get_kMod(.MatNt.MatProp.Material.Index, .NKL, .LED)
        End With
    End Sub

    ''' <summary>
    ''' Builds the grain directions, faces and screw directions from Alfa_H_GRAD, Alfa_V_GRAD and
    ''' the screw angle SrALFA_GRAD to the joint (as StatikM06_BerechnungIso.M06GeometrieRechnen).
    ''' </summary>
    Public Sub M06GeometrieRechnen(ByVal SrALFA_GRAD As Single, ByRef M06 As Statik_M06)
        Dim vNormaleNT(2), vSchr1(2), vSchr2(2), Pkt(2) As Single
        Dim Ebene As VektorFlaeche
        Dim Gerade As VektorGerade
        Dim ALFA_Vertical_projectedNT As Single

        M06.SrALFA_GRAD = SrALFA_GRAD
        ALFA_RAD_Schr = SrALFA_GRAD * PI / 180
        M06.Geo.Alfa_H = M06.Geo.Alfa_H_GRAD * PI / 180
        M06.Geo.Alfa_V = M06.Geo.Alfa_V_GRAD * PI / 180
        Dim aH As Single = M06.Geo.Alfa_H
        Dim aV As Single = M06.Geo.Alfa_V

        bHT = M06.Eingabe.MatHt.t
        bNT = M06.Eingabe.MatNt.t
        hNT = M06.Eingabe.MatNt.h
        hHT = IIf(M06.Eingabe.HtRiegel, M06.Eingabe.MatHt.h, M06.Eingabe.MatNt.h)

        ReDim vFaserHT(2)
        ReDim vFaserNT(2)
        If M06.Eingabe.HtRiegel Then
            vFaserHT(0) = 1
        Else
            vFaserHT(2) = 1
        End If
        vFaserNT(0) = Cos(aH)
        vFaserNT(1) = Sin(aH) * Cos(aV)
        vFaserNT(2) = Sin(aH) * Sin(aV)
        VektorErstelleEinheitsVektor(vFaserNT)
        vNormaleNT(1) = Sin(aV)
        vNormaleNT(2) = -Cos(aV)

        ' Faces: tops of both members in z = 0, z downwards, HT in y < 0, the joint in y = 0.
        Flaeche(TopLayerHT, 0, 0, 0, New Single() {1, 0, 0}, New Single() {0, 1, 0})
        Flaeche(BottomLayerHT, 0, 0, IIf(M06.Eingabe.HtRiegel, M06.Eingabe.MatHt.h, 100), New Single() {1, 0, 0}, New Single() {0, 1, 0})
        Flaeche(SideLayerHT, 0, -bHT, 0, New Single() {1, 0, 0}, New Single() {0, 0, 1})
        Flaeche(TopLayerNT, 0, 0, 0, vFaserNT, New Single() {1, 0, 0})
        Flaeche(BottomLayerNT, 0, 0, hNT / Cos(aV), vFaserNT, New Single() {1, 0, 0})
        Flaeche(SideLayerNT, 0, 0, 0, vFaserNT, New Single() {0, 0, 1})

        ' Projected tilt of the NT grain seen from the joint (0 for Alfa_V = 0).
        DefGearde3D(Gerade)
        Gerade.SV = vFaserNT
        Gerade.RV = vNormaleNT
        Flaeche(Ebene, 0, 0, 0, New Single() {1, 0, 0}, New Single() {0, 1, 0})
        VektorSchnittpunktGeradeDurchEbene(Gerade, Ebene, Pkt)
        DELTA_ALFA_Schr = Atan(VektorenAbstandPunkte(vFaserNT, Pkt))

        If M06.Eingabe.SrVar = 1 Then
            ALFASchr_Horizontal_HT = PI / 2 - aH
            ALFA_Vertical_projectedNT = DELTA_ALFA_Schr
            bHT = bHT / Cos(ALFASchr_Horizontal_HT)
            For i As Integer = 0 To 2
                vSchr1(i) = vFaserNT(i) * Cos(ALFA_RAD_Schr + DELTA_ALFA_Schr) + vNormaleNT(i) * Sin(ALFA_RAD_Schr + DELTA_ALFA_Schr)
                vSchr2(i) = vFaserNT(i) * Cos(ALFA_RAD_Schr - DELTA_ALFA_Schr) - vNormaleNT(i) * Sin(ALFA_RAD_Schr - DELTA_ALFA_Schr)
            Next
            WinkelHtNt_Ht = VektorenEinschlussWinkel(vSchr2, New Single() {vSchr2(0), vSchr2(1), 0})
            WinkelHtNt_Nt = ALFA_RAD_Schr - DELTA_ALFA_Schr
            WinkelNtHt_Ht = VektorenEinschlussWinkel(vSchr1, New Single() {vSchr1(0), vSchr1(1), 0})
            WinkelNtHt_Nt = ALFA_RAD_Schr + DELTA_ALFA_Schr
        Else
            ALFASchr_Horizontal_HT = PI / 2
            ALFA_Vertical_projectedNT = Atan(Tan(aV) / Cos(aH))
            vSchr1(1) = 1
            vSchr2(1) = 1
            vSchr1(2) = -Tan(ALFA_RAD_Schr)
            vSchr2(2) = Tan(ALFA_RAD_Schr)
            WinkelHtNt_Ht = ALFA_RAD_Schr
            WinkelHtNt_Nt = Abs(ALFA_RAD_Schr - ALFA_Vertical_projectedNT)
            WinkelNtHt_Ht = ALFA_RAD_Schr
            WinkelNtHt_Nt = Abs(ALFA_RAD_Schr + ALFA_Vertical_projectedNT)
        End If
        VektorErstelleEinheitsVektor(vSchr1)
        VektorErstelleEinheitsVektor(vSchr2)
        gm2 = ALFA_Vertical_projectedNT + PI / 2

        ' Angles between screw and grain, folded to 0..90°.
        FaserHtNt_Ht = WinkelZurFaser(vSchr1, vFaserHT)
        FaserHtNt_Nt = WinkelZurFaser(vSchr2, vFaserNT)
        FaserNtHt_Nt = WinkelZurFaser(vSchr1, vFaserNT)
        FaserNtHt_Ht = WinkelZurFaser(vSchr2, vFaserHT)

        With M06.Geo
            .vSr1 = vSchr1
            .vSr2 = vSchr2
            .dAlfaSr = DELTA_ALFA_Schr
            .AlfaV1Ht = WinkelHtNt_Ht
            .AlfaV2Nt = WinkelNtHt_Nt
        End With
        ' Angle between the two screw directions at the joint, in degrees.
        M06.SrHtNt.Eps = VektorenEinschlussWinkel(vSchr1, vSchr2) * 180 / PI
        M06.SrNtHt.Eps = M06.SrHtNt.Eps
    End Sub

    Private Shared Sub Flaeche(ByRef F As VektorFlaeche, ByVal x As Single, ByVal y As Single, ByVal z As Single, ByVal RV1() As Single, ByVal RV2() As Single)
        DefFlaeche3D(F)
        F.SV(0) = x
        F.SV(1) = y
        F.SV(2) = z
        F.RV1 = RV1
        F.RV2 = RV2
        VektorenNormalenVektorAufEbene(F)
    End Sub

    Private Shared Function WinkelZurFaser(ByVal vSr() As Single, ByVal vFaser() As Single) As Single
        Dim w As Single = VektorenEinschlussWinkel(vSr, vFaser)
        If w > PI / 2 Then w = PI - w
        Return w
    End Function

    ''' <summary>
    ''' Withdrawal factors of one screw part at the angle BETA between screw and grain: the WT table
    ''' for SOLLAVO, otherwise 1 / (sin²β + 4/3·cos²β) as in DIN 1052 12.8.
    ''' </summary>
    Private Sub set_kax(ByRef ParaWT As StatikParameterSOLLAVO_WT, ByVal BETA_RAD As Single)
        ParaWT.ALFA_Grad = 0
        ParaWT.BETA_Grad = BETA_RAD * 180 / PI
        If FIRM = "SOLLAVO" Then
            Statik_SchraubenSOLLAVO.get_SOLLAVO_WT_kaxSH(ParaWT)
            Statik_SchraubenSOLLAVO.get_SOLLAVO_WT_kaxHH(ParaWT)
        Else
            ParaWT.kaxSH = 1 / (Sin(BETA_RAD) ^ 2 + 4 / 3 * Cos(BETA_RAD) ^ 2)
            ParaWT.kaxHH = ParaWT.kaxSH
        End If
    End Sub

    ''' <summary>
    ''' Effective thread length of a part, the rule StatikM06_Ausgabe prints: the thread alone for
    ''' WT-T, otherwise the least of thread, twice the embedment beyond the thread centroid
    ''' distance, and the embedment.
    ''' </summary>
    Public Shared Function L_Eff(ByVal Sr As Statik_M06_Schraube, ByVal Oben As Boolean, ByVal VM_Typ As String) As Single
        Dim Teil As Statik_M06_SchraubenTeil = IIf(Oben, Sr.SrO, Sr.SrU)
        Dim L_Einb As Single = IIf(Oben, Sr.L_SchachtO - Sr.L_FreiO, Sr.L_SchachtU - Sr.L_FreiU)
        If VM_Typ = "WT-T" Then Return Teil.L_GeWi
        Return AllgemeineRoutinen.AllgemeineRoutinenClass.Min(Teil.L_GeWi, 2 * (L_Einb - Teil.Min_aGeWiSchwerpunkt), L_Einb)
    End Function

    ''' <summary>
    ''' Tries the group counts from 1 upward and, for each, the penetration positions; the first
    ''' position that passes every check wins (as StatikM06_BerechnungIso.AnschlussRechnen).
    ''' </summary>
    Private Function AnschlussRechnen(ByRef CurSr As PrivateVM_Parameter, ByRef M06 As Statik_M06) As Boolean
        Dim aVM As PrivateVM_Abstaende
        Dim a90x, a90xx, L_InnIberg_Nt, x_ist, sngAbstandHT, sngAbstandNT As Single
        Dim sngxEnde, sngxStart, sngxSchritt, StegBreite, L_Spalt As Single
        Dim N_Schr, Rd1, Rd2 As Single
        Dim Max_nSrGrp, nInt, StnR As Integer
        Dim VorNachweisOK, VorNachweisOKLoop, NachweisOK As Boolean
        Dim SrPaare As Boolean = M06.Eingabe.SrPaare
        Dim SrVar As Integer = M06.Eingabe.SrVar
        Dim aH As Single = M06.Geo.Alfa_H

        HtNt_Ht = New StatikM06_FastenerSegment
        HtNt_Nt = New StatikM06_FastenerSegment
        NtHt_Nt = New StatikM06_FastenerSegment
        NtHt_Ht = New StatikM06_FastenerSegment
        HtNt_Ht.ALFA_RAD_Vertikal = WinkelHtNt_Ht
        HtNt_Nt.ALFA_RAD_Vertikal = WinkelHtNt_Nt
        NtHt_Nt.ALFA_RAD_Vertikal = WinkelNtHt_Nt
        NtHt_Ht.ALFA_RAD_Vertikal = WinkelNtHt_Ht

        ' Screw values: f_1k = xf1k · ROH² per member (WT-T reads ROH between 380 and 450).
        If CurSr.ref_ROH_ax > 0 Then CurSr.xf1k = CurSr.f_axk / CurSr.ref_ROH_ax ^ 2
        Dim ROH_Ht As Single = M06.Eingabe.MatHt.MatProp.charWerte.ROH
        Dim ROH_Nt As Single = M06.Eingabe.MatNt.MatProp.charWerte.ROH
        If CurSr.VM_Typ = "WT-T" Then
            ROH_Ht = Min(Max(ROH_Ht, 380), 450)
            ROH_Nt = Min(Max(ROH_Nt, 380), 450)
        End If
        CurSr.f_1k = CurSr.xf1k * ROH_Nt ^ 2
        set_SchraubenTeil(M06.SrHtNt.SrO, M06.Eingabe.MatHt, CurSr.xf1k * ROH_Ht ^ 2, FaserHtNt_Ht)
        set_SchraubenTeil(M06.SrHtNt.SrU, M06.Eingabe.MatNt, CurSr.xf1k * ROH_Nt ^ 2, FaserHtNt_Nt)
        set_SchraubenTeil(M06.SrNtHt.SrO, M06.Eingabe.MatNt, CurSr.xf1k * ROH_Nt ^ 2, FaserNtHt_Nt)
        set_SchraubenTeil(M06.SrNtHt.SrU, M06.Eingabe.MatHt, CurSr.xf1k * ROH_Ht ^ 2, FaserNtHt_Ht)
        M06.SrHtNt.HH_Faktor = 1
        M06.SrNtHt.HH_Faktor = 1

        ' Steel: tension cap f_tensk; compression also limited by buckling of the screw bedded in
        ' HT (N_ki = sqrt(c_h·E·I_s), reduction with imperfection 0.49), as TypeConnector.set_R_buckling.
        M06.maxR_tk = CurSr.f_tensk
        M06.maxR_td = CurSr.f_tensk / GAMMA_SteelTension
        Dim I_s As Double = PI * (CurSr.d_2 * 10) ^ 4 / 64
        Dim c_h As Double = (0.19 + 0.012 * (CurSr.d_1 * 10)) * ROH_Ht * ((90 + FaserNtHt_Ht * 180 / PI) / 180)
        Dim LAMDA As Double = Sqrt(CurSr.f_tensk * 1000 / Sqrt(c_h * 210000 * I_s))
        Dim k As Double = 0.5 * (1 + 0.49 * (LAMDA - 0.2) + LAMDA ^ 2)
        Dim KAPPA_c As Double = IIf(LAMDA > 0.2, 1 / (k + Sqrt(Max(0, k ^ 2 - LAMDA ^ 2))), 1)
        M06.maxR_cd = Min(M06.maxR_td, KAPPA_c * CurSr.f_tensk / GAMMA_SteelTension)

        ' Thread per part: bKopf at the head, b at the point; a screw threaded from the point only
        ' (bKopf = 0) has its thread b in both members.
        HtNt_Ht.L_GeWi = IIf(CurSr.bKopf > 0, CurSr.bKopf, CurSr.b)
        HtNt_Nt.L_GeWi = CurSr.b
        NtHt_Nt.L_GeWi = HtNt_Ht.L_GeWi
        NtHt_Ht.L_GeWi = CurSr.b

        ' Geometric cap of the screw length.
        Dim SrLengthMax As Single = hNT / Sin(WinkelHtNt_Nt)
        If SrPaare Then SrLengthMax = Min(SrLengthMax, hNT / Sin(WinkelNtHt_Nt) + Min((hHT - hNT) / Sin(WinkelNtHt_Ht), bHT / Cos(WinkelNtHt_Ht)))
        If CurSr.l_s > SrLengthMax Or (M06.Geo.Min_d_LSrO > 0 And CurSr.Kopfform <> "Zylinderkopf") Then Return False

        StnR = IIf(FIRM = "TORDETRO", 2, 1)
        For abstand As Integer = 1 To StnR
            M06.Geo.mMassHtV = 0
            M06.Geo.mMassHtH = 0
            M06.Geo.mMassNt = 0
            Select Case FIRM
                Case "SOLLAVO"
                    aVM = Statik_SchraubenSOLLAVO.get_SOLLAVO_WT_Randabstaende(CurSr.d_1)
                Case "TORDETRO"
                    aVM = Statik_SchraubenTordetro.get_TORDETRO_VG_Randabstaende(abstand, CurSr.d_1)
                Case Else
                    aVM = Statik_VM_MELLENIA.get_MELLENIA_VG_Randabstaende(CurSr.d_1)
            End Select
            L_InnIberg_Nt = bNT / Sin(aH)
            HtNt_Ht.a1c = aVM.a1c
            HtNt_Ht.a2c = aVM.a2c
            NtHt_Nt.a1c = aVM.a1c
            NtHt_Nt.a2c = aVM.a2c
            If SrPaare Then
                a90x = aVM.a2 / 2
                a90xx = Max(a90x, aVM.a2 / 2)
            Else
                a90x = aVM.a2
                a90xx = aVM.a2
            End If
            If SrVar = 1 Then
                sngAbstandNT = IIf(M06.Geo.Alfa_H_GRAD = 90, aVM.a1c, Max(aVM.a1c, aVM.a2c / Tan(aH)))
                sngAbstandHT = aVM.a2c / Sin(aH)
            Else
                sngAbstandNT = Max(aVM.a1c * Sin(aH), aVM.a2c)
                sngAbstandHT = aVM.a2c
            End If

            ' A positive web (l_s beyond both threads) marks a gap between the members; a screw
            ' threaded from the point only (bKopf = 0) has no web.
            StegBreite = IIf(CurSr.bKopf > 0, Max(0, CurSr.l_s - (CurSr.b + CurSr.bKopf)), 0)
            VorNachweisOK = StegBreite > 0

            'Anzahl der Schraubengruppen in Tragrichtung
            Dim bQuer As Single
            If SrVar = 1 Then
                bQuer = IIf(M06.Eingabe.HtRiegel, bNT, Min(bNT, M06.Eingabe.MatHt.h))
            Else
                bQuer = L_InnIberg_Nt
            End If
            If SrPaare Then
                Max_nSrGrp = Floor(Floor(Round(100 * (bQuer - 2 * NtHt_Nt.a2c) / a90xx) / 100 + 1) / 2)
                If Max_nSrGrp = 0 Then Max_nSrGrp = Floor(Floor(Round(100 * (bQuer - 2 * NtHt_Nt.a2c) / a90x) / 100 + 1) / 2)
            Else
                Max_nSrGrp = Floor(Round(100 * (bQuer - 2 * NtHt_Nt.a2c) / a90xx) / 100 + 1)
            End If
            ' The group count chosen in the form is the upper limit.
            If M06.Eingabe.nSrGrp > 0 Then Max_nSrGrp = Min(Max_nSrGrp, M06.Eingabe.nSrGrp)

            For nInt = 1 To Max_nSrGrp
                VorNachweisOKLoop = True
                If CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                    M06.n_ef = nInt
                Else
                    M06.n_ef = nInt ^ 0.9
                End If
                If SrPaare Then
                    N_Schr = M06.Eingabe.V_d / (2 * M06.n_ef * Sin(WinkelHtNt_Ht))
                Else
                    N_Schr = M06.Eingabe.V_d / (M06.n_ef * (Sin(WinkelHtNt_Ht) + 0.25 * Cos(WinkelHtNt_Ht)))
                End If

                ' Required penetration of each part for N_Schr.
                VorNachweisOKLoop = erf_Laenge(HtNt_Ht, M06.SrHtNt.SrO, M06.SrHtNt.SrO.ParaWT.kaxSH, N_Schr, CurSr, StegBreite, 0) And VorNachweisOKLoop
                VorNachweisOKLoop = erf_Laenge(HtNt_Nt, M06.SrHtNt.SrU, M06.SrHtNt.SrU.ParaWT.kaxHH, N_Schr, CurSr, StegBreite, 0) And VorNachweisOKLoop
                HtNt_Ht.aTop = IIf(M06.Eingabe.HtRiegel, HtNt_Ht.a2c, HtNt_Ht.a1c)
                HtNt_Ht.aBottom = HtNt_Ht.a2c
                HtNt_Ht.aSide = HtNt_Ht.a2c
                HtNt_Ht.aEnd = 0
                HtNt_Nt.aTop = NtHt_Nt.a1c
                HtNt_Nt.aBottom = NtHt_Nt.a2c
                HtNt_Nt.aSide = NtHt_Nt.a2c
                HtNt_Nt.aEnd = NtHt_Nt.a2c
                If HtNt_Ht.erf_L_Ef + HtNt_Nt.erf_L_Ef > CurSr.l_s Then VorNachweisOKLoop = False
                If SrPaare Then
                    VorNachweisOKLoop = erf_Laenge(NtHt_Nt, M06.SrNtHt.SrO, M06.SrNtHt.SrO.ParaWT.kaxHH, N_Schr, CurSr, StegBreite, CurSr.k) And VorNachweisOKLoop
                    VorNachweisOKLoop = erf_Laenge(NtHt_Ht, M06.SrNtHt.SrU, M06.SrNtHt.SrU.ParaWT.kaxSH, N_Schr, CurSr, StegBreite, 0) And VorNachweisOKLoop
                    NtHt_Nt.aTop = NtHt_Nt.a2c
                    NtHt_Nt.aBottom = NtHt_Nt.a2c
                    NtHt_Nt.aSide = NtHt_Nt.a2c
                    NtHt_Nt.aEnd = NtHt_Nt.a1c
                    NtHt_Ht.aTop = HtNt_Ht.aTop
                    NtHt_Ht.aBottom = HtNt_Ht.a2c
                    NtHt_Ht.aSide = HtNt_Ht.a2c
                    NtHt_Ht.aEnd = 0
                    If NtHt_Nt.erf_L_Ef + NtHt_Ht.erf_L_Ef > CurSr.l_s Then VorNachweisOKLoop = False
                End If
                If Not VorNachweisOKLoop Then Continue For

                'Grenzen der Durchdringungsposition im HT
                If M06.Eingabe.HtRiegel Then
                    sngxEnde = Min(M06.Eingabe.MatHt.t, M06.Eingabe.MatHt.h / 2) + hNT / 2
                Else
                    sngxEnde = Min(M06.Eingabe.MatHt.t, hNT / 2) + hNT / 2
                End If
                Dim tanNeigung As Single = IIf(SrVar = 1, Tan(DELTA_ALFA_Schr), Tan(M06.Geo.Alfa_V))
                sngxStart = 0.5 * Ceiling(1 / Tan(WinkelHtNt_Ht) * ((CurSr.l_s / 2 + M06.Geo.Min_d_LSrO) * Cos(WinkelHtNt_Ht)) * (tanNeigung + Tan(WinkelHtNt_Ht)) / 0.5)
                sngxStart = Min(Min(sngxStart, M06.Eingabe.MatHt.t), sngxEnde)
                If HtNt_Ht.erf_L_Ef < HtNt_Nt.erf_L_Ef Then
                    sngxSchritt = -0.5
                    sngxEnde = 0.5 * Ceiling(1 / Tan(ALFA_RAD_Schr) * ((Max(HtNt_Ht.erf_L_Ef, NtHt_Nt.erf_L_Ef) + M06.Geo.Min_d_LSrO) * Cos(ALFA_RAD_Schr)) * (tanNeigung + Tan(ALFA_RAD_Schr)) / 0.5)
                Else
                    sngxSchritt = 0.5
                End If

                For x_ist = sngxStart To sngxEnde Step sngxSchritt
                    'Ansatzpunkte der Schrauben in der Fuge
                    Dim x0 As Single
                    If SrVar = 1 Then
                        x0 = NtHt_Nt.a2c / Sin(aH)
                    ElseIf SrPaare Then
                        x0 = L_InnIberg_Nt - (NtHt_Nt.a2c + 2 * (nInt - 1) * a90xx + a90x)
                    Else
                        x0 = L_InnIberg_Nt - (NtHt_Nt.a2c + (nInt - 1) * a90xx)
                    End If
                    HtNt_Ht.BasePnt = New Single() {x0, 0, x_ist * Tan(ALFA_RAD_Schr)}
                    NtHt_Nt.BasePnt = New Single() {x0, 0, x_ist * Tan(ALFA_RAD_Schr)}
                    get_vorhSchachtlaengen(M06)
                    NachweisOK = True
                    L_Spalt = IIf(VorNachweisOK, CurSr.l_s / 2 - CurSr.b, 0)

                    NachweisOK = Einschraubtiefen(HtNt_Ht, HtNt_Nt, CurSr, L_Spalt, M06.Geo.Min_d_LSrO) And NachweisOK
                    If SrPaare And NachweisOK Then NachweisOK = Einschraubtiefen(NtHt_Nt, NtHt_Ht, CurSr, L_Spalt, M06.Geo.Min_d_LSrO) And NachweisOK

                    ' Parts and capacities for the output; HT->NT in tension, NT->HT in compression.
                    Uebernehmen(M06.SrHtNt, HtNt_Ht, HtNt_Nt)
                    Uebernehmen(M06.SrNtHt, NtHt_Nt, NtHt_Ht)
                    Rd1 = Min(Min(M06.SrHtNt.SrO.k_mod / M06.SrHtNt.SrO.g_M * M06.SrHtNt.SrO.f_1k * M06.SrHtNt.SrO.ParaWT.kaxSH * L_Eff(M06.SrHtNt, True, CurSr.VM_Typ) * CurSr.d_1,
                                  M06.SrHtNt.HH_Faktor * M06.SrHtNt.SrU.k_mod / M06.SrHtNt.SrU.g_M * M06.SrHtNt.SrU.f_1k * M06.SrHtNt.SrU.ParaWT.kaxHH * L_Eff(M06.SrHtNt, False, CurSr.VM_Typ) * CurSr.d_1), M06.maxR_td)
                    If N_Schr > Rd1 Then NachweisOK = False
                    If SrPaare Then
                        Rd2 = Min(Min(M06.SrNtHt.SrU.k_mod / M06.SrNtHt.SrU.g_M * M06.SrNtHt.SrU.f_1k * M06.SrNtHt.SrU.ParaWT.kaxSH * L_Eff(M06.SrNtHt, False, CurSr.VM_Typ) * CurSr.d_1,
                                      M06.SrNtHt.HH_Faktor * M06.SrNtHt.SrO.k_mod / M06.SrNtHt.SrO.g_M * M06.SrNtHt.SrO.f_1k * M06.SrNtHt.SrO.ParaWT.kaxHH * (L_Eff(M06.SrNtHt, True, CurSr.VM_Typ) - CurSr.k) * CurSr.d_1), M06.maxR_cd)
                        If N_Schr > Rd2 Then NachweisOK = False
                    Else
                        Rd2 = Rd1
                    End If
                    CurSr.R_axd = Min(Rd1, Rd2)
                    CurSr.Anzahl = nInt * IIf(SrPaare, 2, 1)

                    M06.nGrp = nInt
                    M06.Geo.mMassHtH = x_ist
                    M06.Geo.mMassHtV = IIf(x_ist > bHT, (x_ist - bHT) * Tan(WinkelHtNt_Ht), 0)
                    M06.Geo.mMassNt = VektorenAbstandPunkte(New Single() {NtHt_Nt.BasePnt(0), NtHt_Nt.BasePnt(1), 0}, NtHt_Nt.IntersectionPnt_Top)
                    M06.Geo.a90 = a90xx
                    M06.Geo.aNt = aVM
                    If SrVar = 1 And FIRM <> "SOLLAVO" Then
                        ' The screws are centred in the NT width.
                        If SrPaare Then
                            M06.Geo.aNt.a2c = (bNT - a90x - 2 * (nInt - 1) * a90xx) / 2
                        Else
                            M06.Geo.aNt.a2c = (bNT - (nInt - 1) * a90xx) / 2
                        End If
                    End If

                    If NachweisOK Then NachweisOK = QuerzugNachweis(M06, CurSr)
                    If NachweisOK Then Return True
                Next
            Next
        Next
        Return False
    End Function

    Private Sub set_SchraubenTeil(ByRef Teil As Statik_M06_SchraubenTeil, ByVal Holz As StatikParameterHolz, ByVal f_1k As Single, ByVal BETA_RAD As Single)
        Teil.f_1k = f_1k
        Teil.k_mod = Holz.MatProp.k_mod
        Teil.g_M = Holz.MatProp.charWerte.GAMMA_M
        set_kax(Teil.ParaWT, BETA_RAD)
    End Sub

    ''' <summary>
    ''' Required penetration γM/k_mod · N / (k_ax · f_1k · d) (+ head height k); with a gap at least
    ''' half the screw. False if the thread of the part is too short.
    ''' </summary>
    Private Function erf_Laenge(ByVal Seg As StatikM06_FastenerSegment, ByVal Teil As Statik_M06_SchraubenTeil, ByVal k_ax As Single, ByVal N_Schr As Single, ByVal CurSr As PrivateVM_Parameter, ByVal StegBreite As Single, ByVal Zuschlag As Single) As Boolean
        Seg.erf_L_Ef = Teil.g_M / Teil.k_mod * N_Schr / (k_ax * Teil.f_1k * CurSr.d_1) + Zuschlag
        Dim OK As Boolean = Seg.erf_L_Ef <= Seg.L_GeWi
        If StegBreite > 0 And Seg.erf_L_Ef < CurSr.l_s / 2 Then Seg.erf_L_Ef = CurSr.l_s / 2
        Return OK
    End Function

    ''' <summary>
    ''' Penetration of head part Kopf and point part Spitze against the shafts of the current
    ''' position; shares the rest of the screw between the free lengths (Iso AnschlussRechnen).
    ''' </summary>
    Private Function Einschraubtiefen(ByVal Kopf As StatikM06_FastenerSegment, ByVal Spitze As StatikM06_FastenerSegment, ByVal CurSr As PrivateVM_Parameter, ByVal L_Spalt As Single, ByVal Min_sSchrOK As Single) As Boolean
        Dim OK As Boolean = True
        Dim L_Erforderlich, L_Verfuegbar, L_Rest As Single
        If CurSr.Kopfform <> "Zylinderkopf" Then
            L_Erforderlich = Max(Kopf.L_Schacht - Min_sSchrOK, 2 * (Kopf.L1 - L_Spalt) + L_Spalt)
        Else
            L_Erforderlich = 2 * (Kopf.L1 - L_Spalt) + L_Spalt
        End If
        For Each Seg In {Kopf, Spitze}
            If Seg Is Spitze Then L_Erforderlich = 2 * (Spitze.L1 - L_Spalt) + L_Spalt
            L_Verfuegbar = Seg.L_Schacht - IIf(Seg Is Kopf, Min_sSchrOK, 0)
            If L_Erforderlich > L_Verfuegbar Then OK = False
            If Seg.erf_L_Ef < L_Erforderlich Then Seg.erf_L_Ef = L_Erforderlich
            If Seg.erf_L_Ef > L_Verfuegbar Then
                OK = False
                Seg.L_Frei = 0
            Else
                Seg.L_Frei = L_Verfuegbar - Seg.erf_L_Ef
            End If
        Next
        If Kopf.erf_L_Ef + Spitze.erf_L_Ef > CurSr.l_s Then OK = False
        If CurSr.l_s > Kopf.erf_L_Ef + Kopf.L_Frei + Spitze.erf_L_Ef + Spitze.L_Frei Then OK = False
        'Verteilung der Restlänge auf Kopf und Spitze
        L_Rest = CurSr.l_s - (Kopf.erf_L_Ef + Spitze.erf_L_Ef)
        If Kopf.L_Frei > L_Rest Then
            Kopf.L_ef = Kopf.erf_L_Ef + L_Rest
            Kopf.L_Frei = Kopf.L_Frei - L_Rest
            Spitze.L_ef = Spitze.erf_L_Ef
        Else
            Kopf.L_ef = Kopf.erf_L_Ef + Kopf.L_Frei
            Spitze.L_ef = Spitze.erf_L_Ef + L_Rest - Kopf.L_Frei
            Spitze.L_Frei = Spitze.L_Frei - (L_Rest - Kopf.L_Frei)
            Kopf.L_Frei = 0
        End If
        Return OK
    End Function

    Private Shared Sub Uebernehmen(ByRef Sr As Statik_M06_Schraube, ByVal Kopf As StatikM06_FastenerSegment, ByVal Spitze As StatikM06_FastenerSegment)
        Sr.L_SchachtO = Kopf.L_Schacht
        Sr.L_SchachtU = Spitze.L_Schacht
        Sr.L_FreiO = Kopf.L_Frei
        Sr.L_FreiU = Spitze.L_Frei
        Sr.SrO.L_GeWi = Kopf.L_GeWi
        Sr.SrU.L_GeWi = Spitze.L_GeWi
        Sr.SrO.Min_aGeWiSchwerpunkt = Kopf.L1
        Sr.SrU.Min_aGeWiSchwerpunkt = Spitze.L1
        Sr.SrO.SP_O = Kopf.IntersectionPnt_Top
        Sr.SrO.SP_S = Kopf.IntersectionPnt_Side
        Sr.SrU.SP_O = Spitze.IntersectionPnt_Top
        Sr.SrU.SP_S = Spitze.IntersectionPnt_Side
    End Sub

    ''' <summary>
    ''' Tension perpendicular to grain in NT and HT through StatikM10_BerechnungObj, with the
    ''' inputs of StatikM06_BerechnungIso. It fails where a/h is below 0.7 and R_90d below V_d.
    ''' </summary>
    Private Function QuerzugNachweis(ByRef M06 As Statik_M06, ByVal CurSr As PrivateVM_Parameter) As Boolean
        Dim OK As Boolean = True
        Querzug(M06.QuerZugNT, M06.Eingabe.MatNt, M06, (M06.SrHtNt.L_FreiU) * Sin(WinkelHtNt_Nt))
        With M06.QuerZugNT.Eingabe
            .a_r = Max(NtHt_Nt.L_ef * Cos(WinkelNtHt_Nt), HtNt_Nt.L_ef * Cos(WinkelHtNt_Nt))
            .einseitig = False
            .Kragarm = True
            .t_VM = 0
            .TypNrAnschluss = 4
            .n90 = M06.nGrp * IIf(M06.Eingabe.SrPaare, 2, 1)
            .a2Stange = Ceiling(M06.Geo.a90 * 10) / 10
            .d_VM = CurSr.d_1
        End With
        StatikM10_BerechnungObj.get_Statik_M10_Einwirkung(M06.QuerZugNT)

        Querzug(M06.QuerZugHt, M06.Eingabe.MatHt, M06, (M06.SrHtNt.L_FreiO + M06.Geo.Min_d_LSrO) * Sin(WinkelHtNt_Ht))
        With M06.QuerZugHt.Eingabe
            .a_r = M06.Geo.a90 * (M06.nGrp * IIf(M06.Eingabe.SrPaare, 2, 1) - 1)
            .einseitig = True
            .Kragarm = False
            .t_VM = HtNt_Ht.L_ef * Cos(WinkelHtNt_Ht)
            .TypNrAnschluss = 0
            .d_VM = CurSr.d_1
        End With
        StatikM10_BerechnungObj.get_Statik_M10_Einwirkung(M06.QuerZugHt)

        M06.QuerZugNW = M06.QuerZugNT.Eingabe.a_zu_h < 0.7 Or M06.QuerZugHt.Eingabe.a_zu_h < 0.7
        For Each QZ In {M06.QuerZugNT, M06.QuerZugHt}
            If QZ.Eingabe.a_zu_h < 0.7 And QZ.Einwirkung.R_90d < M06.Eingabe.V_d Then OK = False
        Next
        Return OK
    End Function

    Private Shared Sub Querzug(ByRef QZ As StatikM10.StatikM10_Berechnung.Statik_M10, ByVal Holz As StatikParameterHolz, ByVal M06 As Statik_M06, ByVal h_1 As Single)
        With QZ.Eingabe
            .b = Holz.t
            .h = Holz.h
            .n = 1
            .h_1 = h_1
            .a_1 = Holz.h - h_1
            .l_g = 0
            .F_90d = M06.Eingabe.V_d
            .MatIndex = Holz.MatProp.FKL.Index
            .MatGrpIndex = Holz.MatProp.Material.Index
            .NKL = M06.Eingabe.NKL
            .LED = M06.Eingabe.LED
            .MatName = Holz.MatProp.Material.Name
            .MatFKL = Holz.MatProp.FKL.Name
        End With
    End Sub

    ''' <summary>
    ''' Cuts the screw lines of the current position with the faces of both members: shaft
    ''' lengths L_Schacht, edge allowances L1 and the remainder L2 (Iso get_vorhSchachtlaengen).
    ''' </summary>
    Private Sub get_vorhSchachtlaengen(ByVal M06 As Statik_M06)
        Dim Length_dl, LSchacht2 As Single
        Dim G As VektorGerade
        Dim aH As Single = M06.Geo.Alfa_H
        Dim aV As Single = M06.Geo.Alfa_V
        Dim SrVar1 As Boolean = M06.Eingabe.SrVar = 1
        DefGearde3D(G)

        ' NT->HT screw, part in NT
        G.SV = NtHt_Nt.BasePnt
        G.RV = M06.Geo.vSr1
        VektorSchnittpunktGeradeDurchEbene(G, TopLayerNT, NtHt_Nt.IntersectionPnt_Top)
        Length_dl = VektorenAbstandPunkte(NtHt_Nt.BasePnt, NtHt_Nt.IntersectionPnt_Top)
        If Not SrVar1 Then
            VektorSchnittpunktGeradeDurchEbene(G, SideLayerNT, NtHt_Nt.IntersectionPnt_Side)
            LSchacht2 = VektorenAbstandPunkte(NtHt_Nt.BasePnt, NtHt_Nt.IntersectionPnt_Side)
            NtHt_Nt.L1 = NtHt_Nt.aEnd * Sin(aH) * Cos(aV) / Cos(NtHt_Ht.ALFA_RAD_Vertikal)
            NtHt_Nt.L2 = Min(Length_dl - NtHt_Nt.aTop / Sin(aV + NtHt_Ht.ALFA_RAD_Vertikal), LSchacht2 - NtHt_Nt.aSide / Cos(aV + NtHt_Ht.ALFA_RAD_Vertikal))
        Else
            LSchacht2 = Length_dl
            NtHt_Nt.L1 = NtHt_Nt.aEnd / Sin(PI / 2 + DELTA_ALFA_Schr - NtHt_Nt.ALFA_RAD_Vertikal) * Sin(PI / 2 - DELTA_ALFA_Schr)
            NtHt_Nt.L2 = Length_dl - NtHt_Nt.aTop / Sin(NtHt_Nt.ALFA_RAD_Vertikal)
        End If
        NtHt_Nt.L_Schacht = Min(Length_dl, LSchacht2)
        NtHt_Nt.L2 = NtHt_Nt.L_Schacht - NtHt_Nt.L2

        ' NT->HT screw, part in HT
        VektorSchnittpunktGeradeDurchEbene(G, BottomLayerHT, NtHt_Ht.IntersectionPnt_Bottom)
        Length_dl = VektorenAbstandPunkte(NtHt_Nt.BasePnt, NtHt_Ht.IntersectionPnt_Bottom)
        VektorSchnittpunktGeradeDurchEbene(G, SideLayerHT, NtHt_Ht.IntersectionPnt_Side)
        LSchacht2 = VektorenAbstandPunkte(NtHt_Nt.BasePnt, NtHt_Ht.IntersectionPnt_Side)
        NtHt_Ht.L_Schacht = Min(Length_dl, LSchacht2)
        Dim cosSeite As Single = IIf(SrVar1, Sin(aH) * Cos(NtHt_Ht.ALFA_RAD_Vertikal), Cos(NtHt_Ht.ALFA_RAD_Vertikal))
        NtHt_Ht.L1 = NtHt_Ht.aSide / cosSeite
        NtHt_Ht.L2 = NtHt_Ht.L_Schacht - Min(Length_dl - NtHt_Ht.aBottom / Sin(NtHt_Ht.ALFA_RAD_Vertikal), LSchacht2 - NtHt_Ht.aSide / cosSeite)

        ' HT->NT screw, part in NT
        G.SV = HtNt_Ht.BasePnt
        G.RV = M06.Geo.vSr2
        VektorSchnittpunktGeradeDurchEbene(G, BottomLayerNT, HtNt_Nt.IntersectionPnt_Bottom)
        Length_dl = VektorenAbstandPunkte(HtNt_Ht.BasePnt, HtNt_Nt.IntersectionPnt_Bottom)
        If Not SrVar1 Then
            VektorSchnittpunktGeradeDurchEbene(G, SideLayerNT, HtNt_Nt.IntersectionPnt_Side)
            LSchacht2 = VektorenAbstandPunkte(HtNt_Ht.BasePnt, HtNt_Nt.IntersectionPnt_Side)
            HtNt_Nt.L1 = HtNt_Nt.aEnd * Sin(aH) * Cos(aV) / Cos(HtNt_Ht.ALFA_RAD_Vertikal)
            HtNt_Nt.L2 = Min(Length_dl - HtNt_Nt.aBottom / Sin(HtNt_Ht.ALFA_RAD_Vertikal - aV), LSchacht2 - HtNt_Ht.aSide / Cos(HtNt_Ht.ALFA_RAD_Vertikal - aV))
        Else
            LSchacht2 = Length_dl
            HtNt_Nt.L1 = HtNt_Nt.aEnd / Sin(PI / 2 - DELTA_ALFA_Schr - HtNt_Nt.ALFA_RAD_Vertikal) * Sin(PI / 2 + DELTA_ALFA_Schr)
            HtNt_Nt.L2 = Length_dl - HtNt_Nt.aBottom / Sin(HtNt_Nt.ALFA_RAD_Vertikal)
        End If
        HtNt_Nt.L_Schacht = Min(Length_dl, LSchacht2)
        HtNt_Nt.L2 = HtNt_Nt.L_Schacht - HtNt_Nt.L2

        ' HT->NT screw, part in HT
        VektorSchnittpunktGeradeDurchEbene(G, TopLayerHT, HtNt_Ht.IntersectionPnt_Top)
        Length_dl = VektorenAbstandPunkte(HtNt_Ht.BasePnt, HtNt_Ht.IntersectionPnt_Top)
        VektorSchnittpunktGeradeDurchEbene(G, SideLayerHT, HtNt_Ht.IntersectionPnt_Side)
        LSchacht2 = VektorenAbstandPunkte(HtNt_Ht.BasePnt, HtNt_Ht.IntersectionPnt_Side)
        HtNt_Ht.L_Schacht = Min(Length_dl, LSchacht2)
        cosSeite = IIf(SrVar1, Sin(aH) * Cos(HtNt_Ht.ALFA_RAD_Vertikal), Cos(HtNt_Ht.ALFA_RAD_Vertikal))
        HtNt_Ht.L1 = IIf(SrVar1, HtNt_Nt.aSide, HtNt_Ht.aSide) / cosSeite
        HtNt_Ht.L2 = HtNt_Nt.L_Schacht - Min(Length_dl - HtNt_Ht.aTop / Sin(HtNt_Ht.ALFA_RAD_Vertikal), LSchacht2 - HtNt_Ht.aSide / cosSeite)
    End Sub

End Class
