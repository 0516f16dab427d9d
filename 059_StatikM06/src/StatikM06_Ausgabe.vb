' Formats the results of a screwed joint check between a main part (HT) and a secondary part (NT)
' for one chosen screw into named text values for a report. The object assigned to
' StatikM_Berechnung_Obj supplies the firm code, database access and language settings, and runs
' the check. set_OutputVariablesM06 then recomputes the axial design resistances for the screw
' direction SrHtNt and, with screw pairs, the direction SrNtHt, and takes the lower one. It writes
' geometry, material, resistance, tension-perpendicular-to-grain and clerk values into
' OutputVariables. StatikM_Berechnung_Obj and CurSachbearbeiter must both be set before that
' method runs, since it reads FIRM, DBCom, Sprache and the clerk's data.
Imports System.Math
Imports StatikM06.StatikM06_Berechnung

Imports StructurenDefinieren
Imports StructurenDefinieren.Berechnungsobjekte
Imports StructurenDefinieren.SructurenDefInterface
Imports StructurenDefinieren.NachweisM6

Imports MyDBCom.DBCommands
Imports VMTreeVerwalten.VM_TreeVerwaltenClass
Imports AllgemeineRoutinen
Imports Ausgabe
Imports Ausgabe.AusgabeKonstruktor
Imports NormEinstellungen.NormEinstellungenClass
Imports Statik_DIN

