Imports StatikStrukturenDefinieren.StatikStructurenDefInterface
Imports AllgemeineRoutinen.AllgemeineRoutinenClass


Public Class Statik_SchraubenSOLLAVO

#Region "TWIN UD"
    ''' <summary>
    ''' Buckling resistance in kN, read from a table stepped every 2 mm of free length from 6 mm and
    ''' interpolated linearly between steps.
    ''' </summary>
    Private Shared Function get_RdDruck_SFSTWINUD(freeL As Single) As Single

        ' --> freeL in mm --> 6mm übergeben !

        ' freeL: freie Spitzenlänge (12/14/16/18/20 also*2 *mm)

        Dim iL As Integer

        Dim RdKniAr As Single() = {7.14, 6.55, 5.99, 5.2, 4.6, 4.05, 3.55, 3.1, 2.65,
                                  2.35, 2.1, 1.85, 1.65, 1.55, 1.4, 1.25, 1.15, 1.05, 0}

        ' Example: freeL 9 gives iL 1 and 6.55 - (6.55 - 5.99) / 2 * 1 = 6.27 kN.
        iL = Math.Floor((freeL - 6) / 2)

        ' Floor rounds down, so freeL under 6 mm gives iL below 0.
        If iL < 0 Then
            Return RdKniAr(0)
        End If

        ' freeL from 40 to under 42 interpolates from 1.05 toward the trailing 0. The iL + 1 lookup
        ' stays inside the array up to iL 17.
        If iL = 17 Then
            Return RdKniAr(17) - (RdKniAr(17) - RdKniAr(18)) / 2 * (freeL - 6 - iL * 2)
        End If

        If iL > 17 Then
            Return 0
        End If

        'Interpolation in KN
        Return RdKniAr(iL) - (RdKniAr(iL) - RdKniAr(iL + 1)) / 2 * (freeL - 6 - iL * 2)
    End Function

#End Region

#Region "WT"
    ''' <summary>
    ''' Design buckling resistance in kN of the screw core: the plastic core force is reduced by a
    ''' buckling factor and divided by 1.1.
    ''' </summary>
    Private Shared Function get_RdDruck_SFSWT(dSr As Single, freeL As Single) As Single
        '
        '1.3 Druckversagen der Schraube:
        '*******************************
        '
        '1.3.1 Pars pro toto: WT 
        '
        'dSr: Schaftdurchmesser
        'freeL in mm! freie Littzen/Spitzenlänge
        Dim E0 As Single = 210000
        Dim F_y0Rschraube As Single = 900
        'Schaftfläche in mm²
        Dim dSrStamm As Single
        If dSr = 0.65D Then
            dSrStamm = 4
        Else
            dSrStamm = 5.4
        End If
        Dim AStamm, KBezugsstaebchen, dSg, labda, x_knick, xre, xre2 As Single

        ' Core area times yield strength, in kN. For core 5.4: 22.9 mm² * 900 / 1000 = 20.6 kN.
        AStamm = (dSrStamm / 2) ^ 2 * Math.PI * F_y0Rschraube / 1000

        dSg = dSrStamm / 40
        '1.3.2 Ideelle Knicklänge lk
        KBezugsstaebchen = freeL / dSg

        ' Reference slenderness pi * Sqrt(210000 / 900), about 48.
        labda = Math.PI * Math.Sqrt(E0 / F_y0Rschraube)

        'Bezogener Schlankheitsgrad: x*
        '
        x_knick = KBezugsstaebchen / labda
        'Knickbeiwert: xstern
        '

        If x_knick <= 0.2 Then
            xre = 1
        Else
            ' The imperfection factor 0.49 matches Eurocode 3 buckling curve c.
            xre2 = 0.5 * (1 + 0.49 * (x_knick - 0.2) + x_knick ^ 2)
            xre = 1 / (xre2 + Math.Sqrt(xre2 ^ 2 - x_knick ^ 2))
        End If

        Return xre * AStamm / 1.1
    End Function
