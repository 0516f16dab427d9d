' Computes fastener values for timber shear connections, choosing formulas by the timber norm
' identifier in NormEinstellungenClass.CurrentNorm. get_f_hAlfak and get_M_yk fill in embedding
' strength and yield moment from the fastener group, the diameter and the material index.
' get_EffektiveVMLaengenInScherverbindung derives the penetration depth, the length limits and the
' head and tip lengths for a connection type string.
' get_BemessungswerteScherbeanspruchteVerbindung reads those tip and head lengths to accept or
' reject the connection, passes it to Statik_DIN1052_AnhangG for design values and adds the
' increment dR_d. ScherVerbindungSpaltgefaehrdet combines splitting checks from
' Statik_DIN1052_Abs12_5 into one Boolean. Results are written into the ByRef parameter structures
' rather than returned.
Imports StatikStrukturenDefinieren.StatikStructurenDefInterface
Imports NormEinstellungen
Imports AllgemeineRoutinen.AllgemeineRoutinenClass

''' <summary>
''' Holds only Shared members, and every method reads the active norm through
''' NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER, so the same inputs can give different
''' results when that global setting changes between calls.
''' </summary>
Public Class Statik_DIN1052_Abs12

#Region "1 Definition"

    ''' <summary>
    ''' Sets ParaHolz.MatProp.Lockleibung.f_hALFAk, and in some cases f_h0k and k_90, in two stages.
    ''' First the group, ID, diameter and predrilling choose a formula class t_, then the norm and
    ''' the material index choose the formula. ParaHolz.t and ParaHolz.KF_Winkel are also read;
    ''' KF_Winkel goes into Math.Sin and Math.Cos, so it must be in radians.
    ''' </summary>
    Public Shared Sub get_f_hAlfak(ByVal VM_Grp As Integer,
                                   ByVal VM_ID As Integer,
                                   ByVal d_VM As Single,
                                   ByVal VM_vorgebohrt As Boolean,
                                   ByRef ParaHolz As StatikParameterHolz)
        ' Formula class: 0–3 lead to the angle-dependent or thickness-based formulas, and 4 to the
        ' formulas that separate predrilled from non-predrilled fasteners. A VM_Grp outside 0–6
        ' matches no case and keeps the Integer default 0.
        Dim t_ As Integer
        ' d_VM is ByVal, so this scaling stays local; every threshold below (8.2, 8, 6) and every
        ' formula uses the scaled value, e.g. an input of 0.6 becomes 6.
        d_VM = d_VM * 10

        Select Case VM_Grp
            ' Groups 0–4 pass through unchanged as their own class.
            Case 0, 1, 2, 4, 3
                t_ = VM_Grp

            Case 6
                t_ = 4

            ' Group 5 picks class 4 for slim fasteners and class 0 for thicker ones; where the
            ' limit lies depends on the ID.
            Case 5
                Select Case VM_ID
                    Case 472
                        ' Inclusive limit: a scaled diameter of exactly 8.2 still gives class 4.
                        If d_VM <= 8.2F Then
                            t_ = 4
                        Else
                            t_ = 0
                        End If
                    ' For these IDs only predrilled fasteners get a diameter test, with limit 8
                    ' under the DIN identifier and 6 under the remaining norms; without
                    ' predrilling the class is always 4.
                    Case 514, 614, 600, 620, 670, 681, 695, 564, 435, 632, 656, 14592 'Für DD12 nach ETA-11/0254
                        If VM_vorgebohrt = True Then
                            If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                                If d_VM > 8 Then
                                    t_ = 0
                                Else
                                    t_ = 4
                                End If
                            ElseIf NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "SIA265" Then
                                'Keine Informationen gegeben
                            Else
                                If d_VM > 6 Then
                                    t_ = 0
                                Else
                                    t_ = 4
                                End If
                            End If
                        Else
                            t_ = 4
                        End If
                    Case Else
                        ' Other group-5 IDs get class 4 up to and including scaled diameter 8.
                        If d_VM <= 8 Then
                            t_ = 4
                        Else
                            t_ = 0
                        End If
                End Select
        End Select

        ' The norm is checked again here to choose the formula set; both sets write values that
        ' the code at ExitMe divides by 10.
        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            ' A density of zero gives a zero strength without reading the material index.
            If ParaHolz.MatProp.charWerte.ROH = 0 Then
                ParaHolz.MatProp.Lockleibung.f_hALFAk = 0
            Else
                Select Case t_
                    Case 0, 1, 2, 3
                        ' Material indices not listed fall to Case Else, which sets zero.
                        Select Case ParaHolz.MatProp.Material.Index
                            Case 0, 1, 2, 3, 4, 6, 12, 13, 15
                                ' Example: ROH 350, scaled d 12, angle 0 gives f_h0k =
                                ' 0.082*0.88*350 = 25.256 and k_90 = 1.35+0.18 = 1.53. The
                                ' denominator is 1, so f_hALFAk = 25.256 before the final /10
                                ' (2.5256). At an angle of pi/2 the denominator is 1.53, giving
                                ' 16.507 before /10.
                                ParaHolz.MatProp.Lockleibung.f_h0k = 0.082 * (1 - 0.01 * d_VM) * ParaHolz.MatProp.charWerte.ROH
                                ' Under the DIN identifier small diameters get k_90 = 1, so
                                ' KF_Winkel has no effect for them; the other norm set always uses
                                ' the linear k_90.
                                If d_VM <= 8 Then
                                    ParaHolz.MatProp.Lockleibung.k_90 = 1
                                Else
                                    ParaHolz.MatProp.Lockleibung.k_90 = 1.35 + 0.015 * d_VM
                                End If
                                ParaHolz.MatProp.Lockleibung.f_hALFAk = ParaHolz.MatProp.Lockleibung.f_h0k /
                                        (ParaHolz.MatProp.Lockleibung.k_90 * Math.Sin(ParaHolz.KF_Winkel) ^ 2 + Math.Cos(ParaHolz.KF_Winkel) ^ 2)
                            Case 5, 21
                                ' These materials use a density formula that does not depend on
                                ' KF_Winkel.
                                ParaHolz.MatProp.Lockleibung.f_hALFAk = 0.11 * (1 - 0.01 * d_VM) * ParaHolz.MatProp.charWerte.ROH
                            Case 7, 11, 20
                                ' Here the strength depends on the diameter and on ParaHolz.t
                                ' scaled by 10, not on density.
                                ParaHolz.MatProp.Lockleibung.f_hALFAk = 50 * d_VM ^ -0.6 * (ParaHolz.t * 10) ^ 0.2
                            Case Else
                                ' Jumping to ExitMe still runs the final /10, which leaves the
                                ' zero unchanged.
                                ParaHolz.MatProp.Lockleibung.f_hALFAk = 0 : GoTo ExitMe
                        End Select

                    ' Class 4 ignores KF_Winkel: predrilled fasteners use the linear diameter
                    ' reduction, the others a power law in d.
                    Case 4
                        Select Case ParaHolz.MatProp.Material.Index
                            Case 0, 1, 2, 3, 4, 6, 12, 13, 15
                                If VM_vorgebohrt Then
                                    ParaHolz.MatProp.Lockleibung.f_hALFAk = 0.082 * (1 - 0.01 * d_VM) * ParaHolz.MatProp.charWerte.ROH
                                Else
                                    ' Example: ROH 350, scaled d 12 gives 12^-0.3 ≈ 0.4745, so
                                    ' 0.082*350*0.4745 ≈ 13.62, or 1.362 after ExitMe.
                                    ParaHolz.MatProp.Lockleibung.f_hALFAk = 0.082 * ParaHolz.MatProp.charWerte.ROH * d_VM ^ -0.3
                                End If
                            Case 5, 21
                                If VM_vorgebohrt Then
                                    ParaHolz.MatProp.Lockleibung.f_hALFAk = 0.11 * (1 - 0.01 * d_VM) * ParaHolz.MatProp.charWerte.ROH
                                Else
                                    ParaHolz.MatProp.Lockleibung.f_hALFAk = 0.11 * ParaHolz.MatProp.charWerte.ROH * d_VM ^ -0.3
                                End If
                            Case 7, 11, 20
                                If VM_vorgebohrt Then
                                    ParaHolz.MatProp.Lockleibung.f_hALFAk = 50 * d_VM ^ -0.6 * (ParaHolz.t * 10) ^ 0.2
                                Else
                                    ParaHolz.MatProp.Lockleibung.f_hALFAk = 65 * d_VM ^ -0.7 * (ParaHolz.t * 10) ^ 0.1
                                End If
                            ' Material 9 and materials 14 and 22 use thickness-based formulas with
                            ' no predrilling distinction.
                            Case 9
                                ParaHolz.MatProp.Lockleibung.f_hALFAk = 30 * d_VM ^ -0.3 * (ParaHolz.t * 10) ^ 0.6
                            Case 14, 22
                                ParaHolz.MatProp.Lockleibung.f_hALFAk = 3.9 * d_VM ^ -0.6 * (ParaHolz.t * 10) ^ 0.7
                            Case Else
                                ParaHolz.MatProp.Lockleibung.f_hALFAk = 0 : GoTo ExitMe
                        End Select
                End Select
            End If

        ElseIf NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "SIA265" Then ' Für Dübel, die einen Dübelverformungswiderstand haben berechnet nach DIN 1052:2008-12
            'Keine Informationen gegeben
        Else
            ' Same structure as the DIN set, but the material lists and formulas differ in places;
            ' compare both sets case by case before editing either one.
            If ParaHolz.MatProp.charWerte.ROH = 0 Then
                ParaHolz.MatProp.Lockleibung.f_hALFAk = 0
            Else
                Select Case t_
                    Case 0, 1, 2, 3
                        Select Case ParaHolz.MatProp.Material.Index
                            ' Unlike the DIN set, k_90 here does not drop to 1 for small
                            ' diameters.
                            Case 0, 1, 3, 4, 12, 13, 15
                                ParaHolz.MatProp.Lockleibung.f_h0k = 0.082 * (1 - 0.01 * d_VM) * ParaHolz.MatProp.charWerte.ROH
                                ParaHolz.MatProp.Lockleibung.k_90 = 1.35 + 0.015 * d_VM

                                ParaHolz.MatProp.Lockleibung.f_hALFAk = ParaHolz.MatProp.Lockleibung.f_h0k /
                                        (ParaHolz.MatProp.Lockleibung.k_90 * Math.Sin(ParaHolz.KF_Winkel) ^ 2 + Math.Cos(ParaHolz.KF_Winkel) ^ 2)
                            ' Materials 2 and 6 run the same formulas as the previous case, listed
                            ' separately.
                            Case 2, 6
                                ParaHolz.MatProp.Lockleibung.f_h0k = 0.082 * (1 - 0.01 * d_VM) * ParaHolz.MatProp.charWerte.ROH
                                ParaHolz.MatProp.Lockleibung.k_90 = 1.35 + 0.015 * d_VM

                                ParaHolz.MatProp.Lockleibung.f_hALFAk = ParaHolz.MatProp.Lockleibung.f_h0k /
                                        (ParaHolz.MatProp.Lockleibung.k_90 * Math.Sin(ParaHolz.KF_Winkel) ^ 2 + Math.Cos(ParaHolz.KF_Winkel) ^ 2)
                            Case 5, 21  'Westligepressholz auf die Dichte des Vollholzes bezogen
                                ParaHolz.MatProp.Lockleibung.f_hALFAk = 0.11 * (1 - 0.01 * d_VM) * ParaHolz.MatProp.charWerte.ROH
                            Case 7, 11, 20
                                ParaHolz.MatProp.Lockleibung.f_hALFAk = 50 * d_VM ^ -0.6 * (ParaHolz.t * 10) ^ 0.2
                            Case Else
                                ParaHolz.MatProp.Lockleibung.f_hALFAk = 0 : GoTo ExitMe
                        End Select

                    Case 4
                        Select Case ParaHolz.MatProp.Material.Index
                            Case 0, 1, 2, 3, 4, 6, 12, 13, 15
                                If VM_vorgebohrt Then
                                    ParaHolz.MatProp.Lockleibung.f_hALFAk = 0.082 * (1 - 0.01 * d_VM) * ParaHolz.MatProp.charWerte.ROH
                                Else
                                    ParaHolz.MatProp.Lockleibung.f_hALFAk = 0.082 * ParaHolz.MatProp.charWerte.ROH * d_VM ^ -0.3
                                End If
                            Case 5, 21  'Westligepressholz auf die Dichte des Vollholzes bezogen
                                ' In this set materials 5 and 21 use the power law whatever
                                ' VM_vorgebohrt is, and materials 7, 11 and 20 always use the
                                ' non-predrilled formula.
                                ParaHolz.MatProp.Lockleibung.f_hALFAk = 0.11 * ParaHolz.MatProp.charWerte.ROH * d_VM ^ -0.3
                            Case 7, 11, 20
                                ParaHolz.MatProp.Lockleibung.f_hALFAk = 65 * d_VM ^ -0.7 * (ParaHolz.t * 10) ^ 0.1
                            ' Material 8 appears only in this norm set; under the DIN identifier
                            ' it falls to Case Else and gets zero.
                            Case 8
                                ParaHolz.MatProp.Lockleibung.f_hALFAk = (75 + 1.9 * d_VM) * d_VM ^ -0.5 + d_VM / 10 'Wert aus Dehnung+Dichte
                            Case 9
                                ParaHolz.MatProp.Lockleibung.f_hALFAk = 30 * d_VM ^ -0.3 * (ParaHolz.t * 10) ^ 0.6
                            Case 14, 22
                                ParaHolz.MatProp.Lockleibung.f_hALFAk = 3.9 * d_VM ^ -0.6 * (ParaHolz.t * 10) ^ 0.7
                            Case Else
                                ParaHolz.MatProp.Lockleibung.f_hALFAk = 0 : GoTo ExitMe
                        End Select
                End Select
            End If
        End If
' Common exit, reached by falling through and by every GoTo on an unlisted material.
ExitMe:
        ' The /10 applies under every norm except SIA265, so any value written above, zeros
        ' included, leaves this method reduced tenfold.
        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "SIA265" Then
            ParaHolz.MatProp.Lockleibung.f_hALFAk = ParaHolz.MatProp.Lockleibung.f_hALFAk / 10
        End If

    End Sub

    ''' <summary>
    ''' Writes VM.MainParas.M_yk as k*f_uk*10*(10*d_1)^2.6/10000, where only k depends on the group:
    ''' 0.3 for groups 0–3, group 6 and round nails, 0.45 for non-round nails and 0.15 for group 5.
    ''' Groups outside 0–6 leave M_yk unchanged.
    ''' </summary>
    Public Shared Sub get_M_yk(ByRef VM As StatikParameterVerbindungsmittelDimensionierung)

        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            ' Festigkeitsklassen der mechanischen Verbindungsmittel
            Select Case VM.VM_Grp
                Case 0, 1, 2, 3             'Stifte
                    '  T14: 4.6
                    VM.MainParas.M_yk = 0.3 * VM.MainParas.f_uk * 10 * (10 * VM.MainParas.d_1) ^ 2.6 / 10000
                    Exit Sub

                Case 4                      'Nägel: siehe DIN1052:2008-12, T11 Nägel,
                    ' VM_Rund selects the factor: True gives 0.3, False gives 0.45.
                    If VM.MainParas.VM_Rund = True Then
                        VM.MainParas.M_yk = 0.3 * VM.MainParas.f_uk * 10 * (10 * VM.MainParas.d_1) ^ 2.6 / 10000
                        Exit Sub
                    Else
                        VM.MainParas.M_yk = 0.45 * VM.MainParas.f_uk * 10 * (10 * VM.MainParas.d_1) ^ 2.6 / 10000
                        Exit Sub
                    End If

                Case 5                      'Klammern
                    VM.MainParas.M_yk = 0.15 * VM.MainParas.f_uk * 10 * (10 * VM.MainParas.d_1) ^ 2.6 / 10000
                    Exit Sub

                Case 6
                    VM.MainParas.M_yk = 0.3 * VM.MainParas.f_uk * 10 * (10 * VM.MainParas.d_1) ^ 2.6 / 10000
                    Exit Sub
            End Select
        ElseIf NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "SIA265" Then ' Für Dübel, die einen Dübelverformungswiderstand haben berechnet nach DIN 1052:2008-12
            'Keine Informationen gegeben
        Else
            ' Festigkeitsklassen der mechanischen Verbindungsmittel
            Select Case VM.VM_Grp
                ' The factors match the DIN branch above, so the two norms agree unless only one
                ' branch is changed.
                Case 0, 1, 2, 3             'Stifte
                    '  T14: 4.6
                    VM.MainParas.M_yk = 0.3 * VM.MainParas.f_uk * 10 * (10 * VM.MainParas.d_1) ^ 2.6 / 10000
                    Exit Sub

                Case 4                      'Nägel: siehe DIN1052:2008-12, T11 Nägel,
                    If VM.MainParas.VM_Rund = True Then
                        VM.MainParas.M_yk = 0.3 * VM.MainParas.f_uk * 10 * (10 * VM.MainParas.d_1) ^ 2.6 / 10000
                        Exit Sub
                    Else
                        VM.MainParas.M_yk = 0.45 * VM.MainParas.f_uk * 10 * (10 * VM.MainParas.d_1) ^ 2.6 / 10000
                        Exit Sub
                    End If

                Case 5                      'Klammern
                    VM.MainParas.M_yk = 0.15 * VM.MainParas.f_uk * 10 * (10 * VM.MainParas.d_1) ^ 2.6 / 10000
                    Exit Sub

                Case 6
                    VM.MainParas.M_yk = 0.3 * VM.MainParas.f_uk * 10 * (10 * VM.MainParas.d_1) ^ 2.6 / 10000
                    Exit Sub
            End Select
        End If

    End Sub

