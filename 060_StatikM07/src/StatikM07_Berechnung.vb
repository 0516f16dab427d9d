' Checks screw connections against an axial design resistance. It derives timber strength values
' and k_mod for both members, then the angle between force and screw for each zone. It then finds
' the admissible screw length window and minimum thicknesses, computes effective embedment lengths
' for the head, shank and tip zones, and finally compares the design resistance R_d with the
' acting N_d. Every step reads and writes the same StatikM07 value passed ByRef, so the order must
' be: material, angle, dimensions, embedment, check. The per-screw loop takes its screws from the
' shared VM tree list and marks each tree node as passing or failing.
Imports StatikDIN1052.Statik_DIN1052_Abs12_8
Imports StatikStrukturenDefinieren.StatikStructurenDefInterface
Imports AllgemeineRoutinen.AllgemeineRoutinenClass
Public Class StatikM07_Berechnung

    Private _DBCom As MyDBCom.DBCommands
    Private _Sprache As MyDBCom.Spracheinstellungen
    Private _FIRM As String
    ''' <summary>
    ''' Supplies characteristic strengths and k_mod to MaterialparameterM07; it must be assigned
    ''' before any Nachweis call, or the first call on it throws a NullReferenceException.
    ''' </summary>
    Private _Statik_DIN_AnhangF_Obj As Statik_DIN.Statik_DIN_AnhangF

    Public Property DBCom() As MyDBCom.DBCommands
        Get
            Return _DBCom
        End Get
        Set(ByVal value As MyDBCom.DBCommands)
            ' The setter also overwrites FIRM from the new DBCommands object, so an explicit FIRM
            ' assignment has to come after DBCom is set to survive.
            _DBCom = value
            FIRM = DBCom.FIRM
        End Set
    End Property

    Public Property Sprache() As MyDBCom.Spracheinstellungen
        Get
            Return _Sprache
        End Get
        Set(ByVal value As MyDBCom.Spracheinstellungen)
            _Sprache = value
        End Set
    End Property

    ''' <summary>
    ''' FIRM selects the branch-specific rules in the angle and dimension steps; only the FIRM codes
    ''' compared literally in those Select/If blocks change anything.
    ''' </summary>
    Public Property FIRM() As String
        Get
            Return _FIRM
        End Get
        Set(ByVal value As String)
            _FIRM = value
        End Set
    End Property

    Public Property Statik_DIN_AnhangF_Obj() As Statik_DIN.Statik_DIN_AnhangF
        Get
            Return _Statik_DIN_AnhangF_Obj
        End Get
        Set(ByVal value As Statik_DIN.Statik_DIN_AnhangF)
            _Statik_DIN_AnhangF_Obj = value
        End Set
    End Property

    ''' <summary>
    ''' Runs the whole chain for the screw already placed in M07.Sr.MainParas. The Boolean results
    ''' of the three functions are discarded and later steps run even when an earlier one fails, so
    ''' callers read R_d, N_d, L_ef and the length limits from M07 themselves.
    ''' </summary>
    Public Sub Nachweis_M07_SelectedScrew(ByRef M07 As StatikM07)

        MaterialparameterM07(M07)
        get_SchraubenWinkel(M07)
        get_ExtremaleSchraubenabmessungenM07(M07)
        get_L_ef_M07(M07)
        get_NachweisM07(M07)

    End Sub

    ''' <summary>
    ''' Material values and angles depend only on the members, not on the screw, so they are
    ''' computed once before the loop; everything after them is screw-specific and repeated per list
    ''' entry.
    ''' </summary>
    Public Sub Nachweis_M07_ForAllScrews(ByRef M07 As StatikM07)

        Dim sr As Integer
        Dim CheckNachweis As Boolean

        'Materialparameter des Holzes bestimmen
        MaterialparameterM07(M07)

        'Winkel zwischen Kraft und VM
        get_SchraubenWinkel(M07)

        ' UBound of a zero-length array is -1, so an empty list runs no iterations and leaves
        ' every node untouched.
        For sr = 0 To UBound(VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe)


            ' Every later step reads diameter d_1, length l_s, thread lengths b/bKopf, VM_ID and
            ' VM_Grp from MainParas, so this assignment is what switches the calculation to the
            ' next screw.
            M07.Sr.MainParas = VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(sr)

            ' Steel-to-timber connections exclude screws with the cylinder head form outright.
            If M07.V_Typ = "SH" And VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(sr).Kopfform = "Zylinderkopf" Then
                CheckNachweis = False
            Else
                CheckNachweis = True
            End If

            ' Group 5 screws that are not cylinder-headed are rejected when a nonzero Setztiefe is
            ' set, for every FIRM except the one excluded in this condition; the And operators
            ' evaluate all operands, not short-circuit.
            If CheckNachweis And _
                (VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(sr).VM_Grp = 5 And _
                FIRM <> "SOLLAVO" And _
                M07.Sr.Setztiefe <> 0 And _
                VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(sr).Kopfform <> "Zylinderkopf") Then
                CheckNachweis = False
            End If


            'Min-Maße bestimmen
            If CheckNachweis Then CheckNachweis = get_ExtremaleSchraubenabmessungenM07(M07)

            'Einbindelänge bestimmen
            If CheckNachweis Then CheckNachweis = get_L_ef_M07(M07)

            ' Each stage runs only if the previous one passed. After a failure, the fields a
            ' skipped stage would have written still hold values from the previous screw.
            If CheckNachweis Then CheckNachweis = get_NachweisM07(M07)

            ' Image index 0 marks a screw that passed every stage, index 1 one that was excluded
            ' or failed.
            If CheckNachweis = True Then
                VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(sr).VM_Node.ImageIndex = 0
                VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(sr).VM_Node.SelectedImageIndex = 0
            Else
                VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(sr).VM_Node.ImageIndex = 1
                VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(sr).VM_Node.SelectedImageIndex = 1
            End If
        Next sr
    End Sub

    ''' <summary>
    ''' Characteristic values are looked up by strength-class index and member thickness t, and
    ''' k_mod by material index, service class NKL and load duration LED. The later steps take ROH,
    ''' GAMMA_M and MatGrpIndex from charWerte.
    ''' </summary>
    Public Sub MaterialparameterM07(ByRef M07 As StatikM07)

        M07.Holz1.MatProp.charWerte = Statik_DIN_AnhangF_Obj.get_charFestigkeiten(M07.Holz1.MatProp.FKL.Index, M07.Holz1.t)
        M07.Holz1.MatProp.k_mod = Statik_DIN_AnhangF_Obj.get_kMod(M07.Holz1.MatProp.Material.Index, M07.Nutzung.NKL, M07.Nutzung.LED)
        M07.Holz2.MatProp.charWerte = Statik_DIN_AnhangF_Obj.get_charFestigkeiten(M07.Holz2.MatProp.FKL.Index, M07.Holz2.t)
        M07.Holz2.MatProp.k_mod = Statik_DIN_AnhangF_Obj.get_kMod(M07.Holz2.MatProp.Material.Index, M07.Nutzung.NKL, M07.Nutzung.LED)

    End Sub

    ''' <summary>
    ''' Fills BETA_Grad for the head, shank and tip zones. Each is first computed in radians via
    ''' acos(cos(KF_Winkel)·cos(ALFA_VM_RAD)) and only converted to degrees at the end. Zones lying
    ''' in steel, or the shank between two members, get 0.
    ''' </summary>
    Private Sub get_SchraubenWinkel(ByRef M07 As StatikM07)

        Select Case M07.V_Typ
            Case "HH"
                If FIRM = "TORDETRO" Or FIRM = "MELLENIA" Or FIRM = "BERNER" Then
                    ' Example: KF_Winkel 0 and ALFA_VM_RAD π/4 give acos(1·0.7071) = π/4, which
                    ' the conversion below turns into 45.
                    M07.Sr.VMKopf.ParaWT.BETA_Grad = Math.Acos(Math.Cos(M07.Holz1.KF_Winkel) * Math.Cos(M07.Sr.ALFA_VM_RAD))
                    M07.Sr.VMSchaft.ParaWT.BETA_Grad = 0
                    M07.Sr.VMSpitze.ParaWT.BETA_Grad = Math.Acos(Math.Cos(M07.Holz2.KF_Winkel) * Math.Cos(M07.Sr.ALFA_VM_RAD))
                End If
            Case "SH"
                If FIRM = "TORDETRO" Or FIRM = "MELLENIA" Or FIRM = "BERNER" Then
                    M07.Sr.VMKopf.ParaWT.BETA_Grad = 0
                    M07.Sr.VMSchaft.ParaWT.BETA_Grad = 0
                    M07.Sr.VMSpitze.ParaWT.BETA_Grad = Math.Acos(Math.Cos(M07.Holz1.KF_Winkel) * Math.Cos(M07.Sr.ALFA_VM_RAD))
                End If
            Case "HHH"
                If M07.ScherflaechenMultiplikator = 2 Then
                    If FIRM = "TORDETRO" Or FIRM = "MELLENIA" Or FIRM = "BERNER" Then
                        M07.Sr.VMKopf.ParaWT.BETA_Grad = Math.Acos(Math.Cos(M07.Holz1.KF_Winkel) * Math.Cos(M07.Sr.ALFA_VM_RAD))
                        M07.Sr.VMSchaft.ParaWT.BETA_Grad = 0
                        M07.Sr.VMSpitze.ParaWT.BETA_Grad = Math.Acos(Math.Cos(M07.Holz2.KF_Winkel) * Math.Cos(M07.Sr.ALFA_VM_RAD))
                    End If
                ElseIf FIRM = "TORDETRO" Or FIRM = "MELLENIA" Or FIRM = "BERNER" Then
                    M07.Sr.VMKopf.ParaWT.BETA_Grad = Math.Acos(Math.Cos(M07.Holz1.KF_Winkel) * Math.Cos(M07.Sr.ALFA_VM_RAD))
                    M07.Sr.VMSchaft.ParaWT.BETA_Grad = Math.Acos(Math.Cos(M07.Holz2.KF_Winkel) * Math.Cos(M07.Sr.ALFA_VM_RAD))
                    M07.Sr.VMSpitze.ParaWT.BETA_Grad = Math.Acos(Math.Cos(M07.Holz1.KF_Winkel) * Math.Cos(M07.Sr.ALFA_VM_RAD))
                End If
            Case "HSH"
                M07.Sr.VMKopf.ParaWT.BETA_Grad = Math.Acos(Math.Cos(M07.Holz1.KF_Winkel) * Math.Cos(M07.Sr.ALFA_VM_RAD))
                M07.Sr.VMSchaft.ParaWT.BETA_Grad = 0
                M07.Sr.VMSpitze.ParaWT.BETA_Grad = Math.Acos(Math.Cos(M07.Holz1.KF_Winkel) * Math.Cos(M07.Sr.ALFA_VM_RAD))
            Case "SHS"
                M07.Sr.VMKopf.ParaWT.BETA_Grad = 0
                M07.Sr.VMSchaft.ParaWT.BETA_Grad = 0
                M07.Sr.VMSpitze.ParaWT.BETA_Grad = Math.Acos(Math.Cos(M07.Holz1.KF_Winkel) * Math.Cos(M07.Sr.ALFA_VM_RAD))
        End Select

        ' Converts in place, so any zone left untouched by the Select above is also multiplied by
        ' 180/π.
        M07.Sr.VMKopf.ParaWT.BETA_Grad = M07.Sr.VMKopf.ParaWT.BETA_Grad / Math.PI * 180
        M07.Sr.VMSchaft.ParaWT.BETA_Grad = M07.Sr.VMSchaft.ParaWT.BETA_Grad / Math.PI * 180
        M07.Sr.VMSpitze.ParaWT.BETA_Grad = M07.Sr.VMSpitze.ParaWT.BETA_Grad / Math.PI * 180

    End Sub

    ''' <summary>
    ''' Sets spacing and minimum-thickness requirements as multiples of d_1. It then assigns each
    ''' zone the density, k_mod and GAMMA_M of the material it lies in, and returns True only if l_s
    ''' fits between Min_L and Max_L and the member thicknesses meet the minimums.
    ''' </summary>
    Private Function get_ExtremaleSchraubenabmessungenM07(ByRef M07 As StatikM07) As Boolean

        Dim MassOk As Boolean = True

        ' Example with d_1 = 6: the first code gives Min_tSH 60, a1 30, a1c 30, a2 30, a2c 18. The
        ' second pair gives Min_tSH 75, a1c 60, a2c 24. The remaining code keeps whatever aVM and
        ' Min_tSH already hold.
        Select Case FIRM
            Case "TORDETRO"
                M07.Sr.Min_tSH = 10 * M07.Sr.MainParas.d_1
                M07.Sr.aVM.a1 = 5 * M07.Sr.MainParas.d_1
                M07.Sr.aVM.a1c = 5 * M07.Sr.MainParas.d_1
                M07.Sr.aVM.a2 = 5 * M07.Sr.MainParas.d_1
                M07.Sr.aVM.a2c = 3 * M07.Sr.MainParas.d_1
            Case "MELLENIA", "BERNER"
                M07.Sr.Min_tSH = 12.5 * M07.Sr.MainParas.d_1
                M07.Sr.aVM.a1 = 5 * M07.Sr.MainParas.d_1
                M07.Sr.aVM.a1c = 10 * M07.Sr.MainParas.d_1
                M07.Sr.aVM.a2 = 5 * M07.Sr.MainParas.d_1
                M07.Sr.aVM.a2c = 4 * M07.Sr.MainParas.d_1
            Case "SOLLAVO"
        End Select

        M07.Sr.VMSchaft.ROH_Mat = 0

        Select Case M07.V_Typ
            Case "HH"
                If M07.ScherflaechenMultiplikator = 2 Then
                    ' Lengths are taken along the screw axis by dividing thicknesses by
                    ' sin(alpha). Example: Holz1.t 60, Holz2.t 80, alpha 90°, Setztiefe 0, d_1 6
                    ' give Max_L (60+40)/1 = 100 and Min_L 60+24 = 84. In the double-shear case
                    ' the screw may reach only to mid-depth of Holz2.
                    M07.Sr.Max_L = (M07.Holz1.t + M07.Holz2.t / 2) / Math.Sin(M07.Sr.ALFA_VM_RAD) - M07.Sr.Setztiefe
                    M07.Sr.Min_L = M07.Holz1.t / Math.Sin(M07.Sr.ALFA_VM_RAD) - M07.Sr.Setztiefe + 4 * M07.Sr.MainParas.d_1
                    ' Middle-member minimum thickness is two a2c plus one a2; with the first
                    ' code's values for d_1 = 6 this is 2·18+30 = 66.
                    M07.Sr.Min_tMH = 2 * M07.Sr.aVM.a2c + M07.Sr.aVM.a2
                    If M07.Sr.Min_tSH > M07.Holz1.t Or M07.Sr.Min_tMH > M07.Holz2.t Then
                        MassOk = False
                    End If
                    ' ROH_Mat 0, k_mod 0 and GAMMA_M_Mat 1 mark a zone without timber;
                    ' get_NachweisM07 treats a head with ROH_Mat 0 as sitting in steel.
                    M07.Sr.VMKopf.ROH_Mat = M07.Holz1.MatProp.charWerte.ROH
                    M07.Sr.VMKopf.k_mod = M07.Holz1.MatProp.k_mod
                    M07.Sr.VMKopf.GAMMA_M_Mat = M07.Holz1.MatProp.charWerte.GAMMA_M
                    M07.Sr.VMSchaft.ROH_Mat = 0
                    M07.Sr.VMSchaft.k_mod = 0
                    M07.Sr.VMSchaft.GAMMA_M_Mat = 1
                    M07.Sr.VMSpitze.ROH_Mat = M07.Holz2.MatProp.charWerte.ROH
                    M07.Sr.VMSpitze.k_mod = M07.Holz2.MatProp.k_mod
                    M07.Sr.VMSpitze.GAMMA_M_Mat = M07.Holz2.MatProp.charWerte.GAMMA_M
                Else
                    ' Single shear lets the screw span both full thicknesses, for example
                    ' (60+80)/1 = 140 with the numbers above.
                    M07.Sr.Max_L = (M07.Holz1.t + M07.Holz2.t) / Math.Sin(M07.Sr.ALFA_VM_RAD) - M07.Sr.Setztiefe
                    M07.Sr.Min_L = M07.Holz1.t / Math.Sin(M07.Sr.ALFA_VM_RAD) - M07.Sr.Setztiefe + 4 * M07.Sr.MainParas.d_1
                    M07.Sr.VMKopf.ROH_Mat = M07.Holz1.MatProp.charWerte.ROH
                    M07.Sr.VMKopf.k_mod = M07.Holz1.MatProp.k_mod
                    M07.Sr.VMKopf.GAMMA_M_Mat = M07.Holz1.MatProp.charWerte.GAMMA_M
                    M07.Sr.VMSchaft.ROH_Mat = 0
                    M07.Sr.VMSchaft.k_mod = 0
                    M07.Sr.VMSchaft.GAMMA_M_Mat = 1
                    M07.Sr.VMSpitze.ROH_Mat = M07.Holz2.MatProp.charWerte.ROH
                    M07.Sr.VMSpitze.k_mod = M07.Holz2.MatProp.k_mod
                    M07.Sr.VMSpitze.GAMMA_M_Mat = M07.Holz2.MatProp.charWerte.GAMMA_M
                    If M07.Sr.Min_tSH > M07.Holz1.t Or M07.Sr.Min_tSH > M07.Holz2.t Then
                        MassOk = False
                    End If
                End If
            Case "SH"
                If M07.ScherflaechenMultiplikator = 2 Then
                    M07.Sr.Max_L = (M07.Stahl.t + M07.Holz1.t / 2) / Math.Sin(M07.Sr.ALFA_VM_RAD) - M07.Sr.Setztiefe
                    M07.Sr.Min_L = M07.Stahl.t / Math.Sin(M07.Sr.ALFA_VM_RAD) - M07.Sr.Setztiefe + 4 * M07.Sr.MainParas.d_1
                    M07.Sr.Min_tMH = 2 * M07.Sr.aVM.a2c + M07.Sr.aVM.a2
                    M07.Sr.VMKopf.ROH_Mat = 0
                    M07.Sr.VMKopf.k_mod = 0
                    M07.Sr.VMKopf.GAMMA_M_Mat = 1
                    M07.Sr.VMSchaft.ROH_Mat = 0
                    M07.Sr.VMSchaft.k_mod = 0
                    M07.Sr.VMSchaft.GAMMA_M_Mat = 1
                    M07.Sr.VMSpitze.ROH_Mat = M07.Holz1.MatProp.charWerte.ROH
                    M07.Sr.VMSpitze.k_mod = M07.Holz1.MatProp.k_mod
                    M07.Sr.VMSpitze.GAMMA_M_Mat = M07.Holz1.MatProp.charWerte.GAMMA_M
                    If M07.Sr.Min_tMH > M07.Holz1.t Then
                        MassOk = False
                    End If
                Else
                    ' For steel-to-timber, Min_L is counted from the steel plate thickness, so the
                    ' screw must reach at least 4·d_1 past it into the timber.
                    M07.Sr.Max_L = (M07.Holz1.t + M07.Stahl.t) / Math.Sin(M07.Sr.ALFA_VM_RAD) - M07.Sr.Setztiefe
                    M07.Sr.Min_L = M07.Stahl.t / Math.Sin(M07.Sr.ALFA_VM_RAD) - M07.Sr.Setztiefe + 4 * M07.Sr.MainParas.d_1
                    M07.Sr.VMKopf.ROH_Mat = 0
                    M07.Sr.VMKopf.k_mod = 0
                    M07.Sr.VMKopf.GAMMA_M_Mat = 1
                    M07.Sr.VMSchaft.ROH_Mat = 0
                    M07.Sr.VMSchaft.k_mod = 0
                    M07.Sr.VMSchaft.GAMMA_M_Mat = 1
                    M07.Sr.VMSpitze.ROH_Mat = M07.Holz1.MatProp.charWerte.ROH
                    M07.Sr.VMSpitze.k_mod = M07.Holz1.MatProp.k_mod
                    M07.Sr.VMSpitze.GAMMA_M_Mat = M07.Holz1.MatProp.charWerte.GAMMA_M
                    If M07.Sr.Min_tSH > M07.Holz1.t Then
                        MassOk = False
                    End If
                End If
            Case "HHH"
                If M07.ScherflaechenMultiplikator <> 2 Then
                    ' Three-member timber screws pass through Holz1, Holz2 and into a second
                    ' Holz1, so Max_L counts Holz1 twice and Min_L requires 4·d_1 of penetration
                    ' into the last member.
                    M07.Sr.Max_L = (2 * M07.Holz1.t + M07.Holz2.t) / Math.Sin(M07.Sr.ALFA_VM_RAD) - M07.Sr.Setztiefe
                    M07.Sr.Min_L = (M07.Holz1.t + M07.Holz2.t) / Math.Sin(M07.Sr.ALFA_VM_RAD) - M07.Sr.Setztiefe + 4 * M07.Sr.MainParas.d_1
                    M07.Sr.Min_tMH = M07.Sr.Min_tSH
                    If M07.Sr.Min_tSH > M07.Holz1.t Or M07.Sr.Min_tSH > M07.Holz2.t Then
                        MassOk = False
                    End If
                    M07.Sr.VMKopf.ROH_Mat = M07.Holz1.MatProp.charWerte.ROH
                    M07.Sr.VMKopf.k_mod = M07.Holz1.MatProp.k_mod
                    M07.Sr.VMKopf.GAMMA_M_Mat = M07.Holz1.MatProp.charWerte.GAMMA_M
                    M07.Sr.VMSchaft.ROH_Mat = M07.Holz2.MatProp.charWerte.ROH
                    M07.Sr.VMSchaft.k_mod = M07.Holz2.MatProp.k_mod
                    M07.Sr.VMSchaft.GAMMA_M_Mat = M07.Holz2.MatProp.charWerte.GAMMA_M
                    M07.Sr.VMSpitze.ROH_Mat = M07.Holz1.MatProp.charWerte.ROH
                    M07.Sr.VMSpitze.k_mod = M07.Holz1.MatProp.k_mod
                    M07.Sr.VMSpitze.GAMMA_M_Mat = M07.Holz1.MatProp.charWerte.GAMMA_M
                End If
            Case "HSH"
                M07.Sr.Max_L = (2 * M07.Holz1.t + M07.Stahl.t) / Math.Sin(M07.Sr.ALFA_VM_RAD) - M07.Sr.Setztiefe
                M07.Sr.Min_L = (M07.Holz1.t + M07.Stahl.t) / Math.Sin(M07.Sr.ALFA_VM_RAD) - M07.Sr.Setztiefe + 4 * M07.Sr.MainParas.d_1
                M07.Sr.VMKopf.ROH_Mat = M07.Holz1.MatProp.charWerte.ROH
                M07.Sr.VMKopf.k_mod = M07.Holz1.MatProp.k_mod
                M07.Sr.VMKopf.GAMMA_M_Mat = M07.Holz1.MatProp.charWerte.GAMMA_M
                M07.Sr.VMSchaft.ROH_Mat = 0
                M07.Sr.VMSchaft.k_mod = 0
                M07.Sr.VMSchaft.GAMMA_M_Mat = 1
                M07.Sr.VMSpitze.ROH_Mat = M07.Holz1.MatProp.charWerte.ROH
                M07.Sr.VMSpitze.k_mod = M07.Holz1.MatProp.k_mod
                M07.Sr.VMSpitze.GAMMA_M_Mat = M07.Holz1.MatProp.charWerte.GAMMA_M
                If M07.Sr.Min_tSH > M07.Holz1.t Then
                    MassOk = False
                End If
            Case "SHS"
        End Select

        ' Both bounds are inclusive: with the window 84 to 100, an l_s of exactly 100 still
        ' passes.
        If M07.Sr.MainParas.l_s <= M07.Sr.Max_L And M07.Sr.MainParas.l_s >= M07.Sr.Min_L And MassOk Then
            Return True
        End If
        Return False

    End Function

    ''' <summary>
    ''' Splits l_s into the length lying in each zone (s) and caps each effective embedment length
    ''' at the relevant thread length: bKopf for the head, b for shank and tip. It fails if any
    ''' timber zone falls below L_efMin.
    ''' </summary>
    Private Function get_L_ef_M07(ByRef M07 As StatikM07) As Boolean

        ' Example: a2c 18 and alpha 90° give L_efMin 36; at 30° the sin of 0.5 doubles it to 72.
        Dim L_efMin As Single = 2 * M07.Sr.aVM.a2c / Math.Sin(M07.Sr.ALFA_VM_RAD)

        Select Case M07.V_Typ
            Case "HH"
                ' Example: Holz1.t 60, alpha 90°, Setztiefe 0, l_s 100, b 50 give a head length of
                ' 60, a tip length of 40 and a tip L_ef of min(50, 40) = 40, which passes against
                ' 36.
                M07.Sr.VMKopf.s = M07.Holz1.t / Math.Sin(M07.Sr.ALFA_VM_RAD) - M07.Sr.Setztiefe
                M07.Sr.VMSchaft.s = 0
                M07.Sr.VMSpitze.s = M07.Sr.MainParas.l_s - M07.Sr.VMKopf.s
                M07.Sr.VMKopf.L_ef = Math.Min(M07.Sr.MainParas.bKopf, M07.Sr.VMKopf.s)
                M07.Sr.VMSpitze.L_ef = Math.Min(M07.Sr.MainParas.b, M07.Sr.VMSpitze.s)
                M07.Sr.VMSchaft.L_ef = 0
                If M07.Sr.VMSpitze.L_ef < L_efMin Or M07.Sr.VMKopf.L_ef < L_efMin Then
                    Return False
                End If
            Case "SH"
                M07.Sr.VMKopf.s = M07.Stahl.t / Math.Sin(M07.Sr.ALFA_VM_RAD) - M07.Sr.Setztiefe
                M07.Sr.VMSchaft.s = 0
                M07.Sr.VMSpitze.s = M07.Sr.MainParas.l_s - M07.Sr.VMKopf.s
                ' A head in a steel plate contributes no embedment, so only the tip length is
                ' checked here.
                M07.Sr.VMKopf.L_ef = 0
                M07.Sr.VMSpitze.L_ef = Math.Min(M07.Sr.MainParas.b, M07.Sr.VMSpitze.s)
                M07.Sr.VMSchaft.L_ef = 0
                If M07.Sr.VMSpitze.L_ef < L_efMin Then
                    Return False
                End If
            Case "HHH"
                If M07.ScherflaechenMultiplikator = 2 Then
                    M07.Sr.VMKopf.s = M07.Holz1.t / Math.Sin(M07.Sr.ALFA_VM_RAD) - M07.Sr.Setztiefe
                    M07.Sr.VMSchaft.s = 0
                    M07.Sr.VMSpitze.s = M07.Sr.MainParas.l_s - M07.Sr.VMKopf.s
                    M07.Sr.VMKopf.L_ef = Math.Min(M07.Sr.MainParas.bKopf, M07.Sr.VMKopf.s)
                    M07.Sr.VMSpitze.L_ef = Math.Min(M07.Sr.MainParas.b, M07.Sr.VMSpitze.s)
                    M07.Sr.VMSchaft.L_ef = 0
                    If M07.Sr.VMKopf.L_ef < L_efMin Or M07.Sr.VMSpitze.L_ef < L_efMin Then
                        Return False
                    End If
                Else
                    M07.Sr.VMKopf.s = M07.Holz1.t / Math.Sin(M07.Sr.ALFA_VM_RAD) - M07.Sr.Setztiefe
                    M07.Sr.VMSchaft.s = M07.Holz2.t / Math.Sin(M07.Sr.ALFA_VM_RAD)
                    ' The tip gets what remains of l_s after the head and the full middle member;
                    ' a negative remainder makes its L_ef negative and the check fails.
                    M07.Sr.VMSpitze.s = M07.Sr.MainParas.l_s - (M07.Holz2.t / Math.Sin(M07.Sr.ALFA_VM_RAD) + M07.Sr.VMKopf.s)
                    M07.Sr.VMKopf.L_ef = Math.Min(M07.Sr.MainParas.bKopf, M07.Sr.VMKopf.s)
                    M07.Sr.VMSchaft.L_ef = Math.Min(M07.Sr.MainParas.b, M07.Holz2.t / Math.Sin(M07.Sr.ALFA_VM_RAD))
                    M07.Sr.VMSpitze.L_ef = Math.Min(M07.Sr.MainParas.b, M07.Sr.VMSpitze.s)
                    If M07.Sr.VMKopf.L_ef < L_efMin Or M07.Sr.VMSchaft.L_ef < L_efMin Or M07.Sr.VMSpitze.L_ef < L_efMin Then
                        Return False
                    End If
                End If
            Case "HSH"
                M07.Sr.VMKopf.s = M07.Holz1.t / Math.Sin(M07.Sr.ALFA_VM_RAD) - M07.Sr.Setztiefe
                M07.Sr.VMSchaft.s = M07.Stahl.t / Math.Sin(M07.Sr.ALFA_VM_RAD)
                M07.Sr.VMSpitze.s = M07.Sr.MainParas.l_s - (M07.Stahl.t / Math.Sin(M07.Sr.ALFA_VM_RAD) + M07.Sr.VMKopf.s)
                M07.Sr.VMKopf.L_ef = Math.Min(M07.Sr.MainParas.bKopf, M07.Sr.VMKopf.s)
                M07.Sr.VMSchaft.L_ef = 0
                M07.Sr.VMSpitze.L_ef = Math.Min(M07.Sr.MainParas.b, M07.Sr.VMSpitze.s)
                If M07.Sr.VMKopf.L_ef < L_efMin Or M07.Sr.VMSpitze.L_ef < L_efMin Then
                    Return False
                End If
            Case "SHS"
                M07.Sr.VMKopf.s = M07.Stahl.t / Math.Sin(M07.Sr.ALFA_VM_RAD) - M07.Sr.Setztiefe
                M07.Sr.VMSchaft.s = 0
                M07.Sr.VMSpitze.s = M07.Sr.MainParas.l_s - M07.Sr.VMKopf.s
                M07.Sr.VMKopf.L_ef = 0
                M07.Sr.VMSpitze.L_ef = Math.Min(M07.Sr.MainParas.b, M07.Sr.VMSpitze.s)
                M07.Sr.VMSchaft.L_ef = 0
                If M07.Sr.VMSpitze.L_ef < L_efMin Then
                    Return False
                End If
        End Select

        Return True

    End Function

    Private Function get_NachweisM07(ByRef M07 As StatikM07) As Boolean

        ' Two-letter connection types have a head in a separate member, so the head zone shares
        ' the tip's Druck state; for three-member types the head is never marked Druck. Druck is
        ' the negation of SrParallel.
        If Len(M07.V_Typ) = 2 Then
            M07.Sr.VMKopf.Druck = Not M07.SrParallel
        Else
            M07.Sr.VMKopf.Druck = False
        End If
        M07.Sr.VMSpitze.Druck = Not M07.SrParallel
        M07.Sr.VMSchaft.Druck = False

        ' get_R_ax_Schraube reads thickness and material group of the members at head and tip;
        ' a head in steel (no density) leaves the tip alone to govern (MatGrpID 1000).
        Dim HolzSpitze As StatikParameterHolz = IIf(M07.V_Typ = "HH", M07.Holz2, M07.Holz1)
        M07.Sr.VMKopf.bBauteil = IIf(M07.Sr.VMKopf.ROH_Mat = 0, M07.Stahl.t, M07.Holz1.t)
        M07.Sr.VMKopf.MatGrpID = IIf(M07.Sr.VMKopf.ROH_Mat = 0, 1000, M07.Holz1.MatProp.charWerte.MatGrpIndex)
        M07.Sr.VMSpitze.bBauteil = HolzSpitze.t
        M07.Sr.VMSpitze.MatGrpID = HolzSpitze.MatProp.charWerte.MatGrpIndex

        ' Under DIN 1052:2008-12 the axial resistance comes from get_R_ax_Schraube. Otherwise it
        ' is computed only for screws whose VM_ID has a matching approval routine (here 614); any
        ' other ID leaves R_axd as it was.
        If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12" Then
            get_R_ax_Schraube(M07.Sr)
        Else
            Select Case M07.Sr.MainParas.VM_ID
                Case 614
                    StatikTechnicalApprovals.GTA614.GTA614_get_Rax(M07.Sr)
            End Select
        End If

        ' Example: nFaktor 4, multiplier 1, R_axd 2.0, alpha 45°: the parallel case gives
        ' 8·(0.7071+0.1768) ≈ 7.07 and the other case 8·0.7071 ≈ 5.66.
        If M07.SrParallel Then
            M07.R_d = (M07.nFaktor * M07.ScherflaechenMultiplikator) * M07.Sr.MainParas.R_axd * (Math.Cos(M07.Sr.ALFA_VM_RAD) + 0.25 * Math.Sin(M07.Sr.ALFA_VM_RAD))
        Else
            M07.R_d = (M07.nFaktor * M07.ScherflaechenMultiplikator) * M07.Sr.MainParas.R_axd * Math.Cos(M07.Sr.ALFA_VM_RAD)
        End If

        ' Equality counts as passing.
        Return M07.R_d >= M07.N_d

    End Function

    ''' <summary>
    ''' Carries every input and intermediate of one check. The methods above pass it ByRef so each
    ''' step sees the fields written by the one before.
    ''' </summary>
    Public Structure StatikM07

        Public Nutzung As PrivateParameterNutzungsEinstufung

        Public Holz1 As StatikParameterHolz
        Public Holz2 As StatikParameterHolz
        Public Stahl As StatikParameterStahl
        ''' <summary>
        ''' Holds the screw's main parameters, spacings, length limits and the three zone records
        ''' VMKopf, VMSchaft and VMSpitze that every step fills in turn.
        ''' </summary>
        Public Sr As StatikParameterVerbindungsmittelDimensionierung
        ''' <summary>
        ''' Selects the R_d formula that adds the 0.25·sin(alpha) term and sets the Druck flags of
        ''' the tip, and of the head for two-letter types, to False.
        ''' </summary>
        Public SrParallel As Boolean
        Public DruckSr As Boolean
        Public ALFA_Bauteile_RAD As Single
        Public ALFA_Kraft_RAD As Single
        ''' <summary>
        ''' Connection type as a sequence of members from head to tip: H uses a Holz record and S
        ''' uses Stahl. "HH", "SH", "HHH", "HSH" and "SHS" are the values the methods branch on.
        ''' </summary>
        Public V_Typ As String
        ''' <summary>
        ''' A value of 2 selects the double-shear geometry in the dimension and embedment steps and
        ''' doubles R_d.
        ''' </summary>
        Public ScherflaechenMultiplikator As Integer
        ''' <summary>
        ''' Multiplies R_d together with ScherflaechenMultiplikator.
        ''' </summary>
        Public nFaktor As Integer
        Public N_d As Single
        ''' <summary>
        ''' Written by get_NachweisM07 and compared against N_d for the pass/fail result.
        ''' </summary>
        Public R_d As Single

        Public CaptionHolz1 As String
        Public CaptionHolz2 As String
        Public CaptionStahl As String

    End Structure

End Class
