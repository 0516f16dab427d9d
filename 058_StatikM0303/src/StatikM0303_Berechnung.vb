' Sizes the joint of a frame corner between a beam and a column. It first finds a lever arm at
' which the beam's shear checks hold for the load cases, then the number of screws for an inner
' and an outer plate. RahmenEckeDimensionieren runs the steps in a fixed order: geometry,
' characteristic strengths, screw candidate list, then lever arm and screw counts, because each
' step reads what the one before wrote. All data travel in one StatikM0303 value passed by
' reference, so the results land in the caller's copy. Statik_DIN_AnhangF_Obj and
' VM_IntitialisierenObj must be assigned before the call, and MBox must be assigned whenever a
' message may be shown.
Imports System
Imports Ausgabe
Imports StructurenDefinieren.SructurenDefInterface
Imports StatikStrukturenDefinieren.StatikStructurenDefInterface
Imports System.Math
Imports StatikVerbindungsmittelAllgemein.AllgVerbindungsmittelDefinieren





Public Class StatikM0303_Berechnung

#Region " Initialisierungen"
    ''' <summary>
    ''' Candidate screws for the plates. RahmenEckeDimensionieren rebuilds this list on each call,
    ''' and get_xM_eff scans every entry once per load case.
    ''' </summary>
    Private VMListeStuetze() As PrivateVM_Parameter


    Private _StatikM10_BerechnungObj As StatikM10.StatikM10_Berechnung
    Private _StatikM12_BerechnungObj As StatikM12.StatikM12_Berechnung
    Private _DBCom As MyDBCom.DBCommands
    Private _Sprache As MyDBCom.Spracheinstellungen
    Private _FIRM As String
    Private _Statik_DIN_AnhangF_Obj As Statik_DIN.Statik_DIN_AnhangF

    Private ID_VersagensUrsache As Integer
    Private _VM_IntitialisierenObj As StatikVerbindungsmittelAllgemein.VerbindungsmittelInitialisieren



#End Region

