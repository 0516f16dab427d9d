''' <summary>
''' Computes the minimum spacings and end and edge distances for nails as multiples of the diameter
''' d and returns them in a PrivateVM_Abstaende value. Material group 1000 gets fixed multiples and
''' skips every later adjustment. Otherwise a base table is chosen by predrilling, density and
''' diameter, with angle-dependent terms from ALFA_RAD. A steel-plate factor and then material-group
''' overrides are applied in that order.
''' </summary>
Public Class Statik_EC5_Abs8_3_1
    ''' <summary>
    ''' Abstände Considers Table 8.3
    ''' </summary>
    ''' <param name="ALFA_RAD">Faserrichtung gegenüber der elastischen Richtung der Last</param>
    Shared Function get_NagelAbstaendeEC5(ByVal ALFA_RAD As Single _
                                          , ByVal ROH As Single _
                                          , ByVal MatGrp As Integer _
                                          , ByVal VM_ID As Integer _
                                          , ByVal d As Single _
                                          , ByVal b_R As Single _
                                          , ByVal Vorgebohrt As Boolean _
                                          , ByVal StahlBlechVerbindung As Boolean) As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateVM_Abstaende


        ''Abstände für Nägel erhöht auf 3D bei Gruppe 1000 nach EC5-2 Abs. 1.1, (7)nach Abs.8.3.1.2(9)

        If MatGrp = 1000 Then
            ' Group 1000 fixes a1, a2, a1t and a2t at 3 d and the compression-side distances at
            ' 1.5 d, independent of the angle.
            get_NagelAbstaendeEC5.a1 = 3 * d    'Abstand der Verbindungsmittel
            get_NagelAbstaendeEC5.a2 = 3 * d
            get_NagelAbstaendeEC5.a1t = 3 * d
            get_NagelAbstaendeEC5.a1c = 1.5 * d
            get_NagelAbstaendeEC5.a2t = 3 * d
            get_NagelAbstaendeEC5.a2c = 1.5 * d
        Else

            'vorgebohrte Nägel(immer vorbohren bei d >=2,25 mm und ROH > 500 kg/m^3 ():
            If Vorgebohrt Then
                ' a1 and a2 use the absolute cosine and sine, so they are symmetric about the
                ' grain, but a1t uses the signed cosine, e.g. (7 + 5)·d at angle 0 and (7 − 5)·d
                ' at π.
                get_NagelAbstaendeEC5.a1 = (4 + Math.Abs(Math.Cos(ALFA_RAD))) * d
                get_NagelAbstaendeEC5.a2 = (3 + Math.Abs(Math.Sin(ALFA_RAD))) * d
                get_NagelAbstaendeEC5.a1t = (7 + 5 * Math.Cos(ALFA_RAD)) * d
                get_NagelAbstaendeEC5.a1c = 7 * d

                ' The d < 0.5 threshold only switches the sine coefficient of a2t here, 2 versus
                ' 4.
                If d < 0.5 Then
                    get_NagelAbstaendeEC5.a2t = (3 + 2 * Math.Sin(ALFA_RAD)) * d
                Else
                    get_NagelAbstaendeEC5.a2t = (3 + 4 * Math.Sin(ALFA_RAD)) * d
                End If
                get_NagelAbstaendeEC5.a2c = 3 * d

            ElseIf ROH <= 420 Or MatGrp = 1 Or MatGrp = 13 Then

                ' Taken for densities up to 420, or for groups 1 and 13 at any density; e.g.
                ' ALFA_RAD = 0 and d = 0.4 give a1 = 4.0, a2 = 2.0, a1t = 6.0, a1c = 4.0, a2t =
                ' 2.0 and a2c = 2.0.
                If d < 0.5 Then
                    get_NagelAbstaendeEC5.a1 = (5 + 5 * Math.Abs(Math.Cos(ALFA_RAD))) * d
                    get_NagelAbstaendeEC5.a2 = 5 * d
                    get_NagelAbstaendeEC5.a1t = (10 + 5 * Math.Cos(ALFA_RAD)) * d
                    get_NagelAbstaendeEC5.a1c = 10 * d
                    get_NagelAbstaendeEC5.a2t = (5 + 2 * Math.Sin(ALFA_RAD)) * d
                    get_NagelAbstaendeEC5.a2c = 5 * d
                Else
                    get_NagelAbstaendeEC5.a1 = (5 + 7 * Math.Abs(Math.Cos(ALFA_RAD))) * d
                    get_NagelAbstaendeEC5.a2 = 5 * d
                    get_NagelAbstaendeEC5.a1t = (10 + 5 * Math.Cos(ALFA_RAD)) * d
                    get_NagelAbstaendeEC5.a1c = 10 * d
                    get_NagelAbstaendeEC5.a2t = (5 + 5 * Math.Sin(ALFA_RAD)) * d
                    get_NagelAbstaendeEC5.a2c = 5 * d
                End If

            Else
                ' Remaining case, not predrilled and denser than 420: the largest multiples, with
                ' a2t again split at d = 0.5.
                get_NagelAbstaendeEC5.a1 = (7 + 8 * Math.Abs(Math.Cos(ALFA_RAD))) * d
                get_NagelAbstaendeEC5.a2 = 7 * d
                get_NagelAbstaendeEC5.a1t = (15 + 5 * Math.Cos(ALFA_RAD)) * d
                get_NagelAbstaendeEC5.a1c = 15 * d
                If d < 0.5 Then
                    get_NagelAbstaendeEC5.a2t = (7 + 2 * Math.Sin(ALFA_RAD)) * d
                Else
                    get_NagelAbstaendeEC5.a2t = (7 + 5 * Math.Sin(ALFA_RAD)) * d
                End If

                get_NagelAbstaendeEC5.a2c = 7 * d
            End If


            'EC-5-2 Abs 1.1 (5)
            ' Stahl-Holz-Verbindungen:
            'Die Mindestabstände nach Tabelle 8.3 dürfen bei Stahl-Holz-Verbindungen mit einer Fläche, die mindestens 
            'gleich der wirksamen Endfläche ist (siehe NCI 8.3.1.1 (2)), einheitlich mit dem Faktor 0,7 multipliziert 
            'werden. In diesem Fall darf die Bedingung a3,c ≥ 3d entfallen.
            If StahlBlechVerbindung Then
                ' Only a1 and a2 are scaled by 0.7; the end and edge distances keep their table
                ' values.
                Dim wirksameEndfläche As Single = 0.5 * get_NagelAbstaendeEC5.a1 * get_NagelAbstaendeEC5.a2
                get_NagelAbstaendeEC5.a1 = 0.7 * get_NagelAbstaendeEC5.a1
                get_NagelAbstaendeEC5.a2 = 0.7 * get_NagelAbstaendeEC5.a2

            End If

            ' These overrides run after the steel factor, so a steel connection in group 5 gets a1
            ' scaled by 0.7·0.85 = 0.595; any group not listed keeps the values computed above.
            Select Case MatGrp
                Case 5, 21 'Furnierschichtholz
                    get_NagelAbstaendeEC5.a1 = 0.85 * get_NagelAbstaendeEC5.a1  'Abstand der Verbindungsmittel
                    get_NagelAbstaendeEC5.a2 = 0.85 * get_NagelAbstaendeEC5.a2

                    ' Groups 5 and 21 also replace all end and edge distances with fixed or
                    ' angle-dependent values, discarding the table results.
                    get_NagelAbstaendeEC5.a1c = 3 * d
                    get_NagelAbstaendeEC5.a1t = (3 + 4 * Math.Cos(ALFA_RAD)) * d
                    get_NagelAbstaendeEC5.a2c = 3 * d
                    get_NagelAbstaendeEC5.a2t = (3 + 4 * Math.Sin(ALFA_RAD)) * d

                Case 7, 9, 11, 20 'Stab- und Fournierschichtholz
                    get_NagelAbstaendeEC5.a1 = 0.85 * get_NagelAbstaendeEC5.a1  'Abstand der Verbindungsmittel
                    get_NagelAbstaendeEC5.a2 = 0.85 * get_NagelAbstaendeEC5.a2

                ' Groups 14 and 22 set a1 to 20 d and the end and edge distances to fixed
                ' multiples, overwriting any steel reduction of a1, while a2 keeps its earlier
                ' value.
                Case 14, 22 'Spanplatten, BSP
                    'EC 5-2 Abs. 3.3 Abstände:
                    get_NagelAbstaendeEC5.a1 = 20 * d
                    get_NagelAbstaendeEC5.a1c = 7 * d
                    get_NagelAbstaendeEC5.a1t = 10 * d

                    get_NagelAbstaendeEC5.a2c = 7 * d
                    get_NagelAbstaendeEC5.a2t = 10 * d

            End Select

        End If
    End Function
End Class
