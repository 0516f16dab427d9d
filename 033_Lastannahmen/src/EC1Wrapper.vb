' Connects an input mask to a single EC1 load calculation object, chosen once by a norm code and
' kept in a shared instance. Each public query writes its inputs into that object with set_para
' under string keys, calls update with the key of a changed parameter, then reads results back
' through get_qp, get_cp, get_sk, get_sad and the snow getters. Wind coefficients pass through the
' cp field, which get_cpe_Werte fills before the per-zone helpers read it. getInstance has to run
' first; DBCOM and every query then act on that one object.
Imports System.Collections.Generic
Public Class EC1Wrapper
 
    ' fügt noetige Teile hinzu, um die EC1 mit der Maske zu verbinden

    Private Sub New(ByVal norm As String)

        If Me.debug = True Then Console.WriteLine("Private Sub New(ByVal norm As String); EC1Wrapper")

        Me.id = Rnd()
        ' Only the codes "XX", "F" and "A" create a calculation object; any other code leaves
        ' ec1Objekt, iwind and ischnee as Nothing.
        Select Case norm
            Case "XX"
                Me.ec1Objekt = New EC1
                ' iwind and ischnee refer to the same object as ec1Objekt, seen through the wind
                ' and snow interfaces.
                Me.iwind = ec1Objekt
                Me.ischnee = ec1Objekt
            Case "F"
                Me.ec1Objekt = New NAD_Fr
                Me.iwind = ec1Objekt
                Me.ischnee = ec1Objekt
                ' Sets ce to 1.0 in NAD_Fr, so a new instance starts without the 1.25 factor until
                ' get_Schneelast_EC1_2004 passes the real flag.
                DirectCast(Me.ec1Objekt, NAD_Fr).windgeschuetzt(False)
            Case "A"
                Me.ec1Objekt = New NAD_Oe
                Me.iwind = ec1Objekt
                Me.ischnee = ec1Objekt
                ' Starts NAD_Oe on the formula branch by terrain category rather than the height
                ' table used for exposed sites.
                DirectCast(Me.ec1Objekt, NAD_Oe).exponiert(False)
        End Select

    End Sub

    ' einfach instanziieren
    Public Shared Function getInstance(ByVal norm As String) As EC1Wrapper


        ' The norm is used only on the first call; later calls return the existing wrapper
        ' whatever norm they pass.
        If instance Is Nothing Then
            instance = New EC1Wrapper(norm)
        End If
        If instance.debug = True Then Console.WriteLine("Public Shared Function getInstance(ByVal norm As String) As EC1Wrapper; EC1Wrapper")

        Return instance

    End Function

    ' muss nach getInstance aufgerufen werden
    Public WriteOnly Property DBCOM As MyDBCom.DBCommands
        Set(ByVal DBCom As MyDBCom.DBCommands)

        If Me.debug = True Then Console.WriteLine("Public Sub set_DBCOM(ByVal DBCom As MyDBCom.DBCommands)")

        ' Relies on getInstance having built ec1Objekt, otherwise there is no object to receive
        ' the commands.
        Me.ec1Objekt.DBCom = DBCom

        End Set
    End Property

    ' v_b0 setzen
    Public WriteOnly Property Basiswindgeschwindigkeit As Single
        Set(ByVal v_b0 As Single)
        If Me.debug = True Then Console.WriteLine("Public Sub set_Basiswindgeschwindigkeit(ByVal v_b0 As Single); EC1Wrapper")


        Me.ec1Objekt.set_Basiswindgeschwindigkeit(v_b0)

        End Set
    End Property

    ' typ setzen
    Public Sub set_Typ(ByVal typ As Integer)
        If Me.debug = True Then Console.WriteLine("Public Sub set_Typ(ByVal typ As Integer); EC1Wrapper")


        Me.ec1Objekt.set_para("Typ", typ)

    End Sub


    ''' <summary>
    ''' Because the class is a singleton, instance and Me are the same object here. Exposure is
    ''' forwarded only to NAD_Oe; other norms ignore the flag.
    ''' </summary>
    Public Function get_Geschwindigkeitsdruck(ByVal WLZ As Integer, ByVal StandortID As Integer, ByVal hoehe As Single, ByVal exponiert As Boolean) As Single
        If Me.debug = True Then Console.WriteLine("Public Function get_Geschwindigkeitsdruck(...); EC1Wrapper")

        instance.ec1Objekt.set_para("wlz", WLZ)
        instance.ec1Objekt.set_para("z", hoehe)
        If TypeOf (Me.ec1Objekt) Is NAD_Oe Then
            DirectCast(Me.ec1Objekt, NAD_Oe).exponiert(exponiert)
        End If

        ' Called after wlz, z and the exposure flag are all set, so get_qp reads a result that
        ' follows all of them.
        instance.ec1Objekt.update("z")

        Return instance.ec1Objekt.get_qp

    End Function


    ''' <summary>
    ''' Sets roof pitch and roof form, updates, stores the coefficient dictionary in cp, flattens it
    ''' into cpe.c_pe10 and cpe.c_pe01, then derives the per-zone minima and the overall suction and
    ''' pressure extremes from that same cp.
    ''' </summary>
    Public Sub get_cpe_Werte(ByVal DN As Single, ByVal DachFormID As Integer, ByRef cpe As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterWindbeiwerte, ByVal DBCom As MyDBCom.DBCommands)

        If Me.debug = True Then Console.WriteLine("Public Sub get_cpe_Werte(...); EC1Wrapper")

        Me.ec1Objekt.set_para("alpha1", DN)
        Me.ec1Objekt.set_para("Typ", DachFormID)
        Me.ec1Objekt.update("alpha1")
        Me.cp = Me.ec1Objekt.get_cp
        cpe.c_pe01 = New Single(10) {}
        cpe.c_pe10 = New Single(10) {}
        Dim list0, list1 As New List(Of Single)

        Me.fillCpe(cpe, DachFormID, list0, list1)

        ' Both lists grow together in fillCpe, so one count sizes both arrays; an empty dictionary
        ' gives a count of 0 and so zero-length arrays.
        ReDim cpe.c_pe01(list0.Count - 1)
        ReDim cpe.c_pe10(list0.Count - 1)
        ' umkopieren
        For i As Integer = 0 To list0.Count - 1
            ' c_pe10 takes column 1 and c_pe01 takes column 2 of each row, e.g. a row with -1.2
            ' and -2.0 puts -1.2 into c_pe10 and -2.0 into c_pe01 at the same index.
            cpe.c_pe10(i) = list0(i)
            cpe.c_pe01(i) = list1(i)
        Next
        ' Richtungen
        Me.get_cpe_Normal(DachFormID, cpe)
        Me.get_cpe_Rand(DachFormID, cpe)
        Me.get_cpe_Eck(DachFormID, cpe)

        ' Min Max
        Me.get_cpe_MIN(cpe)
        Me.get_cpe_MAX(cpe)

        Me.ec1Objekt.DBCom = DBCom
    End Sub

    ''' <summary>
    ''' For each key, row 0 is always added; row 1 is added only when its column 1 is non-zero. A
    ''' key with row 1 column 1 equal to 0.2 therefore adds two entries to each list, one with 0
    ''' adds one. Entries follow the dictionary's enumeration order.
    ''' </summary>
    Private Sub fillCpe(ByRef cpe As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterWindbeiwerte, ByVal DF As Integer, ByRef list0 As List(Of Single), ByRef list1 As List(Of Single))
        If Me.debug = True Then Console.WriteLine("Sub fillCpe(...); EC1Wrapper")

        Dim i As Integer = 0
        Dim cp_tmp = Me.ec1Objekt.get_cp

        For Each s As String In cp_tmp.Keys
            list0.Add(cp_tmp(s)(0, 1))
            list1.Add(cp_tmp(s)(0, 2))
            If cp_tmp(s)(1, 1) <> 0 Then
                list0.Add(cp_tmp(s)(1, 1))
                list1.Add(cp_tmp(s)(1, 2))
            End If

        Next

    End Sub


    ''' <summary>
    ''' Keeps the most negative row 0, column 1 value over the edge keys of the roof form, seeded
    ''' with 0. For G_0 = -1.2 and G_90 = -1.4 the result is -1.4; if every value is positive, or
    ''' DachFormID is neither 0 nor 1, Rand stays 0. A key absent from cp makes the Dictionary
    ''' indexer throw KeyNotFoundException.
    ''' </summary>
    Private Function get_cpe_Rand(ByVal DachFormID As Integer, ByRef cpe As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterWindbeiwerte) As Single
        If Me.debug = True Then Console.WriteLine("Private Function get_cpe_Rand(...); EC1Wrapper")

        Dim list As New List(Of String)
        Select Case DachFormID
            Case 0 'Pultdach
                list.Add("G_0")
                list.Add("G_90")
            Case 1 'Satteldach
                list.Add("G_0")
                list.Add("G_180")
                list.Add("G_90")
        End Select

        cpe.Rand = 0
        For Each s In list
            If Me.cp(s)(0, 1) < cpe.Rand Then cpe.Rand = Me.cp(s)(0, 1)
        Next
        Return cpe.Rand
    End Function

    ''' <summary>
    ''' Same minimum search as get_cpe_Rand over the corner keys; for the gable roof the 90°
    ''' direction takes both Fhoch_90 and Ftief_90 into account.
    ''' </summary>
    Private Function get_cpe_Eck(ByVal DachFormID As Integer, ByRef cpe As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterWindbeiwerte) As Single
        If Me.debug = True Then Console.WriteLine("Private Function get_cpe_Eck(...); EC1Wrapper")


        Dim list As New List(Of String)
        Select Case DachFormID
            Case 0 'Pultdach
                list.Add("F_0")
                list.Add("F_90")
            Case 1 'Satteldach
                list.Add("F_0")
                list.Add("F_180")
                list.Add("Fhoch_90")
                list.Add("Ftief_90")
        End Select

        cpe.Eck = 0
        For Each s In list
            If Me.cp(s)(0, 1) < cpe.Eck Then cpe.Eck = Me.cp(s)(0, 1)
        Next
        Return cpe.Eck
    End Function

    ''' <summary>
    ''' Same minimum search over the inner-area keys, seeded with 0, so only negative values can
    ''' lower Normal.
    ''' </summary>
    Private Function get_cpe_Normal(ByVal DachFormID As Integer, ByRef cpe As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterWindbeiwerte) As Single
        If Me.debug = True Then Console.WriteLine("Private Function get_cpe_Normal(...); EC1Wrapper")

        Dim list As New List(Of String)
        Select Case DachFormID
            Case 0 'Pultdach
                list.Add("H_0")
                list.Add("I_0")
                list.Add("J_0")
                list.Add("H_90")
                list.Add("I_90")

            Case 1 'Satteldach
                list.Add("H_0")
                list.Add("H_180")
                list.Add("H_90")
                list.Add("I_90")
        End Select


        cpe.Normal = 0
        For Each s In list
            If Me.cp(s)(0, 1) < cpe.Normal Then cpe.Normal = Me.cp(s)(0, 1)
        Next
        Return cpe.Normal
    End Function

    ''' <summary>
    ''' Scans every key, not just those of one roof form: row 0, column 2 values, seeded with 0,
    ''' giving the most negative one or 0.
    ''' </summary>
    Private Function get_cpe_MIN(ByRef cpe As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterWindbeiwerte) As Single
        If Me.debug = True Then Console.WriteLine("Private Function get_cpe_MIN(...); EC1Wrapper")

        cpe.Sog = 0
        For Each s In Me.cp.Keys
            If Me.cp(s)(0, 2) < cpe.Sog Then cpe.Sog = Me.cp(s)(0, 2)
        Next
        Return cpe.Sog
    End Function

    ''' <summary>
    ''' Takes row 1, column 2 of every key and keeps the largest, seeded with 0, so a dictionary
    ''' with no positive value gives 0.
    ''' </summary>
    Private Function get_cpe_MAX(ByRef cpe As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterWindbeiwerte) As Single
        If Me.debug = True Then Console.WriteLine("Private Function get_cpe_MAX(...); EC1Wrapper")


        cpe.Druck = 0
        For Each s In Me.cp.Keys
            If Me.cp(s)(1, 2) > cpe.Druck Then cpe.Druck = Me.cp(s)(1, 2)
        Next
        Return cpe.Druck
    End Function

    ''' <summary>
    ''' The shelter flag is forwarded only to NAD_Fr, where it switches ce. d is always set to 1.0
    ''' here, and update runs once after all six parameters are set.
    ''' </summary>
    Public Sub get_Schneelast_EC1_2004(ByRef Schnee As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterDIN1055T5_2005)

        If Me.debug = True Then Console.WriteLine("Public Sub get_Schneelast_DIN1055T5_2005(...); EC1Wrapper")

        If TypeOf (Me.ec1Objekt) Is NAD_Fr Then
            DirectCast(Me.ec1Objekt, NAD_Fr).windgeschuetzt(Schnee.WindgeschuetzteLage)
        End If

        Me.ec1Objekt.set_para("slz", Schnee.SLZ_ID)
        Me.ec1Objekt.set_para("R", Schnee.Region_ID)
        Me.ec1Objekt.set_para("A", Schnee.A)
        Me.ec1Objekt.set_para("alpha1", Schnee.DF_1.ALFA_Grad)
        Me.ec1Objekt.set_para("d", 1.0F)
        Me.ec1Objekt.set_para("bsg", Schnee.DF_1.b_Fanggitter)

        Me.ec1Objekt.update("alpha1")

        Schnee.sk = Me.ec1Objekt.get_sk
        Schnee.s_Ad = Me.ec1Objekt.get_sad

        ' ####################################################
        '' #### Schneelast Flachdach/pultdach Teil 1: ########
        ' ####################################################

        Me.SchneelastTeilflaechen(Schnee.sk, Schnee.DF_1)

        ' ##########################################################
        '' #### Schneelast Flachdach/pultdach Teil 2 (Optional): ###
        ' ##########################################################

        If Schnee.h_TraufFirst / Schnee.b_Tonnendach < 0.18 Then
            ' Below a ratio of 0.18 the coefficient grows linearly, e.g. h = 1 and b = 10 give 0.1
            ' and so 0.2 + 1.0 = 1.2. At 0.18 the formula reaches 2.0, matching the else branch. A
            ' zero width gives an infinite or NaN ratio, which fails the test and yields 2.
            Schnee.mue3 = 0.2 + 10 * Schnee.h_TraufFirst / Schnee.b_Tonnendach
        Else
            Schnee.mue3 = 2
        End If

        ' mueS depends on DF_1.mue1, which SchneelastTeilflaechen has already filled above, so
        ' that call must come first.
        If Schnee.DF_1.ALFA_Grad <= 15 Then
            Schnee.mueS = 0
        Else
            Schnee.mueS = CSng(0.5 * Schnee.DF_1.mue1)
        End If
        ' Smaller of the width-to-height term and the height-to-sk term. For b1 = b2 = 500 and h =
        ' 250 the first is 1000 / 500 = 2. With sk = 0.0001 the second is 2 * 2.5 / 1 = 5, so mueW
        ' = 2.
        Schnee.mueW = System.Math.Min((Schnee.b1 + Schnee.b2) / (2 * Schnee.h_Hoehensprung), 2 * (Schnee.h_Hoehensprung / 100) / (Schnee.sk * 10000))
        ' die Maximallänge darf 2fache Höhe aber maximal 15m betragen
        Schnee.ls = System.Math.Min(System.Math.Max(2 * Schnee.h_Hoehensprung / 100, 5.0F), 15.0F)
    End Sub

    ''' <summary>
    ''' Reads mue1 and mue2 from the dictionary returned by get_mue, derives si as mue1 times the sk
    ''' passed in, and copies se and Fs. The dictionary must hold both keys or the indexer throws.
    ''' </summary>
    Private Sub SchneelastTeilflaechen(ByVal sk As Single, ByRef TeilFlaeche As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterDIN1055T5_2005_Teilflaechen)

        If Me.debug = True Then Console.WriteLine("Private Sub SchneelastTeilflaechen(...); EC1Wrapper")

        TeilFlaeche.mue1 = Me.ec1Objekt.get_mue()("mue1")
        TeilFlaeche.mue2 = Me.ec1Objekt.get_mue()("mue2")
        TeilFlaeche.si = TeilFlaeche.mue1 * sk
        TeilFlaeche.Se = Me.ec1Objekt.get_se
        TeilFlaeche.Fs = Me.ec1Objekt.get_Fs
    End Sub
    '-------------------------------------------------------------

    Private id As Single = 0
    Private heigth As Single
    Private ec1Objekt As EC1
    Private nadfr As NAD_Fr
    Private iwind As IWind
    Private ischnee As ISchnee
    ''' <summary>
    ''' Coefficient dictionary from the last get_cpe_Werte call, keyed by zone and direction such as
    ''' "G_90". Rows 0 and 1 and columns 1 and 2 of each array are read.
    ''' </summary>
    Private cp As Dictionary(Of String, Single(,))
    Private cpe As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterWindbeiwerte
    Private Schnee As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterDIN1055T5_2005


    Private debug = False
    ''' <summary>
    ''' The single shared wrapper, created by the first getInstance call.
    ''' </summary>
    Private Shared instance As EC1Wrapper
End Class