#Region " Structures"
    ''' <summary>
    ''' One value carries the whole corner: inputs, geometry, per-load-case results and the chosen
    ''' screw. Binder.Nachweise must have at least as many elements as LF, because the shear check
    ''' writes Nachweise(i) for each load case and never resizes it.
    ''' </summary>
    Public Structure StatikM0303
        Dim d1_Binder As Single
        Dim bRe_VarianteEcke As Integer
        Dim bRe_VarianteDim As Integer
        Dim LF() As EinzelLastfallM0303
        Dim Binder As EigenschaftenQuerschnittM0303
        Dim Stuetze As EigenschaftenQuerschnittM0303
        Dim NKL As Integer
        Dim NKL_Text As String
        Dim ParaM0303 As BerechnungsParameterM0303
        Dim nZD_Innen As Integer
        Dim nZD_Aussen As Integer
        Dim SrZDPlatte As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateVM_Parameter
        Dim SDruckBinderInnen As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateVM_Parameter
        Dim SDruckBinderAussen As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateVM_Parameter
        Dim SZugBinderInnen As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateVM_Parameter
        Dim SZugBinderAussen As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateVM_Parameter
        Dim FaktorSchubFestigkeitRand As Single
        Dim FaktorSchubFestigkeitSchnitt As Single
    End Structure

    Public Structure EinzelLastfallM0303
        Dim M_Links As Single
        Dim V_Links As Single
        Dim N_Links As Single
        Dim M_Rechts As Single
        Dim V_Rechts As Single
        Dim N_Rechts As Single
        Dim KLED As Integer
        Dim k_mod_Binder As Single
        Dim k_mod_Stuetze As Single
        Dim ZD_PlatteInnen As ZD_PlatteM0303
        Dim ZD_PlatteAussen As ZD_PlatteM0303
    End Structure

    Public Structure EigenschaftenQuerschnittM0303
        Dim GeoProp As GeometrieQuerschnittM0303
        Dim Querschnittswerte As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterQuerschnitttswerte
        Dim MatProp As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateMaterialeigenschaftenBauteil
        Dim Nachweise() As TragfaehigkeitsNachweiseM0303
    End Structure

    Public Structure BerechnungsParameterM0303
        Dim x_a As Single
        Dim x_i As Single
        Dim x_0 As Single
        Dim x_1 As Single
        Dim x_2 As Single
        Dim x_3 As Single
        Dim dx_a As Single
        Dim erf_xM_eff As Single
        Dim ALFA_End As Single
        Dim y_i As Single
        Dim dy_i As Single
        Dim y_a As Single
        Dim dy_a As Single
        Dim ALFA_Schnitt As Single
        Dim ExzentrInnen As ExzentrizitaetM0303
        Dim ExzentrAussen As ExzentrizitaetM0303

    End Structure

    Public Structure GeometrieQuerschnittM0303
        Dim n0_Innen As Integer
        Dim n90_Innen As Integer
        Dim n0_Aussen As Integer
        Dim n90_Aussen As Integer
        Dim x_Rand_Cal As Single
        Dim x_Schnitt As Single
        Dim b As Single
        Dim h_Schnitt As Single
        Dim h_Rand As Single
        Dim h_Rand_Cal As Single
        Dim ALFA_GRAD_ACHSE As Single
        Dim ALFA_RAD_ACHSE As Single
        Dim ALFA_GRAD_INNEN As Single
        Dim ALFA_RAD_INNEN As Single
        Dim ALFA_GRAD_AUSSEN As Single
        Dim ALFA_RAD_AUSSEN As Single
    End Structure

    Public Structure ExzentrizitaetM0303
        Dim x_Ex As Single
        Dim y_Ex As Single
        Dim dy_F As Single
    End Structure

    Public Structure TragfaehigkeitsNachweiseM0303
        Dim TAU_Rand As Single
        Dim Tau_Schnitt As Single
        Dim MUE_TAU_Rand As Single
        Dim Mue_Tau_Schnitt As Single
    End Structure
    ''' <summary>
    ''' F_lEd keeps its sign, so a negative force gives an erf_n of zero or less. The totals in
    ''' StatikM0303 ignore such a value because they start at 1.
    ''' </summary>
    Public Structure ZD_PlatteM0303
        Dim erf_n As Integer
        Dim erf_l_ef As Single
        Dim F_lEd As Single
        Dim F_axRd As Single
        Dim F_tExd As Single
        Dim F_cExd As Single
    End Structure

#End Region

    Public Property StatikM10_BerechnungObj() As StatikM10.StatikM10_Berechnung
        Get
            Return _StatikM10_BerechnungObj
        End Get
        Set(ByVal Value As StatikM10.StatikM10_Berechnung)
            _StatikM10_BerechnungObj = Value
        End Set
    End Property

    Public Property StatikM12_BerechnungObj() As StatikM12.StatikM12_Berechnung
        Get
            Return _StatikM12_BerechnungObj
        End Get
        Set(ByVal Value As StatikM12.StatikM12_Berechnung)
            _StatikM12_BerechnungObj = Value
        End Set
    End Property

    Public Property DBCom() As MyDBCom.DBCommands
        Get
            Return _DBCom
        End Get
        Set(ByVal Value As MyDBCom.DBCommands)
            _DBCom = Value
            ' FIRM has no setter and follows whichever DBCom object was assigned last.
            _FIRM = DBCom.FIRM
        End Set
    End Property

    Public Property Sprache() As MyDBCom.Spracheinstellungen
        Get
            Return _Sprache
        End Get
        Set(ByVal Value As MyDBCom.Spracheinstellungen)
            _Sprache = Value
        End Set
    End Property
    Private _MBox As MyMsgBox.ClassMyMsgBox
    Public Property MBox() As MyMsgBox.ClassMyMsgBox
        Get
            Return _MBox
        End Get
        Set(ByVal Value As MyMsgBox.ClassMyMsgBox)
            _MBox = Value
        End Set
    End Property
    Public ReadOnly Property FIRM() As String
        Get
            Return _FIRM
        End Get
    End Property

    Public Property Statik_DIN_AnhangF_Obj() As Statik_DIN.Statik_DIN_AnhangF
        Get
            Return _Statik_DIN_AnhangF_Obj
        End Get
        Set(ByVal Value As Statik_DIN.Statik_DIN_AnhangF)
            _Statik_DIN_AnhangF_Obj = Value
        End Set
    End Property


    Public Property VM_IntitialisierenObj() As StatikVerbindungsmittelAllgemein.VerbindungsmittelInitialisieren
        Get
            Return _VM_IntitialisierenObj
        End Get
        Set(ByVal Value As StatikVerbindungsmittelAllgemein.VerbindungsmittelInitialisieren)
            _VM_IntitialisierenObj = Value
        End Set
    End Property

    ''' <summary>
    ''' get_xM_eff reads x_i from the geometry step, f_vk, GAMMA_M and ROH from the strengths, and
    ''' the screw list, so all three must run before it.
    ''' </summary>
    Sub RahmenEckeDimensionieren(ByRef M0303 As StatikM0303)
        GeometrieM0303(M0303)
        get_MaterialParameterM0303(M0303)
        ' Shrinking the list to one element discards the candidates of a previous call before
        ' VM_ListeInitialisieren fills it for "M0303_ZD".
        ReDim VMListeStuetze(0)
        VM_IntitialisierenObj.VM_ListeInitialisieren("M0303_ZD", VMListeStuetze)
        get_xM_eff(M0303)

    End Sub

    Private Sub GeometrieM0303(ByRef M0303 As StatikM0303)
        ' Only x_i is derived here; x_a, dx_a and all angles are read as passed in. With all
        ' angles at 0 and a column h_Rand of 40, x_i = 40. If the beam angles in the divisor sum
        ' to 60° and the column axis stays at 0, x_i becomes 40 / 0.5 = 80.
        M0303.ParaM0303.x_i = CSng(M0303.Stuetze.GeoProp.h_Rand * Cos(M0303.Stuetze.GeoProp.ALFA_RAD_ACHSE) / Cos(M0303.Binder.GeoProp.ALFA_RAD_ACHSE + M0303.Binder.GeoProp.ALFA_RAD_INNEN + M0303.Stuetze.GeoProp.ALFA_RAD_ACHSE))
    End Sub
    Private Sub get_MaterialParameterM0303(ByRef M0303 As StatikM0303)
        ' Every corner variant takes the beam's strengths from the beam's strength class, as the
        ' column's from its own.
        M0303.Binder.MatProp.charWerte = Statik_DIN_AnhangF_Obj.get_charFestigkeiten(M0303.Binder.MatProp.FKL.Index, M0303.Binder.GeoProp.h_Rand)
        M0303.Stuetze.MatProp.charWerte = Statik_DIN_AnhangF_Obj.get_charFestigkeiten(M0303.Stuetze.MatProp.FKL.Index, M0303.Stuetze.GeoProp.h_Rand)
    End Sub
    Private Sub get_xM_eff(ByRef M0303 As StatikM0303)                   '' Windrichtung von innen nach aussen
        ' The edge distance is five beam screw diameters. Because n0_Aussen is fixed at 1 below,
        ' every (n0_Aussen - 1) * a_VerbindungAussen term is 0.
        Dim x_SRBinderPlatte As Single = 5 * M0303.d1_Binder
        Dim i As Integer
        Dim n0_ZD_Binder_Aussen As Integer
        Dim a_VerbindungAussen As Single = 5 * M0303.d1_Binder
        Dim n0_ZD_ZD_Innen As Integer
        Dim F_axRdStuetze As Single
        Dim F_axRd As Single

        Dim h_Schnitt As Single
        M0303.Binder.GeoProp.n0_Aussen = 1
        M0303.Binder.GeoProp.n0_Innen = 1
        h_Schnitt = 1
        ' Take d1 = 0.8, dx_a = 2 and x_a = 4. Then 2 + 2.8 > 4, so x_Rand_Cal = -2 + 4 = 2. With
        ' x_a = 5 the else branch applies and gives -2 + 1.2 = -0.8.
        If M0303.ParaM0303.dx_a + 3.5 * M0303.d1_Binder + (M0303.Binder.GeoProp.n0_Aussen - 1) * a_VerbindungAussen > M0303.ParaM0303.x_a Then
            M0303.Binder.GeoProp.x_Rand_Cal = -M0303.ParaM0303.dx_a + (x_SRBinderPlatte + (M0303.Binder.GeoProp.n0_Aussen - 1) * a_VerbindungAussen)
        Else
            M0303.Binder.GeoProp.x_Rand_Cal = CSng(-M0303.ParaM0303.dx_a + (1.5 * M0303.d1_Binder + (M0303.Binder.GeoProp.n0_Aussen - 1) * a_VerbindungAussen))
        End If

        M0303.Binder.GeoProp.x_Schnitt = M0303.ParaM0303.x_i
        ' For material index 1, the shear strength is raised by 1.3 where the distance exceeds
        ' 150. For example, x_a = 160 and x_Rand_Cal = 2 leave 158, so the factor is 1.3.
        If M0303.Binder.MatProp.Material.Index = 1 Then
            If M0303.ParaM0303.x_a - M0303.Binder.GeoProp.x_Rand_Cal > 150 Then
                M0303.FaktorSchubFestigkeitRand = 1.3
            Else
                M0303.FaktorSchubFestigkeitRand = 1
            End If

            If M0303.ParaM0303.x_a + M0303.Binder.GeoProp.x_Schnitt > 150 Then
                M0303.FaktorSchubFestigkeitSchnitt = 1.3
            Else
                M0303.FaktorSchubFestigkeitSchnitt = 1
            End If
        Else
            M0303.FaktorSchubFestigkeitRand = 1      'Holz und deren Werkstoffe
            M0303.FaktorSchubFestigkeitSchnitt = 1
        End If

        ' Start value of the lever arm, replacing the 1 set above: dx_a - 5 d1 + x_i, for example
        ' 2 - 4 + 40 = 38. This local h_Schnitt is the lever arm, unlike GeoProp.h_Schnitt, which
        ' is a section height.
        h_Schnitt = M0303.ParaM0303.dx_a - x_SRBinderPlatte - (M0303.Binder.GeoProp.n0_Aussen - 1) * a_VerbindungAussen + M0303.ParaM0303.x_i

        Select Case M0303.bRe_VarianteDim
            Case 0, 1
                ' The lever arm grows in steps of 1 and is never reset between load cases, so
                ' the final value satisfies all of them. There is no upper bound: a load case
                ' is left only when both ratios are at most 1. An edge ratio above 1 that a
                ' longer lever arm cannot lower ends the search with a message.
                For i = 0 To UBound(M0303.LF)
NeuBerechnung:
                    M0303.Binder.GeoProp.h_Rand_Cal = CSng(M0303.Binder.GeoProp.h_Rand + x_SRBinderPlatte * Tan(M0303.Binder.GeoProp.ALFA_RAD_AUSSEN) - x_SRBinderPlatte * Tan(M0303.Binder.GeoProp.ALFA_RAD_INNEN))
                    M0303.Binder.GeoProp.h_Schnitt = CSng(M0303.Binder.GeoProp.h_Rand_Cal + h_Schnitt * Tan(M0303.Binder.GeoProp.ALFA_RAD_AUSSEN) - h_Schnitt * Tan(M0303.Binder.GeoProp.ALFA_RAD_INNEN))
                    ' Shear is the moment difference over the lever arm minus half the shear
                    ' difference, times 1.5 over the section area. ΔM 5000, lever 50, ΔV 20 and b
                    ' x h = 10 x 60 give 1.5 * (100 - 10) / 600 = 0.225.
                    M0303.Binder.Nachweise(i).TAU_Rand = CSng(1.5 * (Abs(M0303.LF(i).M_Links - M0303.LF(i).M_Rechts) / h_Schnitt - Abs(M0303.LF(i).V_Rechts - M0303.LF(i).V_Links) / 2) / (M0303.Binder.GeoProp.b * M0303.Binder.GeoProp.h_Rand_Cal))
                    M0303.Binder.Nachweise(i).Tau_Schnitt = CSng(1.5 * (Abs(M0303.LF(i).M_Links - M0303.LF(i).M_Rechts) / h_Schnitt - Abs(M0303.LF(i).V_Rechts - M0303.LF(i).V_Links) / 2) / (M0303.Binder.GeoProp.b * M0303.Binder.GeoProp.h_Schnitt))
                    ' The divisor is factor * k_mod * f_vk / GAMMA_M. With 1, 0.9, 0.35 and 1.3
                    ' the strength is about 0.242, so a shear of 0.225 gives a ratio of about 0.93
                    ' and the load case passes.
                    M0303.Binder.Nachweise(i).MUE_TAU_Rand = M0303.Binder.Nachweise(i).TAU_Rand / (M0303.FaktorSchubFestigkeitRand * M0303.LF(i).k_mod_Binder * M0303.Binder.MatProp.charWerte.f_vk / M0303.Binder.MatProp.charWerte.GAMMA_M)
                    M0303.Binder.Nachweise(i).Mue_Tau_Schnitt = M0303.Binder.Nachweise(i).Tau_Schnitt / (M0303.FaktorSchubFestigkeitSchnitt * M0303.LF(i).k_mod_Binder * M0303.Binder.MatProp.charWerte.f_vk / M0303.Binder.MatProp.charWerte.GAMMA_M)
                    If Max(Abs(M0303.Binder.Nachweise(i).MUE_TAU_Rand), Abs(M0303.Binder.Nachweise(i).Mue_Tau_Schnitt)) > 1 Then
                        ' A negative TAU_Rand means the shear term already outweighs the moment
                        ' term. A longer arm only shrinks the moment term, so the retries would
                        ' never end. An infinite ratio comes from a zero divisor. Exit For skips
                        ' the remaining load cases and keeps the current arm.
                        If h_Schnitt > 0 AndAlso Abs(M0303.Binder.Nachweise(i).MUE_TAU_Rand) > 1 AndAlso (M0303.Binder.Nachweise(i).TAU_Rand < 0 OrElse Single.IsInfinity(M0303.Binder.Nachweise(i).MUE_TAU_Rand)) Then
                            MBox.ShowMyMessage(10103) 'Der Schubnachweis am Rand ist mit keinem Hebelarm erfuellbar.
                            Exit For
                        End If
                        ' GoTo jumps back inside the loop body, so i stays the same and only this
                        ' load case is recomputed with the arm one unit longer.
                        h_Schnitt = h_Schnitt + 1
                        GoTo NeuBerechnung
                    Else
                    End If
                Next

                ' Case 2, and any variant other than 0 to 2, leaves erf_xM_eff as passed in. The
                ' screw counts below then divide by that value.
                M0303.ParaM0303.erf_xM_eff = h_Schnitt
            Case 2

        End Select

        M0303.nZD_Innen = 1
        M0303.nZD_Aussen = 1
        For i = 0 To UBound(M0303.LF)
            n0_ZD_ZD_Innen = i
            ' Reset for each load case, because the scan compares against this value and
            ' k_mod_Stuetze can differ between load cases.
            M0303.LF(n0_ZD_ZD_Innen).ZD_PlatteInnen.F_axRd = 0
            M0303.LF(n0_ZD_ZD_Innen).ZD_PlatteAussen.F_axRd = 0

            For n0_ZD_Binder_Aussen = 0 To UBound(VMListeStuetze)
                ' A screw qualifies when l_s minus 2.6, laid at 30°, fits into the column's
                ' h_Rand. For example, l_s = 30 needs 27.4 * 0.5 = 13.7.
                If M0303.Stuetze.GeoProp.h_Rand >= (VMListeStuetze(n0_ZD_Binder_Aussen).l_s - 2.6) * Sin(0.5235987755982988) Then
                    F_axRdStuetze = StatikTechnicalApprovals.GTA614.GTA614_get_Raxd(VMListeStuetze(n0_ZD_Binder_Aussen), M0303.LF(n0_ZD_ZD_Innen).k_mod_Stuetze, VMListeStuetze(n0_ZD_Binder_Aussen).l_s - 2.6, 30, M0303.Stuetze.MatProp.charWerte.ROH, M0303.Stuetze.MatProp.charWerte.GAMMA_M)
                    ' Keeps the largest resistance and gives it to both plates. If no screw
                    ' qualifies, F_axRd stays 0 and a message below ends the sizing.
                    If F_axRdStuetze > M0303.LF(n0_ZD_ZD_Innen).ZD_PlatteAussen.F_axRd Then
                        M0303.LF(n0_ZD_ZD_Innen).ZD_PlatteInnen.F_axRd = F_axRdStuetze
                        M0303.LF(n0_ZD_ZD_Innen).ZD_PlatteAussen.F_axRd = F_axRdStuetze
                        ' SrZDPlatte is overwritten in every load case that finds a screw, so
                        ' after the loop it holds the strongest screw of the last such load case.
                        M0303.SrZDPlatte = VMListeStuetze(n0_ZD_Binder_Aussen)
                    End If
                End If
            Next
            ' Exit For leaves the later load cases without plate forces and keeps the counts
            ' reached so far.
            If M0303.LF(n0_ZD_ZD_Innen).ZD_PlatteAussen.F_axRd = 0 Then
                MBox.ShowMyMessage(10104) 'Keine Schraube passt in die Stuetzenhoehe.
                Exit For
            End If
            ' Half the shear difference is added for the inner plate and subtracted for the outer
            ' one. Each count divides by three times the screw resistance and rounds up. ΔM 5000,
            ' arm 50, ΔV 20 and F_axRd 10 give 110 / 30, so 4 inner screws, and 90 / 30, so 3
            ' outer screws.
            M0303.LF(n0_ZD_ZD_Innen).ZD_PlatteInnen.F_lEd = (M0303.LF(n0_ZD_ZD_Innen).M_Links - M0303.LF(n0_ZD_ZD_Innen).M_Rechts) / M0303.ParaM0303.erf_xM_eff + (M0303.LF(i).V_Rechts - M0303.LF(i).V_Links) / 2
            M0303.LF(n0_ZD_ZD_Innen).ZD_PlatteInnen.erf_n = CType(Ceiling(M0303.LF(n0_ZD_ZD_Innen).ZD_PlatteInnen.F_lEd / (3 * M0303.LF(n0_ZD_ZD_Innen).ZD_PlatteInnen.F_axRd)), Integer)
            If M0303.nZD_Innen < M0303.LF(n0_ZD_ZD_Innen).ZD_PlatteInnen.erf_n Then
                M0303.nZD_Innen = M0303.LF(n0_ZD_ZD_Innen).ZD_PlatteInnen.erf_n
            End If
            M0303.LF(n0_ZD_ZD_Innen).ZD_PlatteAussen.F_lEd = (M0303.LF(n0_ZD_ZD_Innen).M_Links - M0303.LF(n0_ZD_ZD_Innen).M_Rechts) / M0303.ParaM0303.erf_xM_eff - (M0303.LF(i).V_Rechts - M0303.LF(i).V_Links) / 2
            M0303.LF(n0_ZD_ZD_Innen).ZD_PlatteAussen.erf_n = CType(Ceiling(M0303.LF(n0_ZD_ZD_Innen).ZD_PlatteAussen.F_lEd / (3 * M0303.LF(n0_ZD_ZD_Innen).ZD_PlatteAussen.F_axRd)), Integer)
            If M0303.nZD_Aussen < M0303.LF(n0_ZD_ZD_Innen).ZD_PlatteAussen.erf_n Then
                M0303.nZD_Aussen = M0303.LF(n0_ZD_ZD_Innen).ZD_PlatteAussen.erf_n
            End If
        Next

    End Sub

End Class
