' Draws a two-view scheme of a screwed connection onto a Graphics surface. The class holds a
' StatikM07_Berechnung reference and copies its FIRM value when that reference is assigned. The
' connection data itself reaches the drawing method as a separate M07 argument. PaintGraphikM07
' first derives layer thicknesses, screw geometry and edge spacings, either from the selected
' screw or from defaults. It then picks one scale that fits both views on the page. The left view
' shows the rotated member with its connector block and screws; the right view shows the layer
' stack with inclined screws. Dimension entries are collected in the shared BemKetten array and
' handed to draw_Bemassung in the final call.
Imports System.Drawing
Imports Ausgabe.AusgabeTabulator
Imports GrafikGrundeinstellungen.GrafikGrundeinstellungenClass
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil1
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil2
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil3
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil4
Imports MyColorEinstellungen
Imports MyColorEinstellungen.ColorEinstellungen
Imports AllgemeineRoutinen.AllgemeineRoutinenClass
Imports StatikStrukturenDefinieren
Imports StatikStrukturenDefinieren.StatikStructurenDefInterface


''' <summary>
''' Holds no drawing state between calls apart from the FIRM copy; every geometric value is
''' recomputed on each PaintGraphikM07 call.
''' </summary>
Public Class StatikM07_Grafik

    ''' <summary>
    ''' Copy of the calculation object's FIRM, taken only at assignment time, so a later change on
    ''' that object is not seen here.
    ''' </summary>
    Dim _FIRM As String
    ''' <summary>
    ''' Backing field for StatikM_BerechnungObj; PaintGraphikM07 reads its data from the M07
    ''' argument, not from this field.
    ''' </summary>
    Dim _StatikM_BerechnungObj As StatikM07_Berechnung

#Region "Subroutinen"

    ''' <summary>
    ''' Assigning the calculation object also refreshes FIRM, so the object should be assigned
    ''' before drawing; the value must not be Nothing because the setter reads its FIRM member.
    ''' </summary>
    Public Property StatikM_BerechnungObj() As StatikM07_Berechnung
        Get
            Return _StatikM_BerechnungObj
        End Get
        Set(ByVal value As StatikM07_Berechnung)
            _StatikM_BerechnungObj = value
            ' This is the only place where _FIRM is written.
            _FIRM = _StatikM_BerechnungObj.FIRM
        End Set
    End Property

    ''' <summary>
    ''' Read by PaintGraphikM07 to choose VertexCenter and passed on to every draw_SchraubenAnsicht
    ''' call.
    ''' </summary>
    Public ReadOnly Property FIRM() As String
        Get
            FIRM = _FIRM
        End Get
    End Property

#End Region


