Imports System.Math
Imports MyDBCom

''' <summary>
''' Checks one screwed joint, either two overlapping timbers or timber with a steel plate, for
''' each load combination. It also marks every catalogue screw as suitable or not. All state
''' travels in the StatikM14a structure passed ByRef, so each check overwrites the results of
''' the previous screw.
''' </summary>
Public Class StatikM14a_Berechnung

#Region "Eigenschaften, Variablen"
    Public Property StatikM03_BerechnungObj As StatikM03.StatikM03_Berechnung
    Private _DBCom As DBCommands
    Public Property DBCom() As DBCommands
        Get
            Return _DBCom
        End Get
        Set(value As DBCommands)
            _DBCom = value
            ' FIRM is copied from the assigned DBCom, so the value must not be Nothing. FIRM
            ' changes only when DBCom is assigned again.
            _FIRM = DBCom.FIRM
        End Set
    End Property
    Public Property Sprache As Spracheinstellungen
    Private _FIRM As String
    ReadOnly Property FIRM As String
        Get
            Return _FIRM
        End Get
    End Property
    Public Property Statik_DIN_AnhangF_Obj As Statik_DIN.Statik_DIN_AnhangF
    Public Property Statik_Duebelkreis_Obj As Statik_Anschluesse.Duebelkreis
    Public Property LastfallKombinationObj As LastfallKombination.LastfallKombinationClass

#End Region

