''' <summary>
''' Computes the load-bearing capacity of single dowel-type shear connections between timber
''' members, steel sheets and optional reinforcement or intermediate layers. It writes the result of
''' each failure mode into CurCon.BemWerte and the governing minimum into BemWerte(0).
''' get_BemessungswertScherVerbindung is the only public entry. It loads thicknesses, diameter,
''' yield moment and embedding strengths into shared fields through BerechnungsParameterZuweisen,
''' then dispatches on V_Typ and the layer flags to one routine per connection layout. Those
''' routines and the formula helpers read the shared fields instead of parameters, so R_VMHSH and
''' the timber-layer-timber routines rewrite the fields temporarily and put them back before
''' returning. The SH and SHS routines and the steel-with-layer routines pick a thick-sheet set, a
''' thin-sheet set or a linear interpolation between the two, based on tBlech relative to d.
''' </summary>
Public Class Statik_DIN1052_AnhangG
    ''' <summary>
    ''' Embedding strengths of members 1, 2 and 3 and of the reinforcement, in design or
    ''' characteristic form depending on ANAHNG_G_CHAR. A value of zero marks a member without a
    ''' strength, and the guards in this class test for it.
    ''' </summary>
    Private Shared f_h1d As Single
    Private Shared f_h2d As Single
    Private Shared f_h3d As Single
    Private Shared f_hVd As Single
    ''' <summary>
    ''' Yield moment of the fastener: M_yk or M_yd, chosen by the same flag as the strengths.
    ''' </summary>
    Private Shared M_yd As Single
    ''' <summary>
    ''' Diameter taken from VM.MainParas.d_1. Every capacity scales with it, and the steel routines
    ''' compare tBlech against it.
    ''' </summary>
    Private Shared d As Single
    ''' <summary>
    ''' BETA1 = f_h2d / f_h1d and BETA2 = f_h2d / f_h3d. Each is set to 0 when its denominator is
    ''' zero.
    ''' </summary>
    Private Shared BETA1 As Single
    Private Shared BETA2 As Single
    ''' <summary>
    ''' NUE1 and NUE2 relate the reinforcement strength f_hVd to members 1 and 3. They stay 0 unless
    ''' a reinforcement or intermediate layer is present, which drops the NUE terms from the
    ''' formulas.
    ''' </summary>
    Private Shared NUE1 As Single
    Private Shared NUE2 As Single
    ''' <summary>
    ''' Member thicknesses taken from the effective widths b_ef. Every call rewrites these shared
    ''' values, so each calculation must begin with BerechnungsParameterZuweisen.
    ''' </summary>
    Private Shared t1 As Single
    Private Shared t2 As Single
    Private Shared t3 As Single
    ''' <summary>
    ''' Steel sheet thickness. The steel routines compare it with d to choose the thick, thin or
    ''' interpolated formula set.
    ''' </summary>
    Private Shared tBlech As Single
    ''' <summary>
    ''' Thickness of the reinforcement layer. With tV = 0 every f_hVd * tV * d term and every NUE
    ''' term multiplied by tV vanishes.
    ''' </summary>
    Private Shared tV As Single

    ''' <summary>
    ''' Fills the shared parameters and stops when a required embedding strength is zero. It then
    ''' runs the formula set for V_Typ and adds the steel and adhesive checks. CurCon is ByRef, so
    ''' the caller receives BemWerte, R_ges, NW_Stahl and NW_Klebefuge. A V_Typ other than the five
    ''' listed runs no layout routine. The adhesive value f_hVd / 0.75 * tV * d is computed for
    ''' every layout; for example f_hVd 30, tV 10, d 12 gives 4800, and tV = 0 gives 0.
    ''' </summary>
    Public Shared Sub get_BemessungswertScherVerbindung(ByRef CurCon As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterScherVerbindung, _
                                                        ByVal ANAHNG_G_CHAR As Boolean)
        ' Must come first, because every layout routine below reads only the shared fields this
        ' call sets.
        Call BerechnungsParameterZuweisen(CurCon, ANAHNG_G_CHAR)
        ' Exits when member 1, for HH and HHH member 2, or for HHH member 3 has no embedding
        ' strength. No results are written then, and the formulas that divide by these values
        ' are never reached.
        If (f_h1d = 0 Or _
                ((CurCon.V_Typ = "HH" And f_h2d = 0) Or _
                ((CurCon.V_Typ = "HHH" And (f_h2d = 0 Or f_h3d = 0))))) Then Exit Sub

        'First get design values
        Select Case CurCon.V_Typ
            ' Timber-timber. Without an intermediate layer the plain formulas run; with one,
            ' StarreZwischenSchicht selects the rigid or the flexible variant.
            Case "HH"
                If Not CurCon.ZwischenSchichtVorh Then
                    Call R_VMHH(CurCon)
                Else
                    If Not CurCon.StarreZwischenSchicht Then
                        Call get_R_VMHaH_frei(CurCon)
                    Else
                        Call get_R_VMHaH_starr(CurCon)
                    End If
                End If
            ' Three timber members. This is the only case in the Select that needs BETA2 and NUE2
            ' as computed against member 3.
            Case "HHH"
                Call R_VMHHH(CurCon)
            ' Timber-steel. The same layer flags choose between the plain, flexible and rigid
            ' steel variants.
            Case "SH"
                If Not CurCon.ZwischenSchichtVorh Then
                    Call R_VMSH(CurCon)
                Else
                    If Not CurCon.StarreZwischenSchicht Then
                        Call get_R_VMSaH_frei(CurCon)
                    Else
                        Call get_R_VMSaH_starr(CurCon)
                    End If
                End If
            ' Timber-steel-timber uses the thick-sheet set for both outer members, whatever the
            ' value of tBlech.
            Case "HSH"
                Call R_VMHSH(CurCon)
            ' Steel-timber-steel. Member 1 is the only timber member its formulas use.
            Case "SHS"
                Call R_VMSHS(CurCon)
        End Select

        ' Only layouts that contain a steel sheet get the steel check, which the DIN 18800 routine
        ' computes from the sheet data and the diameter.
        If CurCon.V_Typ = "SH" Or CurCon.V_Typ = "SHS" Or CurCon.V_Typ = "HSH" Then
            CurCon.NW_Stahl = StatikDIN18800.Statik_DIN18800_T1_Abs8.get_V_lR_18800(CurCon.Stahl, CurCon.VM.MainParas.d_1)
        End If

        'get resistance of adhesive
        CurCon.NW_Klebefuge.R_d = f_hVd / 0.75 * tV * d

        'Add 'v' to the Equation to indicate the use of Strengthening Layer
        If Not CurCon.ZwischenSchichtVorh And tV > 0 Then
            ' Index 0 is left out, so the governing entry keeps its label. This runs only for a
            ' reinforcement without an intermediate layer; the layer variants with their TVH
            ' labels are excluded by the condition.
            For i = 1 To UBound(CurCon.BemWerte)
                CurCon.BemWerte(i).Gleichung = CurCon.BemWerte(i).Gleichung & "v"
            Next
        End If
    End Sub

    ''' <summary>
    ''' Copies geometry into the shared fields and has the embedding strength computed for each of
    ''' the four members. It then turns the strengths into the values the formulas use and derives
    ''' the ratios. All four members are processed for every layout; the zero guards catch members
    ''' that have no strength.
    ''' </summary>
    Private Shared Sub BerechnungsParameterZuweisen(ByRef CurCon As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterScherVerbindung, _
                                                    ByVal ANAHNG_G_CHAR As Boolean)
        t1 = CurCon.Holz1.b_ef        'Holzdicke
        t2 = CurCon.Holz2.b_ef        'Holzdicke
        t3 = CurCon.Holz3.b_ef        'Holzdicke
        tV = CurCon.Verstaerkung.t    'Holzdicke
        tBlech = CurCon.Stahl.t       'Blechdicke
        d = CurCon.VM.MainParas.d_1
        ' Each call passes one member, and the lines after the four calls read
        ' MatProp.Lockleibung.f_hALFAk from those same members, so the four calls must run before
        ' the conversion.
        Call Statik_DIN1052_Abs12.get_f_hAlfak(CurCon.VM.VM_Grp, _
                                               CurCon.VM.MainParas.VM_ID, _
                                               CurCon.VM.MainParas.d_1, _
                                               CurCon.VM.Vorgebohrt, _
                                               CurCon.Holz1)
        Call Statik_DIN1052_Abs12.get_f_hAlfak(CurCon.VM.VM_Grp, _
                                               CurCon.VM.MainParas.VM_ID, _
                                               CurCon.VM.MainParas.d_1, _
                                               CurCon.VM.Vorgebohrt, _
                                               CurCon.Holz2)
        Call Statik_DIN1052_Abs12.get_f_hAlfak(CurCon.VM.VM_Grp, _
                                               CurCon.VM.MainParas.VM_ID, _
                                               CurCon.VM.MainParas.d_1, _
                                               CurCon.VM.Vorgebohrt, _
                                               CurCon.Holz3)
        Call Statik_DIN1052_Abs12.get_f_hAlfak(CurCon.VM.VM_Grp, _
                                               CurCon.VM.MainParas.VM_ID, _
                                               CurCon.VM.MainParas.d_1, _
                                               CurCon.VM.Vorgebohrt, _
                                               CurCon.Verstaerkung)

        ' With the flag set, characteristic values go unchanged into the *d fields, so all later
        ' formulas work on characteristic values without any other change.
        If ANAHNG_G_CHAR Then
            M_yd = CurCon.VM.MainParas.M_yk
            f_h1d = CurCon.Holz1.MatProp.Lockleibung.f_hALFAk
            f_h2d = CurCon.Holz2.MatProp.Lockleibung.f_hALFAk
            f_h3d = CurCon.Holz3.MatProp.Lockleibung.f_hALFAk
            f_hVd = CurCon.Verstaerkung.MatProp.Lockleibung.f_hALFAk
        Else
            M_yd = CurCon.VM.MainParas.M_yd
            ' A zero strength stays zero so the guards still see the member as absent. Otherwise
            ' design = k_mod * f_hk / GAMMA_M; for example k_mod 0.8, f_hk 30 and GAMMA_M 1.3 give
            ' about 18.46.
            If CurCon.Holz1.MatProp.Lockleibung.f_hALFAk = 0 Then
                f_h1d = 0
            Else
                f_h1d = CurCon.Holz1.MatProp.k_mod * CurCon.Holz1.MatProp.Lockleibung.f_hALFAk / CurCon.Holz1.MatProp.charWerte.GAMMA_M
            End If
            If CurCon.Holz2.MatProp.Lockleibung.f_hALFAk = 0 Then
                f_h2d = 0
            Else
                f_h2d = CurCon.Holz2.MatProp.k_mod * CurCon.Holz2.MatProp.Lockleibung.f_hALFAk / CurCon.Holz2.MatProp.charWerte.GAMMA_M
            End If
            If CurCon.Holz3.MatProp.Lockleibung.f_hALFAk = 0 Then
                f_h3d = 0
            Else
                f_h3d = CurCon.Holz3.MatProp.k_mod * CurCon.Holz3.MatProp.Lockleibung.f_hALFAk / CurCon.Holz3.MatProp.charWerte.GAMMA_M
            End If
            'Verstärkung
            If CurCon.Verstaerkung.MatProp.Lockleibung.f_hALFAk = 0 Then
                f_hVd = 0
            Else
                f_hVd = CurCon.Verstaerkung.MatProp.k_mod * CurCon.Verstaerkung.MatProp.Lockleibung.f_hALFAk / CurCon.Verstaerkung.MatProp.charWerte.GAMMA_M
            End If
        End If

        ' Without a member-1 strength no ratio can be formed. The entry routine stops right after
        ' this call in that case, so BETA2 and NUE2 are not needed.
        If f_h1d = 0 Then
            BETA1 = 0
            NUE1 = 0
            Exit Sub
        End If
        ' Example: f_h1d 20 and f_h2d 30 give BETA1 = 1.5.
        BETA1 = f_h2d / f_h1d
        If CurCon.VerstaerkungVorh Or CurCon.ZwischenSchichtVorh Then
            NUE1 = f_hVd / f_h1d
        Else
            NUE1 = 0
        End If
        ' When member 3 has no strength, its ratios are set to 0. Only R_VMHHH and R_VMHSH read
        ' BETA2 or NUE2.
        If f_h3d = 0 Then
            BETA2 = 0
            NUE2 = 0
            Exit Sub
        End If
        BETA2 = f_h2d / f_h3d
        If CurCon.VerstaerkungVorh Or CurCon.ZwischenSchichtVorh Then
            NUE2 = f_hVd / f_h3d
        Else
            NUE2 = 0
        End If
    End Sub

    ''' <summary>
    ''' Six failure modes for two timber members. Each mode adds the reinforcement term f_hVd * tV *
    ''' d, and index 0 of the resized array is kept for the governing result.
    ''' </summary>
    Private Shared Sub R_VMHH(ByRef CurCon As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterScherVerbindung)
        'Anhang G - Holz-Holz ohne Zwischenschicht, siehe
        '      - DIN 1052:2004-08 Bild G.1b) Fall 2
        '      - DIN 1052:2008-12 Zwischenstück, Bild G.4, Fälle (1) und (2)
        ReDim CurCon.BemWerte(6)

        ' Embedding of member 1 alone. Example with tV = 0: f_h1d 20, t1 40, d 12 gives 9600.
        CurCon.BemWerte(1).R_d = f_h1d * t1 * d + f_hVd * tV * d
        ' The gamma_M values 1.3, 1.2 and 1.1 stay attached to their modes; get_MinBemWert does
        ' not copy them into the governing result.
        CurCon.BemWerte(1).gamma_M = 1.3
        ' The current timber norm picks the label: G-numbers for the norm tested here, 8.x numbers
        ' otherwise. The same test controls the 1.05 and 1.15 scale factors further down.
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            CurCon.BemWerte(1).Gleichung = "G1"
        Else
            CurCon.BemWerte(1).Gleichung = "8.3-a"
        End If
        ' With dR_EC5 False, get_MinBemWert adds no rope-effect share to this mode.
        CurCon.BemWerte(1).dR_EC5 = False

        ' Embedding of member 2 alone, with the same reinforcement term.
        CurCon.BemWerte(2).R_d = f_h2d * t2 * d + f_hVd * tV * d
        CurCon.BemWerte(2).gamma_M = 1.3
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            CurCon.BemWerte(2).Gleichung = "G2"
        Else
            CurCon.BemWerte(2).Gleichung = "8.3-b"
        End If
        CurCon.BemWerte(2).dR_EC5 = False

        ' The radicand is tested first, because Math.Sqrt of a negative number returns NaN. The
        ' mode gets 0 instead, and get_MinBemWert never takes a zero as the minimum.
        If BETA1 * (1 - 4 * NUE1 * (tV / t1) ^ 2) + 2 * BETA1 ^ 2 * (1 + t2 / t1 + (t2 / t1) ^ 2 + 4 * (tV / t1) + 8 * (tV / t1) ^ 2 + 4 * (tV / t1) * (t2 / t1) - 2 * NUE1 * (tV / t1) ^ 2) + _
           BETA1 ^ 3 * (t2 / t1) ^ 2 - BETA1 * (1 + 4 * (tV / t1) + t2 / t1) < 0 Then
            CurCon.BemWerte(3).R_d = 0
        Else
            ' With tV = 0, BETA1 = 1 and t1 = t2, the radicand is 1 + 6 + 1 = 8. The result is
            ' f_h1d * t1 * d / 2 * (sqrt(8) - 2), about 0.414 * 9600 = 3976 for the example
            ' numbers.
            CurCon.BemWerte(3).R_d = f_h1d * t1 * d / (1 + BETA1) * (Math.Sqrt(BETA1 * (1 - 4 * NUE1 * (tV / t1) ^ 2) + 2 * BETA1 ^ 2 * (1 + t2 / t1 + (t2 / t1) ^ 2 + 4 * (tV / t1) + 8 * (tV / t1) ^ 2 + 4 * (tV / t1) * (t2 / t1) - 2 * NUE1 * (tV / t1) ^ 2) + _
                                                                         BETA1 ^ 3 * (t2 / t1) ^ 2) - BETA1 * (1 + 4 * (tV / t1) + t2 / t1)) + _
                                f_hVd * tV * d
        End If
        CurCon.BemWerte(3).gamma_M = 1.3
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            CurCon.BemWerte(3).Gleichung = "G3"
        Else
            CurCon.BemWerte(3).Gleichung = "8.3-c"
        End If
        ' Modes 3 to 6 are flagged, so under norms other than the tested one get_MinBemWert adds
        ' the rope-effect share to them.
        CurCon.BemWerte(3).dR_EC5 = True

        ' First mode to use M_yd. The term M_yd / (f_h1d * d * t1²) grows as member 1 gets
        ' thinner.
        If 2 * BETA1 * (1 + BETA1) + tV * (tV / t1 ^ 2 * (16 * BETA1 ^ 2 - 4 * BETA1 ^ 2 * NUE1 - 8 * BETA1 * NUE1) + 8 * BETA1 ^ 2 / t1) + 4 * BETA1 * (2 + BETA1) * M_yd / (f_h1d * d * t1 ^ 2) < 0 Then
            CurCon.BemWerte(4).R_d = 0
        Else
            CurCon.BemWerte(4).R_d = f_h1d * t1 * d / (2 + BETA1) * (Math.Sqrt(2 * BETA1 * (1 + BETA1) + tV * (tV / t1 ^ 2 * (16 * BETA1 ^ 2 - 4 * BETA1 ^ 2 * NUE1 - 8 * BETA1 * NUE1) + 8 * BETA1 ^ 2 / t1) + 4 * BETA1 * (2 + BETA1) * M_yd / (f_h1d * d * t1 ^ 2)) - _
                                                                         (BETA1 + tV * 4 * BETA1 / t1)) + _
                                f_hVd * tV * d
        End If
        ' The scale factor is applied after the zero guard, so a mode set to 0 stays 0.
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
            CurCon.BemWerte(4).R_d = 1.05 * CurCon.BemWerte(4).R_d ' DIN 20000-1
        End If
        CurCon.BemWerte(4).gamma_M = 1.2
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            CurCon.BemWerte(4).Gleichung = "G4"
        Else
            CurCon.BemWerte(4).Gleichung = "8.3-d"
        End If
        CurCon.BemWerte(4).dR_EC5 = True

        ' Mirrors mode 4 with member 2's thickness t2, but still uses f_h1d, BETA1 and NUE1.
        If 2 * BETA1 ^ 2 * (1 + BETA1) + tV * (8 * BETA1 ^ 2 / t2 * (1 + 2 * tV / t2)) - tV ^ 2 * NUE1 * (4 * BETA1 ^ 2 / t2 ^ 2 * (1 + 2 * BETA1)) + _
           4 * BETA1 * (1 + 2 * BETA1) * M_yd / (f_h1d * d * t2 ^ 2) < 0 Then
            CurCon.BemWerte(5).R_d = 0
        Else
            CurCon.BemWerte(5).R_d = f_h1d * t2 * d / (1 + 2 * BETA1) * (Math.Sqrt(2 * BETA1 ^ 2 * (1 + BETA1) + tV * (8 * BETA1 ^ 2 / t2 * (1 + 2 * tV / t2)) - tV ^ 2 * NUE1 * (4 * BETA1 ^ 2 / t2 ^ 2 * (1 + 2 * BETA1)) + _
                                                                               4 * BETA1 * (1 + 2 * BETA1) * M_yd / (f_h1d * d * t2 ^ 2)) - _
                                                                         (BETA1 + tV * 4 * BETA1 / t2)) + _
                                    f_hVd * tV * d
        End If
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
            CurCon.BemWerte(5).R_d = 1.05 * CurCon.BemWerte(5).R_d ' DIN 20000-1
        End If
        CurCon.BemWerte(5).gamma_M = 1.2
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            CurCon.BemWerte(5).Gleichung = "G5"
        Else
            CurCon.BemWerte(5).Gleichung = "8.3-e"
        End If
        CurCon.BemWerte(5).dR_EC5 = True

        ' Apart from tV, this mode does not depend on any thickness. With tV = 0, BETA1 = 1, M_yd
        ' 60000, f_h1d 20 and d 12 it gives sqrt(1) * sqrt(2 * 60000 * 20 * 12), about 5367.
        If tV ^ 2 * 2 * BETA1 * f_h1d ^ 2 * d ^ 2 / (1 + BETA1) - tV ^ 2 * NUE1 * f_h1d ^ 2 * d ^ 2 + 2 * M_yd * f_h1d * d < 0 Then
            CurCon.BemWerte(6).R_d = 0
        Else
            CurCon.BemWerte(6).R_d = Math.Sqrt(2 * BETA1 / (1 + BETA1)) * _
                                     Math.Sqrt(tV ^ 2 * 2 * BETA1 * f_h1d ^ 2 * d ^ 2 / (1 + BETA1) - tV ^ 2 * NUE1 * f_h1d ^ 2 * d ^ 2 + 2 * M_yd * f_h1d * d) - _
                                     tV * 2 * BETA1 * f_h1d * d / (1 + BETA1) + _
                                     f_hVd * tV * d
        End If
        ' This mode is scaled by 1.15 instead of 1.05 under the other norm.
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
            CurCon.BemWerte(6).R_d = 1.15 * CurCon.BemWerte(6).R_d ' DIN 20000-1
        End If
        CurCon.BemWerte(6).gamma_M = 1.1
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            CurCon.BemWerte(6).Gleichung = "G6"
        Else
            CurCon.BemWerte(6).Gleichung = "8.3-f"
        End If
        CurCon.BemWerte(6).dR_EC5 = True

        ' Rausfinden, welches die MinBemwerte sind und die zurückgeben
        CurCon.BemWerte(0) = get_MinBemWert(CurCon.BemWerte, _
                                            CurCon.R_ges.R_d, _
                                            CurCon.FaktorRopeEffect, _
                                            CurCon.R_axd, _
                                            1, _
                                            6)
    End Sub

    ''' <summary>
    ''' Four modes for three timber members; member 2 is compared with both others through BETA1 and
    ''' BETA2. Modes 3 and 4 add a member-1 part (BETA1, NUE1) and a member-3 part (BETA2, NUE2),
    ''' and each part carries its own reinforcement term.
    ''' </summary>
    Private Shared Sub R_VMHHH(ByRef CurCon As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterScherVerbindung)
        'Anhang G - Holz-Holz-Holz ohne Zwischenschicht, siehe
        '      - DIN 1052:2004-08 Bild G.3b) Fall 2
        '      - DIN 1052:2008-12 Zwischenstück, Bild G.6, Fälle (1) und (2)
        ReDim CurCon.BemWerte(4)

        ' Example with tV = 0: f_h1d 20, t1 40, f_h3d 20, t3 40, d 12 gives 9600 + 9600 = 19200.
        CurCon.BemWerte(1).R_d = f_h1d * t1 * d + f_h3d * t3 * d + 2 * f_hVd * tV * d
        CurCon.BemWerte(1).gamma_M = 1.3
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            CurCon.BemWerte(1).Gleichung = "G7"
        Else
            CurCon.BemWerte(1).Gleichung = "8.7-g"
        End If
        CurCon.BemWerte(1).dR_EC5 = False

        ' f_h1d * BETA1 equals f_h2d because BETA1 = f_h2d / f_h1d, so this is the embedding of
        ' member 2 over t2.
        CurCon.BemWerte(2).R_d = f_h1d * t2 * d * BETA1 + f_hVd * tV * d
        CurCon.BemWerte(2).gamma_M = 1.3
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            CurCon.BemWerte(2).Gleichung = "G8"
        Else
            CurCon.BemWerte(2).Gleichung = "8.7-h"
        End If
        CurCon.BemWerte(2).dR_EC5 = False

        ' The guard is the member-1 radicand of R_VMHH mode 4. The Else branch adds that member-1
        ' expression to the same expression built from t3, f_h3d, BETA2 and NUE2.
        If 2 * BETA1 * (1 + BETA1) + tV * (tV / t1 ^ 2 * (16 * BETA1 ^ 2 - 4 * BETA1 ^ 2 * NUE1 - 8 * BETA1 * NUE1) + 8 * BETA1 ^ 2 / t1) + 4 * BETA1 * (2 + BETA1) * M_yd / (f_h1d * d * t1 ^ 2) < 0 Then
            CurCon.BemWerte(3).R_d = 0
        Else
            CurCon.BemWerte(3).R_d = f_h1d * t1 * d / (2 + BETA1) * _
                                     (Math.Sqrt(2 * BETA1 * (1 + BETA1) + tV * (tV / t1 ^ 2 * (16 * BETA1 ^ 2 - 4 * BETA1 ^ 2 * NUE1 - 8 * BETA1 * NUE1) + 8 * BETA1 ^ 2 / t1) + 4 * BETA1 * (2 + BETA1) * M_yd / (f_h1d * d * t1 ^ 2)) - _
                                      (BETA1 + tV * 4 * BETA1 / t1)) + _
                                     f_hVd * tV * d + _
                                     f_h3d * t3 * d / (2 + BETA2) * _
                                     (Math.Sqrt(2 * BETA2 * (1 + BETA2) + tV * (tV / t3 ^ 2 * (16 * BETA2 ^ 2 - 4 * BETA2 ^ 2 * NUE2 - 8 * BETA2 * NUE2) + 8 * BETA2 ^ 2 / t3) + 4 * BETA2 * (2 + BETA2) * M_yd / (f_h3d * d * t3 ^ 2)) - _
                                      (BETA2 + tV * 4 * BETA2 / t3)) + _
                                     f_hVd * tV * d
        End If
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
            CurCon.BemWerte(3).R_d = 1.05 * CurCon.BemWerte(3).R_d ' DIN 20000-1
        End If
        CurCon.BemWerte(3).gamma_M = 1.2
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            CurCon.BemWerte(3).Gleichung = "G9"
        Else
            CurCon.BemWerte(3).Gleichung = "8.7-j"
        End If
        CurCon.BemWerte(3).dR_EC5 = True

        ' The sum of the thickness-independent mode-6 expression of R_VMHH, taken once for each
        ' side member.
        If tV ^ 2 * 2 * BETA1 * f_h1d ^ 2 * d ^ 2 / (1 + BETA1) - tV ^ 2 * NUE1 * f_h1d ^ 2 * d ^ 2 + 2 * M_yd * f_h1d * d < 0 Then
            CurCon.BemWerte(4).R_d = 0
        Else
            CurCon.BemWerte(4).R_d = Math.Sqrt(2 * BETA1 / (1 + BETA1)) * _
                                     Math.Sqrt(tV ^ 2 * 2 * BETA1 * f_h1d ^ 2 * d ^ 2 / (1 + BETA1) - tV ^ 2 * NUE1 * f_h1d ^ 2 * d ^ 2 + 2 * M_yd * f_h1d * d) - _
                                     tV * 2 * BETA1 * f_h1d * d / (1 + BETA1) + _
                                     f_hVd * tV * d + _
                                     Math.Sqrt(2 * BETA2 / (1 + BETA2)) * _
                                     Math.Sqrt(tV ^ 2 * 2 * BETA2 * f_h3d ^ 2 * d ^ 2 / (1 + BETA2) - tV ^ 2 * NUE2 * f_h3d ^ 2 * d ^ 2 + 2 * M_yd * f_h3d * d) - _
                                     tV * 2 * BETA2 * f_h3d * d / (1 + BETA2) + _
                                     f_hVd * tV * d
        End If
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
            CurCon.BemWerte(4).R_d = 1.15 * CurCon.BemWerte(4).R_d ' DIN 20000-1
        End If
        CurCon.BemWerte(4).gamma_M = 1.1
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            CurCon.BemWerte(4).Gleichung = "G10"
        Else
            CurCon.BemWerte(4).Gleichung = "8.7-k"
        End If
        CurCon.BemWerte(4).dR_EC5 = True

        ' Rausfinden, welches der MinBemwerte ist und die zurückgeben
        CurCon.BemWerte(0) = get_MinBemWert(CurCon.BemWerte, _
                                            CurCon.R_ges.R_d, _
                                            CurCon.FaktorRopeEffect, _
                                            CurCon.R_axd, _
                                            1, _
                                            4)
    End Sub

    ''' <summary>
    ''' Timber-steel single shear. The formula set comes from the sheet thickness relative to the
    ''' diameter.
    ''' </summary>
    Private Shared Sub R_VMSH(ByRef CurCon As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterScherVerbindung)
        'Anhang G - Holz-Stahl mit einschnittigem Anschluss
        '	  - siehe DIN 1052:2004-08 Bild G.2 Fall 2
        '	  - and DIN 1052:2008-12 Tabelle G.1
        If tBlech >= d Or (tBlech >= 0.2 And CurCon.VM.VM_Grp = 4 And _
           CurCon.VM.MainParas.TFKSchaft = "3" And d <= 2 * tBlech) Then
            ' Thick sheet: tBlech >= d, or fastener group 4 with TFKSchaft "3" where tBlech >= 0.2
            ' and d <= 2 * tBlech.
            ReDim CurCon.BemWerte(3)
            Call get_R_VMSH_V5(CurCon.BemWerte)
            CurCon.BemWerte(0) = get_MinBemWert(CurCon.BemWerte, _
                                                CurCon.R_ges.R_d, _
                                                CurCon.FaktorRopeEffect, _
                                                CurCon.R_axd, _
                                                1, _
                                                3)
        ElseIf tBlech <= 0.5 * d Then
            ' Thin sheet: tBlech <= 0.5 * d.
            ReDim CurCon.BemWerte(2)
            Call get_R_VMSH_V4(CurCon.BemWerte)
            CurCon.BemWerte(0) = get_MinBemWert(CurCon.BemWerte, _
                                                CurCon.R_ges.R_d, _
                                                CurCon.FaktorRopeEffect, _
                                                CurCon.R_axd, _
                                                1, _
                                                2)
        Else
            ' Between thin and thick, both sets are evaluated. The thick results first fill slots
            ' 1 to 3 and are then moved to 3 to 5 from the top down, so slot 3 is copied to 5
            ' before it is overwritten.
            ReDim CurCon.BemWerte(5)
            Call get_R_VMSH_V5(CurCon.BemWerte)
            CurCon.BemWerte(5) = CurCon.BemWerte(3)
            CurCon.BemWerte(4) = CurCon.BemWerte(2)
            CurCon.BemWerte(3) = CurCon.BemWerte(1)
            ' Minimum of the thick set over slots 3 to 5.
            Dim Fall5 As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikErgebnisTragfaehigkeit = get_MinBemWert(CurCon.BemWerte, _
                                                                                                                               CurCon.R_ges.R_d, _
                                                                                                                               CurCon.FaktorRopeEffect, _
                                                                                                                               CurCon.R_axd, _
                                                                                                                               3, _
                                                                                                                               5)
            ' The thin set then overwrites slots 1 and 2 only. The thick copy in slot 3 is not
            ' part of the second minimum, which covers slots 1 to 2.
            Call get_R_VMSH_V4(CurCon.BemWerte)
            Dim Fall4 As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikErgebnisTragfaehigkeit = get_MinBemWert(CurCon.BemWerte, _
                                                                                                                               CurCon.R_ges.R_d, _
                                                                                                                               CurCon.FaktorRopeEffect, _
                                                                                                                               CurCon.R_axd, _
                                                                                                                               1, _
                                                                                                                               2)
            ' Linear in tBlech, from the thin minimum at 0.5 * d to the thick minimum at d.
            ' Example: d 12, tBlech 9, Fall4 3000 and Fall5 5000 give 3000 + 3 / 6 * 2000 = 4000.
            CurCon.BemWerte(0).R_d = Fall4.R_d + (tBlech - 0.5 * d) / (0.5 * d) * (Fall5.R_d - Fall4.R_d)
            CurCon.BemWerte(0).gamma_M = Fall4.gamma_M
            ' "(3)" marks the interpolated result; thin-sheet entries carry "(1)" and thick-sheet
            ' entries "(2)".
            CurCon.BemWerte(0).Zusatz = "(3)"
        End If

    End Sub
    ''' <summary>
    ''' Thin-sheet single-shear set. It writes two modes into slots 1 and 2 of the array passed and
    ''' reads everything else from the shared fields.
    ''' </summary>
    Private Shared Sub get_R_VMSH_V4(ByRef BemWerte() As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikErgebnisTragfaehigkeit)
        'Anhang G - Holz-Stahl
        '    - siehe DIN 1052:2008-12 Bild G.2 (3) Standartfall
        '    - siehe DIN 1052:2004-08 Bild G.2 Fall 1 )

        If 2 + tV ^ 2 * (2 - NUE1) * 2 / t1 ^ 2 + tV * 4 / t1 < 0 Then
            BemWerte(1).R_d = 0
        Else
            ' With tV = 0 this is (sqrt(2) - 1) * f_h1d * t1 * d, about 3976 for f_h1d 20, t1 40,
            ' d 12.
            BemWerte(1).R_d = (Math.Sqrt(2 + tV ^ 2 * (2 - NUE1) * 2 / t1 ^ 2 + tV * 4 / t1) - _
                               (1 + 2 * tV / t1)) * _
                              f_h1d * t1 * d + _
                              f_hVd * tV * d
        End If
        ' The factor 0.4 / (sqrt(2) - 1), about 0.966, turns the tV = 0 value into exactly 0.4 *
        ' f_h1d * t1 * d under the other norm.
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
            BemWerte(1).R_d = 0.4 / (Math.Sqrt(2) - 1) * BemWerte(1).R_d
        End If
        BemWerte(1).gamma_M = 1.3
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            BemWerte(1).Gleichung = "G11"
        Else
            BemWerte(1).Gleichung = "8.9-a"
        End If
        ' Tags this entry as belonging to the thin-sheet set.
        BemWerte(1).Zusatz = "(1)"
        BemWerte(1).dR_EC5 = False

        ' With tV = 0 the result is sqrt(2 * M_yd * f_h1d * d), about 5367 for M_yd 60000, f_h1d
        ' 20, d 12. The last term adds tV * d times the difference f_hVd - f_h1d.
        If tV ^ 2 * (1 - NUE1) * f_h1d ^ 2 * d ^ 2 + 2 * M_yd * f_h1d * d < 0 Then
            BemWerte(2).R_d = 0
        Else
            BemWerte(2).R_d = Math.Sqrt(tV ^ 2 * (1 - NUE1) * f_h1d ^ 2 * d ^ 2 + 2 * M_yd * f_h1d * d) + _
                              tV * d * (f_hVd - f_h1d)
        End If
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
            BemWerte(2).R_d = 1.15 * BemWerte(2).R_d ' DIN 20000-1
        End If
        BemWerte(2).gamma_M = 1.1
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            BemWerte(2).Gleichung = "G12"
        Else
            BemWerte(2).Gleichung = "8.9-b"
        End If
        BemWerte(2).Zusatz = "(1)"
        BemWerte(2).dR_EC5 = True

    End Sub
    ''' <summary>
    ''' Thick-sheet single-shear set with three modes in slots 1 to 3. R_VMHSH also uses it for each
    ''' outer member, which works because it reads member data only through t1, f_h1d and NUE1.
    ''' </summary>
    Private Shared Sub get_R_VMSH_V5(ByRef BemWerte() As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikErgebnisTragfaehigkeit)
        'Anhang G - Holz-Stahl
        '    - siehe DIN 1052:2008-12 Bild G.2 (2) 
        '    - siehe DIN 1052:2004-08 Bild G.2 Fall 2 )

        BemWerte(1).R_d = f_h1d * t1 * d + _
                          f_hVd * tV * d
        BemWerte(1).gamma_M = 1.3
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            BemWerte(1).Gleichung = "G13"
        Else
            BemWerte(1).Gleichung = "8.10-e"
        End If
        BemWerte(1).Zusatz = "(2)"
        BemWerte(1).dR_EC5 = False

        ' Adds 4 * M_yd / (f_h1d * d * t1²) to the thin-sheet radicand. Unlike the thin-sheet
        ' modes and mode 3 here, this mode has no norm scale factor.
        If 2 + tV ^ 2 * (2 - NUE1) * 2 / t1 ^ 2 + tV * 4 / t1 + 4 * M_yd / (f_h1d * d * t1 ^ 2) < 0 Then
            BemWerte(2).R_d = 0
        Else
            BemWerte(2).R_d = f_h1d * t1 * d * _
                              (Math.Sqrt(2 + tV ^ 2 * (2 - NUE1) * 2 / t1 ^ 2 + tV * 4 / t1 + 4 * M_yd / (f_h1d * d * t1 ^ 2)) - _
                               (1 + tV * 2 / t1)) + _
                              f_hVd * tV * d
        End If
        BemWerte(2).gamma_M = 1.2
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            BemWerte(2).Gleichung = "G14"
        Else
            BemWerte(2).Gleichung = "8.10-c"
        End If
        BemWerte(2).Zusatz = "(2)"
        BemWerte(2).dR_EC5 = True

        ' Uses 4 * M_yd where thin-sheet mode 2 uses 2 * M_yd. With tV = 0, the example numbers
        ' give sqrt(4 * 60000 * 20 * 12), about 7589.
        If tV ^ 2 * (1 - NUE1) * f_h1d ^ 2 * d ^ 2 + 4 * M_yd * f_h1d * d < 0 Then
            BemWerte(3).R_d = 0
        Else
            BemWerte(3).R_d = Math.Sqrt(tV ^ 2 * (1 - NUE1) * f_h1d ^ 2 * d ^ 2 + 4 * M_yd * f_h1d * d) + _
                              tV * d * (f_hVd - f_h1d)
        End If
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
            BemWerte(3).R_d = 1.15 * BemWerte(3).R_d ' DIN 20000-1
        End If
        BemWerte(3).gamma_M = 1.1
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            BemWerte(3).Gleichung = "G15"
        Else
            BemWerte(3).Gleichung = "8.10-d"
        End If
        BemWerte(3).Zusatz = "(2)"
        BemWerte(3).dR_EC5 = True

    End Sub

    ''' <summary>
    ''' Timber-steel-timber. The thick-sheet set is evaluated once with member 1 and once with
    ''' member 3 placed in the member-1 fields, and the two results are added mode by mode.
    ''' </summary>
    Private Shared Sub R_VMHSH(ByRef CurCon As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterScherVerbindung)
        'Anhang G - Holz-Stahl-Holz
        Dim i As Integer
        ' Backups of the member-1 fields, so the shared state returns to what
        ' BerechnungsParameterZuweisen set once the second run is done.
        Dim t1Holz1Backup, f_h1dHolz1Backup, BETA1Holz1Backup, NUE1Holz1Backup As Single
        ' Index 0 is unused, so slots 1 to 3 line up with the mode slots of BemWerte.
        Dim R_VMSH_Holz1(3) As Single

        ' t1 - Holzdicke, f_h1d, BETA1, NUE1 für Holz1 einsetzen

        t1Holz1Backup = t1
        f_h1dHolz1Backup = f_h1d
        BETA1Holz1Backup = BETA1
        NUE1Holz1Backup = NUE1

        ReDim CurCon.BemWerte(3)
        Call get_R_VMSH_V5(CurCon.BemWerte)
        For i = 1 To 3
            R_VMSH_Holz1(i) = CurCon.BemWerte(i).R_d
        Next

        ' t1 - Holzdicke, f_h1d, BETA1, NUE1 für Holz3 einsetzen

        t1 = t3
        ' BETA2 and NUE2 were computed against f_h3d, so they fit in place of BETA1 and NUE1 for
        ' member 3.
        f_h1d = f_h3d
        BETA1 = BETA2
        NUE1 = NUE2

        ' The second run overwrites slots 1 to 3, and the loop then adds member 1's stored
        ' results. Example, mode 1 with tV = 0 and equal members: 9600 + 9600 = 19200.
        Call get_R_VMSH_V5(CurCon.BemWerte)
        For i = 1 To 3
            CurCon.BemWerte(i).R_d = CurCon.BemWerte(i).R_d + R_VMSH_Holz1(i)
        Next

        ' originale Werte wiederherstellen
        t1 = t1Holz1Backup
        f_h1d = f_h1dHolz1Backup
        BETA1 = BETA1Holz1Backup
        NUE1 = NUE1Holz1Backup

        CurCon.BemWerte(0) = get_MinBemWert(CurCon.BemWerte, _
                                            CurCon.R_ges.R_d, _
                                            CurCon.FaktorRopeEffect, _
                                            CurCon.R_axd, _
                                            1, _
                                            3)

    End Sub

    ''' <summary>
    ''' Steel-timber-steel with the same thickness split as R_VMSH. V8 is the thick set, V7 the thin
    ''' set, and member 1 is the timber member.
    ''' </summary>
    Private Shared Sub R_VMSHS(ByRef CurCon As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterScherVerbindung)
        'Anhang G - Stahl-Holz-Stahl
        ' siehe DIN 1052:2008-12 G.2 Zwischenstück
        ' siehe DIN 1052:2004-08 G.3.2  untere Fälle 
        If tBlech >= d Or (tBlech >= 0.2 And CurCon.VM.VM_Grp = 4 And _
           CurCon.VM.MainParas.TFKSchaft = "3" And d <= 2 * tBlech) Then
            ' Thick sheet. The condition matches the one in R_VMSH.
            ReDim CurCon.BemWerte(2)
            Call get_R_VMSHS_V8(CurCon.BemWerte)
            CurCon.BemWerte(0) = get_MinBemWert(CurCon.BemWerte, _
                                                CurCon.R_ges.R_d, _
                                                CurCon.FaktorRopeEffect, _
                                                CurCon.R_axd, _
                                                1, _
                                                2)
        ElseIf tBlech <= 0.5 * d Then
            ReDim CurCon.BemWerte(2)
            Call get_R_VMSHS_V7(CurCon.BemWerte)
            CurCon.BemWerte(0) = get_MinBemWert(CurCon.BemWerte, _
                                                CurCon.R_ges.R_d, _
                                                CurCon.FaktorRopeEffect, _
                                                CurCon.R_axd, _
                                                1, _
                                                2)
        Else
            ' Interpolated case: the thick results are copied from slots 1 and 2 to 3 and 4 before
            ' V7 overwrites slots 1 and 2.
            ReDim CurCon.BemWerte(4)
            Call get_R_VMSHS_V8(CurCon.BemWerte)
            CurCon.BemWerte(3) = CurCon.BemWerte(1)
            CurCon.BemWerte(4) = CurCon.BemWerte(2)
            Dim Fall4 As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikErgebnisTragfaehigkeit = get_MinBemWert(CurCon.BemWerte, _
                                                                                                                               CurCon.R_ges.R_d, _
                                                                                                                               CurCon.FaktorRopeEffect, _
                                                                                                                               CurCon.R_axd, _
                                                                                                                               3, _
                                                                                                                               4)
            Call get_R_VMSHS_V7(CurCon.BemWerte)
            Dim Fall3 As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikErgebnisTragfaehigkeit = get_MinBemWert(CurCon.BemWerte, _
                                                                                                                               CurCon.R_ges.R_d, _
                                                                                                                               CurCon.FaktorRopeEffect, _
                                                                                                                               CurCon.R_axd, _
                                                                                                                               1, _
                                                                                                                               2)
            ' Example: d 12 and tBlech 7.5 give (7.5 - 6) / 6 = 0.25, so the result lies a quarter
            ' of the way from Fall3 to Fall4.
            CurCon.BemWerte(0).R_d = Fall3.R_d + (tBlech - 0.5 * d) / (0.5 * d) * (Fall4.R_d - Fall3.R_d)
            CurCon.BemWerte(0).gamma_M = Fall3.gamma_M
            CurCon.BemWerte(0).Zusatz = "(3)"
        End If

    End Sub

    ''' <summary>
    ''' Thin-sheet double-shear set with two modes. Mode 1 expands to f_h1d * t1 * d + 2 * f_hVd *
    ''' tV * d.
    ''' </summary>
    Private Shared Sub get_R_VMSHS_V7(ByRef BemWerte() As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikErgebnisTragfaehigkeit)
        'Anhang G - Stahl-Holz-Stahl
        '    - siehe DIN 1052:2008-12 Bild G.2 (2) 
        '    - siehe DIN 1052:2004-08 Bild G.2 Fall 2 )

        BemWerte(1).R_d = 2 * (0.5 * f_h1d * t1 * d + f_hVd * tV * d)
        BemWerte(1).gamma_M = 1.3
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            BemWerte(1).Gleichung = "G19"
        Else
            BemWerte(1).Gleichung = "8.12-j"
        End If
        BemWerte(1).Zusatz = "(1)"
        BemWerte(1).dR_EC5 = False

        ' The radicand equals tV² * (1 - f_hVd / f_h1d) * f_h1d² * d² + 2 * M_yd * f_h1d * d. It
        ' writes the strength ratio out in full, so it does not use NUE1.
        If tV ^ 2 * (f_h1d ^ 2 * d ^ 2 - f_hVd * d ^ 2 * f_h1d) + 2 * M_yd * f_h1d * d < 0 Then
            BemWerte(2).R_d = 0
        Else
            BemWerte(2).R_d = Math.Sqrt(tV ^ 2 * (f_h1d ^ 2 * d ^ 2 - f_hVd * d ^ 2 * f_h1d) + 2 * M_yd * f_h1d * d) + _
                              tV * d * (f_hVd - f_h1d)
        End If
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
            BemWerte(2).R_d = 1.15 * BemWerte(2).R_d ' DIN 20000-1
        End If
        BemWerte(2).gamma_M = 1.1
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            BemWerte(2).Gleichung = "G20"
        Else
            BemWerte(2).Gleichung = "8.12-k"
        End If
        BemWerte(2).Zusatz = "(1)"
        BemWerte(2).dR_EC5 = True

    End Sub

    ''' <summary>
    ''' Thick-sheet counterpart of get_R_VMSHS_V7. Mode 1 is the same expression, and mode 2 uses 4
    ''' * M_yd instead of 2 * M_yd; otherwise only the labels and the Zusatz "(2)" differ.
    ''' </summary>
    Private Shared Sub get_R_VMSHS_V8(ByRef BemWerte() As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikErgebnisTragfaehigkeit)
        'Anhang G - Stahl-Holz-Stahl
        '    - siehe DIN 1052:2008-12 Bild G.2 (3) 
        '    - siehe DIN 1052:2004-08 Bild G.2 Fall 3 )

        BemWerte(1).R_d = 2 * (0.5 * f_h1d * t1 * d + f_hVd * tV * d)
        BemWerte(1).gamma_M = 1.3
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            BemWerte(1).Gleichung = "G21"
        Else
            BemWerte(1).Gleichung = "8.13-l"
        End If
        BemWerte(1).Zusatz = "(2)"
        BemWerte(1).dR_EC5 = False

        If tV ^ 2 * (f_h1d ^ 2 * d ^ 2 - f_hVd * d ^ 2 * f_h1d) + 4 * M_yd * f_h1d * d < 0 Then
            BemWerte(2).R_d = 0
        Else
            BemWerte(2).R_d = Math.Sqrt(tV ^ 2 * (f_h1d ^ 2 * d ^ 2 - f_hVd * d ^ 2 * f_h1d) + 4 * M_yd * f_h1d * d) + _
                              tV * d * (f_hVd - f_h1d)
        End If
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
            BemWerte(2).R_d = 1.15 * BemWerte(2).R_d ' DIN 20000-1
        End If
        BemWerte(2).gamma_M = 1.1
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            BemWerte(2).Gleichung = "G22"
        Else
            BemWerte(2).Gleichung = "8.13-m"
        End If
        BemWerte(2).Zusatz = "(2)"
        BemWerte(2).dR_EC5 = True

    End Sub

    ''' <summary>
    ''' Timber-flexible layer-timber. Ten modes are evaluated with members 1 and 2 swapped, so
    ''' formulas written for member 1 act on member 2, and the swap is undone at the end.
    ''' </summary>
    Private Shared Sub get_R_VMHaH_frei(ByRef CurCon As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterScherVerbindung)
        'Anhang G - Holz-flexible Lage-Holz
        ' siehe DIN 1052:2008-12 Bild G.5
        ' siehe DIN 1052:2004-08 Bild G.5

        ' Wenn alle kennwerte für Holz2 einsetzen
        ReDim CurCon.BemWerte(10)
        ' a has the unit of a thickness, and each mode turns it into a capacity as f_h1d * a * d.
        Dim a As Single

        ' After this call t1 and f_h1d hold member 2's data, t2 and f_h2d hold member 1's, and
        ' BETA1 and NUE1 are recomputed for that order.
        Call BerechnungsParameterTauschen()

        'solve the following equation

        If (4 + NUE1 + NUE1 / BETA1) * tV ^ 2 + (2 + 1 / BETA1) * t1 ^ 2 + (2 + BETA1) * t2 ^ 2 + 4 * tV * t1 + 4 * tV * t2 + _
           2 * t1 * t2 < 0 _
           Then
            CurCon.BemWerte(1).R_d = 0
        Else
            ' Positive root of a quadratic in a, scaled by BETA1 / (1 + BETA1). No mode in this
            ' routine adds the f_hVd * tV * d term.
            a = BETA1 / (1 + BETA1) * (-2 * tV - t1 - t2 + Math.Sqrt((4 + NUE1 + NUE1 / BETA1) * tV ^ 2 + (2 + 1 / BETA1) * t1 ^ 2 + (2 + BETA1) * t2 ^ 2 + 4 * tV * t1 + 4 * tV * t2 + 2 * t1 * t2))
            CurCon.BemWerte(1).R_d = f_h1d * a * d
        End If
        CurCon.BemWerte(1).gamma_M = 1.3
        CurCon.BemWerte(1).Gleichung = "TVH01"
        CurCon.BemWerte(1).dR_EC5 = True

        ' Full-thickness embedding of the swapped member 1, which is the original member 2.
        CurCon.BemWerte(2).R_d = f_h1d * d * t1
        CurCon.BemWerte(2).gamma_M = 1.3
        CurCon.BemWerte(2).Gleichung = "TVH02"
        CurCon.BemWerte(2).dR_EC5 = False

        ' Full-thickness embedding of the original member 1.
        CurCon.BemWerte(3).R_d = f_h2d * d * t2
        CurCon.BemWerte(3).gamma_M = 1.3
        CurCon.BemWerte(3).Gleichung = "TVH03"
        CurCon.BemWerte(3).dR_EC5 = False

        If tV ^ 2 + tV * t1 + t1 ^ 2 / 2 + NUE1 * tV ^ 2 / (2 * BETA1) + t1 ^ 2 / (2 * BETA1) + 2 * M_yd / (f_h1d * BETA1 * d) + _
           NUE1 * tV ^ 2 / 4 + M_yd / (f_h1d * d) _
           < 0 Then
            CurCon.BemWerte(4).R_d = 0
        Else
            ' Includes M_yd under the root and is scaled by BETA1 / (0.5 + BETA1).
            a = BETA1 / (0.5 + BETA1) * (-tV - t1 / 2 + Math.Sqrt(tV ^ 2 + tV * t1 + t1 ^ 2 / 2 + NUE1 * tV ^ 2 / (2 * BETA1) + _
                                                                  t1 ^ 2 / (2 * BETA1) + 2 * M_yd / (f_h1d * BETA1 * d) + NUE1 * tV ^ 2 / 4 + _
                                                                  M_yd / (f_h1d * d)))
            CurCon.BemWerte(4).R_d = f_h1d * a * d
        End If
        CurCon.BemWerte(4).gamma_M = 1.2
        CurCon.BemWerte(4).Gleichung = "TVH04"
        CurCon.BemWerte(4).dR_EC5 = True

        If (1 + NUE1 / (4 * BETA1) + NUE1 / 2) * tV ^ 2 + (0.5 + 0.5 * BETA1) * t2 ^ 2 + tV * t2 + M_yd / (f_h1d * d * BETA1) + _
           2 * M_yd / (f_h1d * d) < 0 Then
            CurCon.BemWerte(5).R_d = 0
        Else
            a = BETA1 / (0.5 + BETA1) * (-tV - t2 / 2 + Math.Sqrt((1 + NUE1 / (4 * BETA1) + NUE1 / 2) * tV ^ 2 + (0.5 + 0.5 * BETA1) * t2 ^ 2 + tV * t2 + _
                                                                  M_yd / (f_h1d * d * BETA1) + 2 * M_yd / (f_h1d * d)))
            CurCon.BemWerte(5).R_d = f_h1d * a * d
        End If
        CurCon.BemWerte(5).gamma_M = 1.2
        CurCon.BemWerte(5).Gleichung = "TVH05"
        CurCon.BemWerte(5).dR_EC5 = True

        If (BETA1 ^ 2 * tV ^ 2 + 4 * BETA1 * (BETA1 + 1) * M_yd / (f_h1d * d) + BETA1 * (BETA1 + 1) / 2 * NUE1 * tV ^ 2) < 0 Then
            CurCon.BemWerte(6).R_d = 0
        Else
            ' Has no t1 or t2 terms. With tV = 0, a = sqrt(4 * BETA1 * (BETA1 + 1) * M_yd / (f_h1d
            ' * d)) / (1 + BETA1).
            a = 1 / (1 + BETA1) * (-BETA1 * tV + _
                Math.Sqrt(BETA1 ^ 2 * tV ^ 2 + 4 * BETA1 * (BETA1 + 1) * M_yd / (f_h1d * d) + BETA1 * (BETA1 + 1) / 2 * NUE1 * tV ^ 2))
            CurCon.BemWerte(6).R_d = f_h1d * a * d
        End If
        CurCon.BemWerte(6).gamma_M = 1.1
        CurCon.BemWerte(6).Gleichung = "TVH06"
        CurCon.BemWerte(6).dR_EC5 = True

        ' The joint formulas run while the swap is active, so their f_h2d and t2 refer to the
        ' original member 1 and their f_h1d and t1 to the original member 2.
        CurCon.BemWerte(7) = get_R_FormelV4Fuge1()

        CurCon.BemWerte(8) = get_R_FormelV6Fuge1()

        CurCon.BemWerte(9) = get_R_FormelV5Fuge2()

        CurCon.BemWerte(10) = get_R_FormelV6Fuge2()

        CurCon.BemWerte(0) = get_MinBemWert(CurCon.BemWerte, _
                                            CurCon.R_ges.R_d, _
                                            CurCon.FaktorRopeEffect, _
                                            CurCon.R_axd, _
                                            1, _
                                            10)
        ' The second swap restores t1, t2, f_h1d and f_h2d. BETA1 returns to f_h2d / f_h1d and
        ' NUE1 to f_hVd / f_h1d, which matches BerechnungsParameterZuweisen because this path is
        ' reached only with an intermediate layer.
        Call BerechnungsParameterTauschen()

    End Sub

    ''' <summary>
    ''' Timber-rigid layer-timber with nine modes, using the same swap bracket as the flexible
    ''' variant. Unlike that variant, modes 1, 2, 4, 5 and 6 add the layer term f_hVd * tV * d.
    ''' </summary>
    Private Shared Sub get_R_VMHaH_starr(ByRef CurCon As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterScherVerbindung)
        'Anhang G - Holz-steif Lage-Holz
        ' siehe DIN 1052:2008-12 Bild G.6
        ' siehe DIN 1052:2004-08 Bild G.7

        ' Wenn alle kennwerte für Holz2 einsetzen
        ReDim CurCon.BemWerte(9)
        Dim a As Single

        Call BerechnungsParameterTauschen()

        'solve the following equation
        '       n*r2 ^ 2 + p*r2 + q = 0 
        '                              ==> r1 = -p +- sqrt(p^2-4*n*q)/(2*n)

        If (BETA1 * (2 * tV ^ 2 * (NUE1 - NUE1 ^ 2 / 2 + 2 * BETA1 - NUE1 * BETA1) + _
                    t1 ^ 2 * (2 * BETA1 + 1) + BETA1 * t2 ^ 2 * (2 + BETA1) + 2 * t1 * t2 * BETA1 + _
                    2 * tV * t1 * (NUE1 + 2 * BETA1) + 2 * BETA1 * tV * t2 * (2 * BETA1 - NUE1))) < 0 Then

            CurCon.BemWerte(1).R_d = 0
        Else
            ' With tV = 0, BETA1 = 1 and t1 = t2 = t, the radicand is 3t² + 3t² + 2t² = 8t². That
            ' gives a = (sqrt(8) - 2) * t / 2, about 0.414 * t.
            a = BETA1 / (1 + BETA1) * (-tV * (NUE1 / BETA1 + 2) - t1 - t2 + _
                                           Math.Sqrt(BETA1 * (2 * tV ^ 2 * (NUE1 - NUE1 ^ 2 / 2 + 2 * BETA1 - NUE1 * BETA1) + _
                                                              t1 ^ 2 * (2 * BETA1 + 1) + BETA1 * t2 ^ 2 * (2 + BETA1) + 2 * t1 * t2 * BETA1 + _
                                                              2 * tV * t1 * (NUE1 + 2 * BETA1) + 2 * BETA1 * tV * t2 * (2 * BETA1 - NUE1))))
            CurCon.BemWerte(1).R_d = f_h1d * a * d + f_hVd * tV * d
        End If
        ' A negative result is replaced by 0, so get_MinBemWert skips it instead of taking it as
        ' the smallest value.
        If CurCon.BemWerte(1).R_d < 0 Then CurCon.BemWerte(1).R_d = 0
        CurCon.BemWerte(1).gamma_M = 1.3
        CurCon.BemWerte(1).Gleichung = "TVH07"
        CurCon.BemWerte(1).dR_EC5 = True

        CurCon.BemWerte(2).R_d = f_h1d * d * t1 + f_hVd * tV * d
        CurCon.BemWerte(2).gamma_M = 1.3
        CurCon.BemWerte(2).Gleichung = "TVH08"
        CurCon.BemWerte(2).dR_EC5 = False

        CurCon.BemWerte(3).R_d = f_h2d * d * t2
        CurCon.BemWerte(3).gamma_M = 1.3
        CurCon.BemWerte(3).Gleichung = "TVH09"
        CurCon.BemWerte(3).dR_EC5 = False

        If tV ^ 2 * (4 - 2 * NUE1 + 4 * NUE1 / BETA1 - 2 * NUE1 ^ 2 / BETA1) + t1 ^ 2 * (4 / BETA1) + _
           tV * t1 * (4 + 4 * NUE1 / BETA1) + 4 * M_yd / (f_h1d * d) * (2 / BETA1 + 1) < 0 Then
            CurCon.BemWerte(4).R_d = 0
        Else
            ' The trailing - NUE1 * tV sits outside the BETA1 / (2 + BETA1) factor and reduces a
            ' directly.
            a = BETA1 / (2 + BETA1) * (tV * (NUE1 - 2) - t1 + Math.Sqrt(tV ^ 2 * (4 - 2 * NUE1 + 4 * NUE1 / BETA1 - 2 * NUE1 ^ 2 / BETA1) + _
                                                     t1 ^ 2 * (4 / BETA1) + tV * t1 * (4 + 4 * NUE1 / BETA1) + _
                                                     4 * M_yd / (f_h1d * d) * (2 / BETA1 + 1))) - NUE1 * tV
            CurCon.BemWerte(4).R_d = f_h1d * a * d + f_hVd * tV * d
        End If
        CurCon.BemWerte(4).gamma_M = 1.2
        CurCon.BemWerte(4).Gleichung = "TVH10"
        CurCon.BemWerte(4).dR_EC5 = True

        If tV ^ 2 * (4 - 4 * NUE1 - 2 * NUE1 ^ 2 / BETA1 + 2 * NUE1 / BETA1) + t2 ^ 2 * (2 + 2 * BETA1) + _
           tV * t2 * (4 - 4 * NUE1) + 4 * M_yd / (f_h1d * d) * (2 + 1 / BETA1) < 0 Then
            CurCon.BemWerte(5).R_d = 0
        Else
            a = BETA1 / (2 * BETA1 + 1) * (tV * (2 * NUE1 - 2) - t2 + Math.Sqrt(tV ^ 2 * (4 - 4 * NUE1 - 2 * NUE1 ^ 2 / BETA1 + 2 * NUE1 / BETA1) + _
                                                         t2 ^ 2 * (2 + 2 * BETA1) + tV * t2 * (4 - 4 * NUE1) + _
                                                         4 * M_yd / (f_h1d * d) * (2 + 1 / BETA1))) - NUE1 * tV
            CurCon.BemWerte(5).R_d = f_h1d * a * d + f_hVd * tV * d
        End If
        CurCon.BemWerte(5).gamma_M = 1.2
        CurCon.BemWerte(5).Gleichung = "TVH11"
        CurCon.BemWerte(5).dR_EC5 = True

        If tV ^ 2 * (1 - NUE1 + NUE1 / BETA1 - NUE1 ^ 2 / BETA1) + 4 * M_yd / (f_h1d * d) * (1 + 1 / BETA1) < 0 Then
            CurCon.BemWerte(6).R_d = 0
        Else
            a = 1 / (1 + BETA1) * (tV * (NUE1 - 1) + Math.Sqrt(tV ^ 2 * (1 - NUE1 + NUE1 / BETA1 - NUE1 ^ 2 / BETA1) + _
                                                     4 * M_yd / (f_h1d * d) * (1 + 1 / BETA1))) - NUE1 * tV
            CurCon.BemWerte(6).R_d = f_h1d * a * d + f_hVd * tV * d
        End If
        CurCon.BemWerte(6).gamma_M = 1.1
        CurCon.BemWerte(6).Gleichung = "TVH12"
        CurCon.BemWerte(6).dR_EC5 = True

        ' Joint checks run in the swapped state, as in the flexible variant. Under the swap,
        ' get_R_FormelV1Fuge1 gives the full-thickness embedding of the original member 1.
        CurCon.BemWerte(7) = get_R_FormelV1Fuge1()

        CurCon.BemWerte(8) = get_R_FormelV4Fuge1()

        CurCon.BemWerte(9) = get_R_FormelV6Fuge1()


        CurCon.BemWerte(0) = get_MinBemWert(CurCon.BemWerte, _
                                            CurCon.R_ges.R_d, _
                                            CurCon.FaktorRopeEffect, _
                                            CurCon.R_axd, _
                                            1, _
                                            9)
        ' Restores the member order, with the same effect on BETA1 and NUE1 as in the flexible
        ' variant.
        Call BerechnungsParameterTauschen()
    End Sub

    ''' <summary>
    ''' Steel-flexible layer-timber. The thickness split is as in R_VMSH, member 1 is the timber and
    ''' no swap takes place. The thick set is three modes plus the V15Fuge1, V5Fuge2 and V6Fuge2
    ''' formulas; the thin set is two modes plus V12Fuge1 and the same two joint-2 formulas.
    ''' </summary>
    Private Shared Sub get_R_VMSaH_frei(ByRef CurCon As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterScherVerbindung)
        'Anhang G - Stahl-flexible Lage-Holz
        ' siehe DIN 1052:2008-12 Bild G.8
        ' siehe DIN 1052:2004-08 Bild G.9

        ' Wenn alle kennwerte für Holz1 einsetzen
        ' Bereich von 3.9.2.8 neue Norm
        If tBlech >= d Or (tBlech >= 0.2 And CurCon.VM.VM_Grp = 4 And _
           CurCon.VM.MainParas.TFKSchaft = "3" And d <= 2 * tBlech) Then
            ' Six slots: three thick-sheet modes and three joint formulas.
            ReDim CurCon.BemWerte(6)
            Call get_R_VMdickSaH_frei(CurCon.BemWerte)
            CurCon.BemWerte(4) = get_R_FormelV15Fuge1()
            CurCon.BemWerte(5) = get_R_FormelV5Fuge2()
            CurCon.BemWerte(6) = get_R_FormelV6Fuge2()
            CurCon.BemWerte(0) = get_MinBemWert(CurCon.BemWerte, _
                                                CurCon.R_ges.R_d, _
                                                CurCon.FaktorRopeEffect, _
                                                CurCon.R_axd, _
                                                1, _
                                                6)
        ElseIf tBlech <= 0.5 * d Then
            ' Five slots: two thin-sheet modes and three joint formulas.
            ReDim CurCon.BemWerte(5)
            Call get_R_VMduennSaH_frei(CurCon.BemWerte)
            CurCon.BemWerte(3) = get_R_FormelV12Fuge1()
            CurCon.BemWerte(4) = get_R_FormelV5Fuge2()
            CurCon.BemWerte(5) = get_R_FormelV6Fuge2()
            CurCon.BemWerte(0) = get_MinBemWert(CurCon.BemWerte, _
                                                CurCon.R_ges.R_d, _
                                                CurCon.FaktorRopeEffect, _
                                                CurCon.R_axd, _
                                                1, _
                                                5)
        Else
            ' Twelve slots for the interpolated case: the thick results and their joint formulas
            ' in 6 to 11, the thin ones in 1 to 5.
            ReDim CurCon.BemWerte(11)
            Call get_R_VMdickSaH_frei(CurCon.BemWerte)
            ' These copies must come before get_R_VMduennSaH_frei, which overwrites slots 1 and 2;
            ' slot 3 is then overwritten by V12Fuge1.
            CurCon.BemWerte(6) = CurCon.BemWerte(1)
            CurCon.BemWerte(7) = CurCon.BemWerte(2)
            CurCon.BemWerte(8) = CurCon.BemWerte(3)
            CurCon.BemWerte(9) = get_R_FormelV15Fuge1()
            CurCon.BemWerte(10) = get_R_FormelV5Fuge2()
            CurCon.BemWerte(11) = get_R_FormelV6Fuge2()
            Dim Fall6 As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikErgebnisTragfaehigkeit = get_MinBemWert(CurCon.BemWerte, _
                                                                                                                               CurCon.R_ges.R_d, _
                                                                                                                               CurCon.FaktorRopeEffect, _
                                                                                                                               CurCon.R_axd, _
                                                                                                                               6, _
                                                                                                                               11)
            Call get_R_VMduennSaH_frei(CurCon.BemWerte)
            CurCon.BemWerte(3) = get_R_FormelV12Fuge1()
            CurCon.BemWerte(4) = get_R_FormelV5Fuge2()
            CurCon.BemWerte(5) = get_R_FormelV6Fuge2()
            Dim Fall3 As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikErgebnisTragfaehigkeit = get_MinBemWert(CurCon.BemWerte, _
                                                                                                                         CurCon.R_ges.R_d, _
                                                                                                                         CurCon.FaktorRopeEffect, _
                                                                                                                         CurCon.R_axd, _
                                                                                                                         1, _
                                                                                                                         5)
            ' Fall3 is the thin minimum over slots 1 to 5 and Fall6 the thick minimum over 6 to
            ' 11. The value moves linearly from Fall3 at tBlech = 0.5 * d to Fall6 at tBlech = d.
            CurCon.BemWerte(0).R_d = Fall3.R_d + (tBlech - 0.5 * d) / (0.5 * d) * (Fall6.R_d - Fall3.R_d)
            CurCon.BemWerte(0).gamma_M = Fall3.gamma_M
            CurCon.BemWerte(0).Zusatz = "(3)"
        End If

    End Sub

    ''' <summary>
    ''' Thin-sheet, flexible-layer modes for member 1 in slots 1 and 2. No reinforcement term is
    ''' added.
    ''' </summary>
    Private Shared Sub get_R_VMduennSaH_frei(ByRef BemWerte() As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikErgebnisTragfaehigkeit)
        'Bereich über neuen Norm!!!
        Dim a As Single

        If tV ^ 2 + NUE1 * tV ^ 2 / 4 + t1 * tV + t1 ^ 2 / 2 < 0 Then
            BemWerte(1).R_d = 0
        Else
            ' With tV = 0, a = t1 / sqrt(2).
            a = -tV + Math.Sqrt(tV ^ 2 + NUE1 * tV ^ 2 / 4 + t1 * tV + t1 ^ 2 / 2)
            ' Example with tV = 0, f_h1d 20, t1 40, d 12: 2 * 20 * 28.28 * 12 - 9600, about 3976,
            ' equal to (sqrt(2) - 1) * f_h1d * t1 * d.
            BemWerte(1).R_d = 2 * f_h1d * a * d - f_h1d * t1 * d
        End If
        BemWerte(1).gamma_M = 1.3
        BemWerte(1).Gleichung = "TVH16"
        BemWerte(1).Zusatz = "(1)"
        BemWerte(1).dR_EC5 = False

        If tV ^ 2 + 2 * M_yd / (f_h1d * d) + NUE1 * tV ^ 2 / 2 < 0 Then
            BemWerte(2).R_d = 0
        Else
            ' With tV = 0, a = sqrt(2 * M_yd / (f_h1d * d)), so the capacity is sqrt(2 * M_yd *
            ' f_h1d * d).
            a = -tV + Math.Sqrt(tV ^ 2 + 2 * M_yd / (f_h1d * d) + NUE1 * tV ^ 2 / 2)
            BemWerte(2).R_d = f_h1d * a * d
        End If
        BemWerte(2).gamma_M = 1.1
        BemWerte(2).Gleichung = "TVH17"
        BemWerte(2).Zusatz = "(1)"
        BemWerte(2).dR_EC5 = True

    End Sub


    ''' <summary>
    ''' Thick-sheet, flexible-layer modes 1 to 3. Mode 1 is the plain embedding of member 1, without
    ''' a layer term.
    ''' </summary>
    Private Shared Sub get_R_VMdickSaH_frei(ByRef BemWerte() As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikErgebnisTragfaehigkeit)
        'Bereich 3.8.2.7 der neuen Norm!!!
        Dim a As Single

        BemWerte(1).R_d = f_h1d * t1 * d
        BemWerte(1).gamma_M = 1.3
        BemWerte(1).Gleichung = "TVH13"
        BemWerte(1).Zusatz = "(2)"
        BemWerte(1).dR_EC5 = False
        If tV ^ 2 + M_yd / (f_h1d * d) + NUE1 * tV ^ 2 / 4 + t1 * tV + t1 ^ 2 / 2 < 0 Then
            BemWerte(2).R_d = 0
        Else
            ' Same form as thin-sheet mode 1, with M_yd / (f_h1d * d) added under the root.
            a = -tV + Math.Sqrt(tV ^ 2 + M_yd / (f_h1d * d) + NUE1 * tV ^ 2 / 4 + t1 * tV + t1 ^ 2 / 2)
            BemWerte(2).R_d = 2 * f_h1d * a * d - f_h1d * t1 * d
        End If
        BemWerte(2).gamma_M = 1.2
        BemWerte(2).Gleichung = "TVH14"
        BemWerte(2).Zusatz = "(2)"
        BemWerte(2).dR_EC5 = True

        If tV ^ 2 + 4 * M_yd / (f_h1d * d) + NUE1 * tV ^ 2 / 2 < 0 Then
            BemWerte(3).R_d = 0
        Else
            ' With tV = 0 the result is sqrt(4 * M_yd * f_h1d * d), about 7589 for M_yd 60000,
            ' f_h1d 20, d 12.
            a = -tV + Math.Sqrt(tV ^ 2 + 4 * M_yd / (f_h1d * d) + NUE1 * tV ^ 2 / 2)
            BemWerte(3).R_d = f_h1d * a * d
        End If
        BemWerte(3).gamma_M = 1.1
        BemWerte(3).Gleichung = "TVH15"
        BemWerte(3).Zusatz = "(2)"
        BemWerte(3).dR_EC5 = True

    End Sub

    ''' <summary>
    ''' Steel-rigid layer-timber. The thick set is get_R_VMdickSaH_starr plus V15Fuge1 in four
    ''' slots; the thin set is get_R_VMduennSaH_starr plus V12Fuge1 in three slots.
    ''' </summary>
    Private Shared Sub get_R_VMSaH_starr(ByRef CurCon As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterScherVerbindung)
        'Anhang G - Stahl-steif Lage-Holz
        ' siehe DIN 1052:2008-12 Bild G.9
        ' siehe DIN 1052:2004-08 Bild G.9


        If tBlech >= d Or (tBlech >= 0.2 And CurCon.VM.VM_Grp = 4 And _
           CurCon.VM.MainParas.TFKSchaft = "3" And d <= 2 * tBlech) Then
            'Bereich 3.9.2.9 der neuen Norm!!!
            ReDim CurCon.BemWerte(4)
            ' Fills slots 1 to 3, and slot 4 takes the layer bending formula.
            Call get_R_VMdickSaH_starr(CurCon.BemWerte)
            CurCon.BemWerte(4) = get_R_FormelV15Fuge1()
            CurCon.BemWerte(0) = get_MinBemWert(CurCon.BemWerte, _
                                                CurCon.R_ges.R_d, _
                                                CurCon.FaktorRopeEffect, _
                                                CurCon.R_axd, _
                                                1, _
                                                4)
        ElseIf tBlech <= 0.5 * d Then
            ' Fills slots 1 and 2, and slot 3 takes the layer bending formula.
            ReDim CurCon.BemWerte(3)
            Call get_R_VMduennSaH_starr(CurCon.BemWerte)
            CurCon.BemWerte(3) = get_R_FormelV12Fuge1()
            CurCon.BemWerte(0) = get_MinBemWert(CurCon.BemWerte, _
                                                CurCon.R_ges.R_d, _
                                                CurCon.FaktorRopeEffect, _
                                                CurCon.R_axd, _
                                                1, _
                                                3)
        Else
            ' Interpolated case: the thick results go to slots 4 to 7 and the thin results to 1 to
            ' 3.
            ReDim CurCon.BemWerte(7)
            Call get_R_VMdickSaH_starr(CurCon.BemWerte)
            ' The thick entries are copied up before the thin routine overwrites slots 1 to 3.
            CurCon.BemWerte(4) = CurCon.BemWerte(1)
            CurCon.BemWerte(5) = CurCon.BemWerte(2)
            CurCon.BemWerte(6) = CurCon.BemWerte(3)
            CurCon.BemWerte(7) = get_R_FormelV15Fuge1()
            Dim Fall4 As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikErgebnisTragfaehigkeit = get_MinBemWert(CurCon.BemWerte, _
                                                                                                                               CurCon.R_ges.R_d, _
                                                                                                                               CurCon.FaktorRopeEffect, _
                                                                                                                               CurCon.R_axd, _
                                                                                                                               4, _
                                                                                                                               7)
            Call get_R_VMduennSaH_starr(CurCon.BemWerte)
            CurCon.BemWerte(3) = get_R_FormelV12Fuge1()
            Dim Fall3 As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikErgebnisTragfaehigkeit = get_MinBemWert(CurCon.BemWerte, _
                                                                                                                               CurCon.R_ges.R_d, _
                                                                                                                               CurCon.FaktorRopeEffect, _
                                                                                                                               CurCon.R_axd, _
                                                                                                                               1, _
                                                                                                                               3)
            ' Linear between the thin minimum Fall3 at 0.5 * d and the thick minimum Fall4 at d.
            CurCon.BemWerte(0).R_d = Fall3.R_d + (tBlech - 0.5 * d) / (0.5 * d) * (Fall4.R_d - Fall3.R_d)
            CurCon.BemWerte(0).gamma_M = Fall3.gamma_M
            CurCon.BemWerte(0).Zusatz = "(3)"
        End If

    End Sub

    ''' <summary>
    ''' Rigid-layer counterpart of the flexible thin-sheet modes. NUE1 enters with a negative sign,
    ''' and each result gains f_hVd * tV * d.
    ''' </summary>
    Private Shared Sub get_R_VMduennSaH_starr(ByRef BemWerte() As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikErgebnisTragfaehigkeit)
        'Bereich Bild G.9 der neuen Norm!!!
        Dim a As Single

        If tV ^ 2 - NUE1 * tV ^ 2 / 2 + t1 * tV + t1 ^ 2 / 2 < 0 Then
            BemWerte(1).R_d = 0
        Else
            ' With tV = 0 this matches the flexible variant, a = t1 / sqrt(2).
            a = -tV + Math.Sqrt(tV ^ 2 - NUE1 * tV ^ 2 / 2 + t1 * tV + t1 ^ 2 / 2)
            BemWerte(1).R_d = 2 * f_h1d * a * d - f_h1d * t1 * d + _
                              f_hVd * tV * d
        End If
        BemWerte(1).gamma_M = 1.3
        BemWerte(1).Gleichung = "TVH21"
        BemWerte(1).Zusatz = "(1)"
        BemWerte(1).dR_EC5 = False

        ' With tV = 0 the result reduces to sqrt(2 * M_yd * f_h1d * d), as in the flexible
        ' variant.
        If tV ^ 2 + 2 * M_yd / (f_h1d * d) - NUE1 * tV ^ 2 < 0 Then
            BemWerte(2).R_d = 0
        Else
            a = -tV + Math.Sqrt(tV ^ 2 + 2 * M_yd / (f_h1d * d) - NUE1 * tV ^ 2)
            BemWerte(2).R_d = f_h1d * a * d + _
                              f_hVd * tV * d
        End If
        BemWerte(2).gamma_M = 1.2
        BemWerte(2).Gleichung = "TVH22"
        BemWerte(2).Zusatz = "(1)"
        BemWerte(2).dR_EC5 = True

    End Sub

    ''' <summary>
    ''' Rigid-layer counterpart of get_R_VMdickSaH_frei. Every mode adds f_hVd * tV * d, and NUE1
    ''' appears with a negative sign.
    ''' </summary>
    Private Shared Sub get_R_VMdickSaH_starr(ByRef BemWerte() As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikErgebnisTragfaehigkeit)
        'Bereich Bild G.8 der neuen Norm!!!
        Dim a As Single

        ' Example with tV = 0: f_h1d 20, t1 40, d 12 gives 9600.
        BemWerte(1).R_d = f_h1d * t1 * d + f_hVd * tV * d
        BemWerte(1).gamma_M = 1.3
        BemWerte(1).Gleichung = "TVH18"
        BemWerte(1).Zusatz = "(2)"
        BemWerte(1).dR_EC5 = False
        If tV ^ 2 + M_yd / (f_h1d * d) - NUE1 * tV ^ 2 / 2 + t1 * tV + t1 ^ 2 / 2 < 0 Then
            BemWerte(2).R_d = 0
        Else
            ' Same form as get_R_VMduennSaH_starr mode 1, with M_yd / (f_h1d * d) added under the
            ' root.
            a = -tV + Math.Sqrt(tV ^ 2 + M_yd / (f_h1d * d) - NUE1 * tV ^ 2 / 2 + t1 * tV + t1 ^ 2 / 2)
            BemWerte(2).R_d = 2 * f_h1d * a * d - _
                              f_h1d * t1 * d + _
                              f_hVd * tV * d
        End If
        BemWerte(2).gamma_M = 1.2
        BemWerte(2).Gleichung = "TVH19"
        BemWerte(2).Zusatz = "(2)"
        BemWerte(2).dR_EC5 = True

        If tV ^ 2 + 4 * M_yd / (f_h1d * d) - NUE1 * tV ^ 2 < 0 Then
            BemWerte(3).R_d = 0
        Else
            ' With tV = 0 the result is sqrt(4 * M_yd * f_h1d * d) and does not depend on NUE1.
            a = -tV + Math.Sqrt(tV ^ 2 + 4 * M_yd / (f_h1d * d) - NUE1 * tV ^ 2)
            BemWerte(3).R_d = f_h1d * a * d + _
                              f_hVd * tV * d
        End If
        BemWerte(3).gamma_M = 1.1
        BemWerte(3).Gleichung = "TVH20"
        BemWerte(3).Zusatz = "(2)"
        BemWerte(3).dR_EC5 = True

    End Sub

    ''' <summary>
    ''' Full-thickness embedding f_h2d * t2 * d. Its only caller runs it inside the member swap,
    ''' where these are the values of the original member 1.
    ''' </summary>
    Private Shared Function get_R_FormelV1Fuge1() As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikErgebnisTragfaehigkeit

        get_R_FormelV1Fuge1.R_d = f_h2d * t2 * d
        get_R_FormelV1Fuge1.gamma_M = 1.3
        get_R_FormelV1Fuge1.Gleichung = "G1aF1"
        get_R_FormelV1Fuge1.dR_EC5 = False

    End Function

    ''' <summary>
    ''' Embedding at the layer strength f_hVd over thickness t1.
    ''' </summary>
    Private Shared Function get_R_FormelV2Fuge2() As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikErgebnisTragfaehigkeit

        get_R_FormelV2Fuge2.R_d = f_hVd * t1 * d
        get_R_FormelV2Fuge2.gamma_M = 1.3
        get_R_FormelV2Fuge2.Gleichung = "G2aF2"
        get_R_FormelV2Fuge2.dR_EC5 = False

    End Function

    ''' <summary>
    ''' Joint-1 bending mode with the ratio f_hVd / f_h2d in the place of BETA. Both callers run it
    ''' inside the member swap, where f_h2d is the original f_h1d, which the entry check requires to
    ''' be nonzero.
    ''' </summary>
    Private Shared Function get_R_FormelV4Fuge1() As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikErgebnisTragfaehigkeit

        get_R_FormelV4Fuge1.R_d = f_h2d * t2 * d / (2 + f_hVd / f_h2d) * _
                                  (Math.Sqrt(2 * f_hVd / f_h2d * (1 + f_hVd / f_h2d) + _
                                             4 * f_hVd / f_h2d * (2 + f_hVd / f_h2d) * M_yd / (f_h2d * d * t2 ^ 2)) - _
                                   f_hVd / f_h2d)
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
            get_R_FormelV4Fuge1.R_d = 1.05 * get_R_FormelV4Fuge1.R_d ' DIN 20000-1
        End If

        get_R_FormelV4Fuge1.gamma_M = 1.2
        get_R_FormelV4Fuge1.Gleichung = "G4aF1"
        get_R_FormelV4Fuge1.dR_EC5 = True

    End Function

    ''' <summary>
    ''' Joint-2 bending mode with f_h1d / f_hVd as the ratio. It returns 0 when the layer has no
    ''' strength, because every term divides by f_hVd.
    ''' </summary>
    Private Shared Function get_R_FormelV5Fuge2() As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikErgebnisTragfaehigkeit

        If f_hVd = 0 Then
            get_R_FormelV5Fuge2.R_d = 0
        Else
            get_R_FormelV5Fuge2.R_d = f_hVd * t1 * d / (1 + 2 * f_h1d / f_hVd) * _
                                      (Math.Sqrt(2 * (f_h1d / f_hVd) ^ 2 * (1 + f_h1d / f_hVd) + _
                                                 4 * f_h1d / f_hVd * (1 + 2 * f_h1d / f_hVd) * M_yd / (f_hVd * d * t1 ^ 2)) - _
                                       f_h1d / f_hVd)
        End If
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
            get_R_FormelV5Fuge2.R_d = 1.05 * get_R_FormelV5Fuge2.R_d ' DIN 20000-1
        End If
        get_R_FormelV5Fuge2.gamma_M = 1.2
        get_R_FormelV5Fuge2.Gleichung = "G5aF2"
        get_R_FormelV5Fuge2.dR_EC5 = True
    End Function

    ''' <summary>
    ''' Thickness-independent joint-1 mode: sqrt(2r / (1 + r)) * sqrt(2 * M_yd * f_h2d * d) with r =
    ''' f_hVd / f_h2d. For r = 1 the first root is 1.
    ''' </summary>
    Private Shared Function get_R_FormelV6Fuge1() As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikErgebnisTragfaehigkeit

        get_R_FormelV6Fuge1.R_d = Math.Sqrt(2 * f_hVd / f_h2d / (1 + f_hVd / f_h2d)) * _
                                  Math.Sqrt(2 * M_yd * f_h2d * d)
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
            get_R_FormelV6Fuge1.R_d = 1.15 * get_R_FormelV6Fuge1.R_d ' DIN 20000-1
        End If

        get_R_FormelV6Fuge1.gamma_M = 1.1
        get_R_FormelV6Fuge1.Gleichung = "G6aF1"
        get_R_FormelV6Fuge1.dR_EC5 = True

    End Function

    ''' <summary>
    ''' Same form with f_h1d. In the steel-layer routines f_h1d is member 1; inside the timber-layer
    ''' swap it is the original member 2.
    ''' </summary>
    Private Shared Function get_R_FormelV6Fuge2() As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikErgebnisTragfaehigkeit

        get_R_FormelV6Fuge2.R_d = Math.Sqrt(2 * f_hVd / f_h1d / (1 + f_hVd / f_h1d)) * _
                                  Math.Sqrt(2 * M_yd * f_h1d * d)
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
            get_R_FormelV6Fuge2.R_d = 1.15 * get_R_FormelV6Fuge2.R_d ' DIN 20000-1
        End If
        get_R_FormelV6Fuge2.gamma_M = 1.1
        get_R_FormelV6Fuge2.Gleichung = "G6aF2"
        get_R_FormelV6Fuge2.dR_EC5 = True

    End Function

    ''' <summary>
    ''' Layer-only bending check sqrt(2 * M_yd * f_hVd * d), about 5367 for M_yd 60000, f_hVd 20, d
    ''' 12. It carries "(1)", like the thin-sheet entries it goes with.
    ''' </summary>
    Private Shared Function get_R_FormelV12Fuge1() As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikErgebnisTragfaehigkeit

        get_R_FormelV12Fuge1.R_d = Math.Sqrt(2 * M_yd * f_hVd * d)
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
            get_R_FormelV12Fuge1.R_d = 1.15 * get_R_FormelV12Fuge1.R_d ' DIN 20000-1
        End If

        get_R_FormelV12Fuge1.gamma_M = 1.1
        get_R_FormelV12Fuge1.Gleichung = "G12aF1"
        get_R_FormelV12Fuge1.Zusatz = "(1)"
        get_R_FormelV12Fuge1.dR_EC5 = True

    End Function

    ''' <summary>
    ''' Thick-sheet counterpart with factor 4, about 7589 for the same numbers. It carries "(2)".
    ''' </summary>
    Private Shared Function get_R_FormelV15Fuge1() As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikErgebnisTragfaehigkeit

        get_R_FormelV15Fuge1.R_d = Math.Sqrt(4 * M_yd * f_hVd * d)
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
            get_R_FormelV15Fuge1.R_d = 1.15 * get_R_FormelV15Fuge1.R_d ' DIN 20000-1
        End If

        get_R_FormelV15Fuge1.gamma_M = 1.1
        get_R_FormelV15Fuge1.Gleichung = "G15aF1"
        get_R_FormelV15Fuge1.Zusatz = "(2)"
        get_R_FormelV15Fuge1.dR_EC5 = True

    End Function

    ''' <summary>
    ''' Returns a result that holds only the smallest nonzero R_d among BemWerte(Start to Ende) and
    ''' an empty Zusatz. Under norms other than the tested one it also raises the flagged entries in
    ''' place and writes a minimum to R_dEC5. Callers bind R_dEC5 to CurCon.R_ges.R_d, so the last
    ''' call in a routine determines that value.
    ''' </summary>
    Private Shared Function get_MinBemWert(ByRef BemWerte() As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikErgebnisTragfaehigkeit, _
                                           ByRef R_dEC5 As Single, _
                                           ByVal FaktorRopeEffect As Single, _
                                           ByVal R_axd As Single, _
                                           ByVal Start As Integer, _
                                           ByVal Ende As Integer) As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikErgebnisTragfaehigkeit
        ' F 650
        For i = Start To Ende
            ' Zero entries never become the minimum. While the running minimum is still 0, the
            ' next nonzero entry is taken, so a zero first slot does not block the search.
            ' Example: 9600, 0, 7000 gives 9600, skips the 0, then takes 7000.
            If (i = Start Or get_MinBemWert.R_d = 0 Or _
                BemWerte(i).R_d < get_MinBemWert.R_d) AndAlso BemWerte(i).R_d <> 0 Then

                get_MinBemWert.R_d = BemWerte(i).R_d
                get_MinBemWert.Zusatz = ""
            End If
        Next
        'F 651
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
            ' Reset so the first entry examined seeds the search.
            R_dEC5 = 0
            For i = Start To Ende
                If BemWerte(i).dR_EC5 AndAlso BemWerte(i).R_d <> 0 Then
                    ' The share is Min(FaktorRopeEffect * minimum, R_axd / 4), using the minimum
                    ' found before any addition. Example: minimum 7000, factor 0.25, R_axd 4000
                    ' gives Min(1750, 1000) = 1000 for each flagged nonzero entry. Changing the
                    ' array in place leaves the caller's BemWerte with the raised values.
                    BemWerte(i).R_d = BemWerte(i).R_d + Math.Min(FaktorRopeEffect * get_MinBemWert.R_d, R_axd / 4)
                End If
                ' A zero R_dEC5 is replaced by the next entry. After that, only a positive entry
                ' smaller than R_dEC5 replaces it, so zero entries are skipped.
                If R_dEC5 = 0 Or (BemWerte(i).R_d > 0 And R_dEC5 > BemWerte(i).R_d) Then
                    R_dEC5 = BemWerte(i).R_d
                End If
            Next
        End If

    End Function

    ''' <summary>
    ''' Swaps the thickness and strength of members 1 and 2 so that member-1 formulas act on member
    ''' 2, then recomputes BETA1 and NUE1. Calling it twice restores the fields: with f_h1d 20 and
    ''' f_h2d 30, BETA1 is about 0.667 after one call and 1.5 again after the second. Member 3,
    ''' BETA2 and NUE2 are not touched.
    ''' </summary>
    Private Shared Sub BerechnungsParameterTauschen()
        Dim a As Single

        ' Rein im die Formeln mit Holz 2 als 1
        '          --> Holzwerte vertauschen <---

        ' Holz 1 --> Holz 2 und Holz 2 --> Holz1
        a = t1
        t1 = t2
        t2 = a

        a = f_h1d
        f_h1d = f_h2d
        f_h2d = a

        ' Guards the division against a zero strength. Here NUE1 is recomputed without checking
        ' the layer flags that BerechnungsParameterZuweisen uses.
        If f_h1d = 0 Then
            BETA1 = 0
            NUE1 = 0
            Exit Sub
        Else
            BETA1 = f_h2d / f_h1d
            NUE1 = f_hVd / f_h1d
        End If

    End Sub


End Class