Public Class StatikM06_Ausgabe
    Private _StatikM_Berechnung_Obj As StatikM06_Berechnung
    ''' <summary>
    ''' Assigning the calculation object also copies its FIRM, DBCom and Sprache into this class.
    ''' Those read-only properties change only when a calculation object is assigned again.
    ''' </summary>
    Public Property StatikM_Berechnung_Obj() As StatikM06_Berechnung
        Set(ByVal value As StatikM06_Berechnung)
            _StatikM_Berechnung_Obj = value

            'Neu 10.04.2013:
            '===============
            _FIRM = _StatikM_Berechnung_Obj.FIRM
            _DBCom = _StatikM_Berechnung_Obj.DBCom
            _Sprache = _StatikM_Berechnung_Obj.Sprache
            '====================================================================================================
        End Set
        Get
            Return _StatikM_Berechnung_Obj
        End Get
    End Property

    Private _AusgabeFormelObj As AusgabeFormel
    Public Property AusgabeFormelObj() As AusgabeFormel
        Set(value As AusgabeFormel)
            _AusgabeFormelObj = value
        End Set
        Get
            Return _AusgabeFormelObj
        End Get
    End Property


    'Projektdaten:
    '=============
    Private _FIRM As String
    ''' <summary>
    ''' Firm code taken from the calculation object. It picks the layout of the screw description
    ''' and, for one value, forces the QuerZug flag to "False".
    ''' </summary>
    Public ReadOnly Property FIRM As String
        Get
            Return _FIRM
        End Get
    End Property

    Private _DBCom As MyDBCom.DBCommands
    Public ReadOnly Property DBCom As DBCommands
        Get
            Return _DBCom
        End Get
    End Property

    Private _Sprache As MyDBCom.Spracheinstellungen
    Public ReadOnly Property Sprache As Spracheinstellungen
        Get
            Return _Sprache
        End Get
    End Property

    Private _CurSachbearbeiter As PrivatePropertiesSachbearbeiter
    ''' <summary>
    ''' Clerk whose name, phone and fax end up in the report. set_OutputVariablesM06 reads Name, Tel
    ''' and Fax from it directly, so it must be set before that call.
    ''' </summary>
    Public Property CurSachbearbeiter() As SructurenDefInterface.PrivatePropertiesSachbearbeiter
        Set(ByVal value As SructurenDefInterface.PrivatePropertiesSachbearbeiter)
            _CurSachbearbeiter = value
        End Set
        Get
            Return _CurSachbearbeiter
        End Get
    End Property

    ''' <summary>
    ''' First runs the calculation object's check for the screw at SchraubenIndex on CurVar, so
    ''' every CurVar field read below holds its state after that call. It then empties
    ''' OutputVariables, so a second run for another screw starts with no keys left over.
    ''' Resistances, effective lengths and design strengths are recomputed here rather than read
    ''' back, and every result is added as a formatted string under a fixed key.
    ''' </summary>
    Sub set_OutputVariablesM06(ByRef CurVar As Statik_M06, SchraubenIndex As Integer)
        'Statische Nachweise:
        StatikM_Berechnung_Obj.Nachweis_M06_SelectedScrew(SrListe(SchraubenIndex), CurVar)
        OutputVariables.Clear()

        Dim ROH_Calculated_M_Ht As Single
        Dim ROH_Calculated_M_Nt As Single

        Dim Fakr_WT1 As Single
        Dim fkN2 As Single
        Dim Fakr_WT2 As Single
        Dim fkH2 As Single

        ' Total screw count, used for V_Ed. Example: nGrp 3 with pairs gives 2 × 3 = 6; without
        ' pairs it gives 3.
        Dim Anz_Schrauben As Integer = IIf(CurVar.Eingabe.SrPaare, 2, 1) * CurVar.nGrp

        Dim Rd, Rd1, Rd2 As Single
        Dim fkH1 As Single
        Dim RAXHT2 As Single
        Dim fkN1 As Single
        Dim RAXNT2 As Single
        Dim Ls_Eff_St_Ht, Ls_Eff_St_Nt, Ls_Eff_St2_Nt, Ls_Eff_St2_Ht As Single

        ' For these three types the effective thread length is the smallest of the thread length,
        ' twice the embedment past the free length and the centroid distance, and the embedment
        ' past the free length. Example: L_GeWi 10, L_Schacht 12, L_Frei 4, Min_aGeWiSchwerpunkt 1
        ' gives Min(10, 14, 8) = 8.
        If SrListe(SchraubenIndex).VM_Typ = "ASSY VG" Or SrListe(SchraubenIndex).VM_Typ = "DoTec/MZS plus" Or SrListe(SchraubenIndex).VM_Typ = "EASYfast plus" Then
            Ls_Eff_St_Ht = AllgemeineRoutinenClass.Min(CurVar.SrHtNt.SrO.L_GeWi, 2 * (CurVar.SrHtNt.L_SchachtO - CurVar.SrHtNt.L_FreiO - CurVar.SrHtNt.SrO.Min_aGeWiSchwerpunkt), CurVar.SrHtNt.L_SchachtO - CurVar.SrHtNt.L_FreiO)
            Ls_Eff_St_Nt = AllgemeineRoutinenClass.Min(CurVar.SrHtNt.SrU.L_GeWi, 2 * (CurVar.SrHtNt.L_SchachtU - CurVar.SrHtNt.L_FreiU - CurVar.SrHtNt.SrU.Min_aGeWiSchwerpunkt), CurVar.SrHtNt.L_SchachtU - CurVar.SrHtNt.L_FreiU)
            Ls_Eff_St2_Nt = AllgemeineRoutinenClass.Min(CurVar.SrNtHt.SrO.L_GeWi, 2 * (CurVar.SrNtHt.L_SchachtO - CurVar.SrNtHt.L_FreiO - CurVar.SrNtHt.SrO.Min_aGeWiSchwerpunkt), CurVar.SrNtHt.L_SchachtO - CurVar.SrNtHt.L_FreiO)
            Ls_Eff_St2_Ht = AllgemeineRoutinenClass.Min(CurVar.SrNtHt.SrU.L_GeWi, 2 * (CurVar.SrNtHt.L_SchachtU - CurVar.SrNtHt.L_FreiU - CurVar.SrNtHt.SrU.Min_aGeWiSchwerpunkt), CurVar.SrNtHt.L_SchachtU - CurVar.SrNtHt.L_FreiU)
        ElseIf SrListe(SchraubenIndex).VM_Typ = "WT-T" Then
            ' For this type the full thread length is used. For any type not tested in either
            ' branch, all four lengths keep their default of zero, so fkH1 and fkN1 come out as
            ' zero.
            Ls_Eff_St_Ht = CurVar.SrHtNt.SrO.L_GeWi
            Ls_Eff_St_Nt = CurVar.SrHtNt.SrU.L_GeWi
            Ls_Eff_St2_Nt = CurVar.SrNtHt.SrO.L_GeWi
            Ls_Eff_St2_Ht = CurVar.SrNtHt.SrU.L_GeWi
        End If

        ' Design strength parameter of each part, k_mod / γ_M × f_1k. Example: k_mod 0.8, γ_M 1.3
        ' and f_1k 1.2 give about 0.74.
        Fakr_WT1 = CurVar.SrHtNt.SrO.k_mod / CurVar.SrHtNt.SrO.g_M * CurVar.SrHtNt.SrO.f_1k
        Fakr_WT2 = CurVar.SrHtNt.SrU.k_mod / CurVar.SrHtNt.SrU.g_M * CurVar.SrHtNt.SrU.f_1k

        ' Axial withdrawal resistance in each part of the first screw direction: strength × k_ax ×
        ' effective length × d_1. The NT side also carries HH_Faktor.
        fkH1 = Fakr_WT1 * CurVar.SrHtNt.SrO.ParaWT.kaxSH * Ls_Eff_St_Ht * SrListe(SchraubenIndex).d_1
        fkN1 = CurVar.SrHtNt.HH_Faktor * Fakr_WT2 * CurVar.SrHtNt.SrU.ParaWT.kaxHH * Ls_Eff_St_Nt * SrListe(SchraubenIndex).d_1

        ' The first direction is limited by the weaker part and by the screw's tensile design
        ' capacity maxR_td.
        Rd1 = AllgemeineRoutinenClass.Min(fkH1, fkN1, CurVar.maxR_td)

        ' k_ax is folded into the printed strengths only after Rd1 has been formed, so Rd1 does
        ' not pick it up twice. For the remaining type, f_1HTd1 and f_1NTd1 are printed without
        ' k_ax.
        If SrListe(SchraubenIndex).VM_Typ = "ASSY VG" Or SrListe(SchraubenIndex).VM_Typ = "DoTec/MZS plus" Or SrListe(SchraubenIndex).VM_Typ = "EASYfast plus" Then
            Fakr_WT1 = CurVar.SrHtNt.SrO.ParaWT.kaxSH * Fakr_WT1
            Fakr_WT2 = CurVar.SrHtNt.SrU.ParaWT.kaxHH * Fakr_WT2
        End If

        ' Only screw pairs have a second direction, SrNtHt. It is capped by the compression
        ' capacity maxR_cd instead of maxR_td.
        If CurVar.Eingabe.SrPaare Then

            ' In SrNtHt the lower part SrU sits in the main beam, so fkN2 holds the main-beam
            ' value despite its name and is printed as f_1HTd2.
            fkN2 = (CurVar.SrNtHt.SrU.k_mod / CurVar.SrNtHt.SrU.g_M) * CurVar.SrNtHt.SrU.f_1k
            fkH2 = (CurVar.SrNtHt.SrO.k_mod / CurVar.SrNtHt.SrO.g_M) * CurVar.SrNtHt.SrO.f_1k

            RAXHT2 = fkN2 * CurVar.SrNtHt.SrU.ParaWT.kaxSH * Ls_Eff_St2_Ht * SrListe(SchraubenIndex).d_1
            ' The NT-side length of the second direction is reduced by the screw's k before use.
            ' l_efNT2 prints the same reduced value.
            RAXNT2 = CurVar.SrNtHt.HH_Faktor * fkH2 * CurVar.SrNtHt.SrO.ParaWT.kaxHH * (Ls_Eff_St2_Nt - SrListe(SchraubenIndex).k) * SrListe(SchraubenIndex).d_1

            Rd2 = AllgemeineRoutinenClass.Min(RAXHT2, RAXNT2, CurVar.maxR_cd)
            If SrListe(SchraubenIndex).VM_Typ = "ASSY VG" Or SrListe(SchraubenIndex).VM_Typ = "DoTec/MZS plus" Or SrListe(SchraubenIndex).VM_Typ = "EASYfast plus" Then
                fkN2 = CurVar.SrNtHt.SrU.ParaWT.kaxSH * fkN2
                fkH2 = CurVar.SrNtHt.SrO.ParaWT.kaxHH * fkH2
            End If
        Else
            ' Without pairs, the second direction repeats the first, so Rd equals Rd1. fkN2, fkH2,
            ' RAXHT2 and RAXNT2 stay zero and print as 0.00.
            Rd2 = Rd1
        End If

        ' The governing axial resistance per screw is the lower of the two directions.
        Rd = AllgemeineRoutinenClass.Min(Rd1, Rd2)

        OutputVariables.Add("Paare", IIf(CurVar.Eingabe.SrPaare, "True", "False"))
        ' For this firm the QuerZug flag is always "False", whatever the check found.
        If FIRM = "SOLLAVO" Then
            OutputVariables.Add("QuerZug", "False")
        Else
            OutputVariables.Add("QuerZug", IIf(CurVar.QuerZugNW, "True", "False"))
        End If

        OutputVariables.Add("b_HT", CurVar.Eingabe.MatHt.t.ToString("0.0"))
        OutputVariables.Add("h_HT", CurVar.Eingabe.MatHt.h.ToString("0.0"))
        OutputVariables.Add("Mat_HT", CurVar.Eingabe.MatHt.MatProp.Material.Name)
        OutputVariables.Add("FKL_HT", CurVar.Eingabe.MatHt.MatProp.FKL.Name)
        OutputVariables.Add("ROH_HT", CurVar.Eingabe.MatHt.MatProp.charWerte.ROH.ToString("0"))
        OutputVariables.Add("k_mod_HT", CurVar.SrHtNt.SrO.k_mod.ToString("0.0"))
        OutputVariables.Add("GAMMA_M_HT", CurVar.SrHtNt.SrO.g_M.ToString("0.00"))

        OutputVariables.Add("b_NT", CurVar.Eingabe.MatNt.t.ToString("0.0"))
        OutputVariables.Add("h_NT", CurVar.Eingabe.MatNt.h.ToString("0.0"))
        OutputVariables.Add("Mat_NT", CurVar.Eingabe.MatNt.MatProp.Material.Name)
        OutputVariables.Add("FKL_NT", CurVar.Eingabe.MatNt.MatProp.FKL.Name)
        OutputVariables.Add("ROH_NT", CurVar.Eingabe.MatNt.MatProp.charWerte.ROH.ToString("0"))
        OutputVariables.Add("k_mod_NT", CurVar.SrHtNt.SrU.k_mod.ToString("0.0"))
        OutputVariables.Add("GAMMA_M_NT", CurVar.SrHtNt.SrU.g_M.ToString("0.00"))
        ' For this type the density used is clamped to the range 380 to 450. Example: 350 becomes
        ' 380, 420 stays 420, and 500 becomes 450. The other types use the material density
        ' unchanged.
        If SrListe(SchraubenIndex).VM_Typ = "WT-T" Then
            If (CurVar.Eingabe.MatHt.MatProp.charWerte.ROH < 380) Then
                ROH_Calculated_M_Ht = 380
            Else
                If (CurVar.Eingabe.MatHt.MatProp.charWerte.ROH < 450) Then
                    ROH_Calculated_M_Ht = CurVar.Eingabe.MatHt.MatProp.charWerte.ROH
                Else
                    ROH_Calculated_M_Ht = 450
                End If
            End If
            If (CurVar.Eingabe.MatNt.MatProp.charWerte.ROH < 380) Then
                ROH_Calculated_M_Nt = 380
            Else
                If (CurVar.Eingabe.MatNt.MatProp.charWerte.ROH < 450) Then
                    ROH_Calculated_M_Nt = CurVar.Eingabe.MatNt.MatProp.charWerte.ROH
                Else
                    ROH_Calculated_M_Nt = 450
                End If
            End If

        Else
            ROH_Calculated_M_Ht = CurVar.Eingabe.MatHt.MatProp.charWerte.ROH
            ROH_Calculated_M_Nt = CurVar.Eingabe.MatNt.MatProp.charWerte.ROH
        End If
        OutputVariables.Add("Cal_ROH_HT", ROH_Calculated_M_Ht.ToString("0"))
        OutputVariables.Add("Cal_ROH_NT", ROH_Calculated_M_Nt.ToString("0"))

        OutputVariables.Add("ALFA_H", CurVar.Geo.Alfa_H_GRAD.ToString("0.0"))
        OutputVariables.Add("ALFA_V", CurVar.Geo.Alfa_V_GRAD.ToString("0.0"))
        OutputVariables.Add("NKL", CurVar.Eingabe.NKL_Text)
        OutputVariables.Add("LED", CurVar.Eingabe.LED_Text)
        OutputVariables.Add("V_d", CurVar.Eingabe.V_d.ToString("0.00"))

        ' Only these two pairs of firm codes add a "Schraube" entry; for any other firm the key is
        ' absent. Diameter and length are scaled by ten. Example: nGrp 3 with pairs, d_1 0.8 and
        ' l_s 24 gives "3 x 2 … 8.0x240".
        Select Case FIRM
            Case "SOLLAVO", "TORDETRO"
                OutputVariables.Add("Schraube", (CurVar.nGrp & " x " & IIf(CurVar.Eingabe.SrPaare, "2 ", "") & SrListe(SchraubenIndex).VM_Typ & " " & SrListe(SchraubenIndex).Kopfform & " " & (SrListe(SchraubenIndex).d_1 * 10).ToString("0.0") & "x") & (SrListe(SchraubenIndex).l_s * 10).ToString("0") & " (" & SrListe(SchraubenIndex).ZulNr & " / Art.-Nr. " & SrListe(SchraubenIndex).ArtNr & ")")
            Case "MELLENIA", "BERNER"
                OutputVariables.Add("Schraube", (CurVar.nGrp & " x " & IIf(CurVar.Eingabe.SrPaare, "2 ", "") & SrListe(SchraubenIndex).VM_Typ & " " & SrListe(SchraubenIndex).Kopfform & " " & (SrListe(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" & (SrListe(SchraubenIndex).l_s * 10).ToString("0") & " gem. " & SrListe(SchraubenIndex).ZulNr & " (Art.-Nr. " & SrListe(SchraubenIndex).ArtNr & ")"))
        End Select

        ' Both screw angles are converted from radians to degrees and joined with a slash.
        OutputVariables.Add("SrWinkel", (CurVar.Geo.AlfaV1Ht * 180 / PI).ToString("0.0") & "/" & (CurVar.Geo.AlfaV2Nt * 180 / PI).ToString("0.0"))
        ' Pairs double both the screw count and the effective count n_ef.
        OutputVariables.Add("n_Sr", (CInt(CurVar.nGrp * IIf(CurVar.Eingabe.SrPaare, 2, 1))).ToString("0"))
        OutputVariables.Add("n_ef", (CSng(CurVar.n_ef * IIf(CurVar.Eingabe.SrPaare, 2, 1))).ToString("0.00"))

        OutputVariables.Add("maxR_tk", CurVar.maxR_tk.ToString("0.00"))
        OutputVariables.Add("maxR_td", CurVar.maxR_td.ToString("0.00"))
        OutputVariables.Add("maxR_cd", CurVar.maxR_cd.ToString("0.00"))
        ' The vertical measure is printed unless it is zero, in which case the horizontal measure
        ' is used.
        If CurVar.Geo.mMassHtV = 0 Then
            OutputVariables.Add("m_HT", CurVar.Geo.mMassHtH.ToString("0.0"))
        Else
            OutputVariables.Add("m_HT", CurVar.Geo.mMassHtV.ToString("0.0"))
        End If

        ' Both s values add the same Min_d_LSrO to the free length of their own direction.
        OutputVariables.Add("s_HT", (CurVar.SrHtNt.L_FreiO + CurVar.Geo.Min_d_LSrO).ToString("0.0"))
        OutputVariables.Add("ALFA_Sr_HT", (CurVar.Geo.AlfaV1Ht * 180 / PI).ToString("0.0"))
        OutputVariables.Add("m_NT", CurVar.Geo.mMassNt.ToString("0.0"))
        OutputVariables.Add("s_NT", (CurVar.SrNtHt.L_FreiO + CurVar.Geo.Min_d_LSrO).ToString("0.0"))
        OutputVariables.Add("ALFA_Sr_NT", (CurVar.Geo.AlfaV2Nt * 180 / PI).ToString("0.0"))

        OutputVariables.Add("a2", CurVar.Geo.a90.ToString("0.0"))

        ' For SrVar 1, the edge distance a2c is the NT width across the screw line, t /
        ' sin(Alfa_H), minus the spacings taken by the screws, halved. Otherwise the stored NT
        ' value aNt.a2c is used.
        If (CurVar.Eingabe.SrVar = 1) Then

            If (CurVar.Eingabe.SrPaare) Then
                ' Pairs occupy 2·nGrp − 1 spacings. Example: t 12, 90°, nGrp 2, a90 3 gives (12 −
                ' 9) / 2 = 1.5.
                Dim a2cSrNt = ((CurVar.Eingabe.MatNt.t / Sin(CurVar.Geo.Alfa_H)) - (2 * CurVar.nGrp - 1) * CurVar.Geo.a90) / 2
                OutputVariables.Add("a2c", a2cSrNt.ToString("0.0"))
            Else
                ' Example: t 12, 90°, nGrp 2, a90 3 gives (12 − 3) / 2 = 4.5.
                Dim a2cSrNt = ((CurVar.Eingabe.MatNt.t / Sin(CurVar.Geo.Alfa_H)) - (CurVar.nGrp - 1) * CurVar.Geo.a90) / 2
                OutputVariables.Add("a2c", a2cSrNt.ToString("0.0"))
            End If

        Else
            OutputVariables.Add("a2c", CurVar.Geo.aNt.a2c.ToString("0.0"))
        End If


        OutputVariables.Add("R_axd1", (Rd1).ToString("0.00"))
        OutputVariables.Add("R_axHTd1", fkH1.ToString("0.00"))
        OutputVariables.Add("R_axNTd1", (fkN1).ToString("0.00"))

        ' xf1k is scaled by ten and printed with five decimals. The other screw values are printed
        ' unscaled.
        OutputVariables.Add("xf1k", (SrListe(SchraubenIndex).xf1k * 10).ToString("0.00000"))
        OutputVariables.Add("f_axk", (SrListe(SchraubenIndex).f_axk).ToString("0.00"))
        OutputVariables.Add("ref_ROH_ax", (SrListe(SchraubenIndex).ref_ROH_ax).ToString("0"))
        OutputVariables.Add("f_headk", (SrListe(SchraubenIndex).f_headk).ToString("0.00"))
        OutputVariables.Add("ref_ROH_head", (SrListe(SchraubenIndex).ref_ROH_head).ToString("0"))

        ' Strengths and lengths of the first direction are scaled by ten for printing; the
        ' resistances above are printed unscaled.
        OutputVariables.Add("f_1HTd1", (10 * Fakr_WT1).ToString("0.00"))
        OutputVariables.Add("f_1NTd1", (10 * Fakr_WT2).ToString("0.00"))
        OutputVariables.Add("l_efHT1", (10 * Ls_Eff_St_Ht).ToString("0"))
        OutputVariables.Add("l_efNT1", (10 * Ls_Eff_St_Nt).ToString("0"))

        OutputVariables.Add("Alfa_HT1", CurVar.SrHtNt.SrO.ParaWT.ALFA_Grad.ToString("0.0"))
        OutputVariables.Add("Beta_HT1", CurVar.SrHtNt.SrO.ParaWT.BETA_Grad.ToString("0.0"))
        OutputVariables.Add("Alfa_NT1", CurVar.SrHtNt.SrU.ParaWT.ALFA_Grad.ToString("0.0"))
        OutputVariables.Add("Beta_NT1", CurVar.SrHtNt.SrU.ParaWT.BETA_Grad.ToString("0.0"))

        OutputVariables.Add("k_axHT1", CurVar.SrHtNt.SrO.ParaWT.kaxSH.ToString("0.00"))
        OutputVariables.Add("k_axNT1", CurVar.SrHtNt.SrU.ParaWT.kaxHH.ToString("0.00"))

        OutputVariables.Add("d_Sr", (SrListe(SchraubenIndex).d_1 * 10).ToString("0.0"))
        OutputVariables.Add("eps_Schnitt", CurVar.SrHtNt.Eps.ToString("0.0"))
        ' Second-direction values follow, printed even without pairs, where the resistances show
        ' zero and R_axd2 repeats R_axd1.
        OutputVariables.Add("R_axd2", (Rd2).ToString("0.00"))
        OutputVariables.Add("R_axHTd2", RAXHT2.ToString("0.00"))
        OutputVariables.Add("R_axNTd2", RAXNT2.ToString("0.00"))

        OutputVariables.Add("f_1HTd2", (10 * fkN2).ToString("0.00"))
        OutputVariables.Add("f_1NTd2", (10 * fkH2).ToString("0.00"))
        OutputVariables.Add("l_efHT2", (10 * Ls_Eff_St2_Ht).ToString("0"))
        OutputVariables.Add("l_efNT2", (10 * (Ls_Eff_St2_Nt - SrListe(SchraubenIndex).k)).ToString("0"))

        OutputVariables.Add("Alfa_HT2", CurVar.SrNtHt.SrU.ParaWT.ALFA_Grad.ToString("0.0"))
        OutputVariables.Add("Beta_HT2", CurVar.SrNtHt.SrU.ParaWT.BETA_Grad.ToString("0.0"))
        OutputVariables.Add("Alfa_NT2", CurVar.SrNtHt.SrO.ParaWT.ALFA_Grad.ToString("0.0"))
        OutputVariables.Add("Beta_NT2", CurVar.SrNtHt.SrO.ParaWT.BETA_Grad.ToString("0.0"))

        OutputVariables.Add("k_axHT2", CurVar.SrNtHt.SrU.ParaWT.kaxSH.ToString("0.00"))
        OutputVariables.Add("k_axNT2", CurVar.SrNtHt.SrO.ParaWT.kaxHH.ToString("0.00"))

        ' Governing resistance per screw, Min(Rd1, Rd2).
        OutputVariables.Add("R_axd", (Rd).ToString("0.00"))

        If CurVar.Eingabe.SrPaare Then
            ' With pairs, only the sine component of the total resistance counts toward V_Ed.
            OutputVariables.Add("V_Ed", (Anz_Schrauben * Rd * Math.Sin(CurVar.SrALFA_GRAD * PI / 180)).ToString("0.00"))
        Else
            ' For single screws the result is sin + 0.25 × cos. Example: n 4, Rd 5, 45° gives
            ' 14.14 with pairs and 17.68 without.
            OutputVariables.Add("V_Ed", (Anz_Schrauben * Rd * (Math.Sin(CurVar.SrALFA_GRAD * PI / 180) + 0.25 * Math.Cos(CurVar.SrALFA_GRAD * PI / 180))).ToString("0.00"))
        End If

        ' The tension-perpendicular-to-grain block for each part is flagged "True" when a_zu_h is
        ' below 0.7. a_0 is derived as h − h_1. Example: h 20, h_1 14 gives a_0 6.0.
        OutputVariables.Add("QUERZUG_NT", IIf(CurVar.QuerZugNT.Eingabe.a_zu_h < 0.7, "True", "False"))
        OutputVariables.Add("a_ZU_h_NT", CurVar.QuerZugNT.Eingabe.a_zu_h.ToString("0.00"))
        OutputVariables.Add("h_1_NT", CurVar.QuerZugNT.Eingabe.h_1.ToString("0.0"))
        OutputVariables.Add("a_0_NT", (CurVar.QuerZugNT.Eingabe.h - CurVar.QuerZugNT.Eingabe.h_1).ToString("0.0"))
        OutputVariables.Add("a_1_NT", CurVar.QuerZugNT.Eingabe.a_1.ToString("0.0"))
        OutputVariables.Add("a_r_NT", CurVar.QuerZugNT.Eingabe.a_r.ToString("0.0"))
        OutputVariables.Add("f__t90k_NT", CurVar.QuerZugNT.Einwirkung.charWerte.f_t90k.ToString("0.00"))
        OutputVariables.Add("f__t90d_NT", CurVar.QuerZugNT.Einwirkung.f__t90d.ToString("0.00"))
        ' Literal formula text for t_ef, with markup tags passed on to the report unchanged. The
        ' HT formula has one more term.
        OutputVariables.Add("Formel_tef_NT", "b; 6 · d[TIEF]VM[/TIEF]")
        OutputVariables.Add("k_s_NT", CurVar.QuerZugNT.Einwirkung.k_s.ToString("0.00"))
        OutputVariables.Add("k_r_NT", CurVar.QuerZugNT.Einwirkung.k_r.ToString("0.00"))
        OutputVariables.Add("k_g_NT", CurVar.QuerZugNT.Einwirkung.k_g.ToString("0.00"))
        OutputVariables.Add("t_ef_NT", CurVar.QuerZugNT.Einwirkung.t_ef.ToString("0.00"))
        OutputVariables.Add("R_90d_NT", CurVar.QuerZugNT.Einwirkung.R_90d.ToString("0.00"))

        OutputVariables.Add("QUERZUG_HT", IIf(CurVar.QuerZugHt.Eingabe.a_zu_h < 0.7, "True", "False"))
        OutputVariables.Add("a_ZU_h_HT", CurVar.QuerZugHt.Eingabe.a_zu_h.ToString("0.00"))
        OutputVariables.Add("h_1_HT", CurVar.QuerZugHt.Eingabe.h_1.ToString("0.0"))
        OutputVariables.Add("a_0_HT", (CurVar.QuerZugHt.Eingabe.h - CurVar.QuerZugHt.Eingabe.h_1).ToString("0.0"))
        OutputVariables.Add("a_1_HT", CurVar.QuerZugHt.Eingabe.a_1.ToString("0.0"))
        OutputVariables.Add("a_r_HT", CurVar.QuerZugHt.Eingabe.a_r.ToString("0.0"))
        OutputVariables.Add("f__t90k_HT", CurVar.QuerZugHt.Einwirkung.charWerte.f_t90k.ToString("0.00"))
        OutputVariables.Add("f__t90d_HT", CurVar.QuerZugHt.Einwirkung.f__t90d.ToString("0.00"))
        OutputVariables.Add("Formel_tef_HT", "b; t[TIEF]VM[/TIEF]; 12 · d[TIEF]VM[/TIEF]")
        OutputVariables.Add("k_s_HT", CurVar.QuerZugHt.Einwirkung.k_s.ToString("0.00"))
        OutputVariables.Add("k_r_HT", CurVar.QuerZugHt.Einwirkung.k_r.ToString("0.00"))
        OutputVariables.Add("k_g_HT", CurVar.QuerZugHt.Einwirkung.k_g.ToString("0.00"))
        OutputVariables.Add("t_ef_HT", CurVar.QuerZugHt.Einwirkung.t_ef.ToString("0.00"))
        OutputVariables.Add("R_90d_HT", CurVar.QuerZugHt.Einwirkung.R_90d.ToString("0.00"))

        ' Labels for the two parts are fetched by text ID in the output language set in Sprache.
        OutputVariables.Add("HT_Text", DBCom.get_TextByTextID("06lab11i", Sprache.LandesKennungOutput))
        OutputVariables.Add("NT_Text", DBCom.get_TextByTextID("06lab13i", Sprache.LandesKennungOutput))

        OutputVariables.Add("NameSB", CurSachbearbeiter.Name)
        ' Phone and fax carry their ", Tel "/", Fax " prefix only when present. An empty value
        ' yields an empty string.
        OutputVariables.Add("TelSB", IIf(CurSachbearbeiter.Tel = "", "", ", Tel " & CurSachbearbeiter.Tel))
        OutputVariables.Add("FaxSB", IIf(CurSachbearbeiter.Fax = "", "", ", Fax " & CurSachbearbeiter.Fax))
        ' The report date is today's date in day.month.year form.
        OutputVariables.Add("Datum", Today.ToString("dd.MM.yyyy"))

        'Normauswahl
        OutputVariables.Add("CodeTimber", CurrentNorm.NormKennung_TIMBER)
        ' Identifiers of the currently selected timber and load standards from CurrentNorm.
        OutputVariables.Add("CodeLoads", CurrentNorm.NormKennung_LOADS)

    End Sub

End Class