#End Region

    ''' <summary>
    ''' For the connection type in CurCon.V_Typ, derives the total depth t_eingedrungen and the
    ''' limits max_l and min_l. It also decides which member holds the fastener head and which the
    ''' tip, and from these sets the head, tip and shank lengths s and L_ef.
    ''' get_BemessungswerteScherbeanspruchteVerbindung reads the VMKopf.s and VMSpitze.s values set
    ''' here.
    ''' </summary>
    Public Shared Sub get_EffektiveVMLaengenInScherverbindung(ByRef CurCon As StatikParameterScherVerbindung)

        ' Total thickness the fastener passes through: member and reinforcement thicknesses minus
        ' the setting depth.
        Dim t_eingedrungen As Single
        ' Thickness of the tip-side member (the steel plate for SHS), used for min_l.
        Dim max_s As Single
        ' Usable fastener length, capped by max_l.
        Dim V_vorhanden As Single
        Dim max_EindrMasszu_d_Type As String = ""

        Select Case CurCon.V_Typ
            Case "HH"
                ' The reinforcement counts once with an intermediate layer and twice without.
                ' Example: Holz1.t 4, Holz2.t 6, no reinforcement and Setztiefe 0 give 10.
                t_eingedrungen = CurCon.Holz1.t + CurCon.Holz2.t + IIf(CurCon.ZwischenSchichtVorh, 1, 2) * CurCon.Verstaerkung.t - CurCon.VM.Setztiefe
                If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                    ' A multiplier of 2 shortens max_l; otherwise max_l is the full depth.
                    If CurCon.ScherflaechenMultiplikator = 2 Then
                        If CurCon.VM.Vorgebohrt Then
                            ' Under the DIN identifier, predrilled fasteners lose half of Holz2.t
                            ' and non-predrilled ones 4 diameters; e.g. depth 10 and d_1 0.4 give
                            ' 8.4.
                            CurCon.max_l = t_eingedrungen - CurCon.Holz2.t / 2
                        Else
                            CurCon.max_l = t_eingedrungen - 4 * CurCon.VM.MainParas.d_1
                        End If
                    Else
                        CurCon.max_l = t_eingedrungen
                    End If
                ElseIf NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "SIA265" Then
                    'Keine Informationen gegeben
                Else
                    If CurCon.ScherflaechenMultiplikator = 2 Then
                        CurCon.max_l = t_eingedrungen - 4 * CurCon.VM.MainParas.d_1
                    Else
                        CurCon.max_l = t_eingedrungen
                    End If
                End If

                ' Two-member connection: no shank section between the members gets an effective
                ' length.
                CurCon.VM.VMSchaft.L_ef = 0

                ' von1zu2 sets the direction: True puts the head in Holz1 and the tip in Holz2,
                ' False the reverse. max_s always follows the tip member.
                If CurCon.VM.von1zu2 Then '_______________
                    CurCon.VM.VMKopf.bBauteil = CurCon.Holz1.t
                    CurCon.VM.VMSpitze.bBauteil = CurCon.Holz2.t
                    max_s = CurCon.Holz2.t
                Else '____________________________________
                    CurCon.VM.VMKopf.bBauteil = CurCon.Holz2.t
                    CurCon.VM.VMSpitze.bBauteil = CurCon.Holz1.t
                    max_s = CurCon.Holz1.t
                End If
                ' f2kRechnen is True for HH, HHH and HSH and False for SH and SHS.
                CurCon.VM.f2kRechnen = True
            Case "HHH"
                ' Three-member stack: Holz1.t counts for both outer members and the reinforcement
                ' four times, so Holz3.t is not read here.
                t_eingedrungen = 2 * CurCon.Holz1.t + CurCon.Holz2.t + 2 * 2 * CurCon.Verstaerkung.t - CurCon.VM.Setztiefe

                ' The full thickness of the middle member becomes the shank's effective length.
                CurCon.VM.VMSchaft.L_ef = CurCon.Holz2.t

                CurCon.max_l = t_eingedrungen
                CurCon.VM.VMKopf.bBauteil = CurCon.Holz1.t
                CurCon.VM.VMSpitze.bBauteil = CurCon.Holz1.t
                max_s = CurCon.Holz1.t
                CurCon.VM.f2kRechnen = True
            Case "SH"
                ' Steel to timber: the steel plate thickness replaces a second timber member, and
                ' the reinforcement counts once.
                t_eingedrungen = CurCon.Holz1.t + CurCon.Stahl.t + 1 * CurCon.Verstaerkung.t - CurCon.VM.Setztiefe
                CurCon.VM.VMSchaft.L_ef = 0
                If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                    If CurCon.ScherflaechenMultiplikator = 2 Then
                        If CurCon.VM.Vorgebohrt Then
                            ' The predrilled case subtracts half of Holz1.t, the only timber
                            ' member in this type.
                            CurCon.max_l = t_eingedrungen - CurCon.Holz1.t / 2
                        Else
                            CurCon.max_l = t_eingedrungen - 4 * CurCon.VM.MainParas.d_1
                        End If
                    Else
                        CurCon.max_l = t_eingedrungen
                    End If
                ElseIf NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "SIA265" Then
                    'Keine Informationen gegeben
                Else
                    If CurCon.ScherflaechenMultiplikator = 2 Then
                        ' This one group-5 ID subtracts 6 diameters instead of 4.
                        If CurCon.VM.VM_Grp = 5 And CurCon.VM.MainParas.VM_ID = 14592 Then 'SOLLAVO-SS-Klammer
                            CurCon.max_l = t_eingedrungen - 6 * CurCon.VM.MainParas.d_1
                        Else
                            CurCon.max_l = t_eingedrungen - 4 * CurCon.VM.MainParas.d_1
                        End If
                    Else
                        CurCon.max_l = t_eingedrungen
                    End If
                End If


                ' The head sits in the steel plate and the tip in the timber.
                CurCon.VM.VMKopf.bBauteil = CurCon.Stahl.t
                CurCon.VM.VMSpitze.bBauteil = CurCon.Holz1.t
                max_s = CurCon.Holz1.t

                CurCon.VM.f2kRechnen = False


            Case "HSH"
                ' Both outer timber members are counted through Holz1.t, and the reinforcement
                ' twice.
                t_eingedrungen = 2 * CurCon.Holz1.t + CurCon.Stahl.t + 2 * 1 * CurCon.Verstaerkung.t - CurCon.VM.Setztiefe
                CurCon.VM.VMSchaft.L_ef = 0

                CurCon.max_l = t_eingedrungen
                CurCon.VM.VMKopf.bBauteil = CurCon.Holz1.t
                CurCon.VM.VMSpitze.bBauteil = CurCon.Holz1.t
                max_s = CurCon.Holz1.t
                CurCon.VM.f2kRechnen = True

            Case "SHS"
                ' Two plates: the middle timber becomes the shank section, and both head and tip
                ' sit in steel.
                t_eingedrungen = CurCon.Holz1.t + 2 * CurCon.Stahl.t + 2 * 1 * CurCon.Verstaerkung.t - CurCon.VM.Setztiefe
                CurCon.VM.VMSchaft.L_ef = CurCon.Holz1.t

                CurCon.max_l = t_eingedrungen
                CurCon.VM.VMKopf.bBauteil = CurCon.Stahl.t
                CurCon.VM.VMSpitze.bBauteil = CurCon.Stahl.t
                max_s = CurCon.Stahl.t
                CurCon.VM.f2kRechnen = False
        End Select



        ' For SHS min_l equals max_l; the other types take the depth before the tip member and add
        ' a multiple of the diameter.
        If CurCon.V_Typ = "SHS" Then
            CurCon.min_l = CurCon.max_l
        Else
            Select Case NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER
                Case "DIN1052:2008-12"
                    ' Example: depth 10, tip member 6 and d_1 0.4 give min_l = 10 - 6 + 1.6 = 5.6.
                    CurCon.min_l = t_eingedrungen - max_s + 4 * CurCon.VM.MainParas.d_1
                Case "SIA265"
                    'Keine Informationen gegeben
                Case Else
                    ' Under the remaining norms only groups 4, 5 and 6 set min_l; any other group
                    ' keeps its previous value.
                    Select Case CurCon.VM.VM_Grp
                        Case 4
                            ' Val turns the TFKSchaft text into a number; a non-numeric text gives
                            ' 0 and so the 8-diameter rule.
                            If Val(CurCon.VM.MainParas.TFKSchaft) > 0 Then
                                CurCon.min_l = t_eingedrungen - max_s + 6 * CurCon.VM.MainParas.d_1
                            Else
                                CurCon.min_l = t_eingedrungen - max_s + 8 * CurCon.VM.MainParas.d_1
                            End If
                        Case 5
                            If CurCon.VM.VM_Grp = 5 And CurCon.VM.MainParas.VM_ID = 14592 Then 'SOLLAVO-SS-Kammer
                                CurCon.min_l = t_eingedrungen - max_s + 6 * CurCon.VM.MainParas.d_1
                            Else
                                CurCon.min_l = t_eingedrungen - max_s + 4 * CurCon.VM.MainParas.d_1
                            End If
                        Case 6
                            If Val(CurCon.VM.MainParas.TFKSchaft) > 0 Then
                                CurCon.min_l = t_eingedrungen - max_s + 6 * CurCon.VM.MainParas.d_1
                            Else
                                CurCon.min_l = t_eingedrungen - max_s + 8 * CurCon.VM.MainParas.d_1
                            End If
                    End Select
            End Select
        End If

        ' Example: depth 10 and l_s 8 give V_vorhanden = 8, which is 2 short of the full depth.
        V_vorhanden = Math.Min(CurCon.VM.MainParas.l_s, CurCon.max_l)

        ' The head length is the usable length, limited by the head member minus the setting
        ' depth.
        CurCon.VM.VMKopf.s = Math.Min(V_vorhanden, CurCon.VM.VMKopf.bBauteil - CurCon.VM.Setztiefe)
        ' The tip length is the tip member minus the depth the fastener does not reach; the outer
        ' Min holds it at the member thickness when l_s exceeds the depth. Example: tip member 6,
        ' depth 10 and V_vorhanden 8 give 6 - 2 = 4. The result falls below zero when the fastener
        ' stops before the tip member.
        CurCon.VM.VMSpitze.s = Math.Min(CurCon.VM.VMSpitze.bBauteil, CurCon.VM.VMSpitze.bBauteil - (t_eingedrungen - V_vorhanden))
        ' For every type the shank section length is the reinforcement thickness.
        CurCon.VM.VMSchaft.s = CurCon.Verstaerkung.t


        ' Maps the norm identifier to a short code that only the condition below reads.
        Select Case NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER
            Case "DIN1052:2008-12" : max_EindrMasszu_d_Type = "DIN"
            Case "SIA265" : max_EindrMasszu_d_Type = "SIA"
            Case Else : max_EindrMasszu_d_Type = "EC"
        End Select


        ' Nails (group 4) with TFKSchaft "0" under DIN, or with VM_Typ "1glattNagel" under the
        ' remaining norms, take the full head and tip lengths as effective lengths. All other
        ' fasteners are limited by their thread lengths.
        If CurCon.VM.VM_Grp = 4 And ((max_EindrMasszu_d_Type = "DIN" And CurCon.VM.MainParas.TFKSchaft = "0") Or (max_EindrMasszu_d_Type = "EC" And CurCon.VM.MainParas.VM_Typ = "1glattNagel")) Then
            'Für die Nägel gilt der Unterschied zwischen charLwerte bei zugbeanspruchtem Schaft und Kopf nicht, da sie ähnlich, wie die Stifte und Bolzen einzuschätzen sind, aber als Stahl
            CurCon.VM.VMKopf.L_ef = CurCon.VM.VMKopf.s
            CurCon.VM.VMSpitze.L_ef = CurCon.VM.VMSpitze.s
        Else
            ' With no head thread length, the head length is what is left of b after the tip and
            ' one or two shank sections, clamped to 0 and to VMKopf.s. Example: b 6, tip s 4 and
            ' shank 0 give min(2, 4) = 2.
            If CurCon.VM.VMKopf.LGewi = 0 Then
                CurCon.VM.VMKopf.L_ef = Math.Min(Math.Max(0, CurCon.VM.MainParas.b - CurCon.VM.VMSpitze.s - IIf(CurCon.ZwischenSchichtVorh, 1, 2) * CurCon.VM.VMSchaft.s), CurCon.VM.VMKopf.s)
            Else
                CurCon.VM.VMKopf.L_ef = Math.Min(CurCon.VM.VMKopf.LGewi, CurCon.VM.VMKopf.s)
            End If
            ' The tip effective length is the tip thread length capped by the tip length; an LGewi
            ' of 0 gives 0.
            CurCon.VM.VMSpitze.L_ef = Math.Min(CurCon.VM.VMSpitze.LGewi, CurCon.VM.VMSpitze.s)
        End If

    End Sub

    ''' <summary>
    ''' Returns True when the fastener is in the range where splitting applies and at least one
    ''' member check in Statik_DIN1052_Abs12_5 returns True; otherwise returns False. The a2c and
    ''' a2t distances go ByRef straight into the checks for Holz1 and Holz2, and Check14d is passed
    ''' on unchanged. When CurCon.MessageOnError is set, a message box can end the function early.
    ''' </summary>
    Public Shared Function ScherVerbindungSpaltgefaehrdet(ByRef CurCon As StatikParameterScherVerbindung, ByRef Holz1_a2c As Single, ByRef Holz1_a2t As Single, ByRef Holz2_a2c As Single, ByRef Holz2_a2t As Single, ByVal MBox As MyMsgBox.ClassMyMsgBox, Optional ByVal Check14d As Boolean = True) As Boolean
        ' Whether the splitting check applies at all; it stays False for any fastener outside the
        ' conditions below.
        Dim t_ As Boolean
        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            ' Under the DIN identifier, groups 4 and 5 qualify only when d_1 is at most 8 and the
            ' hole is not predrilled; group 6 always qualifies.
            If (CurCon.VM.VM_Grp = 4 And CurCon.VM.MainParas.d_1 <= 8 And Not CurCon.VM.Vorgebohrt) Or
                (CurCon.VM.VM_Grp = 5 And CurCon.VM.MainParas.d_1 <= 8 And Not CurCon.VM.Vorgebohrt) Or
                CurCon.VM.VM_Grp = 6 Then

                t_ = True
            Else
                t_ = False
            End If
        ElseIf NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "SIA265" Then
            'Keine Informationen gegeben
        Else
            ' The remaining norms use the limit 6, so e.g. d_1 7 qualifies under DIN but not here.
            If (CurCon.VM.VM_Grp = 4 And CurCon.VM.MainParas.d_1 <= 6 And Not CurCon.VM.Vorgebohrt) Or
                (CurCon.VM.VM_Grp = 5 And CurCon.VM.MainParas.d_1 <= 6 And Not CurCon.VM.Vorgebohrt) Or
                CurCon.VM.VM_Grp = 6 Then

                t_ = True
            Else
                t_ = False
            End If
        End If
        If t_ = True Then
            Dim KeineSpaltGefahr1 As Boolean = Statik_DIN1052_Abs12_5.check_SpaltgefahrNachDIN1052Abs12_5(CurCon.VM.VM_Grp, CurCon.VM.MainParas.VM_ID, CurCon.VM.MainParas.d_1, CurCon.Holz1.t, CurCon.Holz1.MatProp.charWerte.ROH, CurCon.Holz1.HolzSpalten, Holz1_a2c, Holz1_a2t, Check14d)
            Dim KeineSpaltGefahr2 As Boolean
            ' Only the connection types with a second timber member check Holz2. For the steel
            ' types the second result is False, so the outcome equals the Holz1 check.
            If CurCon.V_Typ = "HH" Or CurCon.V_Typ = "HHH" Then
                KeineSpaltGefahr2 = Statik_DIN1052_Abs12_5.check_SpaltgefahrNachDIN1052Abs12_5(CurCon.VM.VM_Grp, CurCon.VM.MainParas.VM_ID, CurCon.VM.MainParas.d_1, CurCon.Holz2.t, CurCon.Holz2.MatProp.charWerte.ROH, CurCon.Holz2.HolzSpalten, Holz2_a2c, Holz2_a2t, Check14d)
            Else
                KeineSpaltGefahr2 = False
            End If
            ' Each message branch returns on vbNo by jumping to _A90 without assigning a result,
            ' so the function returns its default False; any other answer goes on to the
            ' evaluation.
            If CurCon.MessageOnError = True Then
                If KeineSpaltGefahr1 = True Then
                    If KeineSpaltGefahr2 = True Then
                        Select Case MBox.ShowMyMessage("XXXX")
                            Case vbNo
                                GoTo _A90
                        End Select
                    Else
                        Select Case MBox.ShowMyMessage("XXXX")
                            Case vbNo
                                GoTo _A90
                        End Select
                    End If
                ElseIf KeineSpaltGefahr2 = True Then
                    Select Case MBox.ShowMyMessage("XXXX")
                        Case vbNo
                            GoTo _A90
                    End Select
                End If
            End If

            ' The result is False only when both checks return False.
            If KeineSpaltGefahr1 = False And KeineSpaltGefahr2 = False Then
                GoTo _A20
            Else
                GoTo _A80
            End If

        Else
            GoTo _A20
        End If

_A20:
        ScherVerbindungSpaltgefaehrdet = False
        Exit Function

' _A80 sets True and falls through to _A90, the end of the function.
_A80:
        ScherVerbindungSpaltgefaehrdet = True


_A90:
    End Function

    ''' <summary>
    ''' Checks that the tip is anchored deep enough, sets the effective member widths b_ef and gets
    ''' the per-plane design values from Statik_DIN1052_AnhangG. It then adds the increment dR_d
    ''' and, under the DIN identifier, sets the total R_ges.R_d. BemWerte(0) is read after the
    ''' design step, so every path below makes sure BemWerte is set.
    ''' </summary>
    Public Shared Sub get_BemessungswerteScherbeanspruchteVerbindung(ByRef CurCon As StatikParameterScherVerbindung, ByVal ANAHNG_G_CHAR As Boolean, ByVal MBox As MyMsgBox.ClassMyMsgBox)
        Dim ScherVerbindungOK As Boolean

        Dim s_Tmp As Single

        ' The tip length must reach Min_lad_ZU_d diameters; e.g. ratio 6 and d_1 0.4 need
        ' VMSpitze.s of at least 2.4, or the connection gets zero values.
        If CurCon.VM.VMSpitze.s < CurCon.VM.MainParas.Min_lad_ZU_d * CurCon.VM.MainParas.d_1 Then
            ScherVerbindungOK = False
        Else
            ScherVerbindungOK = True
        End If

        ' b_ef is each member's thickness capped by the fastener length inside it.
        Select Case CurCon.V_Typ
            Case "HH"
                If CurCon.VM.von1zu2 Then '_______________
                    CurCon.Holz1.b_ef = Math.Min(CurCon.Holz1.t, CurCon.VM.VMKopf.s)
                    CurCon.Holz2.b_ef = Math.Min(CurCon.Holz2.t, CurCon.VM.VMSpitze.s)
                Else '____________________________________
                    CurCon.Holz1.b_ef = Math.Min(CurCon.Holz1.t, CurCon.VM.VMSpitze.s)
                    CurCon.Holz2.b_ef = Math.Min(CurCon.Holz2.t, CurCon.VM.VMKopf.s)
                End If
            Case "HHH"
                CurCon.Holz1.b_ef = Math.Min(CurCon.Holz1.t, CurCon.VM.VMKopf.s)
                CurCon.Holz2.b_ef = CurCon.Holz2.t
                CurCon.Holz3.b_ef = Math.Min(CurCon.Holz3.t, CurCon.VM.VMSpitze.s)
                ' The two outer members share the smaller width, e.g. 3 and 5 both become 3.
                CurCon.Holz1.b_ef = Math.Min(CurCon.Holz1.b_ef, CurCon.Holz3.b_ef)
                CurCon.Holz3.b_ef = CurCon.Holz1.b_ef
            Case "HSH"
                CurCon.Holz1.b_ef = Math.Min(CurCon.Holz1.t, CurCon.VM.VMKopf.s)
                CurCon.Holz3.b_ef = Math.Min(CurCon.Holz3.t, CurCon.VM.VMSpitze.s)
                CurCon.Holz1.b_ef = Math.Min(CurCon.Holz1.b_ef, CurCon.Holz3.b_ef)
                CurCon.Holz3.b_ef = CurCon.Holz1.b_ef
            Case "SH"
                CurCon.Holz1.b_ef = Math.Min(CurCon.Holz1.t, CurCon.VM.VMSpitze.s)
            Case "SHS"
                CurCon.Holz1.b_ef = CurCon.Holz1.t
        End Select

        ' dR_d is cleared here and again before the final step.
        CurCon.dR_d = 0
        ' FaktorRopeEffect is set before the design call, which receives CurCon; under the DIN
        ' identifier and SIA265 it is 0.
        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            CurCon.FaktorRopeEffect = 0
        ElseIf NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "SIA265" Then
            CurCon.FaktorRopeEffect = 0
        Else
            Select Case CurCon.VM.VM_Grp
                ' Group 1, and any group other than 4 and 5, keeps its previous FaktorRopeEffect.
                Case 1
                    'nix
                Case 4
                    If CurCon.V_Typ = "HH" Or CurCon.V_Typ = "HHH" Then
                        ' Nails in timber-only connections get 0.5 when b is positive; otherwise
                        ' round nails get 0.15 and the rest 0.25. The steel types get 9999.
                        If CurCon.VM.MainParas.b > 0 Then
                            CurCon.FaktorRopeEffect = 1 / (2 * 1)
                        ElseIf CurCon.VM.MainParas.VM_Rund = True Then
                            CurCon.FaktorRopeEffect = 0.15
                        Else
                            CurCon.FaktorRopeEffect = 1 / 4
                        End If
                    Else
                        CurCon.FaktorRopeEffect = 9999
                    End If
                Case 5
                    If CurCon.V_Typ = "HH" Or CurCon.V_Typ = "HHH" Then
                        CurCon.FaktorRopeEffect = 1
                    Else
                        CurCon.FaktorRopeEffect = 9999
                    End If
            End Select
        End If


        '   0.06 <= z_Hstab/d_Stift <= 0.15.   für Kopfstabstahl mit STD => z_Hstab = d_Stift => z_Hstab/d_Stift = 1
        '                                                                   hier Wert benutzen z_Hstab /d_Stift + 0.38 ===> z_Hstab + 0.38 d_Stift
        '   VGL. Report FPL9 Nahtstärke         => Verstärkung.T
        '   Fazit: 0.06 <= z_Hstab/d_Stift <= 0.15 ===> Verstärkung T/ d_Stift = 1 => vorgesetzter Faktor = 1 : (2*1)

        'Jetzt die Bemessungswerte:
        If ScherVerbindungOK = True Then
            ' Under the DIN identifier every group goes to the design routine; the remaining norms
            ' branch on nails and on the group-5 ID 14592.
            If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                Statik_DIN1052_AnhangG.get_BemessungswertScherVerbindung(CurCon, ANAHNG_G_CHAR)  'In Statik_DIN1052_AnhangG.vb
            ElseIf NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "SIA265" Then
                'Keine Informationen gegeben
            Else
                If CurCon.VM.VM_Grp = 4 Or (CurCon.VM.VM_Grp = 5 And CurCon.VM.MainParas.VM_ID = 14592) Then 'Nägel oder SOLLAVO-SS-Klammer
                    ' Predrilled fasteners, or those with d_1 up to 0.6, get design values;
                    ' thicker non-predrilled ones get zero values.
                    If CurCon.VM.Vorgebohrt Or CurCon.VM.MainParas.d_1 <= 0.6F Then
                        If CurCon.VM.VM_Grp = 4 Then 'Nägel
                            Statik_DIN1052_AnhangG.get_BemessungswertScherVerbindung(CurCon, ANAHNG_G_CHAR)
                        Else 'SOLLAVO-SS-Klammer
                            ' d_1 is replaced by 1.1*d_2 only for the length of the call and
                            ' restored after it, e.g. d_2 0.2 gives 0.22, so later code sees the
                            ' real diameter again.
                            s_Tmp = CurCon.VM.MainParas.d_1 ' s_tmp zwischenspeichern, dann anpassen für die SOLLAVO-SS-Klammer
                            CurCon.VM.MainParas.d_1 = 1.1 * CurCon.VM.MainParas.d_2
                            Statik_DIN1052_AnhangG.get_BemessungswertScherVerbindung(CurCon, ANAHNG_G_CHAR)
                            CurCon.VM.MainParas.d_1 = s_Tmp
                        End If
                    Else 'Formel (25), Abs. 2.2.7 in ETA-11/0254
                        ' Zero resistance with gamma_M 1 and a one-element BemWerte keep the later
                        ' BemWerte(0) reads valid.
                        CurCon.R_ges.R_k = 0
                        CurCon.R_ges.R_d = 0
                        CurCon.R_ges.gamma_M = 1

                        ReDim CurCon.BemWerte(0)
                        CurCon.BemWerte(0).R_k = 0
                        CurCon.BemWerte(0).R_d = 0
                        CurCon.BemWerte(0).gamma_M = 1
                    End If
                Else
                    Statik_DIN1052_AnhangG.get_BemessungswertScherVerbindung(CurCon, ANAHNG_G_CHAR)
                End If
            End If

            ' Covers any path that left BemWerte as Nothing, so BemWerte(0) can be read below.
            If CurCon.BemWerte Is Nothing Then
                CurCon.R_ges.R_k = 0
                CurCon.R_ges.R_d = 0
                CurCon.R_ges.gamma_M = 1

                ReDim CurCon.BemWerte(0)
                CurCon.BemWerte(0).R_k = 0
                CurCon.BemWerte(0).R_d = 0
                CurCon.BemWerte(0).gamma_M = 1
            End If
        Else
            ' For a rejected connection the message appears only when MessageOnError is set; the
            ' zero values are written either way.
            If CurCon.MessageOnError = True Then
                MBox.ShowMyMessage("XXXX")
            End If

            CurCon.R_ges.R_k = 0
            CurCon.R_ges.R_d = 0
            CurCon.R_ges.gamma_M = 1

            ReDim CurCon.BemWerte(0)
            CurCon.BemWerte(0).R_k = 0
            CurCon.BemWerte(0).R_d = 0
            CurCon.BemWerte(0).gamma_M = 1

        End If


        ' Group 6 doubles the per-plane values, then cuts them to 70 % unless Klammer30Gedreht is
        ' set; e.g. R_d 1.0 becomes 2.0, then 1.4.
        If CurCon.VM.VM_Grp = 6 Then
            With CurCon.BemWerte(0)
                .R_d = 2 * .R_d
                .R_k = 2 * .R_k
            End With

            If CurCon.VM.Klammer30Gedreht = False Then
                With CurCon.BemWerte(0)
                    .R_k = 0.7 * .R_k
                    .R_d = 0.7 * .R_d
                End With
            End If
        End If


        '------Alle Berechnungen als DoppelScherFugen---------
        CurCon.dR_d = 0
        ' Under the DIN identifier, dR_d is computed here from BemWerte(0) and R_axd and added
        ' into R_ges.R_d; for other groups and types dR_d stays 0.
        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            CurCon.FaktorRopeEffect = 0
            Select Case CurCon.VM.VM_Grp
                Case 1
                    ' For SHS the increment is a quarter of R_d and dR_k is set as well; for the
                    ' other types the quarter applies to Min of R_d and R_axd.
                    If CurCon.V_Typ = "SHS" Then
                        CurCon.dR_d = 0.25 * CurCon.BemWerte(0).R_d
                        CurCon.dR_k = 0.25 * CurCon.BemWerte(0).R_k
                    Else
                        CurCon.dR_d = 0.25 * Min(CurCon.BemWerte(0).R_d, CurCon.R_axd)
                    End If

                Case 4
                    ' Nails get an increment only in HH with an HWS material or in SH, and only
                    ' with TFKSchaft "3" and a material index other than 14 and 22.
                    If (CurCon.V_Typ = "HH" And CurCon.Holz1.MatProp.Material.HWS) Or CurCon.V_Typ = "SH" Then
                        If CurCon.VM.MainParas.TFKSchaft = "3" Then
                            If CurCon.Holz1.MatProp.Material.Index <> 14 And CurCon.Holz1.MatProp.Material.Index <> 22 Then
                                CurCon.dR_d = Min(0.5 * CurCon.BemWerte(0).R_d, 0.25 * CurCon.R_axd)
                            End If
                        End If
                    End If
                Case 5
                    If CurCon.V_Typ = "HH" Or CurCon.V_Typ = "SH" Then
                        CurCon.dR_d = Min(CurCon.BemWerte(0).R_d, 0.25 * CurCon.R_axd)
                    End If
            End Select

            ' Total = shear-plane count times (per-plane value plus increment), capped by the
            ' steel design value for the steel types. Example: multiplier 2, R_d 1.2, dR_d 0.3 and
            ' NW_Stahl.R_d 1.0 give 2*1.0 = 2.0 for SH and 2*1.5 = 3.0 for HH.
            Select Case CurCon.V_Typ
                Case "HH", "HHH"
                    CurCon.R_ges.R_d = CurCon.ScherflaechenMultiplikator * (CurCon.BemWerte(0).R_d + CurCon.dR_d)
                Case "SH", "HSH"
                    CurCon.R_ges.R_d = CurCon.ScherflaechenMultiplikator * Math.Min(CurCon.BemWerte(0).R_d + CurCon.dR_d, CurCon.NW_Stahl.R_d)
                Case "SHS"
                    ' SHS compares against twice the steel design value.
                    CurCon.R_ges.R_d = CurCon.ScherflaechenMultiplikator * Math.Min(CurCon.BemWerte(0).R_d + CurCon.dR_d, 2 * CurCon.NW_Stahl.R_d)

            End Select
        ElseIf NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "SIA265" Then
            'Keine Informationen gegeben
        Else
            ' The remaining norms work dR_d out backwards, as the total R_ges.R_d already set
            ' minus the per-plane R_d; R_ges.R_d itself is not changed here.
            CurCon.dR_d = CurCon.R_ges.R_d - CurCon.BemWerte(0).R_d
        End If

    End Sub

End Class