#Region "Eigenschaften, Variablen (Structure)"
    ''' <summary>
    ''' ALFA_Sr_GRAD and ALFA_Sr_RAD must describe the same angle. Decisions compare the degree
    ''' value, and exactly 90 means the screws are at right angles. Sines and cosines use the
    ''' radian value.
    ''' </summary>
    Structure EingabeM14a
        ''' <summary>
        ''' M14a: Systemlänge [m]
        ''' </summary>
        Dim LSys As Single
        ''' <summary>
        ''' M14a: True, wenn Verstärkung mit FB
        ''' </summary>
        Dim VerstaerkungHolz As Boolean
        ''' <summary>
        ''' M14a: Unterkante Überblattung bis UK 2. Holz [m] (Wenn die obere Sparrenunterkante über dem unteren Sparren liegt, ist dieses Maß negativ)
        ''' </summary>
        Dim dy_UK As Single
        ''' <summary>
        ''' M14a: Neigung der Schrauben, Grad
        ''' </summary>
        Dim ALFA_Sr_GRAD As Single
        ''' <summary>
        ''' M14a: Neigung der Schrauben, RAD
        ''' </summary>
        Dim ALFA_Sr_RAD As Single
        ''' <summary>
        ''' M14a:Anzahl der Schrauben je Gruppe
        ''' </summary>
        Dim nVM As Integer
        ''' <summary>
        ''' M14a: True, wenn Schraube mit der Klammerkraft durchgehend verankert ist
        ''' </summary>
        Dim SchraubeDurchgehend As Boolean
        ''' <summary>
        ''' M14a: Abstand der Anschlussfuge von der Auflagerachse
        ''' </summary>
        Dim dL As Single
        ''' <summary>
        ''' M14a: Lasche x
        ''' </summary>
        Dim L_Kopplung As Single
        ''' <summary>
        ''' M14a: Auflagerbreite
        ''' </summary>
        Dim L_Lager As Single
        ''' <summary>
        ''' M14a: Eingabe: Nutzungsklasse: kmod, NKL, LastKlasse
        ''' </summary>
        Dim Nutzung As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateParameterNutzungsEinstufung
        ''' <summary>
        ''' M14a: g [kN/m]
        ''' </summary>
        Dim g As Single
        ''' <summary>
        ''' M14a: Meist Verkehrslast [kN/m]
        ''' </summary>
        Dim q1 As Single
        ''' <summary>
        ''' M14a: Schnittkräfte aus QKOMB übergeben
        ''' </summary>
        Dim SchnittkraefteBerechnen As Boolean
    End Structure
    Structure StatikM14a
        ''' <summary>
        ''' M14a Eingabe
        ''' </summary>
        Dim Eingabe As EingabeM14a
        ''' <summary>
        ''' M14a Ergebnisse
        ''' </summary>
        Dim Ergebnisse As ErgebnisseM14a
        Dim Para As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterScherVerbindung
    End Structure
    Structure ErgebnisseM14a

        ''' <summary>
        ''' Abstand der Schrauben vom Auflager (M14a_2): dX [m]
        ''' </summary>
        Dim dX_Schwerpunkt As Single
        ''' <summary>
        ''' Wirksame Systemlänge
        ''' </summary>
        Dim x_eff As Single
        ''' <summary>
        ''' M14a_2: Einwirkungen und Lastfallkombinationen
        ''' </summary>
        Dim EinwirkungenM14() As ErgebnisseLastfallkombinationienM14a
        ''' <summary>
        ''' M14a_2: Materialeigenschaften, Lage und Anzahl der Verbindungsmittel etc.
        ''' </summary>
        Dim VM As Statik_Anschluesse.Duebelkreis.DuebelkreisEigenschaften
        ''' <summary>
        ''' M14a.2: Geometriedaten für die Nachweisrechnung der Kopfbolzen
        ''' </summary>
        Dim dy_Schnitt, dy_1 As Single
        ''' <summary>
        ''' Abstandsbedingungen unter Beachtung von R_axk_30 und R_axk_90, gilt für beide Hölzer
        ''' Gewählt wird der ungünstigere Wert! (M14a.2: a1 und a2)
        ''' </summary>
        Dim aVM_1, aVM_2 As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateVM_Abstaende
        ''' <summary>
        ''' M06_2 / M10_2: a2t
        ''' </summary>
        Dim a2t_unten_1, a2t_oben_1, a2t_unten_2, a2t_oben_2 As Single
        ''' <summary>
        ''' M06/M07/M08/M10/M14a/M14b: n_ideal: Anzahl der Kraftübertragungseinheiten
        ''' </summary>
        Dim nVM_je_Grp As Integer
        ''' <summary>
        ''' M06/M07/M08/M10/M14a/M14b: Anzahl der Bolzen in Faserrichtung
        ''' </summary>
        Dim nVM_vertikal As Integer
        ''' <summary>
        ''' Anzahl der Schrauben senkrecht zur Faserrichtung (M10.2, M14.2)
        ''' </summary>
        Dim nVM_horizontal As Integer
    End Structure
    ''' <summary>
    ''' M3/M6/M7/M10/M15/M13/M14: Ermittelte gesamte Einwirkungen/Lastfallkombinationen
    ''' </summary>
    Structure ErgebnisseLastfallkombinationienM14a
        ''' <summary>
        ''' M14: Flächenlast [kN/m2]
        ''' </summary>
        Dim q_d As Single
        ''' <summary>
        ''' M14a: Moment in der Fuge [kNm]
        ''' </summary>
        Dim M_d_Anschluss As Single
        ''' <summary>
        ''' M14a: Querkraft in der Fuge [kN]
        ''' </summary>
        Dim V_d_Anschluss As Single
        ''' <summary>
        ''' M14a: Querkraft in der Lasche [kN]
        ''' </summary>
        Dim V_d_Laschen As Single
        ''' <summary>
        ''' M14b: Querkraft am Auflager
        ''' </summary>
        Dim V_d_Lager As Single
        ''' <summary>
        ''' M14b: Auflagerpressung
        ''' </summary>
        Dim V_d_Pressung As Single
        ''' <summary>
        ''' Klasse der Lasteinwirkungsdauer
        ''' </summary>
        Dim KLED As Integer
        ''' <summary>
        ''' Modifikationsbeiwert
        ''' </summary>
        Dim k_mod_1 As Single
        ''' <summary>
        ''' Modifikationsbeiwert Holz 2
        ''' </summary>
        Dim k_mod_2 As Single
        Dim SG__V As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterSchnittgroessen
        Dim SIG_V As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterStabSpannungen
        Dim NachweisQuerschnitt As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikDIN1052Abs10_3_3
        ''' <summary>
        ''' M15/M13: Nachweis Querpressung nach [1], S. 259, VM14b_3: mue_f = fc90,d / (1,75 * kmod * fc90,k)
        ''' </summary>
        Dim MUE_f_c90 As Single
        Dim SIGMA_c90 As Single
        ''' <summary>
        ''' M06/M07/M08/M10/M13/M14a/M14b: Charakteristischer/Design Axial Festigkeitswert [kN]
        ''' </summary>
        Dim R_axd As Single
        ''' <summary>
        ''' M06/M08/M10/M14a/M14b: Charakteristischer/Design Lateral Festigkeitswert
        ''' </summary>
        Dim R_90d As Single
        Dim dR_d As Single
        Dim BemWerte() As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikErgebnisTragfaehigkeit
    End Structure
#End Region


#Region "Methoden"

    ''' <summary>
    ''' Results come back only through M14a, and the pass or fail value is not passed on.
    ''' </summary>
    Public Sub Nachweis_M14a_SelectedScrew(CurSr As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateVM_Parameter, ByRef M14a As StatikM14a)

        get_MaterialParameterM14(M14a)
        get_M14aNachweis(M14a, CurSr)

    End Sub
    Public Sub Nachweis_M14a_ForAllScrews(ByRef M14a As StatikM14a)

        Dim bNachweisGefuehrt As Boolean = True
        Dim i As Integer
        Dim TooltipText As String
        Dim curTooltipIndex As Integer
        'Neuen Form_Status aufrufen mit
        Dim ObjFormStatus As New Form_Status.frm_StatusAnzeige
        ObjFormStatus.DBCom = DBCom
        ObjFormStatus.Sprache = Sprache
        ObjFormStatus.lab_SubStatus.Visible = False
        ObjFormStatus.probar_SubStatus.Visible = False
        ' SrListe must hold at least one entry. For an empty list UBound is -1, which
        ' ProgressBar.Maximum does not accept.
        ObjFormStatus.probar_MainStatus.Maximum = UBound(VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe)
        ObjFormStatus.probar_MainStatus.Value = 0
        'mit with dieses Objekts Show ausführen
        With ObjFormStatus
            .Show()
        End With

        ' Strengths do not depend on the screw, so they are read once before the loop.
        get_MaterialParameterM14(M14a)

        For i = 0 To UBound(VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe)
            ObjFormStatus.probar_MainStatus.Value = i
            ' Diameter and length are shown times ten as whole numbers. For example, 0.8 and
            ' 24 give "8x240".
            ObjFormStatus.lab_MainStatus.Text = VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(i).VM_Name & " " & _
                (VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(i).d_1 * 10).ToString("0") & "x" & _
                (VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(i).l_s * 10).ToString("0")
            ' The loop runs on the UI thread, so Update and Refresh repaint the status form
            ' for each screw.
            ObjFormStatus.Update()
            ObjFormStatus.Refresh()

            ' Screws ruled out by head shape or head width are marked unsuitable without
            ' running the check.
            If ((M14a.Eingabe.ALFA_Sr_GRAD < 90 And VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(i).bKopf = 0) Or _
                (Not M14a.Eingabe.VerstaerkungHolz And VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(i).KopfformID = "Zylinderkopf") Or _
                (M14a.Para.VM.Setztiefe > 0 And VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(i).KopfformID <> "Zylinderkopf")) Then
                'Die Schraube ist nicht geeignet!
                curTooltipIndex = 1
                TooltipText = ""
            ElseIf get_M14aNachweis(M14a, VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(i)) Then
                'Die Schraube ist geeignet!
                curTooltipIndex = 0
                ' The tooltip shows rows times screws per side, for example "4 x (3x2)".
                TooltipText = "4 x (" & M14a.Ergebnisse.nVM_vertikal.ToString("0") & "x" & M14a.Ergebnisse.nVM_horizontal.ToString("0") & ")"
            Else
                'Die Schraube ist nicht geeignet!
                curTooltipIndex = 1
                TooltipText = ""
            End If
            ' Image 0 marks a suitable screw and image 1 an unsuitable one.
            VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(i).VM_Node.ImageIndex = curTooltipIndex
            VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(i).VM_Node.SelectedImageIndex = curTooltipIndex
            'tooltip Text eintragen
            VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(i).ToolTipText = TooltipText
        Next

        ObjFormStatus.Close()
        ObjFormStatus.Dispose()

    End Sub

    ''' <summary>
    ''' Materialparameter ermitteln
    ''' </summary>
    ''' <param name="M14a"></param>
    ''' <remarks></remarks>
    Private Sub get_MaterialParameterM14(ByRef M14a As StatikM14a)
        'Festigkeiten:
        If M14a.Eingabe.VerstaerkungHolz Then M14a.Para.Holz1.MatProp.charWerte = Statik_DIN_AnhangF_Obj.get_charFestigkeiten(M14a.Para.Holz1.MatProp.FKL.Index, M14a.Para.Holz1.t)
        ' Holz1 strengths are read only with timber reinforcement. Otherwise Holz1 keeps the
        ' values set by the caller.
        M14a.Para.Holz2.MatProp.charWerte = Statik_DIN_AnhangF_Obj.get_charFestigkeiten(M14a.Para.Holz2.MatProp.FKL.Index, M14a.Para.Holz2.t)
    End Sub
    Private Function get_M14aNachweis(ByRef M14a As StatikM14a, CurVM As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateVM_Parameter) As Boolean

        Dim i, j, k, j2 As Integer
        Dim bBackMitteFehlflaeche As Boolean
        Dim dy_2, b1, Dy As Single
        Dim bNachweisGefuehrt As Boolean = False
        Dim dMinx_eff As Single
        Dim Nue_Sigma_d_Max As Single
        Dim Nue_Sigma_d As Single
        Dim dy_VM_von_UK_Verstaerkung As Single
        Dim q_Fehlflaechen(0) As StandardQuerschnittswerte.Statik_StandardQuerschnittswerte.StatikFehlflaechenDefinitionQuadrat


        'Keine Berechnung, wenn:
        '-b1_effMin (in [1], Gl. (13.2)) wird unterschritten

        bBackMitteFehlflaeche = False
        ' dy_2 is the height of the upper part. It is Holz1.h with timber reinforcement,
        ' otherwise the steel section height set just below.
        dy_2 = M14a.Para.Holz1.h
        dy_VM_von_UK_Verstaerkung = M14a.Para.Holz2.h
        dMinx_eff = 0
        If Not M14a.Eingabe.VerstaerkungHolz Then dy_2 = M14a.Para.Stahl.Querschnittswerte.h

        ' Screw 614 and predrilled screws pass the hole-area flag to the spacing calculation.
        If CurVM.VM_ID = "614" Or M14a.Para.VM.Vorgebohrt Then bBackMitteFehlflaeche = True

        'Abstandsbedingungen für Dübel , gilt für beide Hölzer:
        M14a.Ergebnisse.aVM_1 = StatikDIN1052.Statik_DIN1052_Abs12_5.get_NagelAbstaendeDIN1052(-PI / 2, M14a.Para.Holz1.MatProp.charWerte.ROH, M14a.Para.Holz1.MatProp.Material.Index, CurVM.VM_ID, CurVM.d_1, 0, bBackMitteFehlflaeche, Not M14a.Eingabe.VerstaerkungHolz)
        'Der Schraubenschaft muss in der Box2 liegen
        If Not M14a.Eingabe.VerstaerkungHolz Then
            'Kopfbolzen angeschlossen mit Stahllasche: Der Schraubenschaft muss in der Lasche 2 liegen WICHTIGE ANNAHME!!!!!
            If (dy_2 - (M14a.Para.Stahl.Querschnittswerte.h2c - CurVM.d_k)) / 2 > M14a.Ergebnisse.aVM_1.a2t Then M14a.Ergebnisse.aVM_1.a2t = (dy_2 - (M14a.Para.Stahl.Querschnittswerte.h2c - CurVM.d_k)) / 2
        End If
        ' Holz2 spacings are always computed for timber on timber. The aVM_1.a2t of the
        ' steel-plate case may already have been enlarged above.
        M14a.Ergebnisse.aVM_2 = StatikDIN1052.Statik_DIN1052_Abs12_5.get_NagelAbstaendeDIN1052(-PI / 2, M14a.Para.Holz2.MatProp.charWerte.ROH, M14a.Para.Holz2.MatProp.Material.Index, CurVM.VM_ID, CurVM.d_1, 0, bBackMitteFehlflaeche, False)

        'Hinweis: In Holz1 (oberes Holz wirkt bei der unteren Auflagerkraft eine Diagonale (Sparren auf Sparren) = M14a.Para.VM.Setztiefe = eingedrehte Tiefe des Dübels im anderen Holz

        'VM14a_2, Kraftübertragung am unteren Ende des Anschlusses: vgl. DIN 1052:2008-12, Gl. (63) und Gl. 64)
        'Durch das obere Holz (Holz1)
        M14a.Ergebnisse.a2t_unten_1 = Math.Max(Math.Max(dy_2 - dy_VM_von_UK_Verstaerkung + Math.Max(0, -M14a.Eingabe.dy_UK), M14a.Para.VM.Setztiefe + Math.Max(0, -M14a.Eingabe.dy_UK)) + M14a.Ergebnisse.aVM_2.a2t, M14a.Ergebnisse.aVM_1.a2t + M14a.Para.VM.Setztiefe)

        ' The lower edge distance must leave room for the upper one inside dy_2. For example,
        ' dy_2 24, Holz2 height 20, dy_UK -2, Setztiefe 0 and a2t values of 3 give a2t_unten_1
        ' = Max(Max(6, 2) + 3, 3) = 9. That is within 24 - 3 = 21.
        If M14a.Ergebnisse.a2t_unten_1 > dy_2 - M14a.Ergebnisse.aVM_1.a2t Then
            'Nicht alle Steineisen können angeschlossen werden!
            Return False
        End If
        'VM14a_2, Kraftübertragung am oberen Ende des Anschlusses: vgl. DIN 1052:2008-12, Gl. (63) und Gl. 64)
        'Durch das obere Holz (Holz1)
        M14a.Ergebnisse.a2t_oben_1 = Math.Max(Math.Max(M14a.Ergebnisse.aVM_1.a2t + M14a.Para.VM.Setztiefe, Math.Min(Math.Max(0, dy_2 - dy_VM_von_UK_Verstaerkung + M14a.Eingabe.dy_UK) + M14a.Ergebnisse.aVM_2.a2t, dy_2 - M14a.Ergebnisse.aVM_1.a2t)), M14a.Para.VM.Setztiefe + M14a.Ergebnisse.aVM_1.a2t)
        ' The same limit applies to the upper edge distance in the upper part.
        If M14a.Ergebnisse.a2t_oben_1 > dy_2 - M14a.Ergebnisse.aVM_1.a2t Then
            'Nicht alle Steineisen können angeschlossen werden!
            Return False
        End If
        'VM14a_2, Kraftübertragung am unteren Ende des Anschlusses: vgl. DIN 1052:2008-12, Gl. (63) und Gl. 64)
        'Durch das untere Holz (Holz2)
        M14a.Ergebnisse.a2t_unten_2 = Math.Max(Math.Max(dy_2 - dy_VM_von_UK_Verstaerkung + Math.Max(0, M14a.Eingabe.dy_UK) + M14a.Para.VM.Setztiefe, M14a.Ergebnisse.aVM_1.a2t + M14a.Para.VM.Setztiefe), M14a.Ergebnisse.aVM_2.a2t)
        ' In Holz2 both edge distances are limited by its own height minus aVM_2.a2t.
        If M14a.Ergebnisse.a2t_unten_2 > dy_VM_von_UK_Verstaerkung - M14a.Ergebnisse.aVM_2.a2t Then
            'Nicht alle Steineisen können angeschlossen werden!
            Return False
        End If
        'VM14a_2, Kraftübertragung am oberen Ende des Anschlusses: vgl. DIN 1052:2008-12, Gl. (63) und Gl. 64)
        'Durch das untere Holz (Holz2)
        M14a.Ergebnisse.a2t_oben_2 = Math.Max(Math.Max(dy_2 - dy_VM_von_UK_Verstaerkung + Math.Max(0, -M14a.Eingabe.dy_UK) + M14a.Para.VM.Setztiefe, M14a.Ergebnisse.aVM_1.a2t + M14a.Para.VM.Setztiefe), M14a.Ergebnisse.aVM_2.a2t)
        ' The same limit applies to the upper edge distance in Holz2.
        If M14a.Ergebnisse.a2t_oben_2 > dy_VM_von_UK_Verstaerkung - M14a.Ergebnisse.aVM_2.a2t Then
            'Nicht alle Steineisen können angeschlossen werden!
            Return False
        End If

        'Optimierung, vgl. [1], S. 271, oben:
        ' Dieser Vorschlag verringert den Schnittgrößenversatz, indem der Schraubenschwerpunkt mit dem Schwerpunkt des Fugenquerschnittes übereinstimmend angeordnet wird.
        M14a.Ergebnisse.dX_Schwerpunkt = M14a.Eingabe.dL + (M14a.Eingabe.L_Lager - M14a.Ergebnisse.aVM_1.a1c + M14a.Ergebnisse.aVM_2.a1c) / 2

        '-------------------------------------
        'Ermittlung der möglichen Anzahl der Schrauben für den gewählten Schraubendurchmesser:
        '------------------------------------
        If M14a.Eingabe.ALFA_Sr_GRAD < 90 Then
            'Geneigte Schrauben: vertikal(in Faserrichtung) rücken die Schrauben immer bis an das Auflager heran:
            'in Holzfaserrichtung geneigte Schrauben: Es liegt immer nur eine Schraube in der Vertikalen vor:
            If M14a.Eingabe.dy_UK < 0 Then
                'Rechnung oberer Anschluss => dy_1 = M14a.Eingabe.dL
                'Rechnung unterer Anschluss => dy_2 = M14a.Eingabe.dL + (M14a.Eingabe.LSys - M14a.Eingabe.dL - M14a.Eingabe.L_Kopplung)
            End If
            ' Inclined screws always get two rows, independent of the timber height.
            M14a.Ergebnisse.nVM_vertikal = 2
        ElseIf dy_2 - M14a.Ergebnisse.a2t_oben_1 - M14a.Ergebnisse.a2t_unten_1 < 0 Or dy_VM_von_UK_Verstaerkung - M14a.Ergebnisse.a2t_oben_2 - M14a.Ergebnisse.a2t_unten_2 < 0 Then
            'nicht alle Dübelreihen in einer Höhe angeschlossen werden können
            M14a.Ergebnisse.nVM_vertikal = 0
        Else
            ' The row count is the free height divided by the larger a2, rounded down, plus
            ' one, taking the smaller count of the two timbers. With dy_2 24 and edge
            ' distances 5 and 9, the free height is 10. With a2 4 that gives 3 rows. Holz2
            ' with 20 - 5 - 6 = 9 also gives 3, so the result is 3.
            M14a.Ergebnisse.nVM_vertikal = Math.Min(Math.Floor(Math.Max(0, dy_2 - M14a.Ergebnisse.a2t_oben_1 - M14a.Ergebnisse.a2t_unten_1) / Math.Max(M14a.Ergebnisse.aVM_1.a2, M14a.Ergebnisse.aVM_2.a2)) + 1, _
                                                    Math.Floor(Math.Max(0, dy_VM_von_UK_Verstaerkung - M14a.Ergebnisse.a2t_oben_2 - M14a.Ergebnisse.a2t_unten_2) / Math.Max(M14a.Ergebnisse.aVM_1.a2, M14a.Ergebnisse.aVM_2.a2)) + 1)
        End If


        '-----------------------------------------------
        '-------------------------------------
        'Schnittkräfte für die Nachweise
        If M14a.Eingabe.VerstaerkungHolz Then
            'Faktor für die Tragseite:
            M14a.Para.Holz1.Querschnittswerte.b = M14a.Para.Holz1.t
            ' Width is set to the thickness t, so the section properties computed next give A
            ' = t * h. These gross values are later reduced by the screw holes.
            M14a.Para.Holz1.Querschnittswerte.h = M14a.Para.Holz1.h
            'Holz1: Querschnitt hat bei b = t gilt => A = t * h:
            Call StandardQuerschnittswerte.Statik_StandardQuerschnittswerte.get_StandardQuerschnittsParameter(M14a.Para.Holz1.Querschnittswerte)
        End If

        ''Nachweisschleifen
        ReDim M14a.Ergebnisse.VM.Lasten(0 To UBound(M14a.Ergebnisse.EinwirkungenM14))

        '--------------------------------------------------------------------
        'Annahme: Schnittkräfte vorhanden in den Flächenlasten der Einwirkungen, sonst kann der Anschluss nur für eine Schrauben-, bzw. Duebelkreis-Dimension ausgelegt werden
        '--------------------------------------------------------------------
        If M14a.Eingabe.SchnittkraefteBerechnen Then
            'Querschnittsnachweise:
            For i = 0 To UBound(M14a.Ergebnisse.EinwirkungenM14)
                ' There is one load entry per combination. Lasten was sized to match
                ' EinwirkungenM14 just before this, so that array must be allocated before the
                ' check runs.
                With M14a.Ergebnisse.EinwirkungenM14(i)

                    'k_mod-Beiwert für die jeweilige Lastfallkombination einlesen:
                    .k_mod_1 = Statik_DIN_AnhangF_Obj.get_kMod(M14a.Para.Holz1.MatProp.Material.Index, M14a.Eingabe.Nutzung.NKL, .KLED)
                    ' k_mod depends on the material, the service class and the load-duration
                    ' class of this combination.
                    .k_mod_2 = Statik_DIN_AnhangF_Obj.get_kMod(M14a.Para.Holz2.MatProp.Material.Index, M14a.Eingabe.Nutzung.NKL, .KLED)

                    'Mit diesem Moment die Verbindungsmittel berechnen:
                    'Schnittgrößen in der Verbindungsebene:
                    .V_d_Lager = .q_d * M14a.Eingabe.LSys / 2
                    ' The support pressure keeps the full reaction, taken before V_d_Lager is
                    ' reduced below.
                    .V_d_Pressung = .V_d_Lager 'nur wenn die Stellung U2 auch ermittelt wird, siehe q2_d
                    ' The joint shear is the reaction minus the load up to the middle of the
                    ' plate. dL 0.5 and L_Kopplung 1 give 5 - 1*2 = 3.
                    .V_d_Anschluss = .V_d_Lager - (M14a.Eingabe.dL + M14a.Eingabe.L_Kopplung / 2) * .q_d
                    ' The lever arm is L_Lager/2 + dL + L_Kopplung/2. With L_Lager 0.2 this
                    ' gives 5*1.1 - 1^2*2/2 = 4.5.
                    .M_d_Anschluss = .V_d_Lager * (M14a.Eingabe.L_Lager / 2 + M14a.Eingabe.dL + M14a.Eingabe.L_Kopplung / 2) - (M14a.Eingabe.dL + M14a.Eingabe.L_Kopplung / 2) ^ 2 * .q_d / 2

                    'Holzquerschnitt führt keine Querkräfte ab, nur die Steineisen
                    .V_d_Lager = .q_d * (M14a.Eingabe.LSys / 2 - dy_2)

                    'Schnittgrößen im Schwerpunkt des Holzes:
                    .SG__V.Qz = .V_d_Lager
                    ' Qz takes the reduced V_d_Lager = q_d * (LSys/2 - dy_2), not the full
                    ' reaction.
                    .SG__V.k_mod_Q = .k_mod_1
                    .SG__V.My = .M_d_Anschluss
                    .SG__V.k_mod_M = .k_mod_1


                    'Kraftübertragung nur am unteren Ende des Anschlusses
                    'Fehlflächen liegen weit entfernt, so dass nur die Sparrenoberkante rechnerisch geschwächt werden muss:

                    'Querschnitt unterer Sparren: Mit der Querkraft in der Verbindungsebene Schnittgrößen für die Fugenabscherebene ermitteln
                    'Schubspannungen für die Querschnittsnachweise:
                    ''Fehlerpotenzial, wenn Stahlquerschnitt im Holzquerschnitt und der Schraubenschaft nicht in der Verbindungsebene liegen

                    'Fehlflächen ermitteln und Kopfbolzen definieren:
                    M14a.Ergebnisse.VM.Lasten(i).M = .M_d_Anschluss
                    ' The dowel-circle calculation receives the joint moment and shear of each
                    ' combination, with no axial force.
                    M14a.Ergebnisse.VM.Lasten(i).V = .V_d_Anschluss
                    M14a.Ergebnisse.VM.Lasten(i).N = 0
                End With
            Next i
        End If

        '-----------------------------------------------------
        'Kraftübertragung am oberen UND unteren Ende des Anschlusses:

        'Berechnung der aufnehmbaren Lateralkräfte (Kraftübertragung senkrecht zur Faserrichtung)
        'kontrolliert, ok am 25.08.2006
        If Not get_R90_VM(M14a, CurVM) Then Return False

        ' b1 is the length along the grain left for screws after both end distances. For
        ' example, L_Kopplung 60 with a1c values of 10 and 12 gives 38. The search below tries
        ' j = 1 to 50 screws per side and returns False once b1 cannot hold 2j-1 spacings of
        ' the larger a1. With b1 38 and a1 8, j = 1 needs 8, j = 2 needs 24 and j = 3 needs
        ' 40, so it stops there.
        b1 = M14a.Eingabe.L_Kopplung - M14a.Ergebnisse.aVM_1.a1c - M14a.Ergebnisse.aVM_2.a1c
        ' these shear forces are usually very low (because angle between glulam und steel is very Low), therefore the resulting bolt forces will be Low, too, so that so many bolts in a row cannot be applied.
        For j = 1 To 50
            'Endabstand zum Holzende:
            If b1 - (2 * (j - 1) + 1) * Math.Max(M14a.Ergebnisse.aVM_1.a1, M14a.Ergebnisse.aVM_2.a1) < 0 Then Return False
            'Wenn zwei Ebene vorliegen, dann muss davon ausgegangen werden, dass eine horizontale Schraubenreihe nur eine Schraube aufnehmen kann.
            If M14a.Eingabe.ALFA_Sr_GRAD = 90 Then
                'Die Schrauben behindern sich untereinander (da zwei Reihen) bei einer Neigung von 90°:
                i = 0
            Else
                'Die untere horizontale Rieh kann nicht belegt werden:
                i = 1
                ' Dy is half the larger a1. It offsets the top row of inclined screws so it
                ' does not line up with the row below.
                Dy = Math.Max(M14a.Ergebnisse.aVM_1.a1, M14a.Ergebnisse.aVM_2.a1) / 2
            End If
            ' k is the highest row index tried, so layouts with k+1 rows are tested from the
            ' fewest upward. The first layout that passes is kept. For inclined screws k
            ' starts at 1, so there are at least two rows. If nVM_vertikal is 0, this loop is
            ' empty for every j and the search ends with False through the b1 check.
            For k = i To M14a.Ergebnisse.nVM_vertikal - 1
                'Platz für zwei Schraubenreihen für Sparren parallel zur Faserrichtung:
                ReDim M14a.Ergebnisse.VM.Verbindunsmittel(0 To (2 * j - 1), 0 To k)
                ' i is reused here as the row index. The enclosing k loop read its start value
                ' once when it began, so overwriting i does not shift k.
                For i = 0 To k 'k ist die Anzahl der vertikal angeordneten Schrauben
                    ' Each position j2 is mirrored about the joint centre X = 0. Index j2 gets
                    ' the negative X and index 2j-1-j2 the positive one. With b1 38, a1 8 and
                    ' j 2, the row lies at -19, -11, 11 and 19.
                    For j2 = 0 To j - 1
                        ' For inclined screws only the top row (i = k) is pulled inward by
                        ' k*Dy. With k 1 and Dy 4, the top row lies at -15, -7, 7 and 15 while
                        ' the lower row stays at -19, -11, 11 and 19. Y is set to 0 for every
                        ' screw.
                        If M14a.Eingabe.ALFA_Sr_GRAD < 90 And i = k Then
                            'Es ist nur eine Schraube vorhanden, diese darf aber nicht in der gleichen vertikalen Linien liegen wie die unten liegende; damit würden sie sich behindern (gegeinseitig)
                            ReDim M14a.Ergebnisse.VM.Verbindunsmittel(j2, i).Einwirkungen(0 To UBound(M14a.Ergebnisse.EinwirkungenM14))
                            M14a.Ergebnisse.VM.Verbindunsmittel(j2, i).Koord_VM.X = -(b1 / 2 - (j2 * Math.Max(M14a.Ergebnisse.aVM_1.a1, M14a.Ergebnisse.aVM_2.a1) + i * Dy))
                            M14a.Ergebnisse.VM.Verbindunsmittel(j2, i).Koord_VM.Y = 0
                            ReDim M14a.Ergebnisse.VM.Verbindunsmittel((2 * j - 1) - j2, i).Einwirkungen(0 To UBound(M14a.Ergebnisse.EinwirkungenM14))
                            M14a.Ergebnisse.VM.Verbindunsmittel((2 * j - 1) - j2, i).Koord_VM.X = b1 / 2 - (j2 * Math.Max(M14a.Ergebnisse.aVM_1.a1, M14a.Ergebnisse.aVM_2.a1) + i * Dy)
                            M14a.Ergebnisse.VM.Verbindunsmittel((2 * j - 1) - j2, i).Koord_VM.Y = 0
                        Else
                            ReDim M14a.Ergebnisse.VM.Verbindunsmittel(j2, i).Einwirkungen(0 To UBound(M14a.Ergebnisse.EinwirkungenM14))
                            M14a.Ergebnisse.VM.Verbindunsmittel(j2, i).Koord_VM.X = -(b1 / 2 - j2 * Math.Max(M14a.Ergebnisse.aVM_1.a1, M14a.Ergebnisse.aVM_2.a1))
                            M14a.Ergebnisse.VM.Verbindunsmittel(j2, i).Koord_VM.Y = 0
                            ReDim M14a.Ergebnisse.VM.Verbindunsmittel((2 * j - 1) - j2, i).Einwirkungen(0 To UBound(M14a.Ergebnisse.EinwirkungenM14))
                            M14a.Ergebnisse.VM.Verbindunsmittel((2 * j - 1) - j2, i).Koord_VM.X = b1 / 2 - j2 * Math.Max(M14a.Ergebnisse.aVM_1.a1, M14a.Ergebnisse.aVM_2.a1)
                            M14a.Ergebnisse.VM.Verbindunsmittel((2 * j - 1) - j2, i).Koord_VM.Y = 0
                        End If
                    Next
                Next i

                'k_mod und R_90d jeder Schraube berechnen, mit Begrenzung nur die untere Reihe zu nutzen (horizontale Neigung)
                'Müssen auch Stahllaschenzugkräfte aufnehmen!

                'Duebelkreis für das obere Holz:
                Call Statik_Duebelkreis_Obj.DuebelkreisBerechnen(M14a.Ergebnisse.VM)

                'Kontrollieren, ob jede Schraube zwei Schrauben aufnehmen kann:
                bNachweisGefuehrt = True
                For i = 0 To UBound(M14a.Ergebnisse.EinwirkungenM14)
                    ' A layout passes only if, in every combination, one screw's lateral
                    ' capacity is at least half of the largest lateral screw force from the
                    ' dowel-circle calculation. For example, R_90d 3 against F 5 passes, since
                    ' 3 >= 2.5.
                    If M14a.Ergebnisse.EinwirkungenM14(i).R_90d < M14a.Ergebnisse.VM.Lasten(i).F_VM_MaxLateral / 2 Then
                        bNachweisGefuehrt = False
                        'Mit dieser Schrauben-Konstillation hält der Anschluss den Schnittgrößen nicht stand:
                        Exit For
                    End If
                Next i
                If bNachweisGefuehrt Then
                    'Die Schrauben halten den Schnittgrößen stand. Dieser Schritt sollte abgebrochen werden.
                    M14a.Ergebnisse.nVM_vertikal = k + 1
                    M14a.Ergebnisse.nVM_horizontal = j
                    'Anzahl der Schrauben je Gruppe:
                    M14a.Ergebnisse.nVM_je_Grp = M14a.Ergebnisse.nVM_vertikal * M14a.Ergebnisse.nVM_horizontal

                    'MinMaxlast entsprechend weiter unten aus [1] (21.07.2010) ermitteln und für alle Schrauben verwenden:
                    If M14a.Eingabe.ALFA_Sr_GRAD < 90 Then
                        'Minimalen Endabstand berücksichtigen
                        M14a.Ergebnisse.x_eff = b1 - ((2 * j - 1) * Dy)
                    Else
                        'Minimalen Endabstand berücksichtigen
                        M14a.Ergebnisse.x_eff = b1 - ((j - 1) * Math.Max(M14a.Ergebnisse.aVM_1.a1, M14a.Ergebnisse.aVM_2.a1))
                    End If
                    ' x_eff, set just above, is the lever arm that turns M_d_Anschluss into a
                    ' plate force below. With b1 38 and a1 8, j = 2 gives 38 - 8 = 30 at 90
                    ' degrees. For inclined screws, with Dy 4, it gives 38 - 3*4 = 26.
                    bNachweisGefuehrt = True
                    'Die Berechnung wird beendet:
                    GoTo nachweiseGefuehrt
                End If
            Next k
        Next j

' This label is reached by GoTo on success or after all layouts are exhausted. In the second case
' bNachweisGefuehrt is False, so the function returns False even though the cross-section checks
' below still run.
nachweiseGefuehrt:

        'Nachweis nach DIN 1052:2008-12, Abs. 10.3.3 fertig: Weiter mit M14a.2:

        '-----------------------------------------------
        'Querschnittsnachweise nach Übertragung der Querkräfte des Anschlusses

        Nue_Sigma_d_Max = 0
        Nue_Sigma_d = 0

        If M14a.Eingabe.VerstaerkungHolz Then
            ' For inclined screws nVM_vertikal is at least 2 here, either fixed at 2 above or
            ' k+1 with k >= 1. The indexes 0 and 1 written below therefore exist.
            ReDim q_Fehlflaechen(M14a.Ergebnisse.nVM_vertikal - 1)
            'Hier werden nicht die Fehlflächen des 1. Holzes in das zweite Holz, sondern auch in das untere Holz übertragen
            '(geht bei Anschlüssen mit Futterholz und Überblattung bei einem Winkel von 20 Grad nicht)
            If M14a.Eingabe.ALFA_Sr_GRAD < 90 Then
                'Flächen aus dem Stahlquerschnitt berücksichtigen:
                q_Fehlflaechen(0) = StandardQuerschnittswerte.Statik_StandardQuerschnittswerte.get_FehlflaecheAusVerbindungsmittel(CurVM, M14a.Para.Holz1.t, M14a.Para.Holz1.h, M14a.Para.VM.Setztiefe, 90 - M14a.Eingabe.ALFA_Sr_GRAD, 0, -M14a.Para.Holz1.t / 2)
                q_Fehlflaechen(1) = StandardQuerschnittswerte.Statik_StandardQuerschnittswerte.get_FehlflaecheAusVerbindungsmittel(CurVM, M14a.Para.Holz1.t, M14a.Para.Holz1.h, M14a.Para.VM.Setztiefe, -(90 - M14a.Eingabe.ALFA_Sr_GRAD), 0, -M14a.Para.Holz1.t / 2)
            Else
                'Dies gilt dann nicht bei einer schrägen Lage der Schrauben:
                For i = 0 To M14a.Ergebnisse.nVM_vertikal - 1
                    'Zug- und Druckquerschnitt:
                    Dy = -dy_2 / 2 + M14a.Ergebnisse.a2t_unten_1 + i * (dy_2 - M14a.Ergebnisse.a2t_unten_1 - M14a.Ergebnisse.a2t_oben_1) / Math.Max(1, M14a.Ergebnisse.nVM_vertikal - 1)
                    ' The screws are spread evenly from a2t_unten_1 above the lower edge to
                    ' a2t_oben_1 below the upper edge, measured from the section centre. With
                    ' dy_2 24, unten 9, oben 5 and 3 rows, Dy comes out as -3, 2 and 7.
                    q_Fehlflaechen(i) = StandardQuerschnittswerte.Statik_StandardQuerschnittswerte.get_FehlflaecheAusVerbindungsmittel(CurVM, M14a.Para.Holz1.t, dy_2, 0, 0, Dy, -M14a.Para.Holz1.t / 2)
                Next
            End If

            'Querschnittsnachweis des oberen Holzes erbringen, das die Diagonale aufnehmen muss:
            Call StandardQuerschnittswerte.Statik_StandardQuerschnittswerte.get_NettoQuerschnittsParameterNEU(M14a.Para.Holz1.Querschnittswerte, q_Fehlflaechen)
            'Eingriff in den oberen Querschnitt:
            For i = 0 To UBound(M14a.Ergebnisse.EinwirkungenM14)
                'Auflagerseite:
                'Momentan überflüssig, macht Sparren schwächer, hier kommt die Bedingung nicht mehr zum Tragen!
                If M14a.Ergebnisse.EinwirkungenM14(i).M_d_Anschluss / M14a.Ergebnisse.x_eff - M14a.Ergebnisse.EinwirkungenM14(i).V_d_Anschluss / 2 > M14a.Ergebnisse.EinwirkungenM14(i).V_d_Lager Then
                    ' The plate force is M/x_eff minus half the joint shear when that exceeds
                    ' V_d_Lager. M 4.5, x_eff 1.5 and V 3 give 1.5.
                    M14a.Ergebnisse.EinwirkungenM14(i).V_d_Laschen = M14a.Ergebnisse.EinwirkungenM14(i).M_d_Anschluss / M14a.Ergebnisse.x_eff - M14a.Ergebnisse.EinwirkungenM14(i).V_d_Anschluss / 2
                Else
                    'Querkraft:
                    M14a.Ergebnisse.EinwirkungenM14(i).V_d_Laschen = M14a.Ergebnisse.EinwirkungenM14(i).V_d_Lager
                End If
                M14a.Ergebnisse.EinwirkungenM14(i).SG__V.Qz = M14a.Ergebnisse.EinwirkungenM14(i).V_d_Laschen

                'Nachweis der Verbindungsmittel
                'Holz1 - Querschnitt mit M14a.Para.Holz1.MatProp.charWerte nachweisen:
                'Stahlblche und Schraube wurden schon nachgewiesen
                'Querschnittsnachweis M14a.Para.Holz1.MatProp.charWerte, nue_Sigma_d:
                Nue_Sigma_d = StatikDIN1052.Statik_DIN1052_Abs10_3_3.StatikNachweis_DIN1052_BiegeKnicken(M14a.Ergebnisse.EinwirkungenM14(i).SG__V, M14a.Para.Holz1.Querschnittswerte, M14a.Para.Holz1.MatProp.charWerte, M14a.Para.Holz1.MatProp.charWerte.GAMMA_M, M14a.Ergebnisse.EinwirkungenM14(i).SIG_V, M14a.Ergebnisse.EinwirkungenM14(i).NachweisQuerschnitt, Me.DBCom)

                If Nue_Sigma_d > Nue_Sigma_d_Max Then Nue_Sigma_d_Max = Nue_Sigma_d
                ' The first combination with utilisation above 1 ends the check. After this,
                ' the support pressure uses a contact length of L_Lager + 3 and is compared
                ' with 1.75 * k_mod * f_c90k / GAMMA_M.
                If Nue_Sigma_d_Max > 1 Then
                    'Der Querschnittsnachweis ist nicht erfüllt!
                    Return False
                End If
                'Holz2: Auflagerdruck rechtwinklig zur Faserrichtung nachweisen:
                M14a.Ergebnisse.EinwirkungenM14(i).SIGMA_c90 = M14a.Ergebnisse.EinwirkungenM14(i).V_d_Pressung / (M14a.Para.Holz1.Querschnittswerte.nBauteile * M14a.Para.Holz1.Querschnittswerte.b * (M14a.Eingabe.L_Lager + 3))
                'mue_f: Nachweis Querpressung nach [1], S. 259, VM14b_3: mue_f = fc90,d / (1,75 * kmod * fc90,k) vgl. DIN1052:204-07 (103):
                M14a.Ergebnisse.EinwirkungenM14(i).MUE_f_c90 = M14a.Ergebnisse.EinwirkungenM14(i).SIGMA_c90 / (1.75 * M14a.Ergebnisse.EinwirkungenM14(i).k_mod_1 * M14a.Para.Holz1.MatProp.charWerte.f_c90k / M14a.Para.Holz1.MatProp.charWerte.GAMMA_M)
                'kontrollieren, ob < 1.0
                If M14a.Ergebnisse.EinwirkungenM14(i).MUE_f_c90 > 1 Then
                    'Der Nachweis ist nicht erfüllt!
                    Return False
                End If
            Next i
        Else 'Kann auch bei Holz Beachtung finden, wenn nur im Stahlquerschnitt Schlitze scharnierartig gehalten werden
            For i = 0 To UBound(M14a.Ergebnisse.EinwirkungenM14)
                'Auflagerseite:
                'Momentan überflüssig, macht Sparren schwächer, hier kommt die Bedingung nicht mehr zum Tragen!
                If M14a.Ergebnisse.EinwirkungenM14(i).M_d_Anschluss / M14a.Ergebnisse.x_eff - M14a.Ergebnisse.EinwirkungenM14(i).V_d_Anschluss > M14a.Ergebnisse.EinwirkungenM14(i).V_d_Lager Then
                    ' The steel-plate case subtracts the full joint shear, not half.
                    M14a.Ergebnisse.EinwirkungenM14(i).V_d_Laschen = M14a.Ergebnisse.EinwirkungenM14(i).M_d_Anschluss / M14a.Ergebnisse.x_eff - M14a.Ergebnisse.EinwirkungenM14(i).V_d_Anschluss
                Else
                    'Querkraft:
                    M14a.Ergebnisse.EinwirkungenM14(i).V_d_Laschen = M14a.Ergebnisse.EinwirkungenM14(i).V_d_Lager
                End If
                M14a.Ergebnisse.EinwirkungenM14(i).SG__V.Qz = M14a.Ergebnisse.EinwirkungenM14(i).V_d_Laschen
                ' The bending stress uses the net section modulus. SG__V.My comes from the
                ' combination loop above.
                M14a.Ergebnisse.EinwirkungenM14(i).SIG_V.SigBy = M14a.Ergebnisse.EinwirkungenM14(i).SG__V.My / M14a.Para.Stahl.Querschnittswerte.minWy_n
                ' The shear stress is Qz * S / (t * I), and its limit below is f_yk / (sqrt(3)
                ' * GAMMA_Steel).
                M14a.Ergebnisse.EinwirkungenM14(i).SIG_V.TauZ = M14a.Ergebnisse.EinwirkungenM14(i).SG__V.Qz * M14a.Para.Stahl.Querschnittswerte.Sy_o / (M14a.Para.Stahl.t * M14a.Para.Stahl.Querschnittswerte.Iy_n)
                M14a.Ergebnisse.EinwirkungenM14(i).NachweisQuerschnitt.nueMy = M14a.Ergebnisse.EinwirkungenM14(i).SIG_V.SigBy / (M14a.Para.Stahl.f_yk / NormEinstellungen.NormEinstellungenClass.GAMMA_Steel)
                'vgl. [4], S 42, Gl. 8a)
                M14a.Ergebnisse.EinwirkungenM14(i).NachweisQuerschnitt.nueVz = M14a.Ergebnisse.EinwirkungenM14(i).SIG_V.TauZ / (M14a.Para.Stahl.f_yk / (Math.Sqrt(3) * NormEinstellungen.NormEinstellungenClass.GAMMA_Steel))
                ' Bending and shear are checked separately, and only the larger utilisation
                ' counts.
                Nue_Sigma_d = Math.Max(M14a.Ergebnisse.EinwirkungenM14(i).NachweisQuerschnitt.nueMy, M14a.Ergebnisse.EinwirkungenM14(i).NachweisQuerschnitt.nueVz)

                If Nue_Sigma_d > Nue_Sigma_d_Max Then Nue_Sigma_d_Max = Nue_Sigma_d
                If Nue_Sigma_d_Max > 1 Then
                    'Der Querschnittsnachweis ist nicht erfüllt!
                    Return False
                End If
            Next
        End If
        Return bNachweisGefuehrt

    End Function

    ''' <summary>
    ''' This sets the screw part lengths, materials and k_mod for each combination and stores
    ''' the lateral capacity R_90d. It returns False as soon as a geometric limit or a capacity
    ''' fails.
    ''' </summary>
    Private Function get_R90_VM(ByRef M14a As StatikM14a, ByVal CurVM As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateVM_Parameter) As Boolean

        Dim i As Integer
        Dim ALFA_VM_RAD As Single
        Dim SL_Min, SL_MinGes, SL_Max, SL_M03Max As Single
        Dim ROH, Dy, Dy_Spitze As Single
        Dim ObjM03 As StatikM03.StatikM03_Berechnung.Statik_M03

        'Den Winkel der Verbindungsmittel übernehmen:
        ALFA_VM_RAD = CSng(PI / 2) - M14a.Eingabe.ALFA_Sr_RAD

        'VM14a_3: R_90 berechnen (Schraube senkrecht zur Faserrichtung angeordnet)
        'Alle Einwirkungen für einen Anschluss durchprüfen
        For i = 0 To UBound(M14a.Ergebnisse.EinwirkungenM14)

            'Einscheren: Die Scherkraft rechtwinklig zur Faserrichtung je Einscherfläche ermitteln:
            'Kontrolle 20090417
            Select Case M14a.Para.VM.VM_Grp
                ' Groups 1 to 3 set no limits. SL_MinGes and SL_Max therefore keep 0 on the
                ' first combination, and the length check after this Select rejects any screw
                ' with l_s > 0.
                Case 1, 2, 3
                    'Nägel und Holzschrauben:
                    'trifft nicht zu, siehe conIF_Sr_Einschraubtiefe
                Case 4, 5, 6
                    Select Case CurVM.VM_ID
                        Case 472

                        Case 514
                            'Schaftdurchmesser:
                            Select Case CurVM.d_1
                                ' Diameters are compared exactly. A d_1 not listed leaves
                                ' SL_Min as it was, which is 0 on the first combination.
                                Case 0.6F
                                    SL_Min = 2.4
                                Case 0.7F
                                    SL_Min = 3
                                Case 0.8F
                                    SL_Min = 3
                                Case 1
                                    SL_Min = 4
                                Case 1.2F
                                    SL_Min = 8
                            End Select
                            'annahme: immer eingedreht (mindestens 4d, horiozntaler Abstand zweier Schrauben)
                            If M14a.Eingabe.ALFA_Sr_GRAD < 90 Then
                                '8d Einschraubtiefe:
                                SL_Min = Math.Max(SL_Min, 8 * CurVM.d_1)
                                '4d:
                            Else
                                ' The minimum embedment grows with the diameter. For d_1 0.8
                                ' the table gives 3, and 4d gives 3.2, so 3.2 is used. An
                                ' inclined screw would need 8d = 6.4.
                                SL_Min = Math.Max(SL_Min, 4 * CurVM.d_1)
                            End If
                            ' Holz2 must meet the same thickness only when a timber
                            ' reinforcement is present.
                            If M14a.Para.Holz1.t < SL_Min Or (M14a.Eingabe.VerstaerkungHolz And M14a.Para.Holz2.t < SL_Min) Then
                                'Der Anschluss ist nicht ausführbar:
                                Return False
                            End If
                            'MIN MAS Heights!
                            ROH = Math.Max(M14a.Para.Holz1.MatProp.charWerte.ROH, M14a.Para.Holz2.MatProp.charWerte.ROH)
                            ' The larger density of the two timbers decides the minimum
                            ' height. For d_1 0.8 this is 20d = 16 up to 420, and 24d = 19.2
                            ' above.
                            If ROH <= 420 Then
                                '20D
                                If (M14a.Eingabe.VerstaerkungHolz And M14a.Para.Holz1.h < 20 * CurVM.d_1) Or M14a.Para.Holz2.h < 20 * CurVM.d_1 Then
                                    Return False
                                End If
                            Else
                                '24D
                                If (M14a.Eingabe.VerstaerkungHolz And M14a.Para.Holz1.h < 24 * CurVM.d_1) Or M14a.Para.Holz2.h < 24 * CurVM.d_1 Then
                                    'Der Anschluss ist nicht ausführbar:
                                    Return False
                                End If
                            End If
                        Case 614
                            'Der minimale seitliche Abstand einer Schraube muss 2d betragen:
                            'Urspruenglich ALFA_Grad, hier nur Abstand aVM_1.a1 angeben
                            'Druck der Kegelkopfschraube verursacht Konen, deshalb muss ein Mindestabstand in Richtung Faser eingehalten werden!
                            Select Case CurVM.d_1
                                Case 0.6F
                                    SL_Min = 2.4
                                Case 0.8F
                                    SL_Min = 3
                                Case 1
                                    SL_Min = 4
                            End Select
                            'annahme: immer eingedreht (mindestens 4d, horiozntaler Abstand zweier Schrauben)
                            If M14a.Eingabe.ALFA_Sr_GRAD < 90 Then
                                '6d Einschraubtiefe:
                                SL_Min = Math.Max(SL_Min, 6 * CurVM.d_1)
                            End If
                            If M14a.Para.Holz1.t < SL_Min Or (M14a.Eingabe.VerstaerkungHolz And M14a.Para.Holz2.t < SL_Min) Then
                                'Der Anschluss ist nicht ausführbar:
                                Return False
                            End If
                            ' Screws at right angles need 14d of height in each timber.
                            If M14a.Eingabe.ALFA_Sr_GRAD = 90 Then
                                'Die Schraube muss beidseitig mindestens 14d eindringen:
                                If (M14a.Eingabe.VerstaerkungHolz And M14a.Para.Holz1.h < 14 * CurVM.d_1) Or M14a.Para.Holz2.h < 14 * CurVM.d_1 Then
                                    Return False

                                End If
                            Else
                                'Geneigte Schrauben:
                                'Aufnahme über die Reibung (eine Schraube in einer 25 Grad geneigte Ebene: min 12d)
                                If M14a.Eingabe.nVM = 1 Then
                                    ' A single inclined screw needs 12d of height.
                                    If (M14a.Eingabe.VerstaerkungHolz And M14a.Para.Holz1.h < 12 * CurVM.d_1) Or M14a.Para.Holz2.h < 12 * CurVM.d_1 Then
                                        Return False
                                    End If
                                Else
                                    'Mind. 10d an der gegenüberliegenden Seite einbinden und oben 12d:
                                    If (M14a.Eingabe.VerstaerkungHolz And (M14a.Para.Holz2.t < 10 * CurVM.d_1 * Math.Sin(M14a.Eingabe.ALFA_Sr_RAD) Or M14a.Para.Holz1.h < 12 * CurVM.d_1)) Or M14a.Para.Holz2.h < 12 * CurVM.d_1 Then
                                        ' Several inclined screws also need Holz2 thickness of
                                        ' at least 10d * Sin(ALFA_Sr).
                                        Return False
                                    End If
                                End If
                            End If
                        Case 681
                        Case 695
                    End Select

                    ''Holzdicke: Es muss genügend der Holzdicke eingebunden werden, um eine Schraubendurchbiegung zu verhindern:
                    ''Beim Winkel von 90 Grad sollte eine voll eingedrehte Schraube ohne Kopfplatte eingebaut werden!
                    If M14a.Eingabe.VerstaerkungHolz Then
                        ' Part lengths are set here only for screws that do not pass through.
                        ' A through screw keeps the lengths already stored.
                        If Not M14a.Eingabe.SchraubeDurchgehend Then
                            'nicht durchgehende Schraube verankert => es treten Zug- und Druckkräfte senkrecht zur Faserrichtung auf:
                            'Eine vollständige Verankerung bis in die Mitte ist notwendig:
                            'Minimaler Scherabstand im oberen Holz (Hierfür muss die Schraube mindestens in halber Systemhöhe eingedrückt sein, um die Momente besser abzustützen)
                            'ist minimal, wenn die Schrauben in der Mitte 0,5maxh eingeschraubt sind!
                            '=> max. 0,5 max H sollte nicht in der Berechnung berücksichtigt werden
                            SL_M03Max = ((CurVM.l_s + M14a.Para.VM.Setztiefe) * Math.Cos(M14a.Eingabe.ALFA_Sr_RAD))
                            ' At a screw angle of 90 degrees, ALFA_VM_RAD is 0. Sin is then 0
                            ' and h/(2*Sin) becomes +Infinity in Single arithmetic, so Min
                            ' always picks the thickness term. With ALFA_Sr 60 degrees,
                            ' ALFA_VM is 30 degrees. For Holz1 with t 10 and h 20, the first
                            ' term is then Min(10/0.866, 0.5*20/0.5) = 11.55.
                            SL_Max = Math.Min(M14a.Para.Holz1.t / Math.Cos(ALFA_VM_RAD), 0.5 * M14a.Para.Holz1.h / Math.Sin(ALFA_VM_RAD)) + _
                                    Math.Min(M14a.Para.Holz2.t / Math.Cos(ALFA_VM_RAD) - 4 * CurVM.d_1, 0.5 * M14a.Para.Holz2.h / Math.Sin(ALFA_VM_RAD)) - M14a.Para.VM.Setztiefe
                            'Aufsummierbarer Minimalwert:
                            SL_MinGes = Math.Max(Math.Max(4 * CurVM.d_1, IIf(M14a.Eingabe.ALFA_Sr_GRAD = 90, 0, 8 * CurVM.d_1 / Math.Cos(ALFA_VM_RAD))), _
                                    Math.Min(M14a.Para.Holz1.t / Math.Cos(ALFA_VM_RAD), 0.5 * M14a.Para.Holz1.h / Math.Sin(ALFA_VM_RAD)) - M14a.Para.VM.Setztiefe) + _
                                    Math.Max(4 * CurVM.d_1, IIf(M14a.Eingabe.ALFA_Sr_GRAD = 90, 0, 8 * CurVM.d_1 / Math.Cos(ALFA_VM_RAD)))

                            'Oberes Holz:
                            If M14a.Eingabe.ALFA_Sr_GRAD = 90 Then
                                ' At 90 degrees the head part is the Holz1 thickness less the
                                ' setting depth.
                                M14a.Para.VM.VMKopf.s = M14a.Para.Holz1.t - M14a.Para.VM.Setztiefe 'nicht durchgehende Schraube
                            Else
                                'vgl ab [1], S. 259 oben: Die dauerhafte Übertragung der Querkraft ist nur durch ein Stahlblech und einer eingedrehten Schraube möglich. M14a.Para.VM.Setztiefe wird eingefügt:
                                'evtl. "y_N M14a.Para.VM.Setztiefe" => dann 2. Formel ab [1], S. 259
                                M14a.Para.VM.VMKopf.s = Math.Min(M14a.Para.Holz1.t / Math.Cos(ALFA_VM_RAD), 0.5 * M14a.Para.Holz1.h / Math.Sin(ALFA_VM_RAD)) - M14a.Para.VM.Setztiefe

                                'Schrauben in einer Ebene liegend:
                                Dy = 2 * (M14a.Para.VM.VMKopf.s + M14a.Para.VM.Setztiefe) * Math.Cos(M14a.Eingabe.ALFA_Sr_RAD)

                                'Minimaler Abstand oben und unten: BEACHTE: Bei einer geneigten Schraubenreihe muss zufolge des unterschiedlichen horizontalen Abstand beachtet werden
                                Dy_Spitze = 2 * (M14a.Para.VM.VMSpitze.s + M14a.Para.VM.Setztiefe) * Math.Cos(M14a.Eingabe.ALFA_Sr_RAD) 'In Faserrichtung entgegengesetzt, darf nur eine Schraube liegen
                                ' Dy is the spread taken by the inclined screw zone.
                                ' dy_Schnitt is the height of Holz1 left between the lower and
                                ' upper zones. With h1 24, dy_UK -2, Dy 6 and h2 20, this
                                ' gives 24 - Max(2, 3) - Max(3, 2) = 18, and dy_1 = 3 + 9 =
                                ' 12.
                                If M14a.Eingabe.dy_UK < 0 Then
                                    M14a.Ergebnisse.dy_Schnitt = M14a.Para.Holz1.h - Math.Max(Math.Abs(M14a.Eingabe.dy_UK), Dy / 2) - Math.Max(Dy / 2, M14a.Para.Holz1.h + M14a.Eingabe.dy_UK - M14a.Para.Holz2.h)
                                    M14a.Ergebnisse.dy_1 = Math.Max(Math.Abs(M14a.Eingabe.dy_UK), Dy / 2) + M14a.Ergebnisse.dy_Schnitt / 2
                                Else 'M14a.Eingabe.dy_UK >= 0
                                    ' This is the same as above, except the lower zone takes
                                    ' only Dy/2 because Holz1 does not reach below Holz2.
                                    M14a.Ergebnisse.dy_Schnitt = M14a.Para.Holz1.h - Dy / 2 - Math.Max(Dy / 2, M14a.Para.Holz1.h + M14a.Eingabe.dy_UK - M14a.Para.Holz2.h)
                                    M14a.Ergebnisse.dy_1 = Dy / 2 + M14a.Ergebnisse.dy_Schnitt / 2
                                End If
                                'ergänzend zu MAthCad
                                If M14a.Ergebnisse.dX_Schwerpunkt < 0 Then
                                    'Bei diesem Verankerungsabstand ist der Anschluss NICHT ausführbar!
                                    Return False
                                End If
                                ' These overwrite the edge distances set in get_M14aNachweis.
                                ' With inclined screws the stored results show these values,
                                ' while the row count stays fixed at 2. A negative
                                ' dX_Schwerpunkt has already returned False just above.
                                M14a.Ergebnisse.a2t_unten_1 = M14a.Ergebnisse.dy_1
                                M14a.Ergebnisse.a2t_oben_1 = M14a.Ergebnisse.dy_1 + M14a.Ergebnisse.dy_Schnitt
                            End If
                            ' The tip takes the rest of the screw length, and the plate
                            ' between the timbers is treated as a shaft of length 0.
                            M14a.Para.VM.VMSpitze.s = CurVM.l_s - M14a.Para.VM.VMKopf.s
                            M14a.Para.VM.VMSchaft.s = 0

                            'Zugkraft: siehe sig_t bei der DIN 1052 /B-SB:
                            M14a.Para.VM.VMKopf.ROH_Mat = M14a.Para.Holz1.MatProp.charWerte.ROH
                            M14a.Para.VM.VMSchaft.ROH_Mat = 0
                            M14a.Para.VM.VMSpitze.ROH_Mat = M14a.Para.Holz2.MatProp.charWerte.ROH

                            M14a.Para.VM.VMKopf.k_mod = M14a.Ergebnisse.EinwirkungenM14(i).k_mod_1
                            ' The empty shaft gets k_mod 1 and material ID 9999.
                            M14a.Para.VM.VMSchaft.k_mod = 1
                            M14a.Para.VM.VMSpitze.k_mod = M14a.Ergebnisse.EinwirkungenM14(i).k_mod_2

                            'Teilsicherheitsbeiwert:
                            M14a.Para.VM.VMKopf.GAMMA_M_Mat = M14a.Para.Holz1.MatProp.charWerte.GAMMA_M
                            M14a.Para.VM.VMSchaft.GAMMA_M_Mat = 1 'ergibt rechnerisch nix!
                            M14a.Para.VM.VMSpitze.GAMMA_M_Mat = M14a.Para.Holz2.MatProp.charWerte.GAMMA_M

                            'Materialindizes übertragen:
                            M14a.Para.VM.VMKopf.MatID = M14a.Para.Holz1.MatProp.charWerte.MatIndex
                            M14a.Para.VM.VMSchaft.MatID = 9999
                            M14a.Para.VM.VMSpitze.MatID = M14a.Para.Holz2.MatProp.charWerte.MatIndex
                        End If

                    Else
                        'Durchgehender Holzquerschnitt oder Stahlquerschnitt
                        'Die Faktoren von d1 sind bei Doppeleinfräsungen und Schlitzrippenverschraubungen eigentlich nicht gegeben!
                        SL_MinGes = Math.Min(M14a.Para.Stahl.t / Math.Cos(ALFA_VM_RAD), 0.5 * M14a.Para.Stahl.h / Math.Sin(ALFA_VM_RAD)) + _
                         Math.Max(4 * CurVM.d_1, IIf(M14a.Eingabe.ALFA_Sr_GRAD = 90, 0, 8 * CurVM.d_1 / Math.Cos(ALFA_VM_RAD)))

                        ' Steel plate case: the head part lies in the plate, and only the tip
                        ' embeds in Holz1.
                        SL_Max = Math.Min(M14a.Para.Stahl.t / Math.Cos(ALFA_VM_RAD), 0.5 * M14a.Para.Stahl.h / Math.Sin(ALFA_VM_RAD)) + _
                                Math.Min(M14a.Para.Holz1.t / Math.Cos(ALFA_VM_RAD) - 4 * CurVM.d_1, 0.5 * M14a.Para.Holz1.h / Math.Sin(ALFA_VM_RAD))

                        M14a.Para.VM.VMKopf.s = 0
                        M14a.Para.VM.VMSchaft.s = 0
                        ' The tip length is the screw length less the plate thickness along
                        ' the screw axis.
                        M14a.Para.VM.VMSpitze.s = CurVM.l_s - M14a.Para.Stahl.t / Math.Cos(ALFA_VM_RAD)

                        'Zugkraft: siehe sig_t bei der DIN 1052 /B-SB:
                        M14a.Para.VM.VMKopf.ROH_Mat = 0
                        M14a.Para.VM.VMSchaft.ROH_Mat = 0
                        M14a.Para.VM.VMSpitze.ROH_Mat = M14a.Para.Holz1.MatProp.charWerte.ROH

                        M14a.Para.VM.VMKopf.k_mod = 0
                        M14a.Para.VM.VMSchaft.k_mod = 0
                        M14a.Para.VM.VMSpitze.k_mod = M14a.Ergebnisse.EinwirkungenM14(i).k_mod_1

                        'Teilsicherheitsbeiwert: Stahl wird bei der Tragfähigkeitsberechnung des Holzes nicht berücksichtigt!
                        M14a.Para.VM.VMKopf.GAMMA_M_Mat = NormEinstellungen.NormEinstellungenClass.GAMMA_Steel
                        M14a.Para.VM.VMSchaft.GAMMA_M_Mat = NormEinstellungen.NormEinstellungenClass.GAMMA_Steel
                        M14a.Para.VM.VMSpitze.GAMMA_M_Mat = M14a.Para.Holz1.MatProp.charWerte.GAMMA_M 'immer, denn dann ist aussage für Stahlblech unerheblich

                        ' The steel parts get material ID 1000 and k_mod 0. Only the tip in
                        ' Holz1 carries timber values.
                        M14a.Para.VM.VMKopf.MatID = 1000
                        M14a.Para.VM.VMSchaft.MatID = 1000
                        M14a.Para.VM.VMSpitze.MatID = M14a.Para.Holz1.MatProp.charWerte.MatIndex

                    End If

            End Select

            ' The screw length must lie between the summed minimum embedments and the usable
            ' length of both parts.
            If CurVM.l_s < SL_MinGes Or CurVM.l_s > SL_Max Then Return False
            'Annahme: Nur bie horizontaler Schraubenlage sollen sich die Schrauben behindern:

            If M14a.Eingabe.ALFA_Sr_GRAD = 90 Then
                'Es dürfen sich die Schrauben in keiner Richtung gegenseitig beeinflussen!
                'calculation of oneLateralShearForce
                ObjM03.Connection = M14a.Para
                'keine Beanspruchbarkeit der Schraubenkopfplatte festlegen:

                ObjM03.Connection.VM.von1zu2 = True
                ObjM03.Connection.Holz1.MatProp.k_mod = M14a.Ergebnisse.EinwirkungenM14(i).k_mod_1
                ObjM03.Connection.Holz2.MatProp.k_mod = M14a.Ergebnisse.EinwirkungenM14(i).k_mod_2
                ObjM03.Connection.Holz3.MatProp.k_mod = M14a.Ergebnisse.EinwirkungenM14(i).k_mod_1

                ' The M03 shear calculation is run for screws at right angles.
                ObjM03.Connection.VM.ALFA_VM_GRAD = 90
                'calculation of R_d
                StatikM03_BerechnungObj.ScherkraftBerechnungM03_ForSelectedScrew(ObjM03, CurVM)

                ' The whole connection returned by the M03 calculation replaces M14a.Para.
                ' Anything M03 changes in it carries over into the following combinations and
                ' into the caller.
                M14a.Para = ObjM03.Connection

                ' A design capacity of 0 means no resistance, and the screw is rejected.
                If ObjM03.Connection.R_ges.R_d = 0 Then
                    Return False
                Else
                    M14a.Ergebnisse.EinwirkungenM14(i).R_90d = ObjM03.Connection.R_ges.R_d
                    ReDim M14a.Ergebnisse.EinwirkungenM14(i).BemWerte(0 To UBound(M14a.Para.BemWerte))
                    M14a.Ergebnisse.EinwirkungenM14(i).BemWerte = M14a.Para.BemWerte
                End If
            Else
                'Querkraftübertragung auch in Faserrichtung, dann einfache Bemessung nach Kapitel 3.2.4:

                M14a.Para.VM.MainParas = CurVM 'wichtig für screwconnection
                ' Only group 5 computes an axial capacity here. For groups 4 and 6, R_90d
                ' keeps whatever value it already had.
                Select Case M14a.Para.VM.VM_Grp
                    Case 5
                        ' Effective lengths are capped by the thread lengths bKopf and b.
                        M14a.Para.VM.VMKopf.L_ef = Math.Min(M14a.Para.VM.VMKopf.s, CurVM.bKopf)
                        M14a.Para.VM.VMSpitze.L_ef = Math.Min(M14a.Para.VM.VMSpitze.s, CurVM.b)
                        M14a.Para.VM.VMSchaft.L_ef = Math.Min(M14a.Para.VM.VMSchaft.s, CurVM.b)
                        Select Case CurVM.VM_ID
                            Case 472
                                M14a.Para.VM.VMKopf.ParaWT.ALFA_Grad = 90
                                M14a.Para.VM.VMKopf.ParaWT.BETA_Grad = 45
                                M14a.Para.VM.VMSchaft.ParaWT.ALFA_Grad = 90
                                M14a.Para.VM.VMSchaft.ParaWT.BETA_Grad = 45
                                M14a.Para.VM.VMSpitze.ParaWT.ALFA_Grad = 90
                                M14a.Para.VM.VMSpitze.ParaWT.BETA_Grad = 45
                            Case 514, 600, 620, 614, 681, 695
                                M14a.Para.VM.VMKopf.ParaWT.BETA_Grad = 90
                                M14a.Para.VM.VMSchaft.ParaWT.BETA_Grad = 90
                                M14a.Para.VM.VMSpitze.ParaWT.BETA_Grad = 90
                        End Select
                        ' Several screws per group set Druck on all three parts, and a single
                        ' screw clears it.
                        If M14a.Eingabe.nVM > 1 Then
                            'Die Schrauben behindern sich gegenseitig, es dürfen keine Druckkräfte angesetzt werden:
                            M14a.Para.VM.VMKopf.Druck = True
                            M14a.Para.VM.VMSchaft.Druck = True
                            M14a.Para.VM.VMSpitze.Druck = True
                        Else
                            M14a.Para.VM.VMKopf.Druck = False
                            M14a.Para.VM.VMSchaft.Druck = False
                            M14a.Para.VM.VMSpitze.Druck = False
                        End If

                        'MAXLASTEN F_VM_MaxAxial: DINConnectorMaxLoads
                        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
                            Call StatikDIN1052.Statik_DIN1052_Abs12_8.get_R_ax_Schraube(M14a.Para.VM)
                        Else
                            'alte Norm
                            Select Case CurVM.VM_ID
                                ' Under the older standard only screws 514 and 614 get a new
                                ' axial capacity. Other IDs keep their previous R_axd.
                                Case 514
                                    'mit aktueller Richtlinie, genau [1]
                                    Call StatikTechnicalApprovals.GTA514.GTA514_get_Rax(M14a.Para.VM)

                                Case 614
                                    Call StatikTechnicalApprovals.GTA614.GTA614_get_Rax(M14a.Para.VM)

                            End Select
                        End If

                        ' Both branches use R_axd * Sin(ALFA_Sr). R_axd 10 at 60 degrees gives
                        ' 8.66.
                        If M14a.Eingabe.SchraubeDurchgehend Then
                            '2 * das geht nur für glatten Schaft durchgehend
                            'nach [1], dann wird diese Größe mit der zweifachen Lage entnommen:
                            M14a.Ergebnisse.EinwirkungenM14(i).R_90d = M14a.Para.VM.MainParas.R_axd * Math.Sin(M14a.Eingabe.ALFA_Sr_RAD)
                        Else
                            'Zugfestigkeit, einscherig überträgt man nur 1/2: DINConnectorMaxLoads:
                            M14a.Ergebnisse.EinwirkungenM14(i).R_90d = M14a.Para.VM.MainParas.R_axd * Math.Sin(M14a.Eingabe.ALFA_Sr_RAD)
                        End If
                        ' An axial capacity of zero means the screw cannot be designed for
                        ' this combination.
                        If M14a.Ergebnisse.EinwirkungenM14(i).R_90d = 0 Then
                            'Auslegung (AXIAL) nicht bemessbar:
                            Return False
                        End If
                End Select

            End If

            ' These are stored for every combination, whichever branch set them.
            M14a.Ergebnisse.EinwirkungenM14(i).R_axd = M14a.Para.VM.MainParas.R_axd
            M14a.Ergebnisse.EinwirkungenM14(i).dR_d = M14a.Para.dR_d

        Next 'Nachweisschleife
        ' Reaching this line means every combination passed.
        Return True

    End Function

#End Region

End Class