#Region "Computer-Grafik-Routinen"

    ''' <summary>
    ''' Computes the whole layout in model units, converts it with ScaleMin, and draws in a fixed
    ''' order: member, connector block, screws, dimension entries, force arrows, angle marks, then
    ''' the layer view, and finally draw_Bemassung. NameOfCurTBox switches highlight colours and
    ''' forces optional marks to show. SelSr chooses real screw data over defaults.
    ''' </summary>
    Public Sub PaintGraphikM07(ByVal Display As Graphics, ByVal M07 As StatikM07_Berechnung.StatikM07, _
                               ByVal NameOfCurTBox As String, _
                               ByVal SelSr As Boolean, _
                               ByVal PrintSrBem As Boolean, _
                               ByVal SrIndex As Integer, _
                               ByVal GeoFromInput As Boolean)


        '--- Bezeichnungen:   a1  - HIRNSEITIGER ABSTAND Mittelpunkt BeginnNagelung zu Bauteilende
        '                     a1c - HIRNSEITIGER ABSTAND V-Mitelpunkt BeginnVerklammerung zum Bauteilende
        '                     a2  - RAENDERABSTAND Schraube parallel zur Faser
        '                     a2c - RAENDERABSTAND V-Mitelpunkt zum Schnittpunkt Bauteilachsen 
        '                           b.z.w. Bauteilrand

        '----------------Deklarationen------------------------------------------
        Dim d_1 As Single
        Dim l_s As Single        'ideelle Schraubenlaenge

        ' Edge and end spacings; copied from the selected screw when SelSr is set, otherwise
        ' filled below as multiples of the default diameter.
        Dim aVM As StatikStructurenDefInterface.PrivateVM_Abstaende
        '-------------------------------------------------------------------------
        Dim ti As Single, tj As Single
        Dim GESAMTTIEFE As Single

        '--- Bezeichnungen:   ALFAc - Komplementaerwinkel von ALFA_Bauteile_RAD

        '----------------Deklarationen------------------------------------------
        'TeilbereichdiagonaleQuerdruck
        Dim a2Teil As Single     'Teilbereich bei diag. Lasteinleitung
        Dim a2cTeil As Single    'Teilbereich bei diag. Lasteinleitung

        Dim ALFA_Bauteile_RAD As Single, ALFA_RAD As Single, ALFAc As Single  'Verlaufsneigungen in RAD
        Dim ti_SchrLaenge As Single, l_SrEckabstand As Single
        Dim BauteilBem As Single
        Dim ti_KopfBzgTxt_A1 As Single, a1_KopfBzgTxt_A2 As Single
        Dim ti_HolzBzgTxt_a1Teil As Single, ti_HolzBzgTxt_a2cTeil As Single
        Dim ti_HolzBzgTxt_A1 As Single, ti_HolzBzgTxt_A2 As Single
        Dim tj_HolzBzgTxt_a1cTeil As Single
        Dim t_HInnen As Single
        Dim Setztiefe As Single
        Dim minColThickness As Single, secondColThickness As Single, steelThickness As Single
        Dim MinTief As Single
        Dim StartPnt As PointF
        Dim FirstPntPrintSr As PointF
        Dim FirstPntPrintSr1 As PointF
        Dim ScaleMin As Single
        ' Four corners of the left-view member, relative to StartPnt; the right view later reuses
        ' their Y values.
        Dim CurPoints() As PointF
        ' Vertical distance written into the first spacing dimension entry of the left view.
        Dim Ph As Single
        Dim Pph As Single, Scale As Single
        Dim AUSGABESKALIERUNG_WIDTH As Single, AUSGABESKALIERUNG_HEIGHT As Single
        Dim CenterImage As Single, GEndPos As Single, GEndNeg As Single
        ' Passed unchanged to every screw drawing; -1 unless the firm check below matches and a
        ' screw is selected.
        Dim VertexCenter As Integer
        Dim t_Char1 As String, t_Char2 As String
        Dim t1_Text As String, t2_Text As String
        ' True only for the steel-first types SH and SHS; it switches the connector and outer
        ' layers to the steel colour.
        Dim SelForSymbol As Boolean
        ' Corners of the connector block; in the right view the same array describes the outer
        ' layer(s) and keeps the block's Y values.
        Dim ax() As PointF
        ' Entry counts per dimension block: index 0 holds height entries of the left member (0 or
        ' 2), index 1 holds spacing entries (0, 3 or 4), and index 2 holds layer-thickness entries
        ' (shear planes + 1).
        Dim ReihenFolge(2) As Integer
        Dim SrpnD As PointF
        Dim DashPen As System.Drawing.Pen
        Dim currentBem As Integer

        SelForSymbol = False
        VertexCenter = -1

        ' For this one FIRM value the screw index is passed as VertexCenter; the SelSr=False
        ' branch resets it to -1.
        If FIRM = "TORDETRO" Then
            VertexCenter = SrIndex
        End If

        Dim ScherFlaechen As Integer

        'Is min colThickness zero
        If M07.Holz1.t = 0 Then
            ' Missing timber thickness falls back to defaults. For example, a type without "S" and
            ' both thicknesses 0 gives 12 and 16; a given Holz2.t is used for both.
            If InStr(M07.V_Typ, "S") = 0 Then
                If M07.Holz2.t = 0 Then
                    minColThickness = 12
                    secondColThickness = 16
                Else
                    secondColThickness = M07.Holz2.t
                    minColThickness = secondColThickness
                End If
            Else
                minColThickness = 12
            End If
        Else
            ' With Holz1.t set, the second timber thickness copies it when Holz2.t is 0. For types
            ' containing "S", secondColThickness stays 0 and is not used.
            minColThickness = M07.Holz1.t
            If InStr(M07.V_Typ, "S") = 0 Then
                If M07.Holz2.t = 0 Then
                    secondColThickness = minColThickness
                Else
                    secondColThickness = M07.Holz2.t
                End If
            End If
        End If

        ' Steel thickness defaults to a tenth of the timber thickness; for example, SH with
        ' Holz1.t=0 and Stahl.t=0 gives 12 and 1.2.
        If InStr(M07.V_Typ, "S") > 0 Then
            If M07.Stahl.t = 0 Then
                steelThickness = minColThickness / 10
            Else
                steelThickness = M07.Stahl.t
            End If
        End If

        'ALFA
        ALFA_Bauteile_RAD = M07.ALFA_Bauteile_RAD
        ' Complement of the member angle; for a member angle of 0 it is exactly CSng(PI/2), which
        ' the tangent guards below compare against.
        ALFAc = Math.PI / 2 - ALFA_Bauteile_RAD
        ' Screw angles outside 15°..<90° are drawn at 45° so the sine divisions and the
        ' projections stay finite.
        If M07.Sr.ALFA_VM_GRAD >= 15 And M07.Sr.ALFA_VM_GRAD < 90 Then
            ALFA_RAD = M07.Sr.ALFA_VM_RAD
        Else
            ALFA_RAD = Math.PI / 4
        End If

        ' Equals 1 for two-letter types and 2 for three-letter types when the multiplier is 1; for
        ' example, "HHH" gives (3-1)*1 = 2.
        ScherFlaechen = (Len(M07.V_Typ) - 1) * M07.ScherflaechenMultiplikator

        ' One thickness entry per layer.
        ReihenFolge(2) = ScherFlaechen + 1

        ' ti is the outer layer, which is repeated on both sides when there are two shear planes,
        ' and tj is the middle or second layer. Steel-first types put the steel in ti.
        If Left(M07.V_Typ, 1) = "H" Then
            ti = minColThickness
            If Mid(M07.V_Typ, 2, 1) = "H" Then
                tj = secondColThickness
            Else
                tj = steelThickness
            End If
        Else
            ti = steelThickness
            tj = minColThickness
        End If
        ' Total stack depth; for example, HHH with ti=40 and tj=60 gives 2*40+60 = 140.
        GESAMTTIEFE = ScherFlaechen * ti + tj
        Setztiefe = M07.Sr.Setztiefe

        ' With a selected screw, its stored lengths and spacings are used directly, and the left
        ' view gets the full set of dimension entries.
        If SelSr Then

            d_1 = M07.Sr.MainParas.d_1
            l_s = M07.Sr.MainParas.l_s

            aVM = M07.Sr.aVM

            ' The shank length falls back to the tip length when no shank part is given.
            ti_SchrLaenge = IIf(M07.Sr.VMSchaft.s > 0, M07.Sr.VMSchaft.s, M07.Sr.VMSpitze.s)
            BauteilBem = M07.Sr.VMKopf.s
            l_SrEckabstand = M07.Sr.VMSpitze.s

            ' Sets the horizontal offset of the screw-head reference; parallel screws use 0, so
            ' they are centred.
            If M07.ScherflaechenMultiplikator = 1 And Len(M07.V_Typ) = 3 Then
                ti_KopfBzgTxt_A1 = M07.Sr.VMSchaft.s / 2 + M07.Sr.VMSpitze.s
            ElseIf M07.SrParallel Then
                ti_KopfBzgTxt_A1 = 0
            Else
                ti_KopfBzgTxt_A1 = BauteilBem + ti_SchrLaenge / 2
            End If

            ' The two height entries along the member edge are added only for an inclined member.
            If ALFA_Bauteile_RAD > 0 Then
                ReihenFolge(0) = 2
            Else
                ReihenFolge(0) = 0
            End If

            ' Non-parallel screws get a fourth spacing entry for a2 between the two a2c entries.
            If M07.SrParallel Then
                ReihenFolge(1) = 3
            Else
                ReihenFolge(1) = 4
            End If

        Else
            ' Without a selected screw, a default diameter of 0.6 is used, lengths are derived
            ' from the layer depths, and no spacing or height entries are created.
            d_1 = 0.6
            VertexCenter = -1

            'Abstände Länge
            BauteilBem = ti / System.Math.Sin(ALFA_RAD)

            If M07.ScherflaechenMultiplikator = 1 And Not M07.SrParallel And Len(M07.V_Typ) = 3 Then
                l_s = GESAMTTIEFE / System.Math.Sin(ALFA_RAD) - 2 * Setztiefe
                ti_SchrLaenge = l_s - 2 * BauteilBem
                l_SrEckabstand = l_s - BauteilBem - ti_SchrLaenge
            Else
                If M07.ScherflaechenMultiplikator = 1 Then
                    ' Example: HH with ti=12, tj=16, 45° and Setztiefe 0 gives l_s = 28/0.7071 ≈
                    ' 39.6, BauteilBem = 12/0.7071 ≈ 16.97 and ti_SchrLaenge ≈ 22.63.
                    l_s = (ti + tj) / System.Math.Sin(ALFA_RAD) - 2 * Setztiefe
                Else
                    l_s = (ti + tj / 2) / System.Math.Sin(ALFA_RAD) - Setztiefe
                End If
                ti_SchrLaenge = l_s - BauteilBem
                l_SrEckabstand = ti_SchrLaenge
            End If

            'Abstände Höhe
            aVM.a1 = 5 * d_1
            ' With d_1=0.6 these are 3.0 for a1, a1c and a2 and 2.4 for a2c.
            aVM.a1c = 5 * d_1
            aVM.a2 = 5 * d_1
            aVM.a2c = 4 * d_1

            'Abstände Tiefe
            If M07.ScherflaechenMultiplikator = 1 And Len(M07.V_Typ) = 3 Then
                ' Only a2 gets a separate value in this branch; the SelSr branch leaves
                ' a1_KopfBzgTxt_A2 at 0.
                ti_KopfBzgTxt_A1 = (l_SrEckabstand + ti_SchrLaenge) / 2
                a1_KopfBzgTxt_A2 = l_SrEckabstand / 2
            ElseIf M07.SrParallel Then
                ti_KopfBzgTxt_A1 = 0
                a1_KopfBzgTxt_A2 = 0
            Else
                ti_KopfBzgTxt_A1 = (BauteilBem + ti_SchrLaenge) / 2
                a1_KopfBzgTxt_A2 = BauteilBem / 2
            End If

            ' No selected screw means no height or spacing entries; only the layer entries remain.
            ReihenFolge(0) = 0
            ReihenFolge(1) = 0

        End If

        ' ReDim without Preserve clears earlier entries; the upper bound is the sum of the three
        ' counts, so every index used below lies inside the array.
        ReDim BemKetten(ReihenFolge(0) + ReihenFolge(1) + ReihenFolge(2))

        ' Chooses the dimension texts, the matching field names and the inner screw height per
        ' type. Any other V_Typ leaves the texts empty and t_HInnen at 0.
        Select Case M07.V_Typ
            Case "HH"
                t1_Text = "txt_t1"
                t_Char1 = M07.Holz1.t.ToString("0.0")
                t2_Text = "txt_t2"
                t_Char2 = M07.Holz2.t.ToString("0.0")

                ' Two-layer types put the screw point one penetration length deep; three-layer
                ' types go on by half the shank length into the middle layer.
                t_HInnen = BauteilBem * System.Math.Cos(ALFA_RAD)

            Case "HHH"
                t1_Text = "txt_t2"
                t_Char1 = M07.Holz1.t.ToString("0.0")
                t2_Text = "txt_t1"
                t_Char2 = M07.Holz2.t.ToString("0.0")

                t_HInnen = (0.5 * ti_SchrLaenge + BauteilBem) * System.Math.Cos(ALFA_RAD)

            Case "SH"
                t1_Text = "txt_tSt"
                t_Char1 = M07.Stahl.t.ToString("0.0")
                t2_Text = "txt_t2"
                t_Char2 = M07.Holz1.t.ToString("0.0")

                t_HInnen = BauteilBem * System.Math.Cos(ALFA_RAD)
                SelForSymbol = True
            Case "SHS"
                t1_Text = "txt_tSt"
                t_Char1 = M07.Stahl.t.ToString("0.0")
                t2_Text = "txt_t2"
                t_Char2 = M07.Holz1.t.ToString("0.0")

                t_HInnen = (0.5 * ti_SchrLaenge + BauteilBem) * System.Math.Cos(ALFA_RAD)
                SelForSymbol = True
            Case "HSH"
                t1_Text = "txt_t2"
                t_Char1 = M07.Holz1.t.ToString("0.0")
                t2_Text = "txt_tSt"
                t_Char2 = M07.Stahl.t.ToString("0.0")

                t_HInnen = (0.5 * ti_SchrLaenge + BauteilBem) * System.Math.Cos(ALFA_RAD)

        End Select

        'Berechnen der Bauteilhöhe 
        ti_HolzBzgTxt_a2cTeil = Max(2 * aVM.a2c, _
                                    IIf(Len(M07.V_Typ) = 3, 1, 2) * ti_SchrLaenge * System.Math.Cos(ALFA_RAD) * System.Math.Cos(ALFAc))

        ' The split of the member width into the two height entries. At 0° with the defaults this
        ' is 3/(4.8+3) ≈ 0.385 and 2.4/7.8 ≈ 0.308; an inclined member splits it into two halves.
        If ALFA_Bauteile_RAD = 0 Then
            a2Teil = aVM.a2 / (2 * aVM.a2c + aVM.a2)
            a2cTeil = aVM.a2c / (2 * aVM.a2c + aVM.a2)
        Else
            a2Teil = 0
            a2cTeil = aVM.a2c / (2 * aVM.a2c)
        End If

        ' Width of the connector block: two a2c spacings, plus a2 when two screws sit side by
        ' side.
        If M07.SrParallel Then
            ti_HolzBzgTxt_a1Teil = 2 * aVM.a2c
        Else
            ti_HolzBzgTxt_a1Teil = 2 * aVM.a2c + aVM.a2
        End If

        ' The member is never narrower than the connector block.
        If ti_HolzBzgTxt_a2cTeil < ti_HolzBzgTxt_a1Teil Then ti_HolzBzgTxt_a2cTeil = ti_HolzBzgTxt_a1Teil


        'Berechnung der Bauteilhöhe über dem Lastaufbringungspunkt
        ti_HolzBzgTxt_A2 = 2.5 * ti_HolzBzgTxt_a1Teil


        'Berechnen der Bauteilhöhe unter dem Lastaufbringungspunkt
        ti_HolzBzgTxt_A1 = Max(2 * aVM.a1c + 0.5 * l_s * System.Math.Cos(ALFA_RAD), _
                               t_HInnen, _
                               ti_HolzBzgTxt_A2 * System.Math.Sin(ALFAc) + 0.5 * ti_HolzBzgTxt_a2cTeil * System.Math.Cos(ALFAc))


        'Berechnen der Bauteiltiefe 
        If M07.SrParallel Then
            ' Depth below the load point, taken as the larger of the screw-head reach and the
            ' rotated member corner.
            tj_HolzBzgTxt_a1cTeil = System.Math.Max(System.Math.Max(aVM.a1c, a1_KopfBzgTxt_A2 * System.Math.Cos(ALFA_RAD)) + _
                                        ti_KopfBzgTxt_A1 * System.Math.Cos(ALFA_RAD), _
                               ti_HolzBzgTxt_A2 * System.Math.Sin(ALFAc) + 0.5 * ti_HolzBzgTxt_a2cTeil * System.Math.Cos(ALFAc))
        Else
            ' The tangent term is skipped at a member angle of 0, where ALFAc equals PI/2 and the
            ' tangent has no finite value.
            tj_HolzBzgTxt_a1cTeil = System.Math.Max(0.5 * aVM.a2 * IIf(ALFAc = CSng(Math.PI / 2), 0, System.Math.Tan(ALFAc)) + System.Math.Max(aVM.a1c, a1_KopfBzgTxt_A2 * System.Math.Cos(ALFA_RAD)) + _
                                        ti_KopfBzgTxt_A1 * System.Math.Cos(ALFA_RAD), _
                               ti_HolzBzgTxt_A2 * System.Math.Sin(ALFAc) + 0.5 * ti_HolzBzgTxt_a2cTeil * System.Math.Cos(ALFAc))
        End If

        ' Adds half the projected screw length so the screw fits inside the drawn depth.
        tj_HolzBzgTxt_a1cTeil = System.Math.Max(tj_HolzBzgTxt_a1cTeil, aVM.a1c) + 0.5 * l_s * System.Math.Cos(ALFA_RAD)


        'Wenn notwendig Bauteilhöhe auf vorgesehene Höhe korrigieren
        If tj_HolzBzgTxt_a1cTeil < tj Then tj_HolzBzgTxt_a1cTeil = tj

        'Bauteiltiefe projizieren auf horizontale Achse
        ti_HolzBzgTxt_A2 = ti_HolzBzgTxt_A2 * System.Math.Cos(ALFAc) + 0.5 * ti_HolzBzgTxt_a2cTeil * System.Math.Sin(ALFAc)


        ' Length of the rotated member rectangle, large enough for both the horizontal extent and
        ' the vertical extent.
        MinTief = System.Math.Max(2 * ti_HolzBzgTxt_A2, ti_HolzBzgTxt_A1 + tj_HolzBzgTxt_a1cTeil)

        ' Usable page area after subtracting a fixed margin of 124 PicScale units in each
        ' direction.
        AUSGABESKALIERUNG_WIDTH = PageProperties.BruttoWidth - PicScale * 124
        AUSGABESKALIERUNG_HEIGHT = PageProperties.BruttoHeight - PicScale * 124
        ' Horizontal and vertical scales are taken as the smaller one so the drawing keeps its
        ' proportions; for example, 1000/200 = 5 and 800/200 = 4 give 4 for both.
        Scale = AUSGABESKALIERUNG_WIDTH / (2 * ti_HolzBzgTxt_A2 + GESAMTTIEFE)
        Pph = AUSGABESKALIERUNG_HEIGHT / (tj_HolzBzgTxt_a1cTeil + ti_HolzBzgTxt_A1)
        ScaleMin = System.Math.Min(Scale, Pph)
        Scale = ScaleMin
        Pph = ScaleMin

        ' Right edge of the left view: the left margin plus the left view's share of the usable
        ' width. The right view starts after this.
        GEndPos = PicScale * 54 + 2 * ti_HolzBzgTxt_A2 / (2 * ti_HolzBzgTxt_A2 + GESAMTTIEFE) * AUSGABESKALIERUNG_WIDTH

        StartPnt.X = GEndPos - (PicScale * 16 + ti_HolzBzgTxt_A2 * Scale)
        ' Measured up from the page bottom, so the depth below the load point fits above the lower
        ' margin.
        StartPnt.Y = PageProperties.BruttoHeight - (PicScale * 48 + tj_HolzBzgTxt_a1cTeil * Pph)
        ' Corners 0 and 1 lie on the upper edge and 2 and 3 on the lower edge of a MinTief by
        ' member-width rectangle rotated by ALFAc. The Y values are negated because screen Y grows
        ' downward.
        ReDim CurPoints(3)
        'Homogene Bauteile

        CurPoints(0).X = 0.5 * (MinTief * System.Math.Cos(ALFAc) - ti_HolzBzgTxt_a2cTeil * System.Math.Sin(ALFAc)) * Scale
        CurPoints(0).Y = -0.5 * (MinTief * System.Math.Sin(ALFAc) + ti_HolzBzgTxt_a2cTeil * System.Math.Cos(ALFAc)) * Pph
        CurPoints(1).X = 0.5 * (MinTief * System.Math.Cos(ALFAc) + ti_HolzBzgTxt_a2cTeil * System.Math.Sin(ALFAc)) * Scale
        CurPoints(1).Y = -0.5 * (MinTief * System.Math.Sin(ALFAc) - ti_HolzBzgTxt_a2cTeil * System.Math.Cos(ALFAc)) * Pph
        CurPoints(2).X = -0.5 * (MinTief * System.Math.Cos(ALFAc) - ti_HolzBzgTxt_a2cTeil * System.Math.Sin(ALFAc)) * Scale
        CurPoints(2).Y = 0.5 * (MinTief * System.Math.Sin(ALFAc) + ti_HolzBzgTxt_a2cTeil * System.Math.Cos(ALFAc)) * Pph
        CurPoints(3).X = -0.5 * (MinTief * System.Math.Cos(ALFAc) + ti_HolzBzgTxt_a2cTeil * System.Math.Sin(ALFAc)) * Scale
        CurPoints(3).Y = 0.5 * (MinTief * System.Math.Sin(ALFAc) - ti_HolzBzgTxt_a2cTeil * System.Math.Cos(ALFAc)) * Pph
        ' Fills the rotated member first so the connector block and screws drawn later lie on top
        ' of it.
        draw_Balkenabschnitt(Display, StartPnt, 0, CurPoints, "S2S2", ColorEinstellungen.MyColorTimberSH, ColorEinstellungen.MyColorBlack, False, 0)

        ' Height entries along the upper member edge, interpolated between corner 0 and corner 1
        ' with the a2cTeil fraction.
        If ReihenFolge(0) > 0 Then

            currentBem = 0

            With BemKetten(currentBem)
                .NameOfTextBox = ""
                .BasePnt1.X = StartPnt.X + CurPoints(0).X
                .BasePnt1.Y = StartPnt.Y + CurPoints(0).Y
                .BasePnt2.X = .BasePnt1.X + a2cTeil * (CurPoints(1).X - CurPoints(0).X)
                .BasePnt2.Y = .BasePnt1.Y + a2cTeil * (CurPoints(1).Y - CurPoints(0).Y)
                .BemText = (a2cTeil * ti_HolzBzgTxt_a2cTeil).ToString("0.0")
                ' Converts ALFAc to degrees and turns it by -90 so the text runs along the rotated
                ' edge.
                .Angle = ALFAc / Math.PI * 180 - 90
                .Distance = -PicScale * 24
                .AltPos = "L"c
            End With

            ' With ReihenFolge(0) equal to 2, this middle a2 entry is skipped and the second entry
            ' starts where the first ends.
            If ReihenFolge(0) = 3 Then
                currentBem = 1

                With BemKetten(currentBem)
                    .NameOfTextBox = ""
                    .BasePnt1 = BemKetten(0).BasePnt2
                    .BasePnt2.X = .BasePnt1.X + a2Teil * (CurPoints(1).X - CurPoints(0).X)
                    .BasePnt2.Y = .BasePnt1.Y + a2Teil * (CurPoints(1).Y - CurPoints(0).Y)
                    .BemText = (a2Teil * ti_HolzBzgTxt_a2cTeil).ToString("0.0")
                    .Angle = ALFAc / Math.PI * 180 - 90
                    .Distance = -PicScale * 24
                    .AltPos = "C"c
                End With
            End If

            ' The last height entry closes the chain at corner 1, so the entries together span the
            ' full member width.
            currentBem = ReihenFolge(0) - 1
            With BemKetten(currentBem)
                .NameOfTextBox = ""
                .BasePnt1 = BemKetten(ReihenFolge(0) - 2).BasePnt2
                .BasePnt2.X = StartPnt.X + CurPoints(1).X
                .BasePnt2.Y = StartPnt.Y + CurPoints(1).Y
                .BemText = (a2cTeil * ti_HolzBzgTxt_a2cTeil).ToString("0.0")
                .Angle = ALFAc / Math.PI * 180 - 90
                .Distance = -PicScale * 24
                .AltPos = "R"c
            End With

        End If

        'Verbindungsmittel

        ReDim ax(3)
        ' The block is centred on StartPnt, and its top edge lies at the height below the load
        ' point.
        ax(0).X = 0.5 * ti_HolzBzgTxt_a1Teil * Scale
        ax(0).Y = -ti_HolzBzgTxt_A1 * Pph
        ax(1).X = ax(0).X
        If M07.SrParallel Then
            ' The block's bottom edge follows the screw-head reach; the same expression, converted
            ' to model units, forms the dimension text Ph.
            ax(1).Y = (System.Math.Max(aVM.a1c, a1_KopfBzgTxt_A2 * System.Math.Cos(ALFA_RAD)) - ti_KopfBzgTxt_A1 * System.Math.Cos(ALFA_RAD)) * Pph
            Ph = t_HInnen + (System.Math.Max(aVM.a1c, a1_KopfBzgTxt_A2 * System.Math.Cos(ALFA_RAD)) - ti_KopfBzgTxt_A1 * System.Math.Cos(ALFA_RAD)) + Setztiefe * System.Math.Cos(ALFA_RAD)
        Else
            ' Matches the non-parallel depth formula used for tj_HolzBzgTxt_a1cTeil, so the
            ' block's lower edge and the page depth agree.
            ax(1).Y = _
                (0.5 * aVM.a2 * IIf(ALFAc = CSng(Math.PI / 2), 0, System.Math.Tan(ALFAc)) + System.Math.Max(aVM.a1c, a1_KopfBzgTxt_A2 * System.Math.Cos(ALFA_RAD)) + ti_KopfBzgTxt_A1 * System.Math.Cos(ALFA_RAD)) * Pph
            Ph = t_HInnen + (0.5 * aVM.a2 * IIf(ALFAc = CSng(Math.PI / 2), 0, System.Math.Tan(ALFAc)) + _
                System.Math.Max(aVM.a1c, a1_KopfBzgTxt_A2 * System.Math.Cos(ALFA_RAD)) + _
                ti_KopfBzgTxt_A1 * System.Math.Cos(ALFA_RAD)) + Setztiefe * System.Math.Cos(ALFA_RAD)
        End If
        ' Mirrors corners 0 and 1 by the block width to close the rectangle.
        ax(2).X = ax(0).X - ti_HolzBzgTxt_a1Teil * Scale
        ax(2).Y = ax(1).Y
        ax(3).X = ax(2).X
        ax(3).Y = ax(0).Y

        ' The block takes the steel colour only for SH and SHS.
        If SelForSymbol Then
            Call draw_Balkenabschnitt(Display, StartPnt, 0, ax, "222S", ColorEinstellungen.MyColorSteel, ColorEinstellungen.MyColorBlack, False, 0)
        Else
            Call draw_Balkenabschnitt(Display, StartPnt, 0, ax, "222S", ColorEinstellungen.MyColorTimberSH, ColorEinstellungen.MyColorBlack, False, 0)
        End If

        ' A new pen is created for the centre line and disposed right after use.
        DashPen = New System.Drawing.Pen(Color.Black)
        With DashPen
            .DashStyle = Drawing2D.DashStyle.Dash
            .Width = 1
        End With

        ' The sloped centre line across the block is drawn only for an inclined member.
        If ALFAc <> CSng(Math.PI / 2) Then
            ' Half the block width times the slope gives the vertical offset of each line end from
            ' StartPnt.
            CenterImage = 0.5 * ti_HolzBzgTxt_a1Teil * System.Math.Tan(ALFAc) * Pph
            Display.DrawLine(DashPen, _
                             StartPnt.X + ax(2).X, _
                             StartPnt.Y + CenterImage, _
                             StartPnt.X + ax(0).X, _
                             StartPnt.Y - CenterImage)
        End If

        DashPen.Dispose()

        ' Parallel screws give one centred screw; otherwise two screws sit a2/2 to either side of
        ' the centre.
        If M07.SrParallel Then
            SrpnD.X = StartPnt.X
            SrpnD.Y = StartPnt.Y - t_HInnen * ScaleMin
            draw_SchraubenAnsicht(Display, SrpnD, 90, l_s * System.Math.Cos(ALFA_RAD) * ScaleMin, d_1 * ScaleMin, FIRM, 1, VertexCenter, 1)

            ' End point of the vertical spacing entry: the screw head moved by the projected set
            ' depth.
            GEndNeg = SrpnD.Y - Setztiefe * System.Math.Cos(ALFA_RAD) * Pph

            ' a2Teil is reused from here on as the offset that the a2c entries leave for the a2
            ' gap: 0 for parallel screws, a2/2 otherwise.
            a2Teil = 0

        Else
            ' Raised by half a2c along the member slope so the screw follows the inclined edge.
            SrpnD.X = StartPnt.X + 0.5 * aVM.a2 * Scale

            SrpnD.Y = _
                StartPnt.Y - _
            (t_HInnen + 0.5 * aVM.a2c * IIf(ALFAc = CSng(Math.PI / 2), 0, System.Math.Tan(ALFAc))) * Pph

            draw_SchraubenAnsicht(Display, SrpnD, 90, l_s * System.Math.Cos(ALFA_RAD) * ScaleMin, d_1 * ScaleMin, FIRM, 1, VertexCenter, 1)

            GEndNeg = SrpnD.Y - Setztiefe * System.Math.Cos(ALFA_RAD) * Pph
            a2Teil = 0.5 * aVM.a2
            ' Two-layer types put the second screw in the lower corner pointing down; three-layer
            ' types keep it pointing up, mirrored in height.
            If Len(M07.V_Typ) = 2 Then
                'Schraube in der unteren Ecke
                SrpnD.X = _
                    StartPnt.X - _
                        0.5 * aVM.a2 * Scale

                SrpnD.Y = _
                    StartPnt.Y + (t_HInnen + 0.5 * aVM.a2c * IIf(ALFAc = CSng(Math.PI / 2), 0, System.Math.Tan(ALFAc))) * Pph
                draw_SchraubenAnsicht(Display, SrpnD, -90, l_s * System.Math.Cos(ALFA_RAD) * ScaleMin, d_1 * ScaleMin, FIRM, 1, VertexCenter, 1)
            Else
                SrpnD.X = _
                    StartPnt.X - _
                        0.5 * aVM.a2 * Scale

                SrpnD.Y = _
                    StartPnt.Y - (t_HInnen - 0.5 * aVM.a2c * IIf(ALFAc = CSng(Math.PI / 2), 0, System.Math.Tan(ALFAc))) * Pph
                draw_SchraubenAnsicht(Display, SrpnD, 90, l_s * System.Math.Cos(ALFA_RAD) * ScaleMin, d_1 * ScaleMin, FIRM, 1, VertexCenter, 1)
            End If
        End If

        ' Spacing entries start at index ReihenFolge(0), right after the height entries.
        If ReihenFolge(1) > 0 Then
            currentBem = 0
            ' ReihenFolge(0) is read here as an index, so this is the first spacing slot.
            With BemKetten(ReihenFolge(currentBem))
                .NameOfTextBox = ""
                .BasePnt1.X = StartPnt.X + CurPoints(3).X
                .BasePnt1.Y = StartPnt.Y + ax(2).Y
                .BasePnt2.X = .BasePnt1.X
                .BasePnt2.Y = GEndNeg
                .BemText = Ph.ToString("0.0")
                .Angle = 90
                .Distance = -PicScale * 24
                .AltPos = "R"c
            End With

            currentBem = ReihenFolge(0) + 1

            With BemKetten(currentBem)
                .NameOfTextBox = ""
                .BasePnt1.X = StartPnt.X + ax(2).X
                .BasePnt1.Y = StartPnt.Y + System.Math.Max(ax(2).Y, CurPoints(2).Y)
                ' Each a2c entry runs from a block edge to half the block width minus a2Teil. With
                ' the defaults, 7.8/2 - 1.5 = 2.4, which equals a2c.
                .BasePnt2.X = .BasePnt1.X + (ax(1).X - ax(2).X) / 2 - a2Teil * Scale
                .BasePnt2.Y = .BasePnt1.Y
                .BemText = aVM.a2c.ToString("0.0")
                .Angle = 0
                .Distance = PicScale * 24
                .AltPos = "L"c
            End With

            currentBem = ReihenFolge(0) + 2

            With BemKetten(currentBem)
                .NameOfTextBox = ""
                .BasePnt2.X = StartPnt.X + ax(1).X
                .BasePnt2.Y = BemKetten(ReihenFolge(0) + 1).BasePnt1.Y
                .BasePnt1.X = .BasePnt2.X - (ax(1).X - ax(2).X) / 2 + a2Teil * Scale
                .BasePnt1.Y = .BasePnt2.Y
                .BemText = aVM.a2c.ToString("0.0")
                .Angle = 0
                .Distance = PicScale * 24
                .AltPos = "R"c
            End With


            ' The a2 entry reuses the inner ends of both a2c entries, so it depends on their being
            ' set first.
            If ReihenFolge(1) = 4 Then
                currentBem = ReihenFolge(0) + 3

                With BemKetten(currentBem)
                    .NameOfTextBox = ""
                    .BasePnt1 = BemKetten(ReihenFolge(0) + 1).BasePnt2
                    .BasePnt2 = BemKetten(ReihenFolge(0) + 2).BasePnt1
                    .BemText = aVM.a2.ToString("0.0")
                    .Angle = 0
                    .Distance = PicScale * 24
                    .AltPos = "C"c
                End With

            End If

        End If


        ' The member angle is shown when it is nonzero or when its input field is active, and it
        ' is highlighted in the latter case.
        If M07.ALFA_Bauteile_RAD <> 0 Or NameOfCurTBox = "txt_ALFA1" Then

            ' The arc radius is limited by the member size so the mark stays inside the drawing.
            WinkelBemassung(Display, _
                            StartPnt, _
                            90 - (M07.ALFA_Bauteile_RAD / Math.PI * 180), _
                            (M07.ALFA_Bauteile_RAD / Math.PI * 180), _
                            System.Math.Min(ti_HolzBzgTxt_A1, MinTief / 2) * ScaleMin, _
                            (M07.ALFA_Bauteile_RAD / Math.PI * 180).ToString(0) & "°", _
                            IIf(NameOfCurTBox = "txt_ALFA1", ColorEinstellungen.MyColorHighlight, ColorEinstellungen.MyColorBlack))
        End If

        ' The force arrow starts at the top centre of the connector block.
        FirstPntPrintSr.X = StartPnt.X + (ax(0).X + ax(3).X) / 2
        FirstPntPrintSr.Y = StartPnt.Y + ax(0).Y

        ' The arrow is drawn for a nonzero force or when the force field is active.
        If M07.N_d <> 0 Or NameOfCurTBox = "txt_N_d" Then
            draw_SingleForce(Display, _
                             FirstPntPrintSr, _
                             PicScale * 38, 90, _
                            IIf(NameOfCurTBox = "txt_N_d", ColorEinstellungen.MyColorHighlight, ColorEinstellungen.MyColorBlack), "")
        End If

        '################# Verbundbauteil ###################################################
        StartPnt.X = _
            GEndPos + (PicScale * 32 + (ti + 0.5 * tj) * Scale)

        ' Only X is recomputed: the left outer layer spans ti to the left of the centred middle
        ' layer. Its Y values come from the connector block, so they must still hold the left-view
        ' values.
        ax(0).X = -0.5 * tj * Scale
        ax(1).X = ax(0).X
        ax(1).Y = ax(2).Y
        ax(2).X = ax(0).X - ti * Scale
        ax(2).Y = ax(1).Y
        ax(3).X = ax(2).X
        ax(3).Y = ax(0).Y

        ' Outer layers use the same steel-or-timber choice as the connector block.
        If SelForSymbol Then
            draw_Balkenabschnitt(Display, StartPnt, 0, ax, "222S", ColorEinstellungen.MyColorSteel, ColorEinstellungen.MyColorBlack, False, 0)
        Else
            draw_Balkenabschnitt(Display, StartPnt, 0, ax, "222S", ColorEinstellungen.MyColorTimberHH, ColorEinstellungen.MyColorBlack, False, 0)
        End If

        ' The middle layer is tj wide and centred on StartPnt; its height comes from corners 0 and
        ' 2 of the rotated member.
        CurPoints(0).X = 0.5 * tj * Scale
        CurPoints(1).X = CurPoints(0).X
        CurPoints(1).Y = CurPoints(2).Y
        CurPoints(2).X = -0.5 * tj * Scale
        CurPoints(2).Y = CurPoints(1).Y
        CurPoints(3).X = CurPoints(2).X
        CurPoints(3).Y = CurPoints(0).Y


        ' The middle layer is filled after the outer layer so its edge overlaps the shared
        ' boundary.
        draw_Balkenabschnitt(Display, StartPnt, 0, CurPoints, "2222", ColorEinstellungen.MyColorTimberSH, ColorEinstellungen.MyColorBlack, False, 0)

        ' Layer entries start after the height and spacing entries and carry input field names, so
        ' they can be matched against NameOfCurTBox.
        currentBem = ReihenFolge(0) + ReihenFolge(1)
        With BemKetten(currentBem)
            .NameOfTextBox = t1_Text
            .BasePnt1.X = StartPnt.X + ax(2).X
            .BasePnt1.Y = StartPnt.Y + System.Math.Max(ax(2).Y, CurPoints(2).Y)
            .BasePnt2.X = StartPnt.X + ax(1).X
            .BasePnt2.Y = .BasePnt1.Y
            .BemText = t_Char1
            .Angle = 0
            .Distance = PicScale * 24
            .AltPos = "L"c
        End With

        currentBem = ReihenFolge(0) + ReihenFolge(1) + 1
        With BemKetten(currentBem)
            .NameOfTextBox = t2_Text
            ' Chained to the first layer entry so the thicknesses follow each other without gaps.
            .BasePnt1 = BemKetten(ReihenFolge(0) + ReihenFolge(1)).BasePnt2
            .BasePnt2.X = StartPnt.X + CurPoints(1).X
            .BasePnt2.Y = .BasePnt1.Y
            .BemText = t_Char2
            .Angle = 0
            .Distance = PicScale * 24
            .AltPos = "C"c
        End With

        '-------------- SchraubenKraft im VBT ----------------------
        FirstPntPrintSr.X = StartPnt.X + (ax(0).X + ax(3).X) / 2
        FirstPntPrintSr.Y = StartPnt.Y + ax(0).Y
        ' One force arrow is drawn per outer layer, each at its top centre.
        If M07.N_d <> 0 Or NameOfCurTBox = "txt_N_d" Then
            draw_SingleForce(Display, _
                             FirstPntPrintSr, _
                             PicScale * 38, 90, _
                             IIf(NameOfCurTBox = "txt_N_d", ColorEinstellungen.MyColorHighlight, ColorEinstellungen.MyColorBlack), "")
        End If

        'zweiteHolsteil eines Hlz-Hlz-Hlz
        If ScherFlaechen = 2 Then
            ' The right outer layer mirrors the left one across the middle layer.
            ax(0).X = 0.5 * tj * Scale
            ax(1).X = ax(0).X
            ax(2).X = ax(0).X + ti * Scale
            ax(3).X = ax(2).X

            If SelForSymbol Then
                draw_Balkenabschnitt(Display, StartPnt, 0, ax, "222S", ColorEinstellungen.MyColorSteel, ColorEinstellungen.MyColorBlack, False, 0)
            Else
                draw_Balkenabschnitt(Display, StartPnt, 0, ax, "222S", ColorEinstellungen.MyColorTimberHH, ColorEinstellungen.MyColorBlack, False, 0)
            End If

            ' The third layer entry continues the chain to the right outer edge.
            currentBem = ReihenFolge(0) + ReihenFolge(1) + 2
            With BemKetten(currentBem)
                .NameOfTextBox = t1_Text
                .BasePnt1 = BemKetten(ReihenFolge(0) + ReihenFolge(1) + 1).BasePnt2
                .BasePnt2.X = StartPnt.X + ax(2).X
                .BasePnt2.Y = .BasePnt1.Y
                .BemText = t_Char1
                .Angle = 0
                .Distance = PicScale * 24
                .AltPos = "R"c
            End With
            FirstPntPrintSr.X = StartPnt.X + (ax(0).X + ax(3).X) / 2
            FirstPntPrintSr.Y = StartPnt.Y + ax(0).Y
            If M07.N_d <> 0 Or NameOfCurTBox = "txt_N_d" Then

                draw_SingleForce(Display, _
                                 FirstPntPrintSr, _
                                 PicScale * 38, 90, _
                                IIf(NameOfCurTBox = "txt_N_d", ColorEinstellungen.MyColorHighlight, ColorEinstellungen.MyColorBlack), "")
            End If
        End If
        '################### Verbindungsmittel #################################
        If M07.SrParallel Then
            ' The screw head sits on the outer face of the left layer, moved inward by the
            ' horizontal part of the set depth.
            SrpnD.X = _
              StartPnt.X - (0.5 * tj + ti - Setztiefe * System.Math.Sin(ALFA_RAD)) * Scale
            SrpnD.Y = StartPnt.Y - t_HInnen * ScaleMin
            ' Kept as the centre point for the screw angle mark.
            FirstPntPrintSr1 = SrpnD
            draw_SchraubenAnsicht(Display, SrpnD, 90 - (ALFA_RAD / Math.PI * 180), l_s * ScaleMin, d_1 * ScaleMin, FIRM, 1, VertexCenter, 1)
            If ScherFlaechen = 2 Then
                SrpnD.X = _
                    StartPnt.X + (0.5 * tj + ti - Setztiefe * System.Math.Sin(ALFA_RAD)) * Scale
                ' The mirrored screw in the right layer uses the supplementary angle.
                draw_SchraubenAnsicht(Display, SrpnD, 180 - (90 - (ALFA_RAD / Math.PI * 180)), l_s * ScaleMin, d_1 * ScaleMin, FIRM, 1, VertexCenter, 1)
            End If
        Else
            SrpnD.X = _
              StartPnt.X - (0.5 * tj + ti - Setztiefe * System.Math.Sin(ALFA_RAD)) * Scale
            SrpnD.Y = _
                StartPnt.Y - (t_HInnen + 0.5 * aVM.a2c * IIf(ALFAc = CSng(Math.PI / 2), 0, System.Math.Tan(ALFAc))) * Pph
            FirstPntPrintSr1 = SrpnD
            draw_SchraubenAnsicht(Display, SrpnD, 90 - (ALFA_RAD / Math.PI * 180), l_s * ScaleMin, d_1 * ScaleMin, FIRM, 1, VertexCenter, 1)

            If ScherFlaechen = 2 Then
                SrpnD.X = _
                    StartPnt.X + (0.5 * tj + ti - Setztiefe * System.Math.Sin(ALFA_RAD)) * Scale
                draw_SchraubenAnsicht(Display, SrpnD, 180 - (90 - (ALFA_RAD / Math.PI * 180)), l_s * ScaleMin, d_1 * ScaleMin, FIRM, 1, VertexCenter, 1)
            End If

            ' Two-layer types repeat the screw at the lower corner with a negated angle, mirrored
            ' across the vertical again when there are two shear planes.
            If Len(M07.V_Typ) = 2 Then
                'Schraube in der unteren Ecke
                SrpnD.X = _
                    StartPnt.X - (0.5 * tj + ti - Setztiefe * System.Math.Sin(ALFA_RAD)) * Scale
                SrpnD.Y = _
                    StartPnt.Y + _
                        (t_HInnen + 0.5 * aVM.a2c * IIf(ALFAc = CSng(Math.PI / 2), 0, System.Math.Tan(ALFAc))) * Pph
                draw_SchraubenAnsicht(Display, SrpnD, -(90 - (ALFA_RAD / Math.PI * 180)), l_s * ScaleMin, d_1 * ScaleMin, FIRM, 1, VertexCenter, 1)

                If ScherFlaechen = 2 Then
                    SrpnD.X = _
                        StartPnt.X + (0.5 * tj + ti - Setztiefe * System.Math.Sin(ALFA_RAD)) * Scale
                    draw_SchraubenAnsicht(Display, SrpnD, 180 + (90 - (ALFA_RAD / Math.PI * 180)), l_s * ScaleMin, d_1 * ScaleMin, FIRM, 1, VertexCenter, 1)

                End If
            End If
        End If


        ' Same rule as the member angle: shown when nonzero or when its field is active.
        If M07.Sr.ALFA_VM_GRAD <> 0 Or NameOfCurTBox = "txt_BetaSr" Then

            WinkelBemassung(Display, _
                            FirstPntPrintSr1, _
                            -90, _
                            M07.Sr.ALFA_VM_GRAD, _
                            l_s / 2 * ScaleMin, _
                            M07.Sr.ALFA_VM_GRAD.ToString(0) & "°", _
                            IIf(NameOfCurTBox = "txt_BetaSr", ColorEinstellungen.MyColorHighlight, ColorEinstellungen.MyColorBlack))

        End If

        ' Draws the collected BemKetten entries, so it must run after every entry has been set.
        draw_Bemassung(Display, NameOfCurTBox)

    End Sub

#End Region

End Class
