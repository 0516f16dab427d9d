' Computes the design shear capacity of one dowel-type fastener connection and stores it on a
' TypeConnector. get_BemessungswertScherVerbindung reduces each member's characteristic embedding
' strength by k_mod/GAMMA_M and sets the rope-effect factors. It then loads thicknesses and
' strengths into private fields and calls one formula routine, chosen by connection type (HH, HHH,
' SH, HSH, SHS) and by whether an intermediate layer exists and is rigid. Each routine fills
' ShearLoadCapacityPerExtension with candidate failure modes and calls get_MinBemWert, which adds
' the rope effect and keeps the governing candidate in ShearLoadCapacity. All routines share the
' private fields, so get_RechenBeiwerte must run after the fields are loaded and before any
' formula.
Imports MyDBCom
Imports StatikElemente
Imports NormEinstellungen

Public Class LoadCapacityDowelTypeFasteners

    ''' <summary>
    ''' Database manager supplied by the caller. get_MinBemWert reads its norm identifier to decide
    ''' how the rope effect is applied, and get_V_lR_18800 divides by its steel partial factor.
    ''' </summary>
    Private MyDBControl As DBManagement
    Public ConnectionTyp As String
    Public n0 As Integer
    Public n90 As Integer
    ''' <summary>
    ''' Design embedding strengths of the first, second and third member. Each is the member's
    ''' characteristic embedding strength times its k_mod/GAMMA_M factor. A value of zero makes
    ''' get_RechenBeiwerte set the matching BETA and NUE ratios to zero instead of dividing.
    ''' </summary>
    Private f_h1d As Single
    Private f_h2d As Single
    Private f_h3d As Single
    ''' <summary>
    ''' Design embedding strength of the intermediate layer. Only the branches with a flagged layer
    ''' assign it; otherwise it keeps whatever an earlier call on this instance left, which is zero
    ''' on a new instance.
    ''' </summary>
    Private f_hVd As Single
    ''' <summary>
    ''' Design yield moment of the fastener, copied from MyConnector.M_yd by get_RechenBeiwerte.
    ''' Every candidate that forms a hinge in the fastener uses it.
    ''' </summary>
    Private M_yd As Single
    ''' <summary>
    ''' Fastener diameter, copied from MyConnector.d_1 by get_RechenBeiwerte. The steel-plate
    ''' routines compare tBlech against it to choose thin, thick or interpolated formulas.
    ''' </summary>
    Private d As Single
    ''' <summary>
    ''' Strength ratios. BETA1 = f_h2d/f_h1d and NUE1 = f_hVd/f_h1d belong to the first shear plane;
    ''' BETA2 = f_h2d/f_h3d and NUE2 = f_hVd/f_h3d belong to the second. Example: f_h1d 12 and f_h2d
    ''' 18 give BETA1 1.5.
    ''' </summary>
    Private BETA1, BETA2, NUE1, NUE2 As Single
    ''' <summary>
    ''' Member thicknesses used in the formulas, plus the steel plate thickness and the layer
    ''' thickness. As with the strengths, fields not set by the current branch keep their earlier
    ''' values.
    ''' </summary>
    Private t1, t2, t3, tBlech, tV As Single

    ''' <summary>
    ''' Lateral and axial rope-effect factors. The calculation writes and reads the ones on
    ''' MyConnector.ShearConnection, and get_MinBemWert adds the smaller of lateral × R_l_0 and
    ''' axial × R_ax_td.
    ''' </summary>
    Public FaktorRopeEffectLateral As Single
    Public FaktorRopeEffectAxial As Single
    Public FrictionCoefficient As Single = 0
    ''' <summary>
    ''' Number of shear planes. The final result multiplies the governing R_l by the
    ''' ShearConnection's value of this count, e.g. 2 × 1840 = 3680.
    ''' </summary>
    Public ShearPlaneMultiplicator As Integer = 1
    Public Power As Integer
    Public l_max As Single
    Public l_min As Single
    ''' <summary>
    ''' Connector being evaluated. It is assigned at entry, and every private routine reads and
    ''' writes it: candidates go into its ShearLoadCapacityPerExtension and the governing value into
    ''' its ShearLoadCapacity.
    ''' </summary>
    Private MyConnector As TypeConnector
    Public Spacing As FastenerSpacings
    Public von1zu2 As Boolean = True
    Public Setztiefe As Single = 0

    ''' <summary>
    ''' Layer and reinforcement flags. The dispatch and get_RechenBeiwerte consult the equally named
    ''' ZwischenSchichtVorh, StarreZwischenSchicht and VerstaerkungVorh through
    ''' MyConnector.ShearConnection to choose between plain, free-layer and rigid-layer formulas.
    ''' </summary>
    Public ZwischenSchichtVorh As Boolean = False
    Public StarreZwischenSchicht As Boolean = False
    Public SchalungVorh As Boolean = False
    Public VerstaerkungVorh As Boolean = False
    Public Klammer30 As Boolean = True
    Public ShowMessageOnError As Boolean = False


    ''' <summary>
    ''' Entry point for one connector. It must be called before any other routine, because every
    ''' private routine depends on the MyDBControl and MyConnector it stores. All results are
    ''' written into the members of CurCon.
    ''' </summary>
    Public Sub get_BemessungswertScherVerbindung(ByVal DBControl As DBManagement, ByRef CurCon As TypeConnector, ByVal ANAHNG_G_CHARAKTERISTIC_VALUES As Boolean)
        ' Kept in fields because the private routines take no parameters and work directly on
        ' these two objects.
        MyDBControl = DBControl
        MyConnector = CurCon
        ''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' Ermitteln der Beiwerte:
        ''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim LawrenceZaehler As Integer

        ' Reduction factors k_mod/GAMMA_M, one per member. A member that is Nothing leaves its
        ' factor at zero, so any embedding strength computed with that factor becomes zero too.
        Dim kred_bodywerkstoff, kred_kopfwerkstoff, kred_spitzenwerkstoff, kred_zwischenschichtwerkstoff As Single
        If Not IsNothing(MyConnector.HeadElement) Then
            ' KLED_ID above zero selects k_mod by that index and, for the second index, by NKL_ID
            ' minus one. Example: k_mod 0.8 and GAMMA_M 1.3 give 0.615, so an f_hALFAk of 20
            ' becomes f_h1d ≈ 12.3.
            If MyConnector.KLED_ID > 0 Then
                kred_kopfwerkstoff = MyConnector.HeadElement.MaterialProperties.k_mod(MyConnector.KLED_ID, MyConnector.NKL_ID - 1) / MyConnector.HeadElement.MaterialProperties.GAMMA_M
            Else 'Nachweis in GZT
                ' A KLED_ID of zero or less uses the characteristic strength unreduced, with
                ' factor 1.
                kred_kopfwerkstoff = 1
            End If
        End If
        If Not IsNothing(MyConnector.BodyElement) Then
            If MyConnector.KLED_ID > 0 Then
                kred_bodywerkstoff = MyConnector.BodyElement.MaterialProperties.k_mod(MyConnector.KLED_ID, MyConnector.NKL_ID - 1) / MyConnector.BodyElement.MaterialProperties.GAMMA_M
            Else 'Nachweis in GZT
                kred_bodywerkstoff = 1
            End If
        End If
        If Not IsNothing(MyConnector.PointElement) Then
            If MyConnector.KLED_ID > 0 Then
                kred_spitzenwerkstoff = MyConnector.PointElement.MaterialProperties.k_mod(MyConnector.KLED_ID, MyConnector.NKL_ID - 1) / MyConnector.PointElement.MaterialProperties.GAMMA_M
            Else 'Nachweis in GZT
                kred_spitzenwerkstoff = 1
            End If
        End If
        ' The layer factor only takes effect in branches where ZwischenSchichtVorh is set, since
        ' only those multiply by it.
        If Not IsNothing(MyConnector.LayerElement) Then
            If MyConnector.KLED_ID > 0 Then
                kred_zwischenschichtwerkstoff = MyConnector.LayerElement.MaterialProperties.k_mod(MyConnector.KLED_ID, MyConnector.NKL_ID - 1) / MyConnector.LayerElement.MaterialProperties.GAMMA_M
            Else 'Nachweis in GZT
                kred_zwischenschichtwerkstoff = 1
            End If
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' Ropeeffect:
        ''''''''''''''''''''''''''''''''''''''''''''''''''''
        RopeEffect()


        ' RopeEffect has already stored its factors on ShearConnection, which is required because
        ' every get_MinBemWert call below reads them. Each branch loads t1/f_h1d, and t2, t3,
        ' tBlech or tV as needed, before get_RechenBeiwerte, because that routine derives BETA and
        ' NUE from whatever the fields hold at that moment. A connection type matching no case
        ' computes nothing new.
        Select Case MyConnector.ShearConnection.ConnectionTyp
            ' Two timber members: the head member is side 1 and the point member is side 2.
            Case "HH"
                t1 = MyConnector.AxialLoadCapacityHead.l_Fastener
                f_h1d = MyConnector.HeadElementEmbeddingStrength.f_hALFAk * kred_kopfwerkstoff
                t2 = MyConnector.AxialLoadCapacityPoint.l_Fastener
                f_h2d = MyConnector.PointElementEmbeddingStrength.f_hALFAk * kred_spitzenwerkstoff
                ' Without a layer, tV and f_hVd are not reassigned here. The HH formulas add
                ' f_hVd·tV·d terms, so those terms vanish only while both fields are zero.
                If Not MyConnector.ShearConnection.ZwischenSchichtVorh Then
                    get_RechenBeiwerte() 'Holz-Holz
                    R_VMHH() 'Holz-Holz
                Else
                    '  '''''''''''''''''''''' Verbindung versetzt '''''''''''''''''''
                    tV = MyConnector.LayerElement.Querschnittswerte.t_Fastener
                    f_hVd = MyConnector.LayerElementEmbeddingStrength.f_hALFAk * kred_zwischenschichtwerkstoff
                    get_RechenBeiwerte() 'Holz-Holz-(Stahl)-Holz-Holz
                    ' A free layer and a rigid layer use different candidate sets. Both routines
                    ' swap the two timber sides internally and swap them back before returning.
                    If Not MyConnector.ShearConnection.StarreZwischenSchicht Then
                        get_R_VMHaH_frei() 'Holz-Holz-(Stahl)-Holz
                    Else
                        get_R_VMHaH_starr() 'Holz-Holz-(Stahl)-Holz-Holz
                    End If
                    '''''''''''''''''''''' Verbindung versetzt ''''''''''''''''''''''
                End If

            ' Three members: the head member is side 1, the body member is the middle member (side
            ' 2) and the point member is side 3. Only this branch sets t3 and f_h3d, and
            ' BETA2/NUE2 are derived from f_h3d.
            Case "HHH"
                t1 = MyConnector.AxialLoadCapacityHead.l_Fastener
                f_h1d = MyConnector.HeadElementEmbeddingStrength.f_hALFAk * kred_kopfwerkstoff
                t2 = MyConnector.AxialLoadCapacityBody.l_Fastener
                f_h2d = MyConnector.BodyElementEmbeddingStrength.f_hALFAk * kred_bodywerkstoff
                t3 = MyConnector.AxialLoadCapacityPoint.l_Fastener
                f_h3d = MyConnector.PointElementEmbeddingStrength.f_hALFAk * kred_spitzenwerkstoff

                get_RechenBeiwerte()
                R_VMHHH()

            ' Steel plate to timber: the timber point member becomes side 1. Only tBlech describes
            ' the plate, because the plate's own capacity is computed separately by get_V_lR_18800
            ' and not through an embedding strength.
            Case "SH"
                t1 = MyConnector.AxialLoadCapacityPoint.l_Fastener
                f_h1d = MyConnector.PointElementEmbeddingStrength.f_hALFAk * kred_spitzenwerkstoff
                tBlech = MyConnector.SteelPlate.Querschnittswerte.t_Fastener

                If Not MyConnector.ShearConnection.ZwischenSchichtVorh Then
                    get_RechenBeiwerte()
                    R_VMSH()
                Else
                    '' '''''''''''''''''''' Verbindung abgesetzt '''''''''''''''''''
                    tV = MyConnector.LayerElement.Querschnittswerte.t_Fastener
                    f_hVd = MyConnector.LayerElementEmbeddingStrength.f_hALFAk * kred_zwischenschichtwerkstoff
                    get_RechenBeiwerte()
                    If Not MyConnector.ShearConnection.StarreZwischenSchicht Then
                        get_R_VMSaH_frei()
                    Else
                        get_R_VMSaH_starr()
                    End If
                    ' '''''''''''''''''''''''' Verbindung abgesetzt''''''''''''''''''
                End If

            ' Timber–steel–timber: the head member is side 1 and the point member is side 2.
            ' R_VMHSH evaluates the single-shear thick-plate formulas once per side and sums them.
            Case "HSH"
                t1 = MyConnector.AxialLoadCapacityHead.l_Fastener
                f_h1d = MyConnector.HeadElementEmbeddingStrength.f_hALFAk * kred_kopfwerkstoff
                t2 = MyConnector.PointElement.Querschnittswerte.t_Fastener
                f_h2d = MyConnector.PointElementEmbeddingStrength.f_hALFAk * kred_spitzenwerkstoff
                tBlech = MyConnector.SteelPlate.Querschnittswerte.t_Fastener

                ' get_RechenBeiwerte runs first so that BETA2 and NUE2 exist when R_VMHSH loads
                ' side 2 into the side-1 fields.
                get_RechenBeiwerte()
                R_VMHSH()

            ' Steel–timber–steel: the body member is loaded as both side 1 and side 2, so BETA1
            ' becomes 1 whenever its strength is nonzero.
            Case "SHS"
                t1 = MyConnector.AxialLoadCapacityBody.l_Fastener
                f_h1d = MyConnector.BodyElementEmbeddingStrength.f_hALFAk * kred_bodywerkstoff
                t2 = MyConnector.AxialLoadCapacityBody.l_Fastener
                f_h2d = MyConnector.BodyElementEmbeddingStrength.f_hALFAk * kred_bodywerkstoff
                tBlech = MyConnector.SteelPlate.Querschnittswerte.t_Fastener

                get_RechenBeiwerte()
                R_VMSHS()
        End Select

        ''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' zustzlicher Abscherwiderstand bei stiftfrmigen 
        ' Verbindungsmitteln
        ''''''''''''''''''''''''''''''''''''''''''''''''''''
        If MyConnector.ShearConnection.ConnectionTyp = "SH" Or MyConnector.ShearConnection.ConnectionTyp = "SHS" Or MyConnector.ShearConnection.ConnectionTyp = "HSH" Then
            ' For each type with a steel plate, the plate's bearing capacity is stored on
            ' SteelPlate. It is not part of the timber minimum in ShearLoadCapacity.
            get_V_lR_18800()
        End If
        ' tV is a field and can still hold a value from an earlier layer calculation. When no
        ' layer is flagged but tV is positive, every equation tag gets a "v" suffix. The loop
        ' starts at 1, matching the 1-based filling of the candidate array.
        If Not MyConnector.ShearConnection.ZwischenSchichtVorh And tV > 0 Then
            For LawrenceZaehler = 1 To UBound(MyConnector.ShearLoadCapacityPerExtension)
                MyConnector.ShearLoadCapacityPerExtension(LawrenceZaehler).Equation += "v"
            Next
        End If
        ' Final result per connector: the number of shear planes times the governing R_l; with one
        ' plane it equals R_l.
        MyConnector.ShearLoadCapacityResult = MyConnector.ShearConnection.ShearPlaneMultiplicator * MyConnector.ShearLoadCapacity.R_l
    End Sub


    ''' <summary>
    ''' Copies diameter and yield moment into the fields and derives the strength ratios. The NUE
    ''' values are nonzero only when reinforcement or an intermediate layer is flagged on
    ''' ShearConnection. With f_h1d = 0 it exits early, leaving BETA2 and NUE2 at their previous
    ''' values.
    ''' </summary>
    Private Sub get_RechenBeiwerte()
        d = MyConnector.d_1
        M_yd = MyConnector.M_yd
        If f_h1d = 0 Then
            BETA1 = 0
            NUE1 = 0
            Exit Sub
        Else
            ' Example: f_h1d 12, f_h2d 18 and f_hVd 6, with a layer flagged, give BETA1 1.5 and
            ' NUE1 0.5.
            BETA1 = f_h2d / f_h1d
            If MyConnector.ShearConnection.VerstaerkungVorh Or MyConnector.ShearConnection.ZwischenSchichtVorh Then
                NUE1 = f_hVd / f_h1d
            Else
                NUE1 = 0
            End If
        End If

        ' f_h3d is nonzero only after the HHH branch has run on this instance. On a fresh instance
        ' with a two-member type it is zero, which sets BETA2 and NUE2 to zero.
        If f_h3d = 0 Then
            BETA2 = 0
            NUE2 = 0
        Else
            BETA2 = f_h2d / f_h3d
            If MyConnector.ShearConnection.VerstaerkungVorh Or MyConnector.ShearConnection.ZwischenSchichtVorh Then
                NUE2 = f_hVd / f_h3d
            Else
                NUE2 = 0
            End If
        End If

    End Sub
    ''' <summary>
    ''' Single-shear timber–timber capacity with six candidates: two pure embedding modes, one
    ''' embedding-with-rotation mode and three modes with bending of the fastener. Every formula
    ''' adds f_hVd·tV·d, which is zero without a layer. dR_EC5 is 0 for the two embedding modes, so
    ''' get_MinBemWert adds no rope effect to them outside DIN1052:2008-12.
    ''' </summary>
    Private Sub R_VMHH()
        ''''''''''''''''''''''''''''''''''
        ' FORMELN
        ''''''''''''''''''''''''''''''''''

        With MyConnector
            ' ReDim gives indices 0 to 6. Index 0 stays Nothing; only 1 to 6 are filled and
            ' scanned.
            ReDim .ShearLoadCapacityPerExtension(6)

            ' Gleichungen 7.15a/7.16a
            .ShearLoadCapacityPerExtension(1) = New TypeClassLoadCapicityFasteners
            ' Embedding of side 1 alone. Example: f_h1d 12, t1 40 and d 8 with no layer give 3840.
            .ShearLoadCapacityPerExtension(1).R_l_0 = f_h1d * t1 * d + f_hVd * tV * d
            .ShearLoadCapacityPerExtension(1).GAMMA_M = 1.3
            ' The equation tag only labels the result; the norm identifier decides which set of
            ' labels is used.
            If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                .ShearLoadCapacityPerExtension(1).Equation = "G1"
            Else
                .ShearLoadCapacityPerExtension(1).Equation = "8.3-a"
            End If

            .ShearLoadCapacityPerExtension(1).dR_EC5 = 0
            ' Gleichungen 7.15b/7.16b
            .ShearLoadCapacityPerExtension(2) = New TypeClassLoadCapicityFasteners
            ' Embedding of side 2 alone, with the same layer term added.
            .ShearLoadCapacityPerExtension(2).R_l_0 = f_h2d * t2 * d + f_hVd * tV * d
            .ShearLoadCapacityPerExtension(2).GAMMA_M = 1.3
            If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                .ShearLoadCapacityPerExtension(2).Equation = "G2"
            Else
                .ShearLoadCapacityPerExtension(2).Equation = "8.3-b"
            End If

            .ShearLoadCapacityPerExtension(2).dR_EC5 = 0

            ' Gleichungen 7.16c/7.16c
            .ShearLoadCapacityPerExtension(3) = New TypeClassLoadCapicityFasteners
            ' A negative radicand marks the mode as impossible and stores 0, which get_MinBemWert
            ' then ignores. Example without a layer: BETA1 1 and t1 = t2 = 40 give radicand 1 +
            ' 2·3 + 1 = 8, and √8 − 2 ≈ 0.828, so R = 3840/2 · 0.828 ≈ 1590.
            If (BETA1 * (1 - 4 * NUE1 * (tV / t1) ^ 2) + 2 * BETA1 ^ 2 * (1 + t2 / t1 + (t2 / t1) ^ 2 + 4 * (tV / t1) + 8 * (tV / t1) ^ 2 + 4 * (tV / t1) * (t2 / t1) - 2 * NUE1 * (tV / t1) ^ 2) + BETA1 ^ 3 * (t2 / t1) ^ 2) < 0 Then
                .ShearLoadCapacityPerExtension(3).R_l_0 = 0
            Else
                .ShearLoadCapacityPerExtension(3).R_l_0 = f_h1d * t1 * d / (1 + BETA1) * (Math.Sqrt(BETA1 * (1 - 4 * NUE1 * (tV / t1) ^ 2) + 2 * BETA1 ^ 2 * (1 + t2 / t1 + (t2 / t1) ^ 2 + 4 * (tV / t1) + 8 * (tV / t1) ^ 2 + 4 * (tV / t1) * (t2 / t1) - 2 * NUE1 * (tV / t1) ^ 2) + BETA1 ^ 3 * (t2 / t1) ^ 2) - BETA1 * (1 + 4 * (tV / t1) + t2 / t1)) + f_hVd * tV * d
            End If

            .ShearLoadCapacityPerExtension(3).GAMMA_M = 1.3

            If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                .ShearLoadCapacityPerExtension(3).Equation = "G3"
            Else
                .ShearLoadCapacityPerExtension(3).Equation = "8.3-c"
            End If

            ' -1 marks a mode that may receive the rope-effect addition in the non-DIN branch of
            ' get_MinBemWert.
            .ShearLoadCapacityPerExtension(3).dR_EC5 = -1
            ' Gleichungen 7.16d/7.16c
            .ShearLoadCapacityPerExtension(4) = New TypeClassLoadCapicityFasteners
            ' One hinge in side 1. The radicand carries the M_yd term scaled by f_h1d·d·t1², and a
            ' negative radicand again stores zero.
            If 2 * BETA1 * (1 + BETA1) + tV * (tV / t1 ^ 2 * (16 * BETA1 ^ 2 - 4 * BETA1 ^ 2 * NUE1 - 8 * BETA1 * NUE1) + 8 * BETA1 ^ 2 / t1) + 4 * BETA1 * (2 + BETA1) * M_yd / (f_h1d * d * t1 ^ 2) < 0 Then
                .ShearLoadCapacityPerExtension(4).R_l_0 = 0
            Else
                .ShearLoadCapacityPerExtension(4).R_l_0 = f_h1d * t1 * d / (2 + BETA1) * (Math.Sqrt(2 * BETA1 * (1 + BETA1) + tV * (tV / t1 ^ 2 * (16 * BETA1 ^ 2 - 4 * BETA1 ^ 2 * NUE1 - 8 * BETA1 * NUE1) + 8 * BETA1 ^ 2 / t1) + 4 * BETA1 * (2 + BETA1) * M_yd / (f_h1d * d * t1 ^ 2)) - (BETA1 + tV * 4 * BETA1 / t1)) + f_hVd * tV * d
            End If
            ' Outside DIN1052:2008-12 the hinge candidates are scaled up: by 1.05 for one hinge,
            ' and by 1.15 for two hinges further below. The scaling happens before get_MinBemWert
            ' adds the rope effect.
            If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
                .ShearLoadCapacityPerExtension(4).R_l_0 = 1.05 * .ShearLoadCapacityPerExtension(4).R_l_0
            End If
            ' GAMMA_M follows the mode here: 1.3 for modes without a hinge, 1.2 for one hinge, 1.1
            ' for two hinges.
            .ShearLoadCapacityPerExtension(4).GAMMA_M = 1.2
            If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                .ShearLoadCapacityPerExtension(4).Equation = "G4"
            Else
                .ShearLoadCapacityPerExtension(4).Equation = "8.3-d"
            End If
            .ShearLoadCapacityPerExtension(4).dR_EC5 = -1
            ' Gleichungen 7.16e/7.16e
            .ShearLoadCapacityPerExtension(5) = New TypeClassLoadCapicityFasteners
            ' One hinge in side 2. Here t2 replaces t1 in the geometry, but f_h1d and BETA1 still
            ' set the scale.
            If 2 * BETA1 ^ 2 * (1 + BETA1) + tV * (8 * BETA1 ^ 2 / t2 * (1 + (2 * tV / t2))) - tV ^ 2 * NUE1 * (4 * BETA1 ^ 2 / t2 ^ 2 * (1 + 2 * BETA1)) + 4 * BETA1 * (1 + 2 * BETA1) * M_yd / (f_h1d * d * t2 ^ 2) < 0 Then
                .ShearLoadCapacityPerExtension(5).R_l_0 = 0
            Else
                .ShearLoadCapacityPerExtension(5).R_l_0 = f_h1d * t2 * d / (1 + 2 * BETA1) * (Math.Sqrt(2 * BETA1 ^ 2 * (1 + BETA1) + tV * (8 * BETA1 ^ 2 / t2 * (1 + (2 * tV / t2))) - tV ^ 2 * NUE1 * (4 * BETA1 ^ 2 / t2 ^ 2 * (1 + 2 * BETA1)) + 4 * BETA1 * (1 + 2 * BETA1) * M_yd / (f_h1d * d * t2 ^ 2)) - (BETA1 + tV * 4 * BETA1 / t2)) + f_hVd * tV * d
            End If
            If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
                .ShearLoadCapacityPerExtension(5).R_l_0 = 1.05 * .ShearLoadCapacityPerExtension(5).R_l_0
            End If

            .ShearLoadCapacityPerExtension(5).GAMMA_M = 1.2
            If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                .ShearLoadCapacityPerExtension(5).Equation = "G5"
            Else
                .ShearLoadCapacityPerExtension(5).Equation = "8.3-e"
            End If
            .ShearLoadCapacityPerExtension(5).dR_EC5 = -1
            ' Gleichungen 7.16f/7.16f
            .ShearLoadCapacityPerExtension(6) = New TypeClassLoadCapicityFasteners
            ' Two hinges. Without a layer the radicand is 2·M_yd·f_h1d·d, so R =
            ' √(2·BETA1/(1+BETA1)) · √(2·M_yd·f_h1d·d). BETA1 1, M_yd 24000, f_h1d 12 and d 8 give
            ' about 2147.
            If tV ^ 2 * 2 * BETA1 * f_h1d ^ 2 * d ^ 2 / (1 + BETA1) - tV ^ 2 * NUE1 * f_h1d ^ 2 * d ^ 2 + 2 * M_yd * f_h1d * d < 0 Then
                .ShearLoadCapacityPerExtension(6).R_l_0 = 0
            Else
                .ShearLoadCapacityPerExtension(6).R_l_0 = Math.Sqrt(2 * BETA1 / (1 + BETA1)) * Math.Sqrt(tV ^ 2 * 2 * BETA1 * f_h1d ^ 2 * d ^ 2 / (1 + BETA1) - tV ^ 2 * NUE1 * f_h1d ^ 2 * d ^ 2 + 2 * M_yd * f_h1d * d) - tV * 2 * BETA1 * f_h1d * d / (1 + BETA1) + f_hVd * tV * d
            End If
            If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
                .ShearLoadCapacityPerExtension(6).R_l_0 = 1.15 * .ShearLoadCapacityPerExtension(6).R_l_0
            End If
            .ShearLoadCapacityPerExtension(6).GAMMA_M = 1.1
            If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                .ShearLoadCapacityPerExtension(6).Equation = "G6"
            Else
                .ShearLoadCapacityPerExtension(6).Equation = "8.3-f"
            End If
            .ShearLoadCapacityPerExtension(6).dR_EC5 = -1

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ' Minimalen Bemessungswert ermitteln:
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            get_MinBemWert(1, 6)
        End With

    End Sub
    ''' <summary>
    ''' Double-shear three-member capacity with four candidates. Side 1 terms use BETA1/NUE1 and
    ''' side 3 terms use BETA2/NUE2, and modes acting in both outer members add the two sides.
    ''' </summary>
    Private Sub R_VMHHH()


        ''''''''''''''''''''''''''''''''''
        ' FORMELN
        ''''''''''''''''''''''''''''''''''
        With MyConnector
            ReDim .ShearLoadCapacityPerExtension(4)

            ' Gleichungen 7.18a/7.17a
            .ShearLoadCapacityPerExtension(1) = New TypeClassLoadCapicityFasteners
            ' Embedding in both outer members, plus the layer term counted twice, once per shear
            ' plane.
            .ShearLoadCapacityPerExtension(1).R_l_0 = f_h1d * t1 * d + f_h3d * t3 * d + 2 * f_hVd * tV * d
            .ShearLoadCapacityPerExtension(1).GAMMA_M = 1.3
            If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                .ShearLoadCapacityPerExtension(1).Equation = "G7"
            Else
                .ShearLoadCapacityPerExtension(1).Equation = "8.7-g"
            End If
            .ShearLoadCapacityPerExtension(1).dR_EC5 = 0

            ' Gleichungen 7.18b/7.17b
            .ShearLoadCapacityPerExtension(2) = New TypeClassLoadCapicityFasteners
            ' Since BETA1 = f_h2d/f_h1d, this equals f_h2d·t2·d, the embedding of the middle
            ' member alone. If f_h1d was zero, BETA1 is zero and only the layer term remains.
            .ShearLoadCapacityPerExtension(2).R_l_0 = f_h1d * t2 * d * BETA1 + f_hVd * tV * d
            .ShearLoadCapacityPerExtension(2).GAMMA_M = 1.3
            If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                .ShearLoadCapacityPerExtension(2).Equation = "G8"
            Else
                .ShearLoadCapacityPerExtension(2).Equation = "8.7-h"
            End If
            .ShearLoadCapacityPerExtension(2).dR_EC5 = 0

            ' Gleichungen 7.18c/7.17c
            .ShearLoadCapacityPerExtension(3) = New TypeClassLoadCapicityFasteners
            ' The test checks side 1's radicand. The side 3 half of the formula mirrors it with
            ' t3, f_h3d, BETA2 and NUE2.
            If 2 * BETA1 * (1 + BETA1) + tV * (tV / t1 ^ 2 * (16 * BETA1 ^ 2 - 4 * BETA1 ^ 2 * NUE1 - 8 * BETA1 * NUE1) + 8 * BETA1 ^ 2 / t1) + 4 * BETA1 * (2 + BETA1) * M_yd / (f_h1d * d * t1 ^ 2) < 0 Then
                .ShearLoadCapacityPerExtension(3).R_l_0 = 0
            Else
                .ShearLoadCapacityPerExtension(3).R_l_0 = f_h1d * t1 * d / (2 + BETA1) * (Math.Sqrt(2 * BETA1 * (1 + BETA1) + tV * (tV / t1 ^ 2 * (16 * BETA1 ^ 2 - 4 * BETA1 ^ 2 * NUE1 - 8 * BETA1 * NUE1) + 8 * BETA1 ^ 2 / t1) + 4 * BETA1 * (2 + BETA1) * M_yd / (f_h1d * d * t1 ^ 2)) - (BETA1 + tV * 4 * BETA1 / t1)) + f_hVd * tV * d + f_h3d * t3 * d / (2 + BETA2) * (Math.Sqrt(2 * BETA2 * (1 + BETA2) + tV * (tV / t3 ^ 2 * (16 * BETA2 ^ 2 - 4 * BETA2 ^ 2 * NUE2 - 8 * BETA2 * NUE2) + 8 * BETA2 ^ 2 / t3) + 4 * BETA2 * (2 + BETA2) * M_yd / (f_h3d * d * t3 ^ 2)) - (BETA2 + tV * 4 * BETA2 / t3)) + f_hVd * tV * d
            End If
            If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
                .ShearLoadCapacityPerExtension(3).R_l_0 = 1.05 * .ShearLoadCapacityPerExtension(3).R_l_0
            End If
            .ShearLoadCapacityPerExtension(3).GAMMA_M = 1.2
            If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                .ShearLoadCapacityPerExtension(3).Equation = "G9"
            Else
                .ShearLoadCapacityPerExtension(3).Equation = "8.7-j"
            End If
            .ShearLoadCapacityPerExtension(3).dR_EC5 = -1

            ' Gleichungen 7.18d/7.17d
            .ShearLoadCapacityPerExtension(4) = New TypeClassLoadCapicityFasteners
            ' Two hinges per shear plane. Without a layer, each side contributes
            ' √(2·BETA/(1+BETA)) · √(2·M_yd·f_h·d) with its own BETA and strength.
            If tV ^ 2 * 2 * BETA1 * f_h1d ^ 2 * d ^ 2 / (1 + BETA1) - tV ^ 2 * NUE1 * f_h1d ^ 2 * d ^ 2 + 2 * M_yd * f_h1d * d < 0 Then
                .ShearLoadCapacityPerExtension(4).R_l_0 = 0
            Else
                .ShearLoadCapacityPerExtension(4).R_l_0 = Math.Sqrt(2 * BETA1 / (1 + BETA1)) * Math.Sqrt(tV ^ 2 * 2 * BETA1 * f_h1d ^ 2 * d ^ 2 / (1 + BETA1) - tV ^ 2 * NUE1 * f_h1d ^ 2 * d ^ 2 + 2 * M_yd * f_h1d * d) - tV * 2 * BETA1 * f_h1d * d / (1 + BETA1) + f_hVd * tV * d + Math.Sqrt(2 * BETA2 / (1 + BETA2)) * Math.Sqrt(tV ^ 2 * 2 * BETA2 * f_h3d ^ 2 * d ^ 2 / (1 + BETA2) - tV ^ 2 * NUE2 * f_h3d ^ 2 * d ^ 2 + 2 * M_yd * f_h3d * d) - tV * 2 * BETA2 * f_h3d * d / (1 + BETA2) + f_hVd * tV * d
            End If
            If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
                .ShearLoadCapacityPerExtension(4).R_l_0 = 1.15 * .ShearLoadCapacityPerExtension(4).R_l_0
            End If
            .ShearLoadCapacityPerExtension(4).GAMMA_M = 1.1
            If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                .ShearLoadCapacityPerExtension(4).Equation = "G10"
            Else
                .ShearLoadCapacityPerExtension(4).Equation = "8.7-k"
            End If
            .ShearLoadCapacityPerExtension(4).dR_EC5 = -1

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ' Minimalen Bemessungswert ermitteln:
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            get_MinBemWert(1, 4)
        End With
    End Sub

    ''' <summary>
    ''' Single-shear steel-to-timber capacity, chosen by plate thickness. A thick plate uses
    ''' get_R_VMSH_V5 and a thin plate (tBlech ≤ 0.5·d) uses get_R_VMSH_V4. Anything in between
    ''' interpolates linearly between the two minima.
    ''' </summary>
    Private Sub R_VMSH()
        ''''''''''''''''''''''''''''''''''
        ' FORMELN
        ''''''''''''''''''''''''''''''''''

        Dim KopieBemessungswert As TypeClassLoadCapicityFasteners
        Dim KopieBemessungswertSchaft As TypeClassLoadCapicityFasteners
        With MyConnector
            ' A plate counts as thick if tBlech ≥ d, or for the screw case with tBlech ≥ 0.2 and d
            ' ≤ 2·tBlech. The first test wins, so such a plate never reaches the thin test.
            ' Example with d 8: tBlech 8 is thick, 4 is thin, 6 is interpolated.
            If tBlech >= d Or (tBlech >= 0.2 And .VM_Grp = 4 And .TFKSchaft = "3" And d <= 2 * tBlech) Then
                ReDim .ShearLoadCapacityPerExtension(3)
                get_R_VMSH_V5()
                get_MinBemWert(1, 3)
            ElseIf tBlech <= 0.5 * d Then
                ReDim .ShearLoadCapacityPerExtension(2)
                get_R_VMSH_V4()
                get_MinBemWert(1, 2)
            Else
                ' Five slots are needed. The thick results move to slots 3 to 5 before
                ' get_R_VMSH_V4 overwrites slots 1 and 2. The moves run from the top down (5 from
                ' 3, 4 from 2, 3 from 1), so no thick result is overwritten before it has moved.
                ReDim .ShearLoadCapacityPerExtension(5)
                get_R_VMSH_V5()
                .ShearLoadCapacityPerExtension(5) = New TypeClassLoadCapicityFasteners
                .ShearLoadCapacityPerExtension(5) = .ShearLoadCapacityPerExtension(3)
                .ShearLoadCapacityPerExtension(4) = New TypeClassLoadCapicityFasteners
                .ShearLoadCapacityPerExtension(4) = .ShearLoadCapacityPerExtension(2)
                .ShearLoadCapacityPerExtension(3) = .ShearLoadCapacityPerExtension(1)

                ' Minimum over the thick-plate candidates only, kept as KopieBemessungswertSchaft.
                get_MinBemWert(3, 5)
                KopieBemessungswertSchaft = .ShearLoadCapacity


                ' The second pass over slots 1 and 2 gives the thin-plate minimum.
                get_R_VMSH_V4()
                get_MinBemWert(1, 2)
                KopieBemessungswert = .ShearLoadCapacity

                ' Linear interpolation on tBlech between 0.5·d (thin value) and d (thick value).
                ' Example with d 8 and tBlech 6: the factor is (6 − 4)/4 = 0.5, so a thin value of
                ' 1000 and a thick value of 1400 give 1200. GAMMA_M comes from the thin result,
                ' and Supplement "(3)" marks the interpolation.
                .ShearLoadCapacity.R_l_0 = KopieBemessungswert.R_l_0 + (tBlech - 0.5 * d) / (0.5 * d) * (KopieBemessungswertSchaft.R_l_0 - KopieBemessungswert.R_l_0)
                .ShearLoadCapacity.GAMMA_M = KopieBemessungswert.GAMMA_M
                .ShearLoadCapacity.Supplement = "(3)"
            End If
        End With
    End Sub
    ''' <summary>
    ''' Thin-plate steel-to-timber modes: embedding with rotation at the plate, and a single hinge
    ''' in the timber. Both carry Supplement "(1)".
    ''' </summary>
    Private Sub get_R_VMSH_V4()
        With MyConnector
            ' Gleichungen 5.6a 
            .ShearLoadCapacityPerExtension(1) = New TypeClassLoadCapicityFasteners
            ' Without a layer the radicand is just 2, giving R = (√2 − 1)·f_h1d·t1·d ≈
            ' 0.414·f_h1d·t1·d.
            If 2 + (tV ^ 2 * (2 - NUE1) * 2 / t1 ^ 2 + (tV * 4 / t1)) < 0 Then
                .ShearLoadCapacityPerExtension(1).R_l_0 = 0
            Else
                .ShearLoadCapacityPerExtension(1).R_l_0 = (Math.Sqrt(2 + (tV ^ 2 * (2 - NUE1) * 2 / t1 ^ 2 + (tV * 4 / t1))) - (1 + 2 * tV / t1)) * f_h1d * t1 * d + f_hVd * tV * d
            End If
            ' Outside DIN1052:2008-12, the factor 0.4/(√2 − 1) ≈ 0.966 turns that no-layer value
            ' into exactly 0.4·f_h1d·t1·d.
            If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
                .ShearLoadCapacityPerExtension(1).R_l_0 = 0.4 / (Math.Sqrt(2) - 1) * .ShearLoadCapacityPerExtension(1).R_l_0
            End If
            .ShearLoadCapacityPerExtension(1).GAMMA_M = 1.3
            If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                .ShearLoadCapacityPerExtension(1).Equation = "G11"
            Else
                .ShearLoadCapacityPerExtension(1).Equation = "8.9-a"
            End If
            .ShearLoadCapacityPerExtension(1).Supplement = "(1)"
            .ShearLoadCapacityPerExtension(1).dR_EC5 = 0
            ' Gleichung 5.6b
            .ShearLoadCapacityPerExtension(2) = New TypeClassLoadCapicityFasteners
            ' Without a layer this is √(2·M_yd·f_h1d·d). The trailing tV·d·(f_hVd − f_h1d)
            ' replaces timber embedding with layer embedding over the layer thickness.
            If tV ^ 2 * (1 - NUE1) * f_h1d ^ 2 * d ^ 2 + 2 * M_yd * f_h1d * d < 0 Then
                .ShearLoadCapacityPerExtension(2).R_l_0 = 0
            Else
                .ShearLoadCapacityPerExtension(2).R_l_0 = Math.Sqrt(tV ^ 2 * (1 - NUE1) * f_h1d ^ 2 * d ^ 2 + 2 * M_yd * f_h1d * d) + tV * d * (f_hVd - f_h1d)
            End If


            If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
                .ShearLoadCapacityPerExtension(2).R_l_0 = 1.15 * .ShearLoadCapacityPerExtension(2).R_l_0
            End If
            .ShearLoadCapacityPerExtension(2).GAMMA_M = 1.1
            If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                .ShearLoadCapacityPerExtension(2).Equation = "G12"
            Else
                .ShearLoadCapacityPerExtension(2).Equation = "8.9-b"
            End If
            .ShearLoadCapacityPerExtension(2).Supplement = "(1)"
            .ShearLoadCapacityPerExtension(2).dR_EC5 = -1
        End With
    End Sub
    ''' <summary>
    ''' Thick-plate steel-to-timber modes: pure embedding, embedding with one hinge, and two hinges,
    ''' all marked Supplement "(2)". R_VMHSH also calls this once per side after loading that side
    ''' into the side-1 fields.
    ''' </summary>
    Private Sub get_R_VMSH_V5()
        With MyConnector
            ' Gleichung 5.7a
            .ShearLoadCapacityPerExtension(1) = New TypeClassLoadCapicityFasteners
            .ShearLoadCapacityPerExtension(1).R_l_0 = f_h1d * t1 * d + f_hVd * tV * d
            .ShearLoadCapacityPerExtension(1).GAMMA_M = 1.3
            If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                .ShearLoadCapacityPerExtension(1).Equation = "G13"
            Else
                .ShearLoadCapacityPerExtension(1).Equation = "8.10-e"
            End If
            .ShearLoadCapacityPerExtension(1).Supplement = "(2)"
            .ShearLoadCapacityPerExtension(1).dR_EC5 = 0
            ' Gleichung 5.7b
            .ShearLoadCapacityPerExtension(2) = New TypeClassLoadCapicityFasteners
            ' Without a layer: R = f_h1d·t1·d·(√(2 + 4·M_yd/(f_h1d·d·t1²)) − 1).
            If 2 + (tV ^ 2 * (2 - NUE1) * 2 / t1 ^ 2 + tV * (4 / t1) + 4 * M_yd / (f_h1d * d * t1 ^ 2)) < 0 Then
                .ShearLoadCapacityPerExtension(2).R_l_0 = 0
            Else
                .ShearLoadCapacityPerExtension(2).R_l_0 = f_h1d * t1 * d * (Math.Sqrt(2 + (tV ^ 2 * (2 - NUE1) * 2 / t1 ^ 2 + tV * (4 / t1) + 4 * M_yd / (f_h1d * d * t1 ^ 2))) - (1 + tV * 2 / t1)) + f_hVd * tV * d
            End If
            .ShearLoadCapacityPerExtension(2).GAMMA_M = 1.2
            If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                .ShearLoadCapacityPerExtension(2).Equation = "G14"
            Else
                .ShearLoadCapacityPerExtension(2).Equation = "8.10-c"
            End If
            .ShearLoadCapacityPerExtension(2).Supplement = "(2)"
            .ShearLoadCapacityPerExtension(2).dR_EC5 = -1
            ' Gleichung 5.7c
            .ShearLoadCapacityPerExtension(3) = New TypeClassLoadCapicityFasteners
            ' Two-hinge mode. Without a layer it is √(4·M_yd·f_h1d·d), twice the moment term of
            ' the thin plate. M_yd 24000, f_h1d 12 and d 8 give about 3036.
            If tV ^ 2 * (1 - NUE1) * f_h1d ^ 2 * d ^ 2 + 4 * M_yd * f_h1d * d < 0 Then
                .ShearLoadCapacityPerExtension(3).R_l_0 = 0
            Else
                .ShearLoadCapacityPerExtension(3).R_l_0 = Math.Sqrt(tV ^ 2 * (1 - NUE1) * f_h1d ^ 2 * d ^ 2 + 4 * M_yd * f_h1d * d) + tV * d * (f_hVd - f_h1d)
            End If

            If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
                .ShearLoadCapacityPerExtension(3).R_l_0 = 1.15 * .ShearLoadCapacityPerExtension(3).R_l_0
            End If
            .ShearLoadCapacityPerExtension(3).GAMMA_M = 1.1
            If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                .ShearLoadCapacityPerExtension(3).Equation = "G15"
            Else
                .ShearLoadCapacityPerExtension(3).Equation = "8.10-d"
            End If
            .ShearLoadCapacityPerExtension(3).Supplement = "(2)"
            .ShearLoadCapacityPerExtension(3).dR_EC5 = -1
        End With

    End Sub
    ''' <summary>
    ''' Timber–steel–timber: runs the thick-plate single-shear formulas for side 1 and keeps their
    ''' R_l_0 values. It then runs them again with side 2 in the side-1 fields and adds the pairs,
    ''' so each candidate is one mode summed over both sides. tBlech is not tested here, so the
    ''' thick-plate formulas apply for any plate thickness.
    ''' </summary>
    Private Sub R_VMHSH()
        ''''''''''''''''''''''''''''''''''
        ' FORMELN
        ''''''''''''''''''''''''''''''''''
        Dim R_lBack(3) As Single
        Dim LawrenceZaehler As Integer
        ' get_R_VMSH_V5 reads only t1, f_h1d, BETA1 and NUE1. Side 1 is saved so side 2 can be
        ' loaded into those fields for the second run.
        Dim t1davor As Single = t1
        Dim f_h1ddavor As Single = f_h1d
        Dim BETA1davor As Single = BETA1
        Dim NUE1davor As Single = NUE1
        With MyConnector
            ReDim .ShearLoadCapacityPerExtension(3)
            get_R_VMSH_V5()
            ' Index 0 of R_lBack stays unused; slots 1 to 3 mirror the three candidates.
            For LawrenceZaehler = 1 To 3
                R_lBack(LawrenceZaehler) = .ShearLoadCapacityPerExtension(LawrenceZaehler).R_l_0
            Next
            ' Loads side 2 into the side-1 fields that get_R_VMSH_V5 reads.
            t1 = t2
            f_h1d = f_h2d
            BETA1 = BETA2
            NUE1 = NUE2
            get_R_VMSH_V5()
            For LawrenceZaehler = 1 To 3
                ' Adds side 1's value to side 2's candidate of the same mode. The minimum below is
                ' taken over these sums.
                .ShearLoadCapacityPerExtension(LawrenceZaehler).R_l_0 += R_lBack(LawrenceZaehler)
            Next

            ' Restores side 1, so the fields again match what the dispatch loaded.
            t1 = t1davor
            f_h1d = f_h1ddavor
            BETA1 = BETA1davor
            NUE1 = NUE1davor

            get_MinBemWert(1, 3)
        End With
    End Sub
    ''' <summary>
    ''' Double-shear steel–timber–steel capacity with the same thick/thin/interpolated split as
    ''' R_VMSH. Thick plates use get_R_VMSHS_V8 and thin plates use get_R_VMSHS_V7, each giving two
    ''' candidates.
    ''' </summary>
    Private Sub R_VMSHS()
        ''''''''''''''''''''''''''''''''''
        ' FORMELN
        ''''''''''''''''''''''''''''''''''


        With MyConnector
            If tBlech >= d Or (tBlech >= 0.2 And .VM_Grp = 4 And .TFKSchaft = "3" And d <= 2 * tBlech) Then
                ReDim .ShearLoadCapacityPerExtension(2)
                get_R_VMSHS_V8()
                get_MinBemWert(1, 2)

            ElseIf tBlech <= 0.5 * d Then
                ReDim .ShearLoadCapacityPerExtension(2)
                get_R_VMSHS_V7()
                get_MinBemWert(1, 2)
            Else
                Dim KopieBemessungswert As TypeClassLoadCapicityFasteners
                Dim KopieBemessungswertSchaft As TypeClassLoadCapicityFasteners
                ' The thick results move to slots 3 and 4 before get_R_VMSHS_V7 refills slots 1
                ' and 2. The minimum over 3 and 4 is the thick value; the minimum over 1 and 2 is
                ' the thin value.
                ReDim .ShearLoadCapacityPerExtension(4)
                get_R_VMSHS_V8()
                .ShearLoadCapacityPerExtension(3) = New TypeClassLoadCapicityFasteners
                .ShearLoadCapacityPerExtension(3) = .ShearLoadCapacityPerExtension(1)
                .ShearLoadCapacityPerExtension(4) = New TypeClassLoadCapicityFasteners
                .ShearLoadCapacityPerExtension(4) = .ShearLoadCapacityPerExtension(2)

                get_MinBemWert(3, 4)
                KopieBemessungswertSchaft = MyConnector.ShearLoadCapacity

                get_R_VMSHS_V7()
                get_MinBemWert(1, 2)
                KopieBemessungswert = MyConnector.ShearLoadCapacity

                ' Same linear interpolation on tBlech between 0.5·d and d as in R_VMSH.
                .ShearLoadCapacity.R_l_0 = KopieBemessungswert.R_l_0 + (tBlech - 0.5 * d) / (0.5 * d) * (KopieBemessungswertSchaft.R_l_0 - KopieBemessungswert.R_l_0)
                .ShearLoadCapacity.GAMMA_M = KopieBemessungswert.GAMMA_M
                .ShearLoadCapacity.Supplement = "(3)"
            End If
        End With
    End Sub

    ''' <summary>
    ''' Thin-plate modes for a middle timber member between two plates: embedding, and one hinge per
    ''' plane.
    ''' </summary>
    Private Sub get_R_VMSHS_V7()
        With MyConnector
            ' Gleichung 5.9i:
            .ShearLoadCapacityPerExtension(1) = New TypeClassLoadCapicityFasteners
            ' Equals f_h1d·t1·d + 2·f_hVd·tV·d: half the middle member per plane, counted for both
            ' planes.
            .ShearLoadCapacityPerExtension(1).R_l_0 = 2 * (0.5 * f_h1d * t1 * d + f_hVd * tV * d)
            .ShearLoadCapacityPerExtension(1).GAMMA_M = 1.3
            If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                .ShearLoadCapacityPerExtension(1).Equation = "G19"
            Else
                .ShearLoadCapacityPerExtension(1).Equation = "8.12-j"
            End If
            .ShearLoadCapacityPerExtension(1).Supplement = "(1)"
            .ShearLoadCapacityPerExtension(1).dR_EC5 = 0
            ' Gleichung 5.9k:
            .ShearLoadCapacityPerExtension(2) = New TypeClassLoadCapicityFasteners
            ' Without a layer this is √(2·M_yd·f_h1d·d). With a layer, the tV² term equals
            ' tV²·f_h1d·d²·(f_h1d − f_hVd), which turns negative when the layer is stronger; a
            ' negative total is caught by this test.
            If tV ^ 2 * (f_h1d ^ 2 * d ^ 2 - f_hVd * d ^ 2 * f_h1d) + 2 * M_yd * f_h1d * d < 0 Then
                .ShearLoadCapacityPerExtension(2).R_l_0 = 0
            Else
                .ShearLoadCapacityPerExtension(2).R_l_0 = Math.Sqrt(tV ^ 2 * (f_h1d ^ 2 * d ^ 2 - f_hVd * d ^ 2 * f_h1d) + 2 * M_yd * f_h1d * d) + tV * d * (f_hVd - f_h1d)
            End If

            If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
                .ShearLoadCapacityPerExtension(2).R_l_0 = 1.15 * .ShearLoadCapacityPerExtension(2).R_l_0
            End If
            .ShearLoadCapacityPerExtension(2).GAMMA_M = 1.1
            If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                .ShearLoadCapacityPerExtension(2).Equation = "G20"
            Else
                .ShearLoadCapacityPerExtension(2).Equation = "8.12-k"
            End If
            .ShearLoadCapacityPerExtension(2).Supplement = "(1)"
            .ShearLoadCapacityPerExtension(2).dR_EC5 = -1
        End With
    End Sub
    ''' <summary>
    ''' Thick-plate counterpart of get_R_VMSHS_V7. The embedding candidate is computed identically,
    ''' and only its labels differ; the hinge candidate uses 4·M_yd instead of 2·M_yd.
    ''' </summary>
    Private Sub get_R_VMSHS_V8()
        With MyConnector
            ' Gleichung 5.9i:
            .ShearLoadCapacityPerExtension(1) = New TypeClassLoadCapicityFasteners
            .ShearLoadCapacityPerExtension(1).R_l_0 = 2 * (0.5 * f_h1d * t1 * d + f_hVd * tV * d)
            .ShearLoadCapacityPerExtension(1).GAMMA_M = 1.3
            If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                .ShearLoadCapacityPerExtension(1).Equation = "G21"
            Else
                .ShearLoadCapacityPerExtension(1).Equation = "8.13-l"
            End If
            .ShearLoadCapacityPerExtension(1).Supplement = "(2)"
            .ShearLoadCapacityPerExtension(1).dR_EC5 = 0
            ' Gleichung 5.9k:
            .ShearLoadCapacityPerExtension(2) = New TypeClassLoadCapicityFasteners
            If tV ^ 2 * (f_h1d ^ 2 * d ^ 2 - f_hVd * d ^ 2 * f_h1d) + 4 * M_yd * f_h1d * d < 0 Then
                .ShearLoadCapacityPerExtension(2).R_l_0 = 0
            Else
                .ShearLoadCapacityPerExtension(2).R_l_0 = Math.Sqrt(tV ^ 2 * (f_h1d ^ 2 * d ^ 2 - f_hVd * d ^ 2 * f_h1d) + 4 * M_yd * f_h1d * d) + tV * d * (f_hVd - f_h1d)
            End If


            If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
                .ShearLoadCapacityPerExtension(2).R_l_0 = 1.15 * .ShearLoadCapacityPerExtension(2).R_l_0
            End If
            .ShearLoadCapacityPerExtension(2).GAMMA_M = 1.1
            If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                .ShearLoadCapacityPerExtension(2).Equation = "G22"
            Else
                .ShearLoadCapacityPerExtension(2).Equation = "8.13-m"
            End If
            .ShearLoadCapacityPerExtension(2).Supplement = "(2)"
            .ShearLoadCapacityPerExtension(2).dR_EC5 = -1

        End With
    End Sub
    ''' <summary>
    ''' Timber–timber with a free, non-rigid layer, giving ten candidates. First the two timber
    ''' sides are swapped so the point member becomes side 1. Six closed-form modes follow, each
    ''' through an auxiliary length a with R = f_h1d·a·d, then four joint-wise helper formulas; the
    ''' minimum is taken and the sides are swapped back. Without the second swap, t1, t2, f_h1d and
    ''' f_h2d would stay exchanged.
    ''' </summary>
    Private Sub get_R_VMHaH_frei()
        ''''''''''''''''''''''''''''''''''
        ' FORMELN
        ''''''''''''''''''''''''''''''''''
        Dim a As Single
        With MyConnector
            ReDim .ShearLoadCapacityPerExtension(10)
            'Beruhend auf der Annahme, dass VM ohne zwischenschichtweg. sind (keine Schubfestigkeit normal zur FE)
            '1. Spitze -> 2. Spitze + Sonderfall
            BerechnungsParameterTauschen()

            ' 8.20'ALFA3-Verfahren 
            .ShearLoadCapacityPerExtension(1) = New TypeClassLoadCapicityFasteners
            ' Example without a layer, BETA1 1 and t1 = t2 = 40: the radicand is 3·1600 + 3·1600 +
            ' 2·1600 = 12800 and its root ≈ 113.1. Then a = 0.5·(113.1 − 80) ≈ 16.6, and f_h1d 12
            ' with d 8 give R ≈ 1590, the same as the timber–timber rotation mode.
            If (4 + NUE1 + NUE1 / BETA1) * tV ^ 2 + (2 + 1 / BETA1) * t1 ^ 2 + (2 + BETA1) * t2 ^ 2 + 4 * tV * t1 + 4 * tV * t2 + 2 * t1 * t2 < 0 Then
                .ShearLoadCapacityPerExtension(1).R_l_0 = 0
            Else
                a = BETA1 / (1 + BETA1) * (-2 * tV - t1 - t2 + Math.Sqrt((4 + NUE1 + NUE1 / BETA1) * tV ^ 2 + (2 + 1 / BETA1) * t1 ^ 2 + (2 + BETA1) * t2 ^ 2 + 4 * tV * t1 + 4 * tV * t2 + 2 * t1 * t2))
                .ShearLoadCapacityPerExtension(1).R_l_0 = f_h1d * a * d
            End If
            .ShearLoadCapacityPerExtension(1).GAMMA_M = 1.3
            .ShearLoadCapacityPerExtension(1).Equation = "TVH01"
            .ShearLoadCapacityPerExtension(1).dR_EC5 = -1
            ' 8.20'Spitze 1
            .ShearLoadCapacityPerExtension(2) = New TypeClassLoadCapicityFasteners
            ' Embedding of the swapped side 1 alone. The pure-embedding modes have dR_EC5 0, so
            ' they get no rope effect outside DIN1052:2008-12.
            .ShearLoadCapacityPerExtension(2).R_l_0 = f_h1d * d * t1

            .ShearLoadCapacityPerExtension(2).GAMMA_M = 1.3
            .ShearLoadCapacityPerExtension(2).Equation = "TVH02"
            .ShearLoadCapacityPerExtension(2).dR_EC5 = 0
            ' 8.20'Spitze 2
            .ShearLoadCapacityPerExtension(3) = New TypeClassLoadCapicityFasteners
            .ShearLoadCapacityPerExtension(3).R_l_0 = f_h2d * d * t2

            .ShearLoadCapacityPerExtension(3).GAMMA_M = 1.3
            .ShearLoadCapacityPerExtension(3).Equation = "TVH03"
            .ShearLoadCapacityPerExtension(3).dR_EC5 = 0
            ' 8.20'Fließgelenk in T1
            .ShearLoadCapacityPerExtension(4) = New TypeClassLoadCapicityFasteners
            ' Hinge in side 1. Several terms divide by BETA1, so this expects f_h2d to be nonzero
            ' after the swap.
            If tV ^ 2 + tV * t1 + t1 ^ 2 / 2 + NUE1 * tV ^ 2 / (2 * BETA1) + t1 ^ 2 / (2 * BETA1) + 2 * M_yd / (f_h1d * BETA1 * d) + NUE1 * tV ^ 2 / 4 + M_yd / (f_h1d * d) < 0 Then
                .ShearLoadCapacityPerExtension(4).R_l_0 = 0
            Else
                a = BETA1 / (0.5 + BETA1) * (-tV - t1 / 2 + Math.Sqrt(tV ^ 2 + tV * t1 + t1 ^ 2 / 2 + NUE1 * tV ^ 2 / (2 * BETA1) + t1 ^ 2 / (2 * BETA1) + 2 * M_yd / (f_h1d * BETA1 * d) + NUE1 * tV ^ 2 / 4 + M_yd / (f_h1d * d)))
                .ShearLoadCapacityPerExtension(4).R_l_0 = f_h1d * a * d
            End If
            .ShearLoadCapacityPerExtension(4).GAMMA_M = 1.2
            .ShearLoadCapacityPerExtension(4).Equation = "TVH04"
            .ShearLoadCapacityPerExtension(4).dR_EC5 = -1
            ' 8.20'Fließgelenk in T2
            .ShearLoadCapacityPerExtension(5) = New TypeClassLoadCapicityFasteners
            If (1 + NUE1 / (4 * BETA1) + NUE1 / 2) * tV ^ 2 + (1 / 2 + BETA1 / 2) * t2 ^ 2 + tV * t2 + M_yd / (f_h1d * d * BETA1) + 2 * M_yd / (f_h1d * d) < 0 Then
                .ShearLoadCapacityPerExtension(5).R_l_0 = 0
            Else
                a = BETA1 / (0.5 + BETA1) * (-tV - t2 / 2 + Math.Sqrt((1 + NUE1 / (4 * BETA1) + NUE1 / 2) * tV ^ 2 + (1 / 2 + BETA1 / 2) * t2 ^ 2 + tV * t2 + M_yd / (f_h1d * d * BETA1) + 2 * M_yd / (f_h1d * d)))
                .ShearLoadCapacityPerExtension(5).R_l_0 = f_h1d * a * d
            End If
            .ShearLoadCapacityPerExtension(5).GAMMA_M = 1.2
            .ShearLoadCapacityPerExtension(5).Equation = "TVH05"
            .ShearLoadCapacityPerExtension(5).dR_EC5 = -1
            ' 8.20'Fließgelenke in T1 und T2  -  (Gleichung berücksichtigt nicht punktförmig angreifende Kraft)
            .ShearLoadCapacityPerExtension(6) = New TypeClassLoadCapicityFasteners
            ' Hinges in both members. Without a layer: a = √(4·BETA1·(BETA1+1)·M_yd/(f_h1d·d)) /
            ' (1 + BETA1).
            If BETA1 ^ 2 * tV ^ 2 + 4 * BETA1 * (BETA1 + 1) * M_yd / (f_h1d * d) + BETA1 * (BETA1 + 1) / 2 * NUE1 * tV ^ 2 < 0 Then
                .ShearLoadCapacityPerExtension(6).R_l_0 = 0
            Else
                a = 1 / (1 + BETA1) * (-BETA1 * tV + Math.Sqrt(BETA1 ^ 2 * tV ^ 2 + 4 * BETA1 * (BETA1 + 1) * M_yd / (f_h1d * d) + BETA1 * (BETA1 + 1) / 2 * NUE1 * tV ^ 2))
                .ShearLoadCapacityPerExtension(6).R_l_0 = f_h1d * a * d
            End If
            .ShearLoadCapacityPerExtension(6).GAMMA_M = 1.1
            .ShearLoadCapacityPerExtension(6).Equation = "TVH06"
            .ShearLoadCapacityPerExtension(6).dR_EC5 = -1
            ' 8.21'Formel 4 für Fuge 1
            .ShearLoadCapacityPerExtension(7) = New TypeClassLoadCapicityFasteners
            ' The helper functions run while the sides are still swapped, so their f_h1d, f_h2d,
            ' t1 and t2 refer to the swapped members.
            .ShearLoadCapacityPerExtension(7) = get_R_FormelV4Fuge1()
            ' 8.21'Formel 6 für Fuge 1
            .ShearLoadCapacityPerExtension(8) = New TypeClassLoadCapicityFasteners
            .ShearLoadCapacityPerExtension(8) = get_R_FormelV6Fuge1()
            ' 8.21'Formel 5 für Fuge 2
            .ShearLoadCapacityPerExtension(9) = New TypeClassLoadCapicityFasteners
            .ShearLoadCapacityPerExtension(9) = get_R_FormelV5Fuge2()
            ' 8.21'Formel 6 für Fuge 2
            .ShearLoadCapacityPerExtension(10) = New TypeClassLoadCapicityFasteners
            .ShearLoadCapacityPerExtension(10) = get_R_FormelV6Fuge2()

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ' Minimalen Bemessungswert ermitteln:
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            get_MinBemWert(1, 10)

            ' 2. Spitze -> 1. Spitze + Sonderfall
            BerechnungsParameterTauschen()
        End With
    End Sub
    ''' <summary>
    ''' Timber–timber with a rigid layer, giving nine candidates. It uses the same swap, compute,
    ''' swap-back pattern as the free case. The layer embedding f_hVd·tV·d is added to candidates 1,
    ''' 2 and 4 to 6, and the helpers contribute side-2 embedding, one hinge and two hinges.
    ''' </summary>
    Private Sub get_R_VMHaH_starr()
        ''''''''''''''''''''''''''''''''''
        ' FORMELN
        ''''''''''''''''''''''''''''''''''
        Dim a As Single
        With MyConnector
            ReDim .ShearLoadCapacityPerExtension(9)
            .ShearLoadCapacityPerExtension(1) = New TypeClassLoadCapicityFasteners
            ' The swap happens after slot 1 is created but before any formula reads the fields.
            BerechnungsParameterTauschen()
            If BETA1 * (2 * tV ^ 2 * (NUE1 - NUE1 ^ 2 / 2 + 2 * BETA1 - NUE1 * BETA1) + t1 ^ 2 * (2 * BETA1 + 1) + BETA1 * t2 ^ 2 * (2 + BETA1) + 2 * t1 * t2 * BETA1 + 2 * tV * t1 * (NUE1 + 2 * BETA1) + 2 * BETA1 * tV * t2 * (2 * BETA1 - NUE1)) < 0 Then
                .ShearLoadCapacityPerExtension(1).R_l_0 = 0
            Else
                a = BETA1 / (1 + BETA1) * (-tV * (NUE1 / BETA1 + 2) - t1 - t2 + Math.Sqrt(BETA1 * (2 * tV ^ 2 * (NUE1 - NUE1 ^ 2 / 2 + 2 * BETA1 - NUE1 * BETA1) + t1 ^ 2 * (2 * BETA1 + 1) + BETA1 * t2 ^ 2 * (2 + BETA1) + 2 * t1 * t2 * BETA1 + 2 * tV * t1 * (NUE1 + 2 * BETA1) + 2 * BETA1 * tV * t2 * (2 * BETA1 - NUE1))))
                .ShearLoadCapacityPerExtension(1).R_l_0 = f_h1d * a * d + f_hVd * tV * d
            End If
            ' Clamps a negative result to zero so the minimum search treats it as not applicable.
            ' This also covers a negative a, which the radicand test alone does not catch.
            If .ShearLoadCapacityPerExtension(1).R_l_0 < 0 Then .ShearLoadCapacityPerExtension(1).R_l_0 = 0
            .ShearLoadCapacityPerExtension(1).GAMMA_M = 1.3
            .ShearLoadCapacityPerExtension(1).Equation = "TVH07"
            .ShearLoadCapacityPerExtension(1).dR_EC5 = -1
            ' 8.26'Spitze 1
            .ShearLoadCapacityPerExtension(2) = New TypeClassLoadCapicityFasteners
            .ShearLoadCapacityPerExtension(2).R_l_0 = f_h1d * d * t1 + f_hVd * tV * d
            .ShearLoadCapacityPerExtension(2).GAMMA_M = 1.3
            .ShearLoadCapacityPerExtension(2).Equation = "TVH08"
            .ShearLoadCapacityPerExtension(2).dR_EC5 = 0
            ' 8.26'Spitze 2
            .ShearLoadCapacityPerExtension(3) = New TypeClassLoadCapicityFasteners
            .ShearLoadCapacityPerExtension(3).R_l_0 = f_h2d * d * t2
            .ShearLoadCapacityPerExtension(3).GAMMA_M = 1.3
            .ShearLoadCapacityPerExtension(3).Equation = "TVH09"
            .ShearLoadCapacityPerExtension(3).dR_EC5 = 0
            ' 8.26'Fließgelenk in T1
            .ShearLoadCapacityPerExtension(4) = New TypeClassLoadCapicityFasteners
            If tV ^ 2 * (4 - 2 * NUE1 + 4 * NUE1 / BETA1 - 2 * NUE1 ^ 2 / BETA1) + t1 ^ 2 * (4 / BETA1) + tV * t1 * (4 + 4 * NUE1 / BETA1) + 4 * M_yd / (f_h1d * d) * (2 / BETA1 + 1) < 0 Then
                .ShearLoadCapacityPerExtension(4).R_l_0 = 0
            Else
                a = BETA1 / (2 + BETA1) * (tV * (NUE1 - 2) - t1 + Math.Sqrt(tV ^ 2 * (4 - 2 * NUE1 + 4 * NUE1 / BETA1 - 2 * NUE1 ^ 2 / BETA1) + t1 ^ 2 * (4 / BETA1) + tV * t1 * (4 + 4 * NUE1 / BETA1) + 4 * M_yd / (f_h1d * d) * (2 / BETA1 + 1))) - (NUE1 * tV)
                .ShearLoadCapacityPerExtension(4).R_l_0 = f_h1d * a * d + f_hVd * tV * d
            End If
            .ShearLoadCapacityPerExtension(4).GAMMA_M = 1.2
            .ShearLoadCapacityPerExtension(4).Equation = "TVH10"
            .ShearLoadCapacityPerExtension(4).dR_EC5 = -1
            ' 8.26'Fließgelenk in T2
            .ShearLoadCapacityPerExtension(5) = New TypeClassLoadCapicityFasteners
            If tV ^ 2 * (4 - 4 * NUE1 - 2 * NUE1 ^ 2 / BETA1 + 2 * NUE1 / BETA1) + t2 ^ 2 * (2 + 2 * BETA1) + tV * t2 * (4 - 4 * NUE1) + 4 * M_yd / (f_h1d * d) * (2 + 1 / BETA1) < 0 Then
                .ShearLoadCapacityPerExtension(5).R_l_0 = 0
            Else
                a = BETA1 / (2 * BETA1 + 1) * (tV * (2 * NUE1 - 2) - t2 + Math.Sqrt(tV ^ 2 * (4 - 4 * NUE1 - 2 * NUE1 ^ 2 / BETA1 + 2 * NUE1 / BETA1) + t2 ^ 2 * (2 + 2 * BETA1) + tV * t2 * (4 - 4 * NUE1) + 4 * M_yd / (f_h1d * d) * (2 + 1 / BETA1))) - (NUE1 * tV)
                .ShearLoadCapacityPerExtension(5).R_l_0 = f_h1d * a * d + f_hVd * tV * d
            End If
            .ShearLoadCapacityPerExtension(5).GAMMA_M = 1.2
            .ShearLoadCapacityPerExtension(5).Equation = "TVH11"
            .ShearLoadCapacityPerExtension(5).dR_EC5 = -1
            ' 8.26'Fließgelenke in T1 und T2
            .ShearLoadCapacityPerExtension(6) = New TypeClassLoadCapicityFasteners
            If tV ^ 2 * (1 - NUE1 + NUE1 / BETA1 - NUE1 ^ 2 / BETA1) + 4 * M_yd / (f_h1d * d) * (1 + 1 / BETA1) < 0 Then
                .ShearLoadCapacityPerExtension(6).R_l_0 = 0
            Else
                a = 1 / (1 + BETA1) * (tV * (NUE1 - 1) + Math.Sqrt(tV ^ 2 * (1 - NUE1 + NUE1 / BETA1 - NUE1 ^ 2 / BETA1) + 4 * M_yd / (f_h1d * d) * (1 + 1 / BETA1))) - (NUE1 * tV)
                .ShearLoadCapacityPerExtension(6).R_l_0 = f_h1d * a * d + f_hVd * tV * d
            End If
            .ShearLoadCapacityPerExtension(6).GAMMA_M = 1.1
            .ShearLoadCapacityPerExtension(6).Equation = "TVH12"
            .ShearLoadCapacityPerExtension(6).dR_EC5 = -1
            ' 8.27'Formel 1 für Fuge 1
            .ShearLoadCapacityPerExtension(7) = New TypeClassLoadCapicityFasteners
            .ShearLoadCapacityPerExtension(7) = get_R_FormelV1Fuge1()
            ' 8.27'Formel 4 für Fuge 1
            .ShearLoadCapacityPerExtension(8) = New TypeClassLoadCapicityFasteners
            .ShearLoadCapacityPerExtension(8) = get_R_FormelV4Fuge1()
            ' 8.27'Formel 6 für Fuge 1
            .ShearLoadCapacityPerExtension(9) = New TypeClassLoadCapicityFasteners
            .ShearLoadCapacityPerExtension(9) = get_R_FormelV6Fuge1()

            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ' Minimalen Bemessungswert ermitteln:
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            get_MinBemWert(1, 9)
            ' Swaps back. BETA1 is recomputed, and NUE1 becomes f_hVd/f_h1d without the flag check
            ' that get_RechenBeiwerte applies.
            BerechnungsParameterTauschen()

        End With
    End Sub
    ''' <summary>
    ''' Steel plate to timber through a free layer, split by plate thickness as in R_VMSH. Thick
    ''' plates use get_R_VMdickSaH_frei plus three joint formulas, and thin plates use
    ''' get_R_VMduennSaH_frei plus three joint formulas. Plates in between interpolate the two
    ''' minima.
    ''' </summary>
    Private Sub get_R_VMSaH_frei()
        ''''''''''''''''''''''''''''''''''
        ' FORMELN
        ''''''''''''''''''''''''''''''''''

        With MyConnector

            If tBlech >= d Or (tBlech >= 0.2 And .VM_Grp = 4 And .TFKSchaft = "3" And d <= 2 * tBlech) Then
                ReDim .ShearLoadCapacityPerExtension(6)
                get_R_VMdickSaH_frei()

                ' 8.21'Formel 4 für Fuge 1
                .ShearLoadCapacityPerExtension(4) = New TypeClassLoadCapicityFasteners
                ' Slots 4 to 6 are joint-wise checks. get_R_FormelV15Fuge1 is a double hinge
                ' against the layer strength with 4·M_yd; the other two use the layer as reference
                ' member for the second joint.
                .ShearLoadCapacityPerExtension(4) = get_R_FormelV15Fuge1()
                ' 8.21'Formel 5 für Fuge 2
                .ShearLoadCapacityPerExtension(5) = New TypeClassLoadCapicityFasteners
                .ShearLoadCapacityPerExtension(5) = get_R_FormelV5Fuge2()
                ' 8.21'Formel 6 für Fuge 2
                .ShearLoadCapacityPerExtension(6) = New TypeClassLoadCapicityFasteners
                .ShearLoadCapacityPerExtension(6) = get_R_FormelV6Fuge2()

                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                ' Minimalen Bemessungswert ermitteln:
                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                get_MinBemWert(1, 6)

            ElseIf tBlech <= 0.5 * d Then
                ReDim .ShearLoadCapacityPerExtension(5)
                get_R_VMduennSaH_frei()
                ' 8.28'Fließgelenk in T3
                .ShearLoadCapacityPerExtension(3) = New TypeClassLoadCapicityFasteners
                ' get_R_FormelV12Fuge1 is the thin-plate counterpart with 2·M_yd against the layer
                ' strength.
                .ShearLoadCapacityPerExtension(3) = get_R_FormelV12Fuge1()
                ' 8.21'Formel 5 für Fuge 2
                .ShearLoadCapacityPerExtension(4) = New TypeClassLoadCapicityFasteners
                .ShearLoadCapacityPerExtension(4) = get_R_FormelV5Fuge2()
                ' 8.21'Formel 6 für Fuge 2
                .ShearLoadCapacityPerExtension(5) = New TypeClassLoadCapicityFasteners
                .ShearLoadCapacityPerExtension(5) = get_R_FormelV6Fuge2()

                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                ' Minimalen Bemessungswert ermitteln:
                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                get_MinBemWert(1, 5)

            Else
                Dim KopieBemessungswert As TypeClassLoadCapicityFasteners
                Dim KopieBemessungswertSchaft As TypeClassLoadCapicityFasteners

                ' Eleven slots. The thick set goes into slots 6 to 11 so that
                ' get_R_VMduennSaH_frei and the thin helpers can refill slots 1 to 5 afterwards.
                ' The two minima come from 6 to 11 and from 1 to 5.
                ReDim .ShearLoadCapacityPerExtension(11)
                get_R_VMdickSaH_frei()
                .ShearLoadCapacityPerExtension(6) = New TypeClassLoadCapicityFasteners
                .ShearLoadCapacityPerExtension(6) = .ShearLoadCapacityPerExtension(1)
                .ShearLoadCapacityPerExtension(7) = New TypeClassLoadCapicityFasteners
                .ShearLoadCapacityPerExtension(7) = .ShearLoadCapacityPerExtension(2)
                .ShearLoadCapacityPerExtension(8) = New TypeClassLoadCapicityFasteners
                .ShearLoadCapacityPerExtension(8) = .ShearLoadCapacityPerExtension(3)
                ' 8.21'Formel 4 für Fuge 1
                .ShearLoadCapacityPerExtension(9) = New TypeClassLoadCapicityFasteners
                .ShearLoadCapacityPerExtension(9) = get_R_FormelV15Fuge1()
                ' 8.21'Formel 5 für Fuge 2
                .ShearLoadCapacityPerExtension(10) = New TypeClassLoadCapicityFasteners
                .ShearLoadCapacityPerExtension(10) = get_R_FormelV5Fuge2()
                ' 8.21'Formel 6 für Fuge 2
                .ShearLoadCapacityPerExtension(11) = New TypeClassLoadCapicityFasteners
                .ShearLoadCapacityPerExtension(11) = get_R_FormelV6Fuge2()

                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                ' Minimalen Bemessungswert ermitteln:
                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                get_MinBemWert(6, 11)
                KopieBemessungswertSchaft = MyConnector.ShearLoadCapacity


                get_R_VMduennSaH_frei()
                ' 8.28'Fließgelenk in T3
                .ShearLoadCapacityPerExtension(3) = New TypeClassLoadCapicityFasteners
                .ShearLoadCapacityPerExtension(3) = get_R_FormelV12Fuge1()
                ' 8.21'Formel 5 für Fuge 2
                .ShearLoadCapacityPerExtension(4) = New TypeClassLoadCapicityFasteners
                .ShearLoadCapacityPerExtension(4) = get_R_FormelV5Fuge2()
                ' 8.21'Formel 6 für Fuge 2
                .ShearLoadCapacityPerExtension(5) = New TypeClassLoadCapicityFasteners
                .ShearLoadCapacityPerExtension(5) = get_R_FormelV6Fuge2()

                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                ' Minimalen Bemessungswert ermitteln:
                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                get_MinBemWert(1, 5)
                KopieBemessungswert = MyConnector.ShearLoadCapacity


                ' Same linear interpolation on tBlech between 0.5·d and d. Example: d 12 and
                ' tBlech 9 give a factor of (9 − 6)/6 = 0.5.
                .ShearLoadCapacity.R_l_0 = KopieBemessungswert.R_l_0 + (tBlech - 0.5 * d) / (0.5 * d) * (KopieBemessungswertSchaft.R_l_0 - KopieBemessungswert.R_l_0)
                .ShearLoadCapacity.GAMMA_M = KopieBemessungswert.GAMMA_M
                .ShearLoadCapacity.Supplement = "(3)"
            End If
        End With
    End Sub


    ''' <summary>
    ''' Thin-plate, free-layer modes for the timber side: embedding with rotation at the plate, and
    ''' one hinge in the timber. Both are measured with the auxiliary length a.
    ''' </summary>
    Private Sub get_R_VMduennSaH_frei()
        With MyConnector
            Dim a As Single
            '!!!!!!!!!!!!!!!!!Achtung!!!!!!!!!!!!!!!!!!!!!!!!geändert quer zur Maserrichtung möglich auch tV

            .ShearLoadCapacityPerExtension(1) = New TypeClassLoadCapicityFasteners

            ' Bruch der Spitze im Holz
            If tV ^ 2 + NUE1 * tV ^ 2 / 4 + t1 * tV + t1 ^ 2 / 2 < 0 Then
                .ShearLoadCapacityPerExtension(1).R_l_0 = 0
            Else
                ' Without a layer a = t1/√2, so R = (√2 − 1)·f_h1d·t1·d. This equals the first
                ' candidate of get_R_VMSH_V4 under DIN1052:2008-12.
                a = -tV + Math.Sqrt(tV ^ 2 + NUE1 * tV ^ 2 / 4 + t1 * tV + t1 ^ 2 / 2)

                .ShearLoadCapacityPerExtension(1).R_l_0 = 2 * f_h1d * a * d - f_h1d * t1 * d
            End If

            .ShearLoadCapacityPerExtension(1).GAMMA_M = 1.3
            .ShearLoadCapacityPerExtension(1).Equation = "TVH16"
            .ShearLoadCapacityPerExtension(1).Supplement = "(1)"
            .ShearLoadCapacityPerExtension(1).dR_EC5 = 0
            ' Fließen des Verbindungsbolzens -> Punkt 6.3.1 (2)
            .ShearLoadCapacityPerExtension(2) = New TypeClassLoadCapicityFasteners
            ' Bruch der Spitze im Holz
            If tV ^ 2 + 2 * M_yd / (f_h1d * d) + NUE1 * tV ^ 2 / 2 < 0 Then
                .ShearLoadCapacityPerExtension(2).R_l_0 = 0
            Else
                ' Without a layer, a = √(2·M_yd/(f_h1d·d)) and R = √(2·M_yd·f_h1d·d).
                a = -tV + Math.Sqrt(tV ^ 2 + 2 * M_yd / (f_h1d * d) + NUE1 * tV ^ 2 / 2)

                .ShearLoadCapacityPerExtension(2).R_l_0 = f_h1d * a * d
            End If
            .ShearLoadCapacityPerExtension(2).GAMMA_M = 1.1
            .ShearLoadCapacityPerExtension(2).Equation = "TVH17"
            .ShearLoadCapacityPerExtension(2).Supplement = "(1)"
            .ShearLoadCapacityPerExtension(2).dR_EC5 = -1

        End With
    End Sub
    ''' <summary>
    ''' Thick-plate, free-layer modes: embedding over t1, embedding with one hinge, and a double
    ''' hinge. The layer enters only through tV and NUE1 in a; no layer embedding term is added.
    ''' </summary>
    Private Sub get_R_VMdickSaH_frei()
        ''''''''''''''''''''''''''''''''''
        ' FORMELN
        ''''''''''''''''''''''''''''''''''
        With MyConnector
            Dim a As Single
            .ShearLoadCapacityPerExtension(1) = New TypeClassLoadCapicityFasteners

            .ShearLoadCapacityPerExtension(1).R_l_0 = f_h1d * t1 * d
            .ShearLoadCapacityPerExtension(1).GAMMA_M = 1.3
            .ShearLoadCapacityPerExtension(1).Equation = "TVH13"
            .ShearLoadCapacityPerExtension(1).Supplement = "(2)"
            .ShearLoadCapacityPerExtension(1).dR_EC5 = 0
            ' Fließen des Verbindungsbolzens -> Punkt 6.3.1 (2)
            ' Bruch der Spitze im Holz
            .ShearLoadCapacityPerExtension(2) = New TypeClassLoadCapicityFasteners
            If tV ^ 2 + M_yd / (f_h1d * d) + NUE1 * tV ^ 2 / 4 + t1 * tV + t1 ^ 2 / 2 < 0 Then
                .ShearLoadCapacityPerExtension(2).R_l_0 = 0
            Else
                ' Without a layer a = √(M_yd/(f_h1d·d) + t1²/2), and R = f_h1d·d·(2a − t1).
                a = -tV + Math.Sqrt(tV ^ 2 + M_yd / (f_h1d * d) + NUE1 * tV ^ 2 / 4 + t1 * tV + t1 ^ 2 / 2)
                .ShearLoadCapacityPerExtension(2).R_l_0 = 2 * f_h1d * a * d - f_h1d * t1 * d
            End If
            .ShearLoadCapacityPerExtension(2).GAMMA_M = 1.2
            .ShearLoadCapacityPerExtension(2).Equation = "TVH14"
            .ShearLoadCapacityPerExtension(2).Supplement = "(2)"
            .ShearLoadCapacityPerExtension(2).dR_EC5 = -1
            ' Fließgelenkbildung im Verbindungsmittel
            .ShearLoadCapacityPerExtension(3) = New TypeClassLoadCapicityFasteners

            ' Bruch der Spitze im Holz
            If tV ^ 2 + 4 * M_yd / (f_h1d * d) + NUE1 * tV ^ 2 / 2 < 0 Then
                .ShearLoadCapacityPerExtension(3).R_l_0 = 0
            Else
                ' Without a layer R = √(4·M_yd·f_h1d·d), the same as the two-hinge candidate of
                ' get_R_VMSH_V5.
                a = -tV + Math.Sqrt(tV ^ 2 + 4 * M_yd / (f_h1d * d) + NUE1 * tV ^ 2 / 2)
                .ShearLoadCapacityPerExtension(3).R_l_0 = f_h1d * a * d
            End If
            .ShearLoadCapacityPerExtension(3).GAMMA_M = 1.1
            .ShearLoadCapacityPerExtension(3).Equation = "TVH15"
            .ShearLoadCapacityPerExtension(3).Supplement = "(2)"
            .ShearLoadCapacityPerExtension(3).dR_EC5 = -1
        End With
    End Sub

    ''' <summary>
    ''' Steel plate to timber through a rigid layer. Thick plates use get_R_VMdickSaH_starr plus a
    ''' 4·M_yd hinge against the layer, and thin plates use get_R_VMduennSaH_starr plus a 2·M_yd
    ''' hinge against the layer. Plates in between interpolate the two minima.
    ''' </summary>
    Private Sub get_R_VMSaH_starr()
        Dim KopieBemessungswert As TypeClassLoadCapicityFasteners
        Dim KopieBemessungswertSchaft As TypeClassLoadCapicityFasteners

        With MyConnector
            If tBlech >= d Or (tBlech >= 0.2 And .VM_Grp = 4 And .TFKSchaft = "3" And d <= 2 * tBlech) Then
                ReDim .ShearLoadCapacityPerExtension(4)
                get_R_VMdickSaH_starr()

                .ShearLoadCapacityPerExtension(4) = New TypeClassLoadCapicityFasteners
                .ShearLoadCapacityPerExtension(4) = get_R_FormelV15Fuge1()

                get_MinBemWert(1, 4)

            ElseIf tBlech <= 0.5 * d Then
                ReDim .ShearLoadCapacityPerExtension(3)
                get_R_VMduennSaH_starr()
                ' VM wird in der Auflage befestigt: 8.28'Fließgelenk in T3
                .ShearLoadCapacityPerExtension(3) = New TypeClassLoadCapicityFasteners
                .ShearLoadCapacityPerExtension(3) = get_R_FormelV12Fuge1()
                get_MinBemWert(1, 3)

            Else
                ' Seven slots. The thick results and the layer hinge sit in slots 4 to 7, and the
                ' thin results are then written into slots 1 to 3.
                ReDim .ShearLoadCapacityPerExtension(7)
                get_R_VMdickSaH_starr()

                .ShearLoadCapacityPerExtension(4) = New TypeClassLoadCapicityFasteners
                .ShearLoadCapacityPerExtension(4) = .ShearLoadCapacityPerExtension(1)
                .ShearLoadCapacityPerExtension(5) = New TypeClassLoadCapicityFasteners
                .ShearLoadCapacityPerExtension(5) = .ShearLoadCapacityPerExtension(2)
                .ShearLoadCapacityPerExtension(6) = New TypeClassLoadCapicityFasteners
                .ShearLoadCapacityPerExtension(6) = .ShearLoadCapacityPerExtension(3)

                .ShearLoadCapacityPerExtension(7) = New TypeClassLoadCapicityFasteners
                .ShearLoadCapacityPerExtension(7) = get_R_FormelV15Fuge1()

                get_MinBemWert(4, 7)

                KopieBemessungswertSchaft = .ShearLoadCapacity

                get_R_VMduennSaH_starr()
                ' 8.26'Fließgelenk in T3
                .ShearLoadCapacityPerExtension(3) = New TypeClassLoadCapicityFasteners
                .ShearLoadCapacityPerExtension(3) = get_R_FormelV12Fuge1()

                get_MinBemWert(1, 3)
                KopieBemessungswert = .ShearLoadCapacity

                ' Same interpolation between the thin value at 0.5·d and the thick value at d.
                .ShearLoadCapacity.R_l_0 = KopieBemessungswert.R_l_0 + (tBlech - 0.5 * d) / (0.5 * d) * (KopieBemessungswertSchaft.R_l_0 - KopieBemessungswert.R_l_0)
                .ShearLoadCapacity.GAMMA_M = KopieBemessungswert.GAMMA_M
                .ShearLoadCapacity.Supplement = "(3)"
            End If
        End With
    End Sub
    ''' <summary>
    ''' Thin-plate, rigid-layer modes. They work like the free-layer version, but NUE1 enters the
    ''' radicand with a minus sign and the layer embedding f_hVd·tV·d is added to each result.
    ''' </summary>
    Private Sub get_R_VMduennSaH_starr()
        ''''''''''''''''''''''''''''''''''
        ' FORMELN
        ''''''''''''''''''''''''''''''''''
        With MyConnector
            Dim a As Single

            '!!!!!!!!!!!!!!!!!Achtung!!!!!!!!!!!!!!!!!!!!!!!!geändert quer zur Maserrichtung möglich auch tV
            .ShearLoadCapacityPerExtension(1) = New TypeClassLoadCapicityFasteners
            ' Bruch der Spitze im Holz
            If tV ^ 2 - NUE1 * tV ^ 2 / 2 + t1 * tV + t1 ^ 2 / 2 < 0 Then
                .ShearLoadCapacityPerExtension(1).R_l_0 = 0
            Else
                a = -tV + Math.Sqrt(tV ^ 2 - NUE1 * tV ^ 2 / 2 + t1 * tV + t1 ^ 2 / 2)
                ' Without a layer this reduces to (√2 − 1)·f_h1d·t1·d, the same as in the
                ' free-layer case.
                .ShearLoadCapacityPerExtension(1).R_l_0 = 2 * f_h1d * a * d - f_h1d * t1 * d + f_hVd * tV * d
            End If
            .ShearLoadCapacityPerExtension(1).GAMMA_M = 1.3
            .ShearLoadCapacityPerExtension(1).Equation = "TVH21"
            .ShearLoadCapacityPerExtension(1).Supplement = "(1)"
            .ShearLoadCapacityPerExtension(1).dR_EC5 = 0

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ' Fließen des Verbindungsbolzens -> Punkt 6.3.1 (2)
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            .ShearLoadCapacityPerExtension(2) = New TypeClassLoadCapicityFasteners
            ' Bruch der Spitze im Holz
            If tV ^ 2 + 2 * M_yd / (f_h1d * d) - NUE1 * tV ^ 2 < 0 Then
                .ShearLoadCapacityPerExtension(2).R_l_0 = 0
            Else
                a = -tV + Math.Sqrt(tV ^ 2 + 2 * M_yd / (f_h1d * d) - NUE1 * tV ^ 2)

                .ShearLoadCapacityPerExtension(2).R_l_0 = f_h1d * a * d + f_hVd * tV * d
            End If
            .ShearLoadCapacityPerExtension(2).GAMMA_M = 1.2
            .ShearLoadCapacityPerExtension(2).Equation = "TVH22"
            .ShearLoadCapacityPerExtension(2).Supplement = "(1)"
            .ShearLoadCapacityPerExtension(2).dR_EC5 = -1
        End With
    End Sub
    ''' <summary>
    ''' Thick-plate, rigid-layer modes: the three thick-plate modes, with NUE1 subtracted in the
    ''' radicands and f_hVd·tV·d added to each result.
    ''' </summary>
    Private Sub get_R_VMdickSaH_starr()
        ''''''''''''''''''''''''''''''''''
        ' FORMELN
        ''''''''''''''''''''''''''''''''''
        With MyConnector
            Dim a As Single
            .ShearLoadCapacityPerExtension(1) = New TypeClassLoadCapicityFasteners
            .ShearLoadCapacityPerExtension(1).R_l_0 = f_h1d * t1 * d + f_hVd * tV * d
            .ShearLoadCapacityPerExtension(1).GAMMA_M = 1.3
            .ShearLoadCapacityPerExtension(1).Equation = "TVH18"
            .ShearLoadCapacityPerExtension(1).Supplement = "(2)"
            .ShearLoadCapacityPerExtension(1).dR_EC5 = 0

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ' Fließen des Verbindungsbolzens -> Punkt 6.3.1 (2)
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            .ShearLoadCapacityPerExtension(2) = New TypeClassLoadCapicityFasteners
            ' Bruch der Spitze im Holz
            If tV ^ 2 + M_yd / (f_h1d * d) - NUE1 * tV ^ 2 / 2 + t1 * tV + t1 ^ 2 / 2 < 0 Then
                .ShearLoadCapacityPerExtension(2).R_l_0 = 0
            Else
                a = -tV + Math.Sqrt(tV ^ 2 + M_yd / (f_h1d * d) - NUE1 * tV ^ 2 / 2 + t1 * tV + t1 ^ 2 / 2)

                .ShearLoadCapacityPerExtension(2).R_l_0 = 2 * f_h1d * a * d - f_h1d * t1 * d + f_hVd * tV * d
            End If
            .ShearLoadCapacityPerExtension(2).GAMMA_M = 1.2
            .ShearLoadCapacityPerExtension(2).Equation = "TVH19"
            .ShearLoadCapacityPerExtension(2).Supplement = "(2)"
            .ShearLoadCapacityPerExtension(2).dR_EC5 = -1

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ' Fließen des Verbindungsbolzens -> Punkt 6.3.1 (2)
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            .ShearLoadCapacityPerExtension(3) = New TypeClassLoadCapicityFasteners
            ' Bruch der Spitze im Holz
            If tV ^ 2 + 4 * M_yd / (f_h1d * d) - NUE1 * tV ^ 2 < 0 Then
                .ShearLoadCapacityPerExtension(3).R_l_0 = 0
            Else
                ' Example with tV 0: M_yd 24000, f_h1d 12 and d 8 give a = √1000 ≈ 31.6 and R ≈
                ' 3036.
                a = -tV + Math.Sqrt(tV ^ 2 + 4 * M_yd / (f_h1d * d) - NUE1 * tV ^ 2)

                .ShearLoadCapacityPerExtension(3).R_l_0 = f_h1d * a * d + f_hVd * tV * d
            End If
            .ShearLoadCapacityPerExtension(3).GAMMA_M = 1.1
            .ShearLoadCapacityPerExtension(3).Equation = "TVH20"
            .ShearLoadCapacityPerExtension(3).Supplement = "(2)"
            .ShearLoadCapacityPerExtension(3).dR_EC5 = -1

        End With
    End Sub

   ''' <summary>
   ''' Embedding of side 2 alone (f_h2d·t2·d), with dR_EC5 0 so it never receives a rope-effect
   ''' addition outside DIN1052:2008-12. It is called while the sides are swapped, so side 2 then
   ''' holds the head member's values.
   ''' </summary>
   Private Function get_R_FormelV1Fuge1() As TypeClassLoadCapicityFasteners
        '''''''''''''''''''''''''''''''''
        ' FORMELN
        ''''''''''''''''''''''''''''''''
        Dim Formel As New TypeClassLoadCapicityFasteners
        ' 8.3-b
        Formel.R_l_0 = f_h2d * t2 * d
        Formel.GAMMA_M = 1.3
        Formel.Equation = "G1aF1"
        Formel.dR_EC5 = 0
        Return Formel
    End Function
    ''' <summary>
    ''' Layer embedding over t1 (f_hVd·t1·d), labelled as a pure embedding mode.
    ''' </summary>
    Private Function get_R_FormelV2Fuge2() As TypeClassLoadCapicityFasteners
        '''''''''''''''''''''''''''''''''
        ' FORMELN
        ''''''''''''''''''''''''''''''''
        Dim Formel As New TypeClassLoadCapicityFasteners
        ' 8.3-b
        Formel.R_l_0 = f_hVd * t1 * d
        Formel.GAMMA_M = 1.3
        Formel.Equation = "G2aF2"
        Formel.dR_EC5 = 0
        Return Formel
    End Function

    ''' <summary>
    ''' One-hinge formula with the layer in the role of side 1 and side 2 as the other member; the
    ''' ratio f_hVd/f_h2d takes BETA's place. It expects f_h2d to be nonzero.
    ''' </summary>
    Private Function get_R_FormelV4Fuge1() As TypeClassLoadCapicityFasteners
        '''''''''''''''''''''''''''''''''
        ' FORMELN
        ''''''''''''''''''''''''''''''''
        Dim Formel As New TypeClassLoadCapicityFasteners
        ' 8.3-d
        Formel.R_l_0 = f_h2d * t2 * d / (2 + f_hVd / f_h2d) * (Math.Sqrt(2 * f_hVd / f_h2d * (1 + f_hVd / f_h2d) + 4 * f_hVd / f_h2d * (2 + f_hVd / f_h2d) * M_yd / (f_h2d * d * t2 ^ 2)) - (f_hVd / f_h2d))
        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
            Formel.R_l_0 = 1.05 * Formel.R_l_0
        End If
        Formel.GAMMA_M = 1.2
        Formel.Equation = "G4aF1"
        Formel.dR_EC5 = -1
        Return Formel
    End Function
    ''' <summary>
    ''' One-hinge formula for the second joint, with the layer as the reference member and the ratio
    ''' f_h1d/f_hVd. A zero f_hVd yields 0, which get_MinBemWert skips.
    ''' </summary>
    Private Function get_R_FormelV5Fuge2() As TypeClassLoadCapicityFasteners
        '''''''''''''''''''''''''''''''''
        ' FORMELN
        ''''''''''''''''''''''''''''''''
        Dim Formel As New TypeClassLoadCapicityFasteners
        ' 8.3-e
        If f_hVd = 0 Then
            Formel.R_l_0 = 0
        Else
            Formel.R_l_0 = f_hVd * t1 * d / (1 + 2 * f_h1d / f_hVd) * (Math.Sqrt(2 * (f_h1d / f_hVd) ^ 2 * (1 + f_h1d / f_hVd) + 4 * f_h1d / f_hVd * (1 + 2 * f_h1d / f_hVd) * M_yd / (f_hVd * d * t1 ^ 2)) - (f_h1d / f_hVd))
        End If
        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
            Formel.R_l_0 = 1.05 * Formel.R_l_0
        End If
        Formel.GAMMA_M = 1.2
        Formel.Equation = "G5aF2"
        Formel.dR_EC5 = -1
        Return Formel
    End Function
    ''' <summary>
    ''' Two-hinge formula for the first joint. With r = f_hVd/f_h2d, R = √(2r/(1+r)) ·
    ''' √(2·M_yd·f_h2d·d). Example: r 1, M_yd 24000, f_h2d 12 and d 8 give about 2147, and 1.15
    ''' times that outside DIN1052:2008-12.
    ''' </summary>
    Private Function get_R_FormelV6Fuge1() As TypeClassLoadCapicityFasteners
        '''''''''''''''''''''''''''''''''
        ' FORMELN
        ''''''''''''''''''''''''''''''''
        Dim Formel As New TypeClassLoadCapicityFasteners
        ' 8.3-f
        Formel.R_l_0 = Math.Sqrt(2 * f_hVd / f_h2d / (1 + f_hVd / f_h2d)) * Math.Sqrt(2 * M_yd * f_h2d * d)
        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
            Formel.R_l_0 = 1.15 * Formel.R_l_0
        End If
        Formel.GAMMA_M = 1.1
        Formel.Equation = "G6aF1"
        Formel.dR_EC5 = -1
        Return Formel
    End Function
    ''' <summary>
    ''' Same two-hinge formula, with f_h1d as the reference strength.
    ''' </summary>
    Private Function get_R_FormelV6Fuge2() As TypeClassLoadCapicityFasteners
        Dim Formel As New TypeClassLoadCapicityFasteners
        '''''''''''''''''''''''''''''''''
        ' FORMELN
        ''''''''''''''''''''''''''''''''

        ' 8.3-f
        Formel.R_l_0 = Math.Sqrt(2 * f_hVd / f_h1d / (1 + f_hVd / f_h1d)) * Math.Sqrt(2 * M_yd * f_h1d * d)
        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
            Formel.R_l_0 = 1.15 * Formel.R_l_0
        End If
        Formel.GAMMA_M = 1.1
        Formel.Equation = "G6aF2"
        Formel.dR_EC5 = -1
        Return Formel
    End Function
    ''' <summary>
    ''' Hinge next to the layer with 2·M_yd: √(2·M_yd·f_hVd·d). Example: M_yd 24000, f_hVd 6 and d 8
    ''' give about 1518.
    ''' </summary>
    Private Function get_R_FormelV12Fuge1() As TypeClassLoadCapicityFasteners
        '''''''''''''''''''''''''''''''''
        ' FORMELN
        ''''''''''''''''''''''''''''''''
        Dim Formel As New TypeClassLoadCapicityFasteners
        ' 8.14-a
        Formel.R_l_0 = Math.Sqrt(2 * M_yd * f_hVd * d)
        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
            Formel.R_l_0 = 1.15 * Formel.R_l_0
        End If
        Formel.GAMMA_M = 1.1
        Formel.Equation = "G12aF1"
        Formel.Supplement = "(1)"
        Formel.dR_EC5 = -1
        Return Formel
    End Function
    ''' <summary>
    ''' Counterpart with 4·M_yd, so for the same inputs the result is √2 times that of
    ''' get_R_FormelV12Fuge1, about 2147 in the example above.
    ''' </summary>
    Private Function get_R_FormelV15Fuge1() As TypeClassLoadCapicityFasteners

        '''''''''''''''''''''''''''''''''
        ' FORMELN
        ''''''''''''''''''''''''''''''''
        Dim Formel As New TypeClassLoadCapicityFasteners
        ' 8.18-a
        Formel.R_l_0 = Math.Sqrt(4 * M_yd * f_hVd * d)
        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER <> "DIN1052:2008-12" Then
            Formel.R_l_0 = 1.15 * Formel.R_l_0
        End If
        Formel.GAMMA_M = 1.1
        Formel.Equation = "G15aF1"
        Formel.Supplement = "(2)"
        Formel.dR_EC5 = -1
        Return Formel
    End Function
    ''' <summary>
    ''' Picks the governing candidate among slots Start to Ende, stores it in
    ''' MyConnector.ShearLoadCapacity and adds the rope effect. A candidate with R_l_0 = 0 is
    ''' treated as not applicable throughout. The norm is read from MyDBControl.KennungHolzbauNorm
    ''' here, while the formula routines read NormEinstellungenClass.
    ''' </summary>
    Private Sub get_MinBemWert(ByVal Start As Integer, ByVal Ende As Integer)
        Dim ZW As Integer
        For ZW = Start To Ende
            ' First pass: finds the smallest nonzero R_l_0. The slot at Start is taken if nonzero;
            ' after that, a candidate replaces the stored value when it is smaller or when the
            ' stored value is zero. Selecting a candidate clears Supplement, so only the
            ' interpolating callers set it afterwards.
            If (ZW = Start Or MyConnector.ShearLoadCapacity.R_l_0 = 0 Or MyConnector.ShearLoadCapacityPerExtension(ZW).R_l_0 < MyConnector.ShearLoadCapacity.R_l_0) AndAlso MyConnector.ShearLoadCapacityPerExtension(ZW).R_l_0 <> 0 Then
                MyConnector.ShearLoadCapacity.R_l_0 = MyConnector.ShearLoadCapacityPerExtension(ZW).R_l_0
                MyConnector.ShearLoadCapacity.Supplement = ""
            End If
        Next
        ' DIN1052:2008-12: one rope-effect addition, computed from the governing R_l_0, applies to
        ' all candidates. Example: R_l_0 1590, lateral 0.25, axial 0.25 and R_ax_td 1000 give
        ' Min(397.5, 250) = 250, so R_l = 1840.
        If MyDBControl.KennungHolzbauNorm = "DIN1052:2008-12" Then
            MyConnector.ShearLoadCapacity.dR_R = Math.Min(MyConnector.ShearConnection.FaktorRopeEffectLateral * MyConnector.ShearLoadCapacity.R_l_0, MyConnector.ShearConnection.FaktorRopeEffectAxial * MyConnector.AxialLoadCapacity.R_ax_td)
            MyConnector.ShearLoadCapacity.R_l = MyConnector.ShearLoadCapacity.R_l_0 + MyConnector.ShearLoadCapacity.dR_R  '<-Zur Modifizierung von Formeln: Stelle EF3
            For ZW = Start To Ende
                ' Each nonzero candidate gets the governing candidate's dR_R, not one computed
                ' from its own R_l_0.
                If Not MyConnector.ShearLoadCapacityPerExtension(ZW).R_l_0 = 0 Then
                    MyConnector.ShearLoadCapacityPerExtension(ZW).dR_R = MyConnector.ShearLoadCapacity.dR_R
                    MyConnector.ShearLoadCapacityPerExtension(ZW).R_l = MyConnector.ShearLoadCapacityPerExtension(ZW).R_l_0 + MyConnector.ShearLoadCapacity.dR_R  '<-Zur Modifizierung von Formeln: Stelle EF4
                End If
            Next
        Else
            ' Other norms: the addition is computed per candidate, and the candidate with the
            ' smallest R_l including its addition governs, so the ranking can differ from R_l_0.
            ' R_l_0 is reset first so that it is taken from the winning candidate.
            MyConnector.ShearLoadCapacity.R_l_0 = 0
            For ZW = Start To Ende
                ' Only candidates with nonzero dR_EC5 get an addition; pure embedding modes keep
                ' R_l = R_l_0. Example: A with R_l_0 1500 and dR_EC5 0 stays at 1500. B with R_l_0
                ' 1400, lateral 0.25, axial 0.25 and R_ax_td 1000 gets Min(350, 250) = 250, making
                ' 1650, so A governs.
                If Not MyConnector.ShearLoadCapacityPerExtension(ZW).dR_EC5 = 0 Then
                    If Not MyConnector.ShearLoadCapacityPerExtension(ZW).R_l_0 = 0 Then
                        MyConnector.ShearLoadCapacityPerExtension(ZW).dR_R = Math.Min(MyConnector.ShearConnection.FaktorRopeEffectLateral * MyConnector.ShearLoadCapacityPerExtension(ZW).R_l_0, MyConnector.ShearConnection.FaktorRopeEffectAxial * MyConnector.AxialLoadCapacity.R_ax_td)
                        MyConnector.ShearLoadCapacityPerExtension(ZW).R_l = MyConnector.ShearLoadCapacityPerExtension(ZW).R_l_0 + MyConnector.ShearLoadCapacityPerExtension(ZW).dR_R
                    End If
                Else
                    MyConnector.ShearLoadCapacityPerExtension(ZW).R_l = MyConnector.ShearLoadCapacityPerExtension(ZW).R_l_0
                End If
                ' Replaces the stored result when none is set yet, or when this candidate's
                ' positive R_l is smaller. R_l_0 and dR_R are taken from the same candidate.
                If MyConnector.ShearLoadCapacity.R_l = 0 Or (MyConnector.ShearLoadCapacityPerExtension(ZW).R_l > 0 And MyConnector.ShearLoadCapacity.R_l > MyConnector.ShearLoadCapacityPerExtension(ZW).R_l) Then
                    MyConnector.ShearLoadCapacity.R_l = MyConnector.ShearLoadCapacityPerExtension(ZW).R_l
                    MyConnector.ShearLoadCapacity.R_l_0 = MyConnector.ShearLoadCapacityPerExtension(ZW).R_l_0
                    MyConnector.ShearLoadCapacity.dR_R = MyConnector.ShearLoadCapacityPerExtension(ZW).dR_R
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Exchanges the side 1 and side 2 thicknesses and strengths and recomputes BETA1 and NUE1 for
    ''' the new side 1. Two calls restore t1, t2, f_h1d and f_h2d; BETA2, NUE2 and the layer fields
    ''' are untouched. Example: f_h1d 12 and f_h2d 18 become 18 and 12, so BETA1 changes from 1.5 to
    ''' about 0.667.
    ''' </summary>
    Private Sub BerechnungsParameterTauschen()
        Dim t1davor As Single = t1
        t1 = t2
        t2 = t1davor
        Dim f_h1ddavor As Single = f_h1d
        f_h1d = f_h2d
        f_h2d = f_h1ddavor
        ' A zero strength on the new side 1 sets both ratios to zero instead of dividing.
        If f_h1d = 0 Then
            BETA1 = 0
            NUE1 = 0
        Else
            BETA1 = f_h2d / f_h1d
            NUE1 = f_hVd / f_h1d
        End If

    End Sub
    ''' <summary>
    ''' Bearing capacity of the steel plate for the fastener: R_lk = tBlech·d_1·ALFA_L·f_yk. R_ld
    ''' divides by the database's steel bending partial factor rather than by the GAMMA_M stored
    ''' here. Example: tBlech 6, d_1 8 and f_yk 235 give R_lk ≈ 27862.
    ''' </summary>
    Private Sub get_V_lR_18800()
        ''''''''''''''''''''''''''''''''''
        ' FORMELN
        ''''''''''''''''''''''''''''''''''
        With MyConnector.SteelPlate
            .ALFA_L = 2.47
            .R_lk = tBlech * MyConnector.d_1 * .ALFA_L * .f_yk
            .GAMMA_M = 1.1
            .R_ld = .R_lk / MyDBControl.GAMMA_STEEL_BEND
        End With


    End Sub

    ''' <summary>
    ''' Sets the lateral and axial rope-effect factors on ShearConnection from the norm, the
    ''' fastener group and the connection type. Both start at zero, so any combination not matched
    ''' below, and the whole SIA265 case, gives Math.Min(0, 0) = 0 in get_MinBemWert, meaning no
    ''' rope effect.
    ''' </summary>
    Private Sub RopeEffect()
        'Vorbelegung:
        MyConnector.ShearConnection.FaktorRopeEffectLateral = 0
        MyConnector.ShearConnection.FaktorRopeEffectAxial = 0
        If NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            ' Group 1 gets 0.25 for both factors unconditionally. Groups 4 and 5 get factors only
            ' under the conditions below, and any other group stays at zero.
            Select Case MyConnector.VM_Grp
                Case 1 'Nägel
                    MyConnector.ShearConnection.FaktorRopeEffectLateral = 0.25
                    MyConnector.ShearConnection.FaktorRopeEffectAxial = 0.25
                Case 4 'Schrauben
                    ' Group 4 qualifies for HH with a head member flagged HWS, or for SH. In both
                    ' cases TFKSchaft must be "3" and the head member's material index must be
                    ' other than 14 or 22.
                    If (((MyConnector.ShearConnection.ConnectionTyp = "HH" And MyConnector.HeadElement.MaterialProperties.HWS) Or MyConnector.ShearConnection.ConnectionTyp = "SH") And MyConnector.TFKSchaft = "3" And Not (MyConnector.HeadElement.MaterialProperties.MaterialIndex = 14 Or MyConnector.HeadElement.MaterialProperties.MaterialIndex = 22)) Then
                        MyConnector.ShearConnection.FaktorRopeEffectLateral = 0.5
                        MyConnector.ShearConnection.FaktorRopeEffectAxial = 0.25
                    End If
                Case 5 'Bolzen u Gewindestangen >8mm / Passbolzen
                    ' The empty Then branch leaves the zeros for every connection type other than
                    ' HH and SH.
                    If Not (MyConnector.ShearConnection.ConnectionTyp = "HH" Or MyConnector.ShearConnection.ConnectionTyp = "SH") Then
                    Else
                        MyConnector.ShearConnection.FaktorRopeEffectLateral = 1
                        MyConnector.ShearConnection.FaktorRopeEffectAxial = 0.25
                    End If
            End Select
        ElseIf NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "SIA265" Then
            Exit Sub
        Else
            Select Case MyConnector.VM_Grp
                Case 1 '	Nägel
                'Keine Unterlegscheiben
                Case 4 '	Schrauben
                    ' Outside DIN1052:2008-12 and SIA265, group 4 on HH or HHH uses 0.5 when b is
                    ' positive. Otherwise it uses 0.15 for round fasteners and 0.25 for others,
                    ' always with an axial factor of 0.25.
                    If MyConnector.ShearConnection.ConnectionTyp = "HH" Or MyConnector.ShearConnection.ConnectionTyp = "HHH" Then 'Anschluß Holz Links - Rechts
                        If MyConnector.b > 0 Then 'UL
                            MyConnector.ShearConnection.FaktorRopeEffectLateral = 0.5
                            MyConnector.ShearConnection.FaktorRopeEffectAxial = 0.25
                        Else
                            If MyConnector.VM_Rund Then
                                MyConnector.ShearConnection.FaktorRopeEffectLateral = 0.15
                                MyConnector.ShearConnection.FaktorRopeEffectAxial = 0.25
                            Else '   siehe Ergänzung f)
                                MyConnector.ShearConnection.FaktorRopeEffectLateral = 0.25
                                MyConnector.ShearConnection.FaktorRopeEffectAxial = 0.25
                            End If
                        End If
                    Else
                        ' nicht abgedeckt
                        MyConnector.ShearConnection.FaktorRopeEffectLateral = 9999
                        MyConnector.ShearConnection.FaktorRopeEffectAxial = 0.25
                    End If
                ' Group 5 on HH or HHH gets a lateral factor of 1 and an axial factor of 0.25.
                Case 5 '	Bolzen u Gewindestangen >8mm / Passbolzen
                    If MyConnector.ShearConnection.ConnectionTyp = "HH" Or MyConnector.ShearConnection.ConnectionTyp = "HHH" Then
                        MyConnector.ShearConnection.FaktorRopeEffectLateral = 1
                        MyConnector.ShearConnection.FaktorRopeEffectAxial = 0.25
                    Else 'nicht abgedeckt
                        ' For the remaining connection types the lateral factor is 9999. Math.Min
                        ' in get_MinBemWert then takes the axial term whenever 0.25·R_ax_td is
                        ' below 9999·R_l_0.
                        MyConnector.ShearConnection.FaktorRopeEffectLateral = 9999
                        MyConnector.ShearConnection.FaktorRopeEffectAxial = 0.25
                    End If
            End Select
        End If


    End Sub

End Class
