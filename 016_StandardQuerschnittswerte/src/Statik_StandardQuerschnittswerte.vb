' Computes cross-section properties of a beam: gross values for a round or rectangular section,
' and net values once rectangular cutouts made by connectors are subtracted. All methods are
' shared and work on a StatikParameterQuerschnitttswerte record passed ByRef.
' get_StandardQuerschnittsParameter fills the gross fields (A, I, W, S) from b and h, and the net
' methods then read those fields and write the _n fields, so the gross call must come first.
' get_FehlflaecheAusVerbindungsmittel turns connector data and geometry into one cutout record,
' the element type that get_NettoQuerschnittsParameterNEU consumes as an array.
Option Strict Off
Option Explicit On

Imports StatikStrukturenDefinieren.StatikStructurenDefInterface


''' <summary>
''' Holds no state of its own; every result goes back through the ByRef section record or the return
''' value.
''' </summary>
Public Class Statik_StandardQuerschnittswerte


    ''' <summary>
    ''' xS and zS are measured from the gross section's centre, positive toward the right and the
    ''' upper edge, as the NEU method's edge distances b/2 - x and h/2 - z show.
    ''' </summary>
    Public Structure StatikFehlflaechenDefinitionQuadrat
        Dim FlaecheRechnen As Boolean 'gibt an ob die Fläche in den Berechnungen berücksichtigt werten soll
        Dim b As Single 'Breite der Fehlfläche
        Dim h As Single 'Höhe der Fäche
        Dim xS As Single 'x-Koordinate des Schwerpunkts der Fehlfläche
        Dim zS As Single 'z-Koordinate des Schwerpunkts der Fehlfläche
    End Structure

    ''' <summary>
    ''' For the round case b is the diameter and h is ignored. The round case leaves the S fields
    ''' unwritten, and the rectangle case leaves Wtor and Itor unwritten, so those keep earlier
    ''' values. Any other ID changes only i_y and i_z, computed from the A, Iy and Iz already
    ''' stored.
    ''' </summary>
    Public Shared Sub get_StandardQuerschnittsParameter(ByRef Querschnitt As StatikParameterQuerschnitttswerte)
        'QuerschnittsID: Rundquerschnitt=0  Rechteckquerschnitt=1
        Select Case Querschnitt.QuerschnittsID

            Case 0 'Rundquerschnitt
                Querschnitt.A = Math.PI * (Querschnitt.b ^ 2) / 4
                Querschnitt.Wy_o = Math.PI * (Querschnitt.b / 2) ^ 3 / 4
                Querschnitt.Wy_u = Querschnitt.Wy_o
                Querschnitt.Wz_l = Querschnitt.Wy_o
                Querschnitt.Wz_r = Querschnitt.Wy_o
                Querschnitt.Wtor = Math.PI * Querschnitt.b ^ 3 / 16
                Querschnitt.Iy = Math.PI * (Querschnitt.b / 2) ^ 4 / 4
                Querschnitt.Iz = Querschnitt.Iy
                Querschnitt.Itor = Math.PI * Querschnitt.b ^ 4 / 32

            Case 1 'Rechteckquerschnitt
                ' Example b=10, h=20: A=200, Wy=666.7, Wz=333.3, Iy=6666.7, Iz=1666.7.
                Querschnitt.A = Querschnitt.b * Querschnitt.h
                Querschnitt.Wy_o = Querschnitt.b * Querschnitt.h ^ 2 / 6
                Querschnitt.Wy_u = Querschnitt.Wy_o
                Querschnitt.Wz_l = Querschnitt.b ^ 2 * Querschnitt.h / 6
                Querschnitt.Wz_r = Querschnitt.Wz_l
                Querschnitt.Iy = Querschnitt.b * Querschnitt.h ^ 3 / 12
                Querschnitt.Iz = Querschnitt.b ^ 3 * Querschnitt.h / 12
                ' First moment of the half section above the centroidal axis, the largest one;
                ' b=10, h=20 gives 10*100/2 = 500, and Sz_l gives 20*25/2 = 250.
                Querschnitt.Sy_o = Querschnitt.b * (Querschnitt.h / 2) ^ 2 / 2
                Querschnitt.Sy_u = Querschnitt.Sy_o
                Querschnitt.Sz_l = Querschnitt.h * (Querschnitt.b / 2) ^ 2 / 2
                Querschnitt.Sz_r = Querschnitt.Sz_l

        End Select
        ' Runs for every ID. With A zero the radii come out non-finite. Example above: i_y =
        ' sqrt(6666.7/200) = 5.77.
        Querschnitt.i_y = Math.Sqrt(Querschnitt.Iy / Querschnitt.A)
        Querschnitt.i_z = Math.Sqrt(Querschnitt.Iz / Querschnitt.A)
    End Sub


    ''' <summary>
    ''' Subtracts a single rectangle t_1 by d_1 from the gross values and shifts the axes by the
    ''' resulting centroid offset. z_S and y_S locate the removed rectangle relative to the gross
    ''' centre. Requires the gross fields to be filled first.
    ''' </summary>
    Public Shared Sub get_NettoQuerschnittsParameter(ByRef Querschnitt As StatikParameterQuerschnitttswerte, _
                                                     ByVal CurVM As PrivateVM_Parameter, _
                                                     ByVal ALFA_VM_Grad As Single, _
                                                     ByVal z_S As Single, ByVal y_S As Single, ByVal l_ef As Single)


        Dim y_S_1 As Single
        Dim z_S_1 As Single

        Dim d_1 As Single
        Dim t_1 As Single

        ' Only group 5 with one of the listed IDs writes anything; every other group or ID leaves
        ' all _n fields as they were.
        Select Case CurVM.VM_Grp

            Case 5 '***** eingelassene Nagelplatte
                Select Case CurVM.VM_ID

                    Case 472 'Nagelplatten_NONE

                        '***** Netto-Flächenwerte:
                        Querschnitt.A_n = Querschnitt.A
                        Querschnitt.Iy_n = Querschnitt.Iy
                        Querschnitt.Iz_n = Querschnitt.Iz
                        ' minWy_n and minWz_n take the weaker of the two sides, so later checks
                        ' can use the minimum directly.
                        Querschnitt.minWy_n = Math.Min(Querschnitt.Wy_o, Querschnitt.Wy_u)
                        Querschnitt.minWz_n = Math.Min(Querschnitt.Wz_l, Querschnitt.Wz_r)
                        Querschnitt.Sy_o_n = Querschnitt.Sy_o
                        Querschnitt.Sy_u_n = Querschnitt.Sy_o_n
                        Querschnitt.Sz_l_n = Querschnitt.Sz_l
                        Querschnitt.Sz_r_n = Querschnitt.Sz_r

                    Case 514, 600, 620, 614, 681, 695 'Standard_ohne_Kopfplatte


                        ' d_1 at or below 0.8 is treated as removing no material, and the Else
                        ' branch copies the gross values.
                        If (CurVM.d_1 > 0.8F) Then

                            ' The test is exact, so 89.9 degrees takes the cosine branch. Example
                            ' l_ef=10, d_1=2 at 60 degrees: d_1=10*0.5=5, t_1=2/0.5=4, removed
                            ' area 20.
                            If (ALFA_VM_Grad = 90) Then 'rechtwinklige Platte (in Faserrichtung)
                                d_1 = CurVM.d_1
                                t_1 = l_ef
                            Else
                                d_1 = l_ef * Math.Cos(ALFA_VM_Grad / 180 * Math.PI)
                                t_1 = CurVM.d_1 / Math.Cos(ALFA_VM_Grad / 180 * Math.PI)
                            End If

                            '***** Netto-Flächenwerte:
                            Querschnitt.A_n = Querschnitt.A - t_1 * d_1

                            ' Relies on A_n being set just above: the divisor is the net area.
                            z_S_1 = z_S * t_1 * d_1 / Querschnitt.A_n
                            y_S_1 = y_S * t_1 * d_1 / Querschnitt.A_n

                            ' Parallel-axis rule: gross Iy plus the gross area moved by the shift,
                            ' minus the removed rectangle's own inertia and its term about the new
                            ' axis at distance z_S + z_S_1.
                            Querschnitt.Iy_n = Querschnitt.Iy + Querschnitt.A * (z_S_1 ^ 2) _
                                                - (t_1 * (d_1 ^ 3) / 12 + t_1 * d_1 * (z_S + z_S_1) ^ 2)

                            Querschnitt.Iz_n = Querschnitt.Iz + Querschnitt.A * (y_S_1 ^ 2) _
                                                - ((t_1 ^ 3) * d_1 / 12 + t_1 * d_1 * (y_S + y_S_1) ^ 2)

                            ' The outer-fibre distance grows by the centroid shift, which gives
                            ' the smaller section modulus.
                            Querschnitt.minWy_n = Querschnitt.Iy_n / (Querschnitt.h / 2 + z_S_1)
                            Querschnitt.minWz_n = Querschnitt.Iz_n / (Querschnitt.b / 2 + y_S_1)

                            Querschnitt.Sy_o_n = 0.5 * t_1 * (Querschnitt.h / 2 - z_S_1) ^ 2
                            Querschnitt.Sy_u_n = Querschnitt.Sy_o_n
                            Querschnitt.Sz_l_n = 0.5 * d_1 * (Querschnitt.b / 2 - y_S_1) ^ 2
                            Querschnitt.Sz_r_n = Querschnitt.Sz_l_n

                        Else

                            '***** Netto-Flächenwerte:

                            Querschnitt.A_n = Querschnitt.A
                            Querschnitt.Iy_n = Querschnitt.Iy
                            Querschnitt.Iz_n = Querschnitt.Iz
                            Querschnitt.minWy_n = Math.Min(Querschnitt.Wy_o, Querschnitt.Wy_u)
                            Querschnitt.minWz_n = Math.Min(Querschnitt.Wz_l, Querschnitt.Wz_r)
                            Querschnitt.Sy_o_n = Querschnitt.Sy_o
                            Querschnitt.Sy_u_n = Querschnitt.Sy_o_n
                            Querschnitt.Sz_l_n = Querschnitt.Sz_l
                            Querschnitt.Sz_r_n = Querschnitt.Sz_r


                        End If


                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Handles any number of cutouts, and only those with FlaecheRechnen True count. A_n starts
    ''' from the stored gross A, but the inertias are rebuilt from b and h as a full rectangle, so
    ''' the section must be rectangular. An empty array yields the gross rectangle values, while a
    ''' Nothing array makes UBound throw.
    ''' </summary>
    Public Shared Sub get_NettoQuerschnittsParameterNEU(ByRef Querschnitt As StatikParameterQuerschnitttswerte, _
                                                        ByVal FehlFlaechen() As StatikFehlflaechenDefinitionQuadrat)
        Dim A_ges, e_ges, I_y_ges, sy_o_ges, sy_u_ges As Single
        Dim z_S_ges As Single 'Schwerpunkt original
        Dim j As Integer 'Zählvariable
        Dim Ix, I_x_ges, sz_r_ges, sz_l_ges As Single
        Dim x_S_ges As Single 'Schwerpunkt original

        '*************************
        'Breite des Querschnitts:
        '*************************

        'Gesamtfläche des Querschnitts:
        A_ges = Querschnitt.A


        'Summe der statischen Momente:
        e_ges = 0
        ' e_ges sums the negative first moments of the cutouts about the gross centre, where the
        ' gross section's own moment is zero. Dividing by the net area gives the axis shift.
        ' Example b=10, h=20 with one cutout 2x4 at zS=6: A_ges=192, e_ges=-48, z_S_ges=-0.25, so
        ' the axis moves away from the cutout.
        For j = 0 To UBound(FehlFlaechen)
            If FehlFlaechen(j).FlaecheRechnen = True Then
                'Gesamtfläche und Summe der statischen Momente um die obere Kante abzüglich der von den Fehlflächen überdeckten Teile:
                A_ges = A_ges - FehlFlaechen(j).b * FehlFlaechen(j).h
                e_ges = e_ges - FehlFlaechen(j).zS * FehlFlaechen(j).b * FehlFlaechen(j).h
            End If

        Next

        'Ortglicher Schwerpunkt der Fläche:
        z_S_ges = e_ges / A_ges

        'Neu Querschnittswerte:
        'Fläche:
        Querschnitt.A_n = A_ges

        'Trägheitsmoment Iy:
        I_y_ges = Querschnitt.b * ((Querschnitt.h / 2 - z_S_ges) ^ 3) / 12 _
                  + Querschnitt.b * ((Querschnitt.h / 2 - z_S_ges) ^ 3) / 4 _
                  + Querschnitt.b * ((Querschnitt.h / 2 + z_S_ges) ^ 3) / 12 _
                  + Querschnitt.b * ((Querschnitt.h / 2 + z_S_ges) ^ 3) / 4

        'Statisches Moment Sz:
        sy_o_ges = Querschnitt.b * (Querschnitt.h / 2 - z_S_ges) ^ 2 / 2
        ' Each side of the shifted axis contributes b*c^3/12 + b*c^3/4 = b*c^3/3 to Iy and b*c^2/2
        ' to S. In the example c is 10.25 and 9.75, giving Iy = 3589.6 + 3089.5 = 6679.2.
        sy_u_ges = Querschnitt.b * (Querschnitt.h / 2 + z_S_ges) ^ 2 / 2

        ' Each cutout removes its own inertia plus area times distance squared to the shifted
        ' axis. Example: 10.67 + 8*6.25^2 = 323.2, so Iy_n = 6356.0. The first moments are then
        ' adjusted by where the cutout lies relative to the axis, in four cases.
        For j = 0 To UBound(FehlFlaechen)
            If FehlFlaechen(j).FlaecheRechnen = True Then
                'Trägheitsmoment Iy:
                I_y_ges = I_y_ges - (FehlFlaechen(j).b * (FehlFlaechen(j).h ^ 3) / 12 + FehlFlaechen(j).b * FehlFlaechen(j).h * ((FehlFlaechen(j).zS - z_S_ges) ^ 2))

                'Statisches Moment Sz_o:
                If (FehlFlaechen(j).zS > z_S_ges) Then
                    ' Centre above the axis with the lower edge below it, so the cutout straddles
                    ' the axis from above.
                    If (FehlFlaechen(j).zS - FehlFlaechen(j).h / 2 < z_S_ges) Then
                        sy_o_ges = sy_o_ges + FehlFlaechen(j).b * FehlFlaechen(j).h * (FehlFlaechen(j).zS - z_S_ges)
                    Else
                        ' Cutout entirely at or above the axis; the example cutout (lower edge 4 >
                        ' -0.25) takes this branch.
                        sy_o_ges = sy_o_ges + FehlFlaechen(j).b * ((FehlFlaechen(j).h / 2 + (FehlFlaechen(j).zS - z_S_ges)) ^ 2) / 2
                        sy_u_ges = sy_u_ges + FehlFlaechen(j).b * ((FehlFlaechen(j).h / 2 - Math.Abs(z_S_ges - FehlFlaechen(j).zS)) ^ 2) / 2

                    End If
                ElseIf (FehlFlaechen(j).zS + FehlFlaechen(j).h / 2 > z_S_ges) Then
                    ' Centre at or below the axis with the upper edge above it, so the cutout
                    ' straddles the axis from below.
                    sy_o_ges = sy_o_ges + FehlFlaechen(j).b * ((FehlFlaechen(j).h / 2 - (z_S_ges - FehlFlaechen(j).zS)) ^ 2) / 2
                    sy_u_ges = sy_u_ges + FehlFlaechen(j).b * ((FehlFlaechen(j).h / 2 + Math.Abs(FehlFlaechen(j).zS - z_S_ges)) ^ 2) / 2
                Else
                    ' Cutout entirely at or below the axis.
                    sy_u_ges = sy_u_ges + FehlFlaechen(j).b * FehlFlaechen(j).h * Math.Abs(FehlFlaechen(j).zS - z_S_ges)
                End If
            End If

        Next

        Querschnitt.zS_ges = z_S_ges

        'Trägheitsmoment:
        Querschnitt.Iy_n = I_y_ges

        'Widerstandsmoment:
        Querschnitt.Wy_n_o = Querschnitt.Iy_n / (Querschnitt.h / 2 - z_S_ges)
        ' If the shifted axis reaches an edge, the distance is zero and the modulus is infinite.
        ' Example: 6356/10.25 = 620.1 upper, 6356/9.75 = 651.9 lower.
        Querschnitt.Wy_n_u = Querschnitt.Iy_n / (Querschnitt.h / 2 + z_S_ges)
        Querschnitt.minWy_n = System.Math.Min(Querschnitt.Wy_n_o, Querschnitt.Wy_n_u)


        'Maximal statischen Momente:
        Querschnitt.Sy_o_n = sy_o_ges
        Querschnitt.Sy_u_n = sy_u_ges

        '*************************
        'Höhe des Querschnitts:
        '*************************

        'Summe der statischen Momente:
        Ix = 0
        ' The rest repeats the same procedure across the width, with b and h swapped and xS in
        ' place of zS. Ix holds a sum of first moments, not an inertia.
        For j = 0 To UBound(FehlFlaechen)
            If FehlFlaechen(j).FlaecheRechnen = True Then

                'Summe der statischen Momente um die obere Kante abzüglich der von den Fehlflächen überdeckten Teile:
                Ix = Ix - FehlFlaechen(j).xS * FehlFlaechen(j).b * FehlFlaechen(j).h

            End If

        Next

        'Ortlicher Schwerpunkt der Fläche:
        x_S_ges = Ix / A_ges


        'Trägheitsmoment Iz:
        I_x_ges = Querschnitt.h * ((Querschnitt.b / 2 - x_S_ges) ^ 3) / 12 _
                  + Querschnitt.h * ((Querschnitt.b / 2 - x_S_ges) ^ 3) / 4 _
                  + Querschnitt.h * ((Querschnitt.b / 2 + x_S_ges) ^ 3) / 12 _
                  + Querschnitt.h * ((Querschnitt.b / 2 + x_S_ges) ^ 3) / 4

        'Statisches Moment Sy:
        sz_r_ges = Querschnitt.h * (Querschnitt.b / 2 - x_S_ges) ^ 2 / 2
        sz_l_ges = Querschnitt.h * (Querschnitt.b / 2 + x_S_ges) ^ 2 / 2

        ' Same four placement cases as above, tested with xS and the cutout width b.
        For j = 0 To UBound(FehlFlaechen)
            If FehlFlaechen(j).FlaecheRechnen = True Then
                'Trägheitsmoment Iz:
                I_x_ges = I_x_ges - (FehlFlaechen(j).h * (FehlFlaechen(j).b ^ 3) / 12 + FehlFlaechen(j).h * FehlFlaechen(j).b * ((FehlFlaechen(j).xS - x_S_ges) ^ 2))
                'Statisches Moment Sy_r:
                If (FehlFlaechen(j).xS > x_S_ges) Then
                    If (FehlFlaechen(j).xS - FehlFlaechen(j).b / 2 < x_S_ges) Then
                        sz_r_ges = sz_r_ges + FehlFlaechen(j).h * FehlFlaechen(j).b * (FehlFlaechen(j).xS - x_S_ges)
                    Else
                        sz_r_ges = sz_r_ges + FehlFlaechen(j).h * ((FehlFlaechen(j).b / 2 + (FehlFlaechen(j).xS - x_S_ges)) ^ 2) / 2
                        sz_l_ges = sz_l_ges + FehlFlaechen(j).h * ((FehlFlaechen(j).b / 2 - Math.Abs(x_S_ges - FehlFlaechen(j).xS)) ^ 2) / 2

                    End If
                ElseIf (FehlFlaechen(j).xS + FehlFlaechen(j).b / 2 > x_S_ges) Then
                    sz_r_ges = sz_r_ges + FehlFlaechen(j).h * ((FehlFlaechen(j).b / 2 - (x_S_ges - FehlFlaechen(j).xS)) ^ 2) / 2
                    sz_l_ges = sz_l_ges + FehlFlaechen(j).h * ((FehlFlaechen(j).b / 2 + Math.Abs(FehlFlaechen(j).xS - x_S_ges)) ^ 2) / 2
                Else
                    sz_l_ges = sz_l_ges + FehlFlaechen(j).h * FehlFlaechen(j).b * Math.Abs(FehlFlaechen(j).xS - x_S_ges)
                End If
            End If


        Next

        Querschnitt.xS_ges = x_S_ges

        'Trägheitsmoment:
        Querschnitt.Iz_n = I_x_ges

        'Widerstandsmoment:
        Querschnitt.Wz_n_r = Querschnitt.Iz_n / (Querschnitt.b / 2 - x_S_ges)
        ' Right side uses b/2 - x and left side b/2 + x, matching the positive-right sign of xS.
        Querschnitt.Wz_n_l = Querschnitt.Iz_n / (Querschnitt.b / 2 + x_S_ges)
        Querschnitt.minWz_n = Math.Min(Querschnitt.Wz_n_l, Querschnitt.Wz_n_r)


        'Maximal statischen Momente:
        Querschnitt.Sz_r_n = sz_r_ges
        Querschnitt.Sz_l_n = sz_l_ges

    End Sub
    ''' <summary>
    ''' Builds one cutout from connector data: a strip of thickness CurVM.d_1 running from the point
    ''' (x_S, z_S) at ALFA_VM_Grad until s_VM short of the nearer upper or right edge of a b0 by h0
    ''' section.
    ''' </summary>
    Public Shared Function get_FehlflaecheAusVerbindungsmittel(ByVal CurVM As PrivateVM_Parameter, _
                                                               ByVal b0 As Single, ByVal h0 As Single, _
                                                               ByVal s_VM As Single, ByVal ALFA_VM_Grad As Single, _
                                                               ByVal z_S As Single, ByVal x_S As Single) As StatikFehlflaechenDefinitionQuadrat
        ' A structure local starts with default fields, so for groups or IDs not matched below
        ' FlaecheRechnen stays False, yet the geometry is still filled in.
        Dim Fehlfläche As StatikFehlflaechenDefinitionQuadrat
        Dim ALFA_VM_Rad As Single
        Dim dy, dz, ALFA_Tr_Hi As Single
        ALFA_VM_Rad = ALFA_VM_Grad / 180 * Math.PI


        Select Case CurVM.VM_Grp

            Case 5 '***** eingelassene Nagelplatte
                Select Case CurVM.VM_ID
                    Case 472
                        Fehlfläche.FlaecheRechnen = False

                    Case 514, 600, 620, 614, 681, 695 'Standard_STN_Blech_o_Kopfplatte_2.0mm
                        ' Same 0.8 threshold on d_1 as get_NettoQuerschnittsParameter.
                        If (CurVM.d_1 > 0.8F) Then
                            Fehlfläche.FlaecheRechnen = True
                        Else
                            Fehlfläche.FlaecheRechnen = False
                        End If


                End Select

        End Select

        ' Distances from the start point to the upper and right edges.
        dz = h0 / 2 - z_S
        dy = b0 / 2 - x_S
        ' Length along the plate direction to the nearer of the upper and right edges, less s_VM.
        ' A term whose cosine or sine is exactly zero is left out of the minimum.
        ' Example: b0=10, h0=20, x_S=z_S=0, 30 degrees and s_VM=1 give min(5/0.866, 10/0.5) - 1 =
        ' 4.77.
        ALFA_Tr_Hi = Math.Min(IIf(Math.Cos(ALFA_VM_Rad) = 0, Double.PositiveInfinity, dy / Math.Cos(ALFA_VM_Rad)), _
                              IIf(Math.Sin(ALFA_VM_Rad) = 0, Double.PositiveInfinity, dz / Math.Sin(ALFA_VM_Rad))) - s_VM
        ' Above 45 degrees the strip length is projected onto z and the thickness is spread across
        ' the horizontal; otherwise the reverse. Existing example with d_1=2: dy=4.77*0.866=4.13,
        ' dz=2/0.866=2.31.
        If ALFA_VM_Grad > 45 Then
            dz = ALFA_Tr_Hi * Math.Sin(ALFA_VM_Rad)
            dy = CurVM.d_1 / Math.Sin(ALFA_VM_Rad)
        Else
            dy = ALFA_Tr_Hi * Math.Cos(ALFA_VM_Rad)
            dz = CurVM.d_1 / Math.Cos(ALFA_VM_Rad)
        End If
        Fehlfläche.b = dy
        Fehlfläche.h = dz
        ' The centre is half the extent from the start point, so the cutout reaches from (x_S,
        ' z_S) toward the upper right; in the example, xS=2.07 and zS=1.15.
        Fehlfläche.zS = z_S + dz / 2
        Fehlfläche.xS = x_S + dy / 2
        Return Fehlfläche

    End Function

End Class
