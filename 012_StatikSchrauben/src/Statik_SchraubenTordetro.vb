' Computes axial withdrawal and compression resistances, spacing values and formula display text
' for a family of self-tapping wood screws, picking the rule set by the numeric VM_ID or by the
' type string. get_R_ax_TORDETRO and its private sibling turn the insertion angle from degrees
' into radians and write characteristic (R_axk) and design (R_axd) values straight into the
' caller's screw record, passed ByRef. get_AxialSchraubenBemessungsWerteTordetro fills a separate
' result record with head-side and tip-side tension and compression values, plus a compression
' capacity R_kid that is interpolated from one of two private tables over the free length. The
' other functions are stateless lookups. No state is kept between calls: data moves only through
' parameters and the ByRef records.
Imports NormEinstellungen.NormEinstellungenClass
Imports AllgemeineRoutinen
Imports AllgemeineRoutinen.AllgemeineRoutinenClass
Imports System.Math
Imports StatikStrukturenDefinieren.StatikStructurenDefInterface
''' <summary>
''' Holds only Shared members, so callers use the class name and never create an instance.
''' </summary>
Public Class Statik_SchraubenTordetro

    'Für die Implementation siehe Konzeptdokument und Vorlesungsunterlagen WS2014/2015

    '************************************************************************************
    'Schraubenlängsanschluss: Tordetro Assy 
    '************************************************************************************

    Private Shared Sub get_R_axd_TORDETRO(ByRef CurSr As PrivateVM_Parameter, ByVal k_mod As Single, ByVal l_ef As Single, ByVal ALFA_GRAD As Single, Optional ByVal GAMMA_M As Single = 1.3)

        ' ALFA is in radians, which is what the angle thresholds and Math.Sin/Cos expect. For
        ' example, 90° gives π/2 ≈ 1.571.
        Dim ALFA As Single
        ALFA = ALFA_GRAD / 180 * Math.PI

        ' For ID 514 this routine writes only R_axk. For 614 it writes only R_axd. Any other ID
        ' leaves CurSr unchanged.
        Select Case CurSr.VM_ID
            '---------------------
            '-----ASSY VG    L--
            '---------------------
            Case 514
                '------------
                '---axk    L--
                '------------
                If (ALFA < Math.PI / 3) Then 'Anorden Winkel >= 60°
                    ' π/3 is 60°. A 45° screw gives 0.785 < 1.047, so its withdrawal value is
                    ' zero.
                    CurSr.R_axk = 0
                Else

                    ' With f_2k = 0 only the thread term d_1·l_ef counts. Otherwise the head term
                    ' d_k² can lower it. Example: d_1 = 0.8, l_ef = 10, d_k = 1.4 gives min(8,
                    ' 1.96) = 1.96.
                    If (CurSr.f_2k = 0) Then
                        'kein optimiertes Gewinde (sonst krit. Eindrehmoment (aber nicht berechnet))
                        CurSr.R_axk = 1.0! * CurSr.d_1 * l_ef
                    Else
                        'optimiertes Gewinde
                        CurSr.R_axk = Math.Min(1.0! * CurSr.d_1 * l_ef, 1.0! * Math.Pow(CurSr.d_k, 2))
                    End If
                End If

                ' Select Case on a Single compares for exact equality. A diameter not listed here
                ' gets no per-diameter cap.
                Select Case CurSr.d_1
                    Case 0.5!
                        CurSr.R_axk = Math.Min(CurSr.R_axk, 7)
                    Case 0.6!
                        CurSr.R_axk = Math.Min(CurSr.R_axk, 10)
                    Case 0.7!
                        CurSr.R_axk = Math.Min(CurSr.R_axk, 12)
                    Case 0.8!
                        CurSr.R_axk = Math.Min(CurSr.R_axk, 15)
                    Case 1.0!
                        CurSr.R_axk = Math.Min(CurSr.R_axk, 24)
                    Case 1.2!
                        CurSr.R_axk = Math.Min(CurSr.R_axk, 34)
                End Select




                '---------------------
            Case 614
                '---------------------
                If ALFA < Math.PI / 4 Then
                    ' Below π/4 (45°) the design value is zero. At exactly 45° the formula below
                    ' applies.
                    CurSr.R_axd = 0
                Else

                    ' The denominator sin²α + 4/3·cos²α is 1 at 90°, about 1.167 at 45° and 4/3 at
                    ' 0°, so flatter angles lower the value. Each diameter caps the result at its
                    ' own steel value divided by GAMMA_SteelTension. Diameters not listed leave
                    ' R_axd as it was.
                    Select Case CurSr.d_1
                        Case 0.6!
                            CurSr.R_axd = AllgemeineRoutinenClass.Min(11.3 / GAMMA_SteelTension, k_mod / GAMMA_M * CurSr.f_1k * CurSr.d_1 * l_ef / (Math.Pow(Math.Sin(ALFA), 2) + 4 / 3 * Math.Pow(Math.Cos(ALFA), 2)))
                        Case 0.8!
                            CurSr.R_axd = AllgemeineRoutinenClass.Min(18.9 / GAMMA_SteelTension, k_mod / GAMMA_M * CurSr.f_1k * CurSr.d_1 * l_ef / (Math.Pow(Math.Sin(ALFA), 2) + 4 / 3 * Math.Pow(Math.Cos(ALFA), 2)))
                        Case 1.0!
                            CurSr.R_axd = AllgemeineRoutinenClass.Min(24.0 / GAMMA_SteelTension, k_mod / GAMMA_M * CurSr.f_1k * CurSr.d_1 * l_ef / (Math.Pow(Math.Sin(ALFA), 2) + 4 / 3 * Math.Pow(Math.Cos(ALFA), 2)))
                    End Select
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Charakteristische und Bemessungswerte der AUSZUGSTRAGFÄHIGKEIT 
    ''' </summary>
    Public Shared Sub get_R_ax_TORDETRO(ByRef CurSr As PrivateVM_Parameter, ByVal l_ef As Single, ByVal ALFA_GRAD As Single, Optional ByVal k_mod_Spitze As Single = 1, Optional ByVal k_mod_Kopf As Single = 1, Optional ByVal GAMMA_M_Spitze As Single = 1.3, Optional ByVal GAMMA_M_Kopf As Single = 1.3)

        ' This is the public counterpart of get_R_axd_TORDETRO. It computes characteristic and
        ' design values together, with separate k_mod and γ_M for the tip and the head.
        Dim ALFA As Single = ALFA_GRAD / 180 * PI

        Select Case CurSr.VM_ID
            '---------------------
            '-----ASSY VG    L--
            '---------------------
            Case 514
                '------------
                '---axk    L--
                '------------
                If (ALFA < Math.PI / 3) Then 'Anorden Winkel >= 60°
                    ' Both values are zeroed together, so no stale design value survives below
                    ' 60°.
                    CurSr.R_axk = 0
                    CurSr.R_axd = 0
                Else

                    If (CurSr.f_2k = 0) Then
                        'kein optimiertes Gewinde (sonst krit. Eindrehmoment (aber nicht berechnet))
                        CurSr.R_axk = 1.0! * CurSr.d_1 * l_ef
                        ' The design value scales the characteristic thread term by
                        ' k_mod_Spitze/GAMMA_M_Spitze. With the defaults 1 and 1.3, a thread term
                        ' of 8 becomes about 6.15.
                        CurSr.R_axd = k_mod_Spitze / GAMMA_M_Spitze * 1.0! * CurSr.d_1 * l_ef
                    Else
                        'optimiertes Gewinde
                        CurSr.R_axk = Math.Min(1.0! * CurSr.d_1 * l_ef, 1.0! * Math.Pow(CurSr.d_k, 2))
                        ' Each term of the minimum gets its own factor pair: the tip factors apply
                        ' to the thread term, the head factors to d_k².
                        CurSr.R_axd = Math.Min(k_mod_Spitze / GAMMA_M_Spitze * 1.0! * CurSr.d_1 * l_ef, k_mod_Kopf / GAMMA_M_Kopf * 1.0! * Math.Pow(CurSr.d_k, 2))
                    End If
                End If

                ' The characteristic cap is the raw per-diameter value and the design cap is that
                ' value divided by GAMMA_SteelTension. The pair is applied to both fields so they
                ' stay consistent.
                Select Case CurSr.d_1
                    Case 0.5!
                        CurSr.R_axk = Math.Min(CurSr.R_axk, 7)
                        CurSr.R_axd = Math.Min(CurSr.R_axd, 7 / GAMMA_SteelTension)
                    Case 0.6!
                        CurSr.R_axk = Math.Min(CurSr.R_axk, 10)
                        CurSr.R_axd = Math.Min(CurSr.R_axd, 10 / GAMMA_SteelTension)
                    Case 0.7!
                        CurSr.R_axk = Math.Min(CurSr.R_axk, 12)
                        CurSr.R_axd = Math.Min(CurSr.R_axd, 12 / GAMMA_SteelTension)
                    Case 0.8!
                        CurSr.R_axk = Math.Min(CurSr.R_axk, 15)
                        CurSr.R_axd = Math.Min(CurSr.R_axd, 15 / GAMMA_SteelTension)
                    Case 1.0!
                        CurSr.R_axk = Math.Min(CurSr.R_axk, 24)
                        CurSr.R_axd = Math.Min(CurSr.R_axd, 24 / GAMMA_SteelTension)
                    Case 1.2!
                        CurSr.R_axk = Math.Min(CurSr.R_axk, 34)
                        CurSr.R_axd = Math.Min(CurSr.R_axd, 34 / GAMMA_SteelTension)
                End Select


                '#################################################
            Case 614
                '#################################################
                If (ALFA < PI / 4) Then
                    CurSr.R_axk = 0
                    CurSr.R_axd = 0
                Else
                    ' Only three diameters are handled. For any other d_1, R_axk and R_axd keep
                    ' whatever they held before the call, even when the angle is at least 45°.
                    Select Case CurSr.d_1
                        Case 0.6!
                            ' The characteristic value uses no k_mod or γ_M. Its design
                            ' counterpart on the next line applies the tip factors and divides the
                            ' cap by GAMMA_SteelTension.
                            CurSr.R_axk = AllgemeineRoutinenClass.Min(11.3, CurSr.f_1k * CurSr.d_1 * l_ef / (Pow(Sin(ALFA), 2) + 4 / 3 * Pow(Cos(ALFA), 2)))
                            CurSr.R_axd = AllgemeineRoutinenClass.Min(11.3 / GAMMA_SteelTension, k_mod_Spitze / GAMMA_M_Spitze * CurSr.f_1k * (CurSr.d_1) * l_ef / (Pow(Sin(ALFA), 2) + (4 / 3) * Pow(Cos(ALFA), 2)))
                        Case 0.8!
                            CurSr.R_axk = AllgemeineRoutinenClass.Min(18.9, CurSr.f_1k * CurSr.d_1 * l_ef / (Pow(Sin(ALFA), 2) + 4 / 3 * Pow(Cos(ALFA), 2)))
                            CurSr.R_axd = AllgemeineRoutinenClass.Min(18.9 / GAMMA_SteelTension, k_mod_Spitze / GAMMA_M_Spitze * CurSr.f_1k * (CurSr.d_1) * l_ef / (Pow(Sin(ALFA), 2) + (4 / 3) * Pow(Cos(ALFA), 2)))
                        Case 1.0!
                            CurSr.R_axk = AllgemeineRoutinenClass.Min(24.0, CurSr.f_1k * CurSr.d_1 * l_ef / (Pow(Sin(ALFA), 2) + 4 / 3 * Pow(Cos(ALFA), 2)))
                            CurSr.R_axd = AllgemeineRoutinenClass.Min(24.0 / GAMMA_SteelTension, k_mod_Spitze / GAMMA_M_Spitze * CurSr.f_1k * (CurSr.d_1) * l_ef / (Pow(Sin(ALFA), 2) + (4 / 3) * Pow(Cos(ALFA), 2)))
                    End Select
                End If


        End Select
    End Sub


    ''' <summary>
    ''' Liefert RdUZL, rdUZS, RdUZE der TORDETRO-Typen
    ''' </summary>
    ''' <param name="CurSr">Aktuelle Schraube</param>
    ''' <param name="SrBem">Rückgabearray aller BemessungsParam</param>
    Public Shared Sub get_AxialSchraubenBemessungsWerteTordetro(ByVal CurSr As PrivateVM_Parameter, ByRef SrBem As StatikSchraubenParameterBerechnung, Optional ByVal DaeDruckFest As Boolean = True, Optional ByVal MatGLisNH As Boolean = True, Optional ByVal d_Dae As Single = 0, Optional ByVal Sigma10 As Single = 0, Optional ByVal k1 As Single = 1.0!, Optional ByVal k2 As Single = 1.0!)

        '##################################################################################
        Select Case CurSr.VM_Typ
            ' Each branch fills head-side (GL) and tip-side (Sp) values and then takes the smaller
            ' tension value as R_axk_Zug. SrFaserWinkel goes straight into Sin/Cos, so it must
            ' already be in radians.
            Case ("ASSY VG") '###############################################################
                '##################################################################################

                '$$$$$$$$$$$$$$$$$$$$$$$
                'Grundlage: DIBt 3.2447.20-1412, Ersetzt durch Z-9.1-564 mit einigen Einschränzungen (siehe HP)
                '← Formel für die Auszugsfestigkeit fehlt aus f1k, f2k eigentlich. Daher Formel raten. 
                '$$$$$$$$$$$$$$$$$$$$$$$$
                '   Tordetro_Info_002_DE_Einschränkung in den Normenzugelassenen RKs

                SrBem.f_1kGL = CurSr.xf1k * SrBem.RohSrKopf ^ 2 / (Sin(SrBem.SrFaserWinkel) ^ 2 + 4 / 3 * Cos(SrBem.SrFaserWinkel) ^ 2)
                ' Head tension is f_1kGL·d_1·l_efGL. Here f_1k grows with the square of the
                ' head-side density RohSrKopf times xf1k, divided by the angle term.
                SrBem.R_axkGL_Zug = SrBem.f_1kGL * CurSr.d_1 * SrBem.l_efGL
                SrBem.f_1kSp = CurSr.xf1k * SrBem.RohSrSpitze ^ 2 / (Sin(SrBem.SrFaserWinkel) ^ 2 + 4 / 3 * Cos(SrBem.SrFaserWinkel) ^ 2)
                SrBem.R_axkSp_Zug = SrBem.f_1kSp * CurSr.d_1 * SrBem.l_efSp
                '-----------------------
                SrBem.R_axk_Zug = AllgemeineRoutinenClass.Min(SrBem.R_axkGL_Zug, SrBem.R_axkSp_Zug)
                ' Compression on the head side shortens the effective length by CurSr.k. When
                ' l_efGL is smaller than k, the result is negative.
                SrBem.R_axkGL_Druck = SrBem.f_1kGL * CurSr.d_1 * (SrBem.l_efGL - CurSr.k)
                ' Tip compression reuses the tip tension value. R_kid is then interpolated from
                ' the VG table with freeL shifted by 2 before the lookup.
                SrBem.R_axkSp_Druck = SrBem.R_axkSp_Zug
                '-----------------------
                SrBem.R_kid = get_RdDruck_WUERTHASSYVG(SrBem.freeL + 2)


                '##################################################################################
            Case ("ASSY ISOTOP") '########################################################################################
                '##################################################################################

                '(**)(EsCheck und Montagecheck vom 13.9.2015 angesehen und überall rausgekickt.)


                '$$$$$$$$$$$$$$$$$$$$$$$$$$
                'Grundlage Z-9.1-530 von 2012, gültig bis 2017
                '$$$$$$$$$$$$$$$$$$$$$$$$$
                '
                If (DaeDruckFest) Then
                    Const maxD As Integer = 22 ' mm
                    ' k1 and k2 are ByVal, so overwriting them here never reaches the caller.
                    ' d_Dae = 0, the default, makes 22/0 infinite in floating point, so k1 becomes
                    ' 1. d_Dae = 30 gives k1 ≈ 0.733.
                    k1 = Math.Min(1.0!, maxD / d_Dae)

                    Const maxS As Double = 12 / 1000 ' N/mm² --> kN/cm²
                    ' Sigma10 is compared with 0.012. If DaeDruckFest is set and Sigma10 is left
                    ' at its default of 0, k2 is 0, and so the tip tension value below becomes 0.
                    k2 = Math.Min(1.0!, Sigma10 / maxS)
                Else
                    ' Without the DaeDruckFest condition both reductions are neutral, whatever
                    ' values the caller passed in.
                    k1 = 1.0! : k2 = 1.0!
                End If

                ' Here f_1k comes from CurSr.f_axk, not from density. Head and tip use the same
                ' formula.
                SrBem.f_1kGL = CurSr.f_axk / (Sin(SrBem.SrFaserWinkel) ^ 2 + 4 / 3 * Cos(SrBem.SrFaserWinkel) ^ 2)
                ' The factor 10 and the division by 10 cancel, so head tension equals
                ' f_1kGL·l_efGL. d_1 is not used.
                SrBem.R_axkGL_Zug = SrBem.f_1kGL * 10 * SrBem.l_efGL / 10
                SrBem.f_1kSp = CurSr.f_axk / (Sin(SrBem.SrFaserWinkel) ^ 2 + 4 / 3 * Cos(SrBem.SrFaserWinkel) ^ 2)
                ' The tip uses a factor of 8/10 and the k1·k2 reductions. Example: f_1kSp = 1,
                ' l_efSp = 10 and k1 = k2 = 1 give 8.
                SrBem.R_axkSp_Zug = SrBem.f_1kSp * 8 * SrBem.l_efSp * k1 * k2 / 10
                '-----------------------
                SrBem.R_axk_Zug = AllgemeineRoutinenClass.Min(SrBem.R_axkGL_Zug, SrBem.R_axkSp_Zug)
                ' As in the first branch, head compression uses l_efGL − k. R_kid then comes from
                ' the ISOTOP table with freeL unshifted.
                SrBem.R_axkGL_Druck = SrBem.f_1kGL * 10 * (SrBem.l_efGL - CurSr.k) / 10
                SrBem.R_axkSp_Druck = SrBem.R_axkSp_Zug
                '-----------------------
                SrBem.R_kid = get_RdDruck_WUERTHASSYISOTOP(SrBem.freeL)


                '##################################################################################
            Case "Ecofast ASSY II vz.", "ASSY 3.0", "ASSY 3.0 SK" '########################################################################################
                '##################################################################################

                '$$$$$$$$$$$$$$$$$$$$$$$$$$
                'Grundlage Z-9.1-563 von 2012, gültig bis 2017
                '$$$$$$$$$$$$$$$$$$$$$$$$$

                If (DaeDruckFest) Then
                    Const maxD As Integer = 22 ' mm
                    ' This uses the same k1/k2 rule as the ISOTOP branch. It is repeated because
                    ' each Case has its own scope for the Const declarations.
                    k1 = Math.Min(1.0!, maxD / d_Dae)

                    Const maxS As Double = 12 / 1000 ' N/mm² --> kN/cm²
                    k2 = Math.Min(1.0!, Sigma10 / maxS)
                Else
                    k1 = 1.0! : k2 = 1.0!
                End If

                ' f_1k is a fixed 10 for both ends, independent of angle and density.
                SrBem.f_1kGL = 10
                ' 10·d_k²/10 reduces to d_k², so the head value depends only on the head diameter.
                SrBem.R_axkGL_Zug = SrBem.f_1kGL * CurSr.d_k ^ 2 / 10
                SrBem.f_1kSp = 10
                ' The tip value reduces to k1·k2·d_1·l_efSp. Example: d_1 = 0.8, l_efSp = 10 and
                ' no reductions give 8.
                SrBem.R_axkSp_Zug = k1 * k2 * SrBem.f_1kSp * CurSr.d_1 * SrBem.l_efSp / 10
                '-----------------------
                SrBem.R_axk_Zug = AllgemeineRoutinenClass.Min(SrBem.R_axkGL_Zug, SrBem.R_axkSp_Zug)
                ' These types get zero compression values and zero R_kid, so any compression check
                ' built on them yields zero capacity.
                SrBem.R_axkGL_Druck = 0 'nicht druckfest
                SrBem.R_axkSp_Druck = 0
                SrBem.R_kid = 0

                '##################################################################################
            Case ("TWIN UD") '############################################################################################
            ' The TWIN UD and WT-T cases match but assign nothing, so SrBem keeps the values it
            ' came in with. Any other type string is handled the same way.
            Case ("WT-T") '###############################################################################################
                '##################################################################################

        End Select
        '##################################################################################

    End Sub

    ''' <summary>
    ''' Gibt den Ausziehparameter f_1k für den entsprechenden Schraubentyp zurück
    ''' </summary>
    ''' <remarks>Grundlage Z...9.1-530</remarks>
    Public Shared Function get_f_1k_Tordetro(ByVal SrTyp As String, ByVal ROH_Holz As Double) As Double
        ' f_1k starts at 0 and stays 0 for every type string except the one listed.
        Dim f_1k As Double
        Select Case SrTyp
            Case "ASSY VG"
                ' Example: ROH_Holz = 420 gives 80e-6·176400/10 = 1.4112.
                f_1k = 80 * 10 ^ -6 * ROH_Holz ^ 2 / 10
            Case Else

        End Select
        ' Formatting to "0.00" and parsing back rounds to two decimals, so 1.4112 becomes 1.41.
        ' Both the format and the parse use the current culture, so the round trip stays
        ' consistent.
        Return CDbl(f_1k.ToString("0.00"))
    End Function

    '************************************************************************************
    'Schraubenquerzugfestigkeit gemäß DIBt Z-9.1-530
    '************************************************************************************
    Private Shared Function get_aVM(ByVal SrTyp As String) As PrivateVM_Abstaende
        ' Only one type string sets spacing values. For any other type, the function's implicit
        ' return value is returned as is.
        Select Case SrTyp
            Case "ASSY VG"
                With get_aVM
                    .a1 = 5
                    .a1c = 5
                    .a1t = 10
                    .a2 = 3
                    .a2c = 3
                    .a2t = 3
                End With
        End Select
    End Function

    Public Shared Function get_aVM_M10(ByVal SrTyp As String) As PrivateVM_Abstaende
        Select Case SrTyp
            Case "ASSY VG"
                ' This matches get_aVM except that a2, a2c and a2t are larger (5, 4, 4 instead of
                ' 3).
                With get_aVM_M10
                    .a1 = 5
                    .a1c = 5
                    .a1t = 10
                    .a2 = 5
                    .a2c = 4
                    .a2t = 4
                End With
        End Select
    End Function


    '# Formeln für Schraublängsanschluß
    Public Shared Function get_FormelText_f1k(ByVal SrTyp As String) As String
        ' Returns display text that uses [HOCH] and [VAR] markup tags. Type strings not listed
        ' fall through to the function's default return value.
        Select Case SrTyp
            Case "ASSY VG"
                ' This text matches the calculation in get_f_1k_Tordetro.
                Return ("80 · 10[HOCH]-6[/HOCH] · [VAR]roh[/VAR][HOCH]2[/HOCH] · 10[HOCH]-1[/HOCH]")
            Case "Ecofast ASSY II vz.", "ASSY 3.0", "ASSY 3.0 SK"
                '##################################################################################
                Return ("10 · [VAR]roh[/VAR][HOCH]2[/HOCH]")
        End Select
    End Function

    Public Shared Function get_FormelText_f2k(ByVal SrTyp As String) As String
        Select Case SrTyp
            Case "ASSY VG"
                Return ("")
        End Select
    End Function

    '# Drucktragfähigkeit bei einf. und D-Verbindungen
    Private Shared Function get_RdDruck_WUERTHASSYISOTOP(ByVal freeL As Single) As Single

        ' The table has 17 entries spaced 2 length units apart, starting at freeL = 8.
        Dim RdDrucktabelle = New Single() {10.78, 8.92, 7.33, 6.05, 5.04, 4.25, 3.62, 3.11, 2.7, 2.37, 2.09, 1.86, 1.66, 1.5, 1.35, 1.23, 0}
        ' Math.Floor already yields a whole number, so converting it to Integer cannot round
        ' differently. freeL = 11 gives index 1.
        Dim index As Integer = Math.Floor((freeL - 8) / 2)

        ' Any freeL below 8 is clamped to the first table value.
        If (index < 0) Then Return RdDrucktabelle(0)
        ' These guards keep index + 1 inside the 17 entries. Index 15 (freeL 38 to under 40)
        ' interpolates from 1.23 down to 0, and freeL 40 and above returns 0.
        If (index = 16) Then Return RdDrucktabelle(16)
        If (index > 16) Then Return 0
        ' This is linear interpolation between entry index and index+1 over a step of 2. For freeL
        ' = 11: 8.92 − (8.92 − 7.33)/2·1 = 8.125.
        Return RdDrucktabelle(index) - (RdDrucktabelle(index) - RdDrucktabelle(index + 1)) / 2 * (freeL - 8 - index * 2)

    End Function

    '# Drucktragfähigkeit bei einf. und D-Verbindungen
    Private Shared Function get_RdDruck_WUERTHASSYVG(ByVal freeL As Single) As Single

        ' The same scheme with 15 entries. The caller passes freeL + 2, so the table actually
        ' starts at a caller-side free length of 6.
        Dim RdDrucktabelle = New Single() {4.19, 3.09, 2.36, 1.85, 1.49, 1.23, 1.03, 0.87, 0.75, 0.65, 0.57, 0.51, 0.45, 0.4, 0}
        Dim index As Integer = Math.Floor((freeL - 8) / 2)

        If (index < 0) Then Return RdDrucktabelle(0)
        ' Index 14 covers freeL 36 to under 38 and returns 0. Index 13 interpolates from 0.4 down
        ' to 0, and index + 1 never passes 14.
        If (index = 14) Then Return RdDrucktabelle(14)
        If (index > 14) Then Return 0
        ' Example: freeL = 9 gives index 0, so 4.19 − (4.19 − 3.09)/2·1 = 3.64.
        Return RdDrucktabelle(index) - (RdDrucktabelle(index) - RdDrucktabelle(index + 1)) / 2 * (freeL - 8 - index * 2)

    End Function

    '# TORDETRO 
    '# Randabstände
    Public Shared Function get_TORDETRO_VG_Randabstaende(ByVal AbstandVar As Single, ByVal dSr As Single, Optional ByVal AlfaK_GRAD As Single = 0, Optional ByVal Eindrehwinkel_GRAD As Single = 90) As PrivateVM_Abstaende
        'a1c, a2, a2c
        'Eindrehwinkel von 90° immer berechnet (Senkrecht), da schwächer

        If (AbstandVar = 1) Then
            ' All distances are multiples of dSr. With dSr = 0.8 this gives a2c 2.4, a2 2.0 and
            ' a1c 4.0.
            With get_TORDETRO_VG_Randabstaende
                .a2c = 3 * dSr
                .a2 = 2.5 * dSr
                .a1c = 5 * dSr
            End With
        Else
            ' Any AbstandVar other than 1 lands here: a2 is smaller and a1c larger. With dSr = 0.8
            ' this gives a2 1.2 and a1c 5.6.
            With get_TORDETRO_VG_Randabstaende
                .a2c = 3 * dSr
                .a2 = 1.5 * dSr
                .a1c = 7 * dSr
            End With
        End If
    End Function

    ''' <summary>
    ''' The value is keyed first by exact diameter, then by the first density threshold that ROH
    ''' reaches. Example: d1 = 0.8 and ROH = 400 fail the 450 and 410 tests and return 10.3.
    ''' </summary>
    Public Shared Function get_TORDETRO_VG_Rkid(ByVal ROH As Single, ByVal d1 As Single) As Single
        Select Case d1
            Case 0.6!
                ' The cases are tested from top to bottom, so the thresholds must stay in
                ' descending order for the highest applicable step to win.
                Select Case ROH
                    Case Is >= 450
                        Return 6.0
                    Case Is >= 410
                        Return 5.9
                    Case Is >= 380
                        Return 5.8
                    Case Is >= 350
                        Return 5.7
                    Case Is >= 310
                        Return 5.5
                End Select
                ' A density below 310 has no tabulated value and returns 0.
                Return 0
            Case 0.8!
                Select Case ROH
                    Case Is >= 450
                        Return 10.7
                    Case Is >= 410
                        Return 10.5
                    Case Is >= 380
                        Return 10.3
                    Case Is >= 350
                        Return 10.2
                    Case Is >= 310
                        Return 9.9
                End Select
                Return 0
            Case 1.0!
                Select Case ROH
                    Case Is >= 450
                        Return 18.6
                    Case Is >= 410
                        Return 18.3
                    Case Is >= 380
                        Return 18.0
                    Case Is >= 350
                        Return 17.7
                    Case Is >= 310
                        Return 17.2
                End Select
                Return 0
        End Select
        ' A diameter not listed also returns 0, the same result as a density that is too low.
        Return 0
    End Function

End Class
