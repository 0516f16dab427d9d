' Decides whether a fastener risks splitting the timber, and derives nail spacings and edge
' distances as multiples of d. The splitting check writes the minimum thicknesses Min_t1 and
' Min_t2 into ParaSpalten and compares them with tHolz. It may also enlarge the caller's a2c and
' a2t through ByRef, and returns whether splitting is assumed across the grain. The spacing
' function is independent of the check: it picks a base row by Vorgebohrt, ROH and MatGrp, can
' reduce a1 and a2 for StahlBlechVerbindung, and finally applies per-material overrides.
Imports StatikStrukturenDefinieren.StatikStructurenDefInterface
Public Class Statik_DIN1052_Abs12_5

    ''' <summary>
    ''' Only VM_Grp 4 and 5 do any work; every other group returns False with ParaSpalten, a2c and
    ''' a2t untouched.
    ''' </summary>
    Public Shared Function check_SpaltgefahrNachDIN1052Abs12_5(ByVal VM_Grp As Integer, ByVal VM_ID As Integer,
                                                                d_VM As Single, tHolz As Single, ROH As Single,
                                                               ByRef ParaSpalten As StatikParameterHolzSpalten,
                                                               ByRef a2c As Single, ByRef a2t As Single, Check14d As Boolean) As Boolean
        ' ============================================================================================================================================
        ' Stahl wird hier als Platte behandelt und nicht als Punkt, siehe 1052 12.5
        If VM_Grp = 5 And VM_ID = 14592 Then VM_Grp = 4

        Select Case VM_Grp
            Case 4
                ' siehe Dissertation "Zustandsgrößen von Passstiftverbindungen", Seite 10

                If ROH <= 420 Then
                    ' The strict 14 d, ROH/200 form is used only when Check14d is set and a2c or
                    ' a2t is below 10 d_VM; otherwise the 7 d, ROH/400 form is used. d_VM is
                    ' scaled by 10 before 30 is subtracted, and the maximum is scaled back. For
                    ' d_VM = 1.2 and ROH = 350, the lax form gives Max(84, 126 * 350 / 400 =
                    ' 110.25) / 10 = 11.025 and the strict form gives Max(168, 220.5) / 10 =
                    ' 22.05.
                    If Check14d And (a2c < 10 * d_VM Or a2t < 10 * d_VM) Then _
                                        ParaSpalten.Min_t1 = AllgemeineRoutinen.AllgemeineRoutinenClass.Max(14 * d_VM * 10, (13 * d_VM * 10 - 30) * ROH / 200) / 10 _
                                        Else ParaSpalten.Min_t1 = AllgemeineRoutinen.AllgemeineRoutinenClass.Max(7 * d_VM * 10, (13 * d_VM * 10 - 30) * ROH / 400) / 10

                ElseIf ROH < 500 Then
                    ' These are the same two formulas, but between 420 and 500 the spacing trigger
                    ' for the strict form rises to 14 d_VM.
                    If Check14d And (a2c < 14 * d_VM Or a2t < 14 * d_VM) Then _
                                        ParaSpalten.Min_t1 = AllgemeineRoutinen.AllgemeineRoutinenClass.Max(14 * d_VM * 10, (13 * d_VM * 10 - 30) * ROH / 200) / 10 _
                                        Else ParaSpalten.Min_t1 = AllgemeineRoutinen.AllgemeineRoutinenClass.Max(7 * d_VM * 10, (13 * d_VM * 10 - 30) * ROH / 400) / 10
                Else
                    ' für ROH >= 500 kg/m³ wird die Mindestdicke nach der Formel 14 * d bestimmt
                    If Check14d Then _
                                        ParaSpalten.Min_t1 = AllgemeineRoutinen.AllgemeineRoutinenClass.Max(14 * d_VM * 10, (13 * d_VM * 10 - 30) * ROH / 200) / 10 _
                                        Else ParaSpalten.Min_t1 = AllgemeineRoutinen.AllgemeineRoutinenClass.Max(7 * d_VM * 10, (13 * d_VM * 10 - 30) * ROH / 400) / 10
                End If
                ' Min_t2 always uses the lax form, so for positive d_VM and ROH it never exceeds
                ' Min_t1. A True return below therefore implies the spacing branch has also fired.
                ParaSpalten.Min_t2 = AllgemeineRoutinen.AllgemeineRoutinenClass.Max(7 * d_VM * 10, (13 * d_VM * 10 - 30) * ROH / 400) / 10

                ' Prüfen, ob tHolz kleiner als erforderliche Mindestholzdicke t beim 1.te Absatz (t1) ist - wenn ja, wirkt Spalte rechtwinklig zur Faserrichtung ab
                ' - wenn Nein, wirkt Spalte parallel zur Faserrichtung ab ca. ab Hälfte von t1 bis t1
                If ParaSpalten.SpaltGefahr And ParaSpalten.Min_t1 > tHolz Then
                    ' a2c doubles on every call that reaches this branch. a2t is raised to at
                    ' least 10 d_VM and keeps a larger value.
                    ParaSpalten.VMAbstaendeVergroessern = True
                    a2c = 2 * a2c
                    a2t = Math.Max(a2t, 10 * d_VM)
                Else
                    ' This is reset on every group 4 call, so a True left from an earlier call
                    ' does not persist.
                    ParaSpalten.VMAbstaendeVergroessern = False
                End If

                ' prüfen für Spaltgefahr beim 2. Absatz (t2)
                If ParaSpalten.SpaltGefahr And ParaSpalten.Min_t2 > tHolz Then
                    Return True     'Spaltgefahr wird quer zur Verbindungsfaserrichtung angesetzt
                Else
                    Return False
                End If
            Case 5      'Stahlteile
                ' VM_ID 472 returns before any field is written, so ParaSpalten keeps whatever the
                ' caller passed in.
                Select Case VM_ID
                    Case 472
                        Return False

                    Case Else

                        ' d_VM must equal 8, 10 or 12 exactly; any other diameter gets zero
                        ' thicknesses and, for non-negative tHolz, the result False. Unlike group
                        ' 4, SpaltGefahr is not consulted here and a2c and a2t are never changed.
                        Select Case d_VM
                            Case 8 : ParaSpalten.Min_t1 = 3 : ParaSpalten.Min_t2 = 3
                            Case 10 : ParaSpalten.Min_t1 = 4 : ParaSpalten.Min_t2 = 4
                            Case 12 : ParaSpalten.Min_t1 = 8 : ParaSpalten.Min_t2 = 8
                            Case Else : ParaSpalten.Min_t1 = 0 : ParaSpalten.Min_t2 = 0
                        End Select
                        ParaSpalten.VMAbstaendeVergroessern = False
                        If ParaSpalten.Min_t1 > tHolz Then Return True

                End Select
        End Select

        Return False
    End Function

    ''' <summary>
    ''' The result is built in the function-name variable. Vorgebohrt is tested before ROH, so it
    ''' takes precedence; MatGrp 1 and 13 take the Spalte 2 row whatever ROH is.
    ''' </summary>
    Public Shared Function get_NagelAbstaendeDIN1052(ALFA_RAD As Single, ROH As Single, MatGrp As Integer,
                                                     VM_ID As Integer, d As Single, b_R As Single,
                                                     Vorgebohrt As Boolean, StahlBlechVerbindung As Boolean) As PrivateVM_Abstaende
        Dim KonsAbst As Single = 0, a2_uR As Single, t_Uli As Single
        get_NagelAbstaendeDIN1052.Zusatz = ""
        ' MatGrp 1000 leaves with Zusatz empty and skips both the StahlBlechVerbindung reduction
        ' and the material overrides.
        If MatGrp = 1000 Then
            get_NagelAbstaendeDIN1052.Norm = "DIN 18800"
            get_NagelAbstaendeDIN1052.Spalte = ""
            get_NagelAbstaendeDIN1052.a1 = 3 * d
            get_NagelAbstaendeDIN1052.a2 = 3 * d
            get_NagelAbstaendeDIN1052.a1t = 3 * d
            get_NagelAbstaendeDIN1052.a1c = 1.5 * d
            get_NagelAbstaendeDIN1052.a2t = 3 * d
            get_NagelAbstaendeDIN1052.a2c = 1.5 * d
            Exit Function
        End If
        If Vorgebohrt Then
            get_NagelAbstaendeDIN1052.Norm = "DIN 1052:2008-12"
            get_NagelAbstaendeDIN1052.Spalte = "4"
            get_NagelAbstaendeDIN1052.a1 = (3 + 2 * Math.Cos(ALFA_RAD)) * d
            get_NagelAbstaendeDIN1052.a2 = 3 * d
            get_NagelAbstaendeDIN1052.a1t = (7 + 5 * Math.Cos(ALFA_RAD)) * d
            get_NagelAbstaendeDIN1052.a1c = 7 * d
            get_NagelAbstaendeDIN1052.a2t = (3 + 4 * Math.Sin(ALFA_RAD)) * d
            get_NagelAbstaendeDIN1052.a2c = 3 * d
        ElseIf ROH <= 420 Or MatGrp = 1 Or MatGrp = 13 Then

            get_NagelAbstaendeDIN1052.Norm = "DIN 1052:2008-12"
            get_NagelAbstaendeDIN1052.Spalte = "2"
            ' For ALFA_RAD = 0 and d = 0.4, this gives a1 = 10 * 0.4 = 4.0; at d = 0.6 the other
            ' row gives a1 = 12 * 0.6 = 7.2.
            If d < 0.5 Then
                get_NagelAbstaendeDIN1052.a1 = (5 + 5 * Math.Cos(ALFA_RAD)) * d
                get_NagelAbstaendeDIN1052.a2 = 5 * d
                get_NagelAbstaendeDIN1052.a1t = (7 + 5 * Math.Cos(ALFA_RAD)) * d
                get_NagelAbstaendeDIN1052.a1c = 7 * d
                get_NagelAbstaendeDIN1052.a2t = (5 + 2 * Math.Sin(ALFA_RAD)) * d
                get_NagelAbstaendeDIN1052.a2c = 5 * d
            Else
                get_NagelAbstaendeDIN1052.a1 = (5 + 7 * Math.Cos(ALFA_RAD)) * d
                get_NagelAbstaendeDIN1052.a2 = 5 * d
                get_NagelAbstaendeDIN1052.a1t = (10 + 5 * Math.Cos(ALFA_RAD)) * d
                get_NagelAbstaendeDIN1052.a1c = 10 * d
                get_NagelAbstaendeDIN1052.a2t = (5 + 5 * Math.Sin(ALFA_RAD)) * d
                get_NagelAbstaendeDIN1052.a2c = 5 * d
            End If

        Else
            get_NagelAbstaendeDIN1052.Norm = "DIN 1052:2008-12"
            get_NagelAbstaendeDIN1052.Spalte = "3"
            'Vornutzungen
            get_NagelAbstaendeDIN1052.a1 = (7 + 8 * Math.Cos(ALFA_RAD)) * d
            get_NagelAbstaendeDIN1052.a2 = 7 * d
            'Hauptnutzungen
            get_NagelAbstaendeDIN1052.a1t = (15 + 5 * Math.Cos(ALFA_RAD)) * d
            get_NagelAbstaendeDIN1052.a1c = 15 * d

            If d < 0.5 Then
                get_NagelAbstaendeDIN1052.a2t = (7 + 2 * Math.Sin(ALFA_RAD)) * d
            Else
                get_NagelAbstaendeDIN1052.a2t = (7 + 5 * Math.Sin(ALFA_RAD)) * d
            End If
            get_NagelAbstaendeDIN1052.a2c = 7 * d

        End If
        'Abstände nach 12.5.4(5): a1 mindestens 0.7 * a1 bzw. 5*dNagel, a2 mindestens 0.5 * a2
        If StahlBlechVerbindung Then
            get_NagelAbstaendeDIN1052.Zusatz = "12.5.4(5)"
            ' t_Uli holds half the original a1 * a2 product, so the new a2 is raised until a1 * a2
            ' reaches at least that half. For example, a1 = 4.0, a2 = 2.0 and d = 0.4 give t_Uli =
            ' 4.0, a1 = Max(2.8, 2.0) = 2.8 and a2 = Max(1.0, 4.0 / 2.8) ≈ 1.43.
            t_Uli = 0.5 * get_NagelAbstaendeDIN1052.a1 * get_NagelAbstaendeDIN1052.a2
            a2_uR = get_NagelAbstaendeDIN1052.a2
            get_NagelAbstaendeDIN1052.a1 = Math.Max(0.7 * get_NagelAbstaendeDIN1052.a1, 5 * d)
            get_NagelAbstaendeDIN1052.a2 = Math.Max(0.5 * a2_uR, t_Uli / get_NagelAbstaendeDIN1052.a1)
        End If

        ' The overrides run after the steel-sheet step and overwrite Zusatz, so the 12.5.4(5)
        ' marker is lost for these groups. Each override also replaces all four edge distances
        ' from the rows above.
        Select Case MatGrp
            Case 5, 21                                        'Nadelholz, Furnierschichtholz
                'Ich habe keine Angaben zum Abstand von Verbindungsmitteln in Furnierschichtholz (engl. Laminated veneer lumber) gefunden
                get_NagelAbstaendeDIN1052.Zusatz = "12.5.3(11)+(14)"
                ' The 0.85 factor compounds with the steel-sheet reduction, so a1 = 2.8 from the
                ' example above becomes 2.38.
                get_NagelAbstaendeDIN1052.a1 *= 0.85
                get_NagelAbstaendeDIN1052.a2 *= 0.85
                get_NagelAbstaendeDIN1052.a1c = 3 * d + KonsAbst
                get_NagelAbstaendeDIN1052.a1t = 4 * d + KonsAbst
                get_NagelAbstaendeDIN1052.a2c = 3 * d + KonsAbst
                get_NagelAbstaendeDIN1052.a2t = 4 * d + KonsAbst

            Case 7, 9, 11, 20                                   'Sortiertes Nadel-, Buchenholz, LSH, L30c Leimbinder (20=Nadelholz!)
                get_NagelAbstaendeDIN1052.Zusatz = "12.5.3(14)"
                get_NagelAbstaendeDIN1052.a1c = 3 * d + KonsAbst
                get_NagelAbstaendeDIN1052.a1t = 7 * d + KonsAbst
                get_NagelAbstaendeDIN1052.a2c = 3 * d + KonsAbst
                get_NagelAbstaendeDIN1052.a2t = 7 * d + KonsAbst

            Case 14, 22                                       'Laminated veneer lumber, Brettschichtholz
                get_NagelAbstaendeDIN1052.Zusatz = "12.5.3(12)+(14)"
                ' a1 becomes 20 d regardless of the row or steel-sheet reduction, while a2 keeps
                ' its earlier value.
                get_NagelAbstaendeDIN1052.a1 = 20 * d
                get_NagelAbstaendeDIN1052.a1c = 7 * d + KonsAbst
                get_NagelAbstaendeDIN1052.a1t = 10 * d + KonsAbst
                get_NagelAbstaendeDIN1052.a2c = 7 * d + KonsAbst
                get_NagelAbstaendeDIN1052.a2t = 10 * d + KonsAbst
        End Select

    End Function

End Class