#End Region

    Public Shared Sub get_AxialSchraubenBemessungsWerteSOLLAVO(ByVal CurSr As PrivateVM_Parameter, ByRef SrBem As StatikSchraubenParameterBerechnung, Optional ByVal DaeDruckFest As Boolean = True,
                                            Optional ByVal MatGLisNH As Boolean = True, Optional ByVal d_Dae As Single = 0, Optional ByVal Sigma10 As Single = 0,
                                            Optional k1 As Single = 1, Optional k2 As Single = 1)

        ' Only TWIN UD and WT-T fill SrBem. ASSY VG, ASSY ISOTOP and any other type leave it
        ' unchanged.
        Select Case CurSr.VM_Typ

            Case "ASSY VG"

            Case "ASSY ISOTOP"

            Case "TWIN UD"
                ' For TWIN UD the k1 and k2 arguments are always overwritten. Example: d_Dae 44
                ' gives k1 0.5, and Sigma10 0.006 gives k2 0.5.
                If DaeDruckFest Then
                    k1 = Min(1, 22 / d_Dae)
                    k2 = Min(1, Sigma10 / (0.012))
                Else
                    k1 = 1
                    k2 = 1
                End If

                'Material GL?
                If MatGLisNH Then
                    ' SrFaserWinkel goes into Math.Sin and Math.Cos, so it must be in radians. The
                    ' divisor runs from 4/3 parallel to grain to 1 perpendicular to it, and
                    ' density is capped at 350.
                    SrBem.f_1kGL = CurSr.xf1k * (Min(SrBem.RohSrKopf, 350)) ^ 2 / (Math.Sin(SrBem.SrFaserWinkel) ^ 2 + 4 / 3 * Math.Cos(SrBem.SrFaserWinkel) ^ 2)
                Else
                    ' With MatGLisNH False, f1k on the head side is 1, so head capacities scale
                    ' with l_efGL alone.
                    SrBem.f_1kGL = 1
                End If

                'Hinweis LignaSP l_ef=l_LignaSP=l_efGL für IDD
                SrBem.R_axkGL_Zug = SrBem.f_1kGL * 8.5 * SrBem.l_efGL / 10

                SrBem.f_1kSp = CurSr.xf1k * (Min(SrBem.RohSrSpitze, 350)) ^ 2 / (Math.Sin(SrBem.SrFaserWinkel) ^ 2 + 4 / 3 * Math.Cos(SrBem.SrFaserWinkel) ^ 2)

                'Zusatz des neuen EC5-IDD: k1*k2, die reine Lehre multipliziert nur Ds=7
                'Für eine Schraube also 7*Ds; Konus der Schraube mit berücksichtigt!
                SrBem.R_axkSp_Zug = SrBem.f_1kSp * 7 * SrBem.l_efSp * k1 * k2 / 10
                ' Axial tension capacity is the weaker of the head side and the tip side.
                SrBem.R_axk_Zug = Min(SrBem.R_axkGL_Zug, SrBem.R_axkSp_Zug)

                'Druckversagen
                SrBem.R_axkGL_Druck = SrBem.f_1kGL * 8.5 * (SrBem.l_efGL - CurSr.k) / 10

                SrBem.R_axkSp_Druck = SrBem.R_axkSp_Zug
                SrBem.R_kid = get_RdDruck_SFSTWINUD(SrBem.freeL)


            Case "WT-T"
                ' This must run first, because the lines below read ParaWT.kaxSH.
                get_SOLLAVO_WT_kaxSH(SrBem.ParaWT)
                ' Density is capped at 450 here, not at 350 as for TWIN UD.
                SrBem.f_1kGL = get_SOLLAVO_WT_f1k(SrBem.RohSrKopf, CurSr.xf1k)
                '2.Abstimmung 9.3.16 in der Akzeptanzkommission zu HBV-System (Nur als Hinweis: RanI13 hebt diese Kraft ggf wieder auf, stellt aber konstruktiv eine Schwäche des HBV dar, da dieser Wert bei kh = 0 auch bei Bauteilhier = 0 erreicht wird.)
                ' R_ax fuer Rahmeneckanschluss: wenn Schraubenanwendung = Rahmeneckanschluss =6 & Annahme kfa=0 und AlfaK_GRAD = 0 darf der Wert kaxAnh =1 angesetzt werden 
                '(aksThema WT Akte 78 18_3487, Stand 09.10.2013 )
                SrBem.R_axkGL_Zug = SrBem.ParaWT.kaxSH * SrBem.f_1kGL * CurSr.d_1 * (SrBem.l_efGL)
                SrBem.f_1kSp = get_SOLLAVO_WT_f1k(SrBem.RohSrSpitze, CurSr.xf1k)
                SrBem.R_axkSp_Zug = SrBem.ParaWT.kaxSH * SrBem.f_1kSp * CurSr.d_1 * SrBem.l_efSp
                SrBem.R_axk_Zug = Min(SrBem.R_axkGL_Zug, SrBem.R_axkSp_Zug)
                'Druckversagen
                SrBem.R_axkGL_Druck = SrBem.ParaWT.kaxSH * SrBem.f_1kGL * CurSr.d_1 * (SrBem.l_efGL - CurSr.k) 'Abminderung hängt von der Lage zueinander ab
                SrBem.R_axkSp_Druck = SrBem.R_axkSp_Zug 'Eigentlich der Spitzendruck aufgrund von Trockebaubauteilen für die HBV sonst uninteressant.
                SrBem.R_kid = get_RdDruck_SFSWT(CurSr.d_1, SrBem.freeL + 2)


        End Select

    End Sub


    Public Shared Sub get_SOLLAVO_WT_kaxSH(ByRef ParaWT As StatikParameterSOLLAVO_WT)

        ' Angles are rounded to two decimals and taken as absolute, so a negative angle counts
        ' like a positive one.
        Dim ALFA_GR As Single = Math.Abs(Math.Round(100.0F * ParaWT.ALFA_Grad) / 100.0F)
        Dim BETA_GR As Single = Math.Abs(Math.Round(100.0F * ParaWT.BETA_Grad) / 100.0F)
        Dim Beta As Single = BETA_GR
        Select Case Beta
            ' Below 15° both factors are 0, which makes the WT-T withdrawal capacities 0.
            Case Is < 15.0F
                ParaWT.kaxSH0 = 0.0F
                ParaWT.kaxSH90 = 0.0F
            Case Is <= 45.0F
                ParaWT.kaxSH0 = 0.333 + 0.667 * (BETA_GR - 15.0F) / (45.0F - 15.0F)
                ParaWT.kaxSH90 = 0.273 + 0.547 * (BETA_GR - 15.0F) / (45.0F - 15.0F)
            Case Is <= 90.0F
                ParaWT.kaxSH0 = 1.0F
                ParaWT.kaxSH90 = 0.82 + 0.18 * (BETA_GR - 45.0F) / (90.0F - 45.0F)
            Case Is <= 135.0F
                ParaWT.kaxSH0 = 1.0F
                ParaWT.kaxSH90 = 1.0 - 0.18 * (BETA_GR - 90.0F) / (135.0F - 90.0F)
            Case Is <= 180.0F
                ParaWT.kaxSH0 = 1.0 - 0.667 * (BETA_GR - 135.0F) / 30.0F
                ParaWT.kaxSH90 = 0.82 - 0.547 * (BETA_GR - 135.0F) / 30.0F
            Case Else
                ParaWT.kaxSH0 = 0.0F
                ParaWT.kaxSH90 = 0.0F
        End Select
        ' Linear between kaxSH0 at alfa 0° and kaxSH90 at 90°. Example: 1 and 0.82 at 45° give
        ' 0.91.
        ParaWT.kaxSH = ParaWT.kaxSH0 - (ParaWT.kaxSH0 - ParaWT.kaxSH90) / 90.0F * ALFA_GR
    End Sub
    

    Public Shared Sub get_SOLLAVO_WT_kaxHH(ByRef ParaWT As StatikParameterSOLLAVO_WT)
        Dim BETA_GR As Single = Math.Abs(Math.Round(100.0F * ParaWT.BETA_Grad) / 100.0F)
        Dim Beta As Single = BETA_GR
        ' Beta above 75 sets nothing, so kaxHH keeps its previous value. Beta 75 gives 0.5.
        Select Case Beta
            Case Is < 15.0F
                ParaWT.kaxHH = 0.0F
            Case Is <= 45.0F
                ParaWT.kaxHH = (0.333 + 0.667 * BETA_GR / 45.0F)
            Case Is <= 60.0F
                ParaWT.kaxHH = 1.0F
            Case Is <= 75.0F
                ParaWT.kaxHH = 1.0 - 0.5 * (BETA_GR - 60.0F) / (75.0F - 60.0F)
        End Select
    End Sub
    

    Public Shared Function get_SOLLAVO_WT_f1k(ByVal ROH As Single, ByVal xf1k As Single) As Single
        get_SOLLAVO_WT_f1k = xf1k * Min(ROH, 450) ^ 2
    End Function
    

    ''' <summary>
    ''' a2 falls linearly from 5 * dSr at 0° to 0 at 180°. a1c is 5 * dSr at 90° and 3.54 * dSr at
    ''' 45°, with a floor of 2 * dSr below about 14.4°.
    ''' </summary>
    Public Shared Function get_SOLLAVO_WT_Randabstaende(dSr As Single, Optional ByVal AlfaK_GRAD As Single = 0, Optional ByVal Eindrehwinkel_GRAD As Single = 90) As PrivateVM_Abstaende   'Stahl SchraubenbasiszwischenL {mm]
        '3.Zug wie in der ADVA Datei MatrixSOLLAVO 2.3.1-10 oder SOLLAVO CD "Schrauben DVD 61" Kapitel 08.02
        If dSr = 0.65D Then
            ' Fixed at 1.5 instead of 3 * dSr, which would be 1.95.
            get_SOLLAVO_WT_Randabstaende.a2c = 1.5
        Else
            get_SOLLAVO_WT_Randabstaende.a2c = 3 * dSr
        End If
        'Randabstände quer Faser für AlfaK_GRAD = 0 - 180
        get_SOLLAVO_WT_Randabstaende.a2 = 5 * (1 - AlfaK_GRAD / 180) * dSr
        'Randabstände längs Faser
        get_SOLLAVO_WT_Randabstaende.a1c = dSr * Max(2, (5 * System.Math.Sqrt(Eindrehwinkel_GRAD / 90)))


    End Function

    Public Shared Function get_WT_Rkid(ROH As Single, d1 As Single) As Single
        'Nin Ordner 17 Vorstand DVB Tragmittelakte 37 IDD-Schrauben Akte Schraube
        Select Case d1
            Case 0.65F
                Select Case ROH
                    Case Is >= 450
                        Return 6.8
                    Case Is >= 410
                        Return 6.6
                    Case Is >= 380
                        Return 6.5
                    Case Is >= 350
                        Return 6.4
                    Case Is >= 310
                        Return 6.2
                End Select

            Case 0.82F
                Select Case ROH
                    Case Is >= 450
                        Return 12.8
                    Case Is >= 410
                        Return 12.5
                    Case Is >= 380
                        Return 12.4
                    Case Is >= 350
                        Return 12.2
                    Case Is >= 310
                        Return 11.7
                End Select

        End Select
        Return 0
    End Function



End Class
