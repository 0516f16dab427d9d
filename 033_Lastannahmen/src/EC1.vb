' Computes wind and snow load values for a building from a string-keyed parameter dictionary and
' exposes the results through getters. An observable calls update, which runs computeWind and then
' computeSchnee. computeWind reads the zone, height and basic wind speed, derives the gust
' pressure qp from terrain values, and then loads pressure coefficients into cp from an OLE DB
' table, interpolating between stored roof pitches. computeSchnee computes the ground snow load sk
' first, because mue, se and Fs all depend on it. The fields carry results between these steps,
' and the getters return the last computed values.
Imports System.Math

Public Class EC1
    Implements IWind, ISchnee, IObserver
    ''' <summary>
    ''' When True, the methods write their names to the console and computeWind calls printPara.
    ''' </summary>
    Protected debug As Boolean = False
    Private _DBCom As MyDBCom.DBCommands
    Public Property DBCom() As MyDBCom.DBCommands
        Get
            Return _DBCom
        End Get
        Set(ByVal value As MyDBCom.DBCommands)
            ' _DBCom has to be assigned first, because the next line reads FIRM back through the
            ' DBCom getter, which returns _DBCom.
            _DBCom = value
            _FIRM = DBCom.FIRM
            CurDBCom = value.ConNormDB
        End Set
    End Property
    Private _FIRM As String
    Public ReadOnly Property FIRM() As String
        Get
            Return _FIRM
        End Get
    End Property
    ''' <summary>
    ''' The DBCom setter sets this connection, get_cpe_Werte replaces it on every run, and
    ''' fillDictionary queries through whatever it holds at that moment.
    ''' </summary>
    Private CurDBCom As OleDb.OleDbConnection
    Private normdb As OleDb.OleDbConnection
    ' Windlast
    Protected v_b0, v_b, v_m As Single              ' Grundwert der Windgeschwindigkeit
    Protected c_dir, c_season, c_0 As Single        ' Beiwerte nach Kap. 6.3
    Protected c_r As Single                      'Rauhigkeitsbeiwert
    Protected z_0, z_0II, z_min, z_max As Single 'Rauhigkeitstiefe in Bezug zur Geländekategorie 
    Protected k_r As Single                      ' Geländefaktor
    Protected k_l As Single
    Protected sig_v As Single
    Protected l_v As Single
    Protected rho As Single
    Protected wlz As Integer                         ' Windlastzone
    Protected z As Single                           ' Bezogene Höhe
    Protected q_b0 As Single                        ' Grundwert des Geschwindigkeitsdruckes in kN/m²
    ''' <summary>
    ''' Keys are registered in New; Controler.addObserver writes into this same dictionary object
    ''' through observe. get_para and set_para throw KeyNotFoundException for keys not added here.
    ''' </summary>
    Friend para As New Dictionary(Of String, Parameter_Strukt)
    Protected qp As Single                          ' Böengeschwindigkeitsdruckt
    ''' <summary>
    ''' Each key is built from table columns 4 and 2 and maps to a 2x3 array; row 0 or row 1 (chosen
    ''' by column 3) holds the pitch followed by two coefficient values.
    ''' </summary>
    Protected cp As New Dictionary(Of String, Single(,)) ' Windbeiwerte

    Protected dic_erg As New Dictionary(Of String, Single(,)) ' Ergebnisarray
    ' Schneelast
    Protected ce As Single                   ' max ...
    ' ... ct = 0.8 Annahme, dass abgehendes Wasser nicht abfließen kann und
    ' zuvor schon eine Eisschicht auf dem Dach lag.
    Protected ct As Single
    Protected sk, sad As Single                     ' Schneelast auf dem Boden, i.A.: sk = 0.0276
    Protected mue As New Dictionary(Of String, Single) ' Formbeiwert mue1
    Protected se As Single
    Protected Fs As Single
    ''' <summary>
    ''' Every parameter starts at 0. Controler sets nine of them, so q_b0, Richtung, d and bsg stay
    ''' 0 until set_para writes them.
    ''' </summary>
    Public Sub New()
        If debug = True Then Console.WriteLine("Friend Sub New(); EC1")
        ' Windlast ##############################################################
        c_dir = 1
        c_season = 1
        ' 0 : (default - da das Modell nur für Gebäude bis 50m Höhe verwendet wird,
        ' muss die Orographie nicht berücksichtigt werden.) -> Anhang A3
        c_0 = 1
        ' Rauhigkeitstiefe
        ' -> Anhang A3, wird für Geländekategorie II benötigt
        z_0II = 0.05

        ' Heights above this value are treated as 200 m in computeWind.
        z_max = 200  'Versuch

        ' Beiwert k_l = 1
        k_l = 1

        rho = 1.25
        ' ################################

        ce = 1
        ct = 1
        ' Parameter Windlast
        para.Add("z", New Parameter_Strukt("Gebaeudehoehe im [m]", 0, False))
        para.Add("wlz", New Parameter_Strukt("Windlastzonesub", 0, False))
        para.Add("v_b0", New Parameter_Strukt("Grundwert der Windgeschwindigkeit", 0, False))
        para.Add("q_b0", New Parameter_Strukt("Grundwert des Geschwindigkeitsdrucks", 0, False))
        ' Parameter Schneelast
        para.Add("R", New Parameter_Strukt("Schneeregion", 0, False))
        para.Add("slz", New Parameter_Strukt("Schneelastzone", 0, False))
        para.Add("A", New Parameter_Strukt("Höhe über NN", 0, False))
        para.Add("Typ", New Parameter_Strukt("Satteldach=´0, Pultdach=1 ", 0, False))
        para.Add("alpha1", New Parameter_Strukt("Dachneigung links", 0, False))
        para.Add("alpha2", New Parameter_Strukt("Dachneigung rechts", 0, False))
        para.Add("Richtung", New Parameter_Strukt("Anströmrichtung", 0, False))

        para.Add("d", New Parameter_Strukt("Schneehöhe", 0, False))

        para.Add("bsg", New Parameter_Strukt("Abst. nach EC1, Abs. 6.4", 0, False))

    End Sub
    ''' <summary>
    ''' Only stores the value; nothing is recomputed until update runs.
    ''' </summary>
    Friend Overridable Sub set_Basiswindgeschwindigkeit(ByVal v_b0 As Single)
        If debug = True Then Console.WriteLine("Friend Overridable Sub set_Basiswindgeschwindigkeit(ByVal v_b0 As Single); EC1")
        set_para("v_b0", v_b0)
    End Sub
    ' berechnet die nötigen Windparameter in deren Abhängigkeit von der Gebäudehöhe z
    Protected Overridable Sub computeWind()
        If debug = True Then Console.WriteLine("Protected Overridable Sub computeWind(); EC1")
        ' A zone of 0 skips the wind calculation and sets qp to 0, but cp is still loaded further
        ' down.
        wlz = CInt(para("wlz").value)
        z = para("z").value
        v_b0 = para("v_b0").value
        If wlz <> 0 Then

            ' Grundwert der Windgeschwindigkeit in [m/s]
            ' S. 121 DIN1055-4/NA:2005-03, v_b = C_dir*C_season*v_b0
            v_b = c_dir * c_season * v_b0


            'Höhenabhängiger Faktor nach Anhang A3
            'Für Hohe Gebäude kann nach Kap. 5.8 (Schwingungen) verlangt sein

            Dim ZaP() As Single ' ZaP ... Zeilon aus Parameerliste
            ' The extra parentheses pass a copy, so the decrement inside the ByRef function does
            ' not change the wlz field.
            ZaP = getGelaendeparameter((wlz))

            ' Rauhigkeitstiefe
            z_0 = ZaP(0)
            z_min = ZaP(1)
            ' Example: wlz = 3 selects z_0 = 0.05, which equals z_0II, so k_r = 0.19.
            k_r = 0.19 * Pow((z_0 / z_0II), 0.07)


            ' Every terrain row has z_min greater than z_0, so after this clamp z/z_0 > 1 and both
            ' logarithms below are positive.
            If z < z_min Then
                z = z_min
            ElseIf z > z_max Then
                z = z_max
            End If


            ' Rauhigkeitsbeiwert nach Abs. A.3.2.1 (4)
            c_r = k_r * Log(z / z_0)
            v_m = c_r * c_0 * v_b

            ' Sigma_v existiert auch...
            sig_v = k_r * v_b * k_l
            ' With z = 10 and z_0 = 0.05, l_v = 1 / ln(200) ≈ 0.189.
            l_v = k_l / (c_0 * Log(z / z_0))

            ' Böengeschwindigkeitsdruck
            qp = 0.0001 * (1 + 7 * l_v) * 0.5 * rho / 1000 * v_m ^ 2
        Else
            ' keine Windlastzone ausgewählt - Setzen auf Default
            qp = 0
        End If

        ' Only alpha1 is passed as the pitch; alpha2 is not read here.
        get_cpe_Werte(para("alpha1").value, para("Richtung").value, para("Typ").value)

        If debug = True Then
            printPara()
        End If
    End Sub
    ''' <summary>
    ''' Rows hold (z_0, z_min). After the decrement, rv(wlz) is row wlz - 1 of the passed value,
    ''' so only 1 to 5 select a row; anything else throws ArgumentOutOfRangeException.
    ''' </summary>
    Protected Overridable Function getGelaendeparameter(ByRef wlz As Integer) As Array
        If debug = True Then Console.WriteLine("Protected Overridable Function getGelaendeparameter(ByRef wlz As Integer) As Array; EC1")
        Dim rv As New List(Of Array)
        wlz = wlz - 1
        rv.Add(New Single() {0.003, 1})
        rv.Add(New Single() {0.01, 1})
        rv.Add(New Single() {0.05, 2})
        rv.Add(New Single() {0.3, 5})
        rv.Add(New Single() {1, 10})
        getGelaendeparameter = rv(wlz)
    End Function
    Protected Sub get_cpe_Werte(ByVal DN As Single, ByVal Richtung As Integer, ByVal DachFormID As Integer)
        ' Nach DIN 1055 Teil 4 / A1 Anhang A
        If debug = True Then Console.WriteLine("Private Sub get_cpe_Werte(...); EC1")

        ' A failing query is passed on to the caller.
        Dim dt As New DataTable

        Dim min_index, max_index As Single
        Dim tmpstr As String
        Dim index As Integer
        Dim list_dn As New List(Of Single)
        Try
            ' Opens a Jet OLE DB connection to a database file in the executable's folder; it
            ' replaces CurDBCom, so this query and the fillDictionary queries both go to this
            ' file.
            Dim pfad As String = IO.Path.GetDirectoryName(AllgemeineRoutinen.DateiHandling.getExeName()) & "\"
            Dim constr As String = "Data Source=" & pfad & "TD2010-1w.pbdb;Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER"
            CurDBCom = New OleDb.OleDbConnection(constr)
            ' The ORDER BY makes list_dn ascending, and both the clamp and the bracket search
            ' below depend on that order.
            Dim sql = "select * from EN1991_3 WHERE Dachform=" & DachFormID & " ORDER BY Dachneigung;"
            dt = MyDBCom.DBCommands.getDataTableFromDB(sql, CurDBCom)
        Catch ex As Exception
            Throw
        End Try

        If debug = True Then

        End If
        ' Collects each distinct pitch (column 1) once; Contains skips repeats.
        For Each dr As DataRow In dt.Rows
            If list_dn.Contains(CSng(dr(1))) = False Then
                list_dn.Add(CSng(dr(1)))
            End If
            If debug = True Then
                tmpstr = dr(0)
                For index = 1 To dt.Columns.Count - 1
                    tmpstr = tmpstr & "; " & dr(index)

                Next

            End If

        Next

        Dim dic_dn, dic_dn2 As New Dictionary(Of String, Single(,))

        ' cp is rebuilt from scratch on every call, so callers holding the dictionary from get_cp
        ' see the new contents.
        If cp.Keys.Count > 0 Then
            cp.Clear()
        End If
        ' A pitch outside the stored range takes the values of the nearest end pitch.
        DN = Min(Max(DN, list_dn(0)), list_dn(list_dn.Count - 1))
        ' An exact match on a stored pitch copies those rows without interpolation.
        If list_dn.Contains(DN) Then
            Dim sql As String
            sql = "select * from EN1991_3 WHERE Dachform=" & DachFormID & " and Dachneigung = " & DN
            Call fillDictionary(sql, Me.cp)
        Else
            ' DN lies between the smallest and largest stored pitch, so this loop finds the
            ' stored pitches on either side.
            For index = 0 To list_dn.Count
                ' Example: with pitches {10, 15, 30} and DN = 20, index 2 is the first pitch above
                ' DN, giving min_index 1 (15) and max_index 2 (30).
                If list_dn(index) > DN Then
                    min_index = index - 1
                    max_index = index
                    Exit For
                End If
            Next
            Dim sql, sql2 As String

            sql = "select * from EN1991_3 WHERE Dachform=" & DachFormID & " and Dachneigung = " & list_dn(CInt(min_index))
            sql2 = "select * from EN1991_3 WHERE Dachform=" & DachFormID & " and Dachneigung = " & list_dn(CInt(max_index))

            Call fillDictionary(sql, dic_dn)
            Call fillDictionary(sql2, dic_dn2)


            ' Keys come from the lower pitch; a key missing at the upper pitch throws
            ' KeyNotFoundException.
            For Each key As String In dic_dn.Keys
                Dim aerr(1, 2) As Single

                For i = 0 To 1
                    aerr(i, 0) = DN
                    ' Linear interpolation per row. Example: (15, -0.9) and (30, -0.5) at DN = 20
                    ' give (0.4 / 15) * 5 - 0.9 ≈ -0.767. Column 0 then holds DN itself.
                    aerr(i, 1) = (dic_dn2(key)(i, 1) - dic_dn(key)(i, 1)) / (dic_dn2(key)(i, 0) - dic_dn(key)(i, 0)) * (DN - dic_dn(key)(i, 0)) + dic_dn(key)(i, 1)
                    aerr(i, 2) = (dic_dn2(key)(i, 2) - dic_dn(key)(i, 2)) / (dic_dn2(key)(i, 0) - dic_dn(key)(i, 0)) * (DN - dic_dn(key)(i, 0)) + dic_dn(key)(i, 2)
                Next
                cp.Add(key, aerr)
            Next

        End If
        If debug = True Then

            For Each key As String In cp.Keys

            Next
        End If

    End Sub
    Private Sub fillDictionary(ByVal sqlstring As String, ByRef dict As Dictionary(Of String, Single(,)))
        If debug = True Then Console.WriteLine("Private Sub fillDictionary(...); EC1")
        ' Errors are passed on to the caller; dict keeps the rows read before the failure.
        Try
            Dim dt As New DataTable
            dt = MyDBCom.DBCommands.getDataTableFromDB(sqlstring, CurDBCom)
            Dim tmp As String
            Dim ind As Integer
            For Each dr As DataRow In dt.Rows
                ' For a non-negative number, Str adds a leading space, which Mid(..., 2) removes.
                ' For example, "A" and 1 give "A_1".
                tmp = dr(4) + "_" + Mid(Str(dr(2)), 2)
                ' Column 3 picks array row 0 or 1; any other value throws
                ' IndexOutOfRangeException.
                ind = dr(3)

                If dict.ContainsKey(tmp) = False Then
                    ' A new entry starts both rows with the pitch and zero values, so a key that
                    ' never gets a second row keeps zeros in it.
                    Dim a(1, 2) As Single
                    a(0, 0) = dr(1)
                    a(0, 1) = 0
                    a(0, 2) = 0
                    a(1, 0) = dr(1)
                    a(1, 1) = 0
                    a(1, 2) = 0
                    a(ind, 0) = dr(1)
                    a(ind, 1) = dr(5)
                    a(ind, 2) = dr(6)

                    dict.Add(tmp, a)
                Else
                    dict(tmp)(ind, 0) = dr(1)
                    dict(tmp)(ind, 1) = dr(5)
                    dict(tmp)(ind, 2) = dr(6)
                End If
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ' berechnet die Schneelast
    Private Sub computeSchnee()
        If debug = True Then Console.WriteLine("Private Sub computeSchnee(); EC1")
        ' Grundwert ...
        getSk(para("R").value, para("A").value, para("slz").value)

        ' Formbeiwerte
        getMuei(para("alpha1").value)
        getSe(sk, para("d").value)
        getFs(Me.sk, para("bsg").value, para("alpha1").value)
    End Sub
    ''' <summary>
    ''' R and A arrive as Single dictionary values and are rounded to whole numbers when passed into
    ''' these Integer parameters.
    ''' </summary>
    Protected Overridable Sub getSk(ByVal R As Integer, ByVal A As Integer, ByVal Z As Single)
        If debug = True Then Console.WriteLine("Protected Overridable Sub getSk(ByVal R As Integer, ByVal A As Integer, ByVal Z As Single); EC1")

        ' Example: R = 1, Z = 2, A = 250 gives (1.284 + 0.009) * (1 + 0.343²) ≈ 1.445, then
        ' ×0.0001 ≈ 0.000145. R = 0 gives -1, which becomes -0.0001. Values outside 0 to 8 leave
        ' the previous sk, which is scaled again.
        Select Case R
            Case 0 : sk = -1
            Case 1 : sk = ((0.642 * Z) + 0.009) * (1 + (A / 728) ^ 2)
            Case 2 : sk = ((0.264 * Z) - 0.002) * (1 + (A / 256) ^ 2)
            Case 3 : sk = ((0.42 * Z) - 0.03) * (1 + (A / 917) ^ 2)
            Case 4 : sk = ((0.19 * Z) - 0.095) * (1 + (A / 524) ^ 2)
            Case 5 : sk = ((0.498 * Z) - 0.209) * (1 + (A / 452) ^ 2)
            Case 6 : sk = 0.164 * Z - 0.082 + A / 966
            Case 7 : sk = 0.79 * Z + 0.375 + A / 336
            Case 8 : sk = 0.14 * Z - 0.1 + A / 501
        End Select
        'Umrechnung 10-2 ->1 kN/m²
        sk = ce * ct * sk * 0.0001

        getSad(R, A, Z)
    End Sub
    ' Hinweis: sk_ad wird derzeit (28.03.07) nicht benötigt!
    Protected Overridable Sub getSad(ByVal R As Integer, ByVal A As Integer, ByVal Z As Single)
        If debug = True Then Console.WriteLine("Protected Overridable Sub getSad(ByVal R As Integer, ByVal A As Integer, ByVal Z As Single)")
        ' sad is simply twice the already scaled sk.
        sad = 2 * sk
    End Sub
    Private Sub getMuei(ByVal alpha As Single)
        If debug = True Then Console.WriteLine("Private Sub getMuei(ByVal alpha As Single); EC1")
        ' Clearing also removes mue3, mue1i and mue4, which other methods add. Those methods use
        ' Add, so calling one of them twice without a clear throws ArgumentException.
        If mue.Keys.Count > 0 Then mue.Clear()
        ' Example: alpha = 5 gives mue2 ≈ 0.933, and alpha = 45 gives mue1 = 0.4 with mue2 = 1.6.
        ' Both branches give mue1 = 0.8 at 30, so the value is continuous there.
        If alpha <= 30 Then
            mue.Add("mue1", 0.8)
            mue.Add("mue2", 0.8 + 0.8 * alpha / 30)
        ElseIf alpha < 60 Then
            mue.Add("mue1", 0.8 * (60 - alpha) / 30)
            mue.Add("mue2", 1.6)
        Else
            mue.Add("mue1", 0.0)
            mue.Add("mue2", 0.0)
        End If
    End Sub

    Private Sub getMue_Tonne(ByVal alpha As Single, ByVal h As Single, ByVal b As Single)
        If debug = True Then Console.WriteLine("Private Sub getMue_Tonne(ByVal alpha As Single, ByVal h As Single, ByVal b As Single); EC1")
        If alpha <= 60 Then
            ' Example: h = 1 and b = 10 give 0.2 + 1 = 1.2.
            mue.Add("mue3", 0.2 + 10 * h / b)
        Else
            mue.Add("mue3", 0.0)
        End If
    End Sub

    Protected Overridable Sub getMue_Hoehensprung(ByVal alpha As Single, ByVal mue_max As Single, ByVal h As Single, ByVal b1 As Single, ByVal b2 As Single)
        If debug = True Then Console.WriteLine("Protected Overridable Sub getMue_Hoehensprung(...); EC1")
        Dim ms As Single = 2
        ' The local mue is a length here and hides the field, which is why the results below are
        ' added through Me.mue.
        Dim mue, mue1i, mue4, mue2 As Single

        'Addition eines freiwählbaren Formbeiwertes
        Dim lambda As Single
        lambda = (b1 + b2) / 2 / h

        If alpha <= 15 Then
            mue2 = 0
        Else
            mue2 = 0.5 * mue_max
        End If

        ' The cap ms * h / sk is applied first, and the clamp to the range 0.8 to 4 follows, so
        ' the clamp has the last word.
        If lambda > ms * h / sk Then
            lambda = ms * h / sk
        End If

        If lambda <= 0.8 Then
            lambda = 0.8
        ElseIf lambda > 4 Then
            lambda = 4
        End If

        mue1i = 0.8

        mue4 = mue2 + lambda

        ' The drift length is 2h, held between 5 and 15. For example, h = 1 gives 5.
        mue = 2 * h
        If mue < 5 Then
            mue = 5
        End If
        If mue > 15 Then
            mue = 15
        End If

        If b2 < mue Then
            ' mue1i rises linearly from 0.8 toward mue4 over the drift length; it stays 0.8 when
            ' b2 reaches the length.
            mue1i = (mue4 - 0.8) / mue * b2 + 0.8
        End If

        Me.mue.Add("mue1i", mue1i)
        Me.mue.Add("mue4", mue4)
    End Sub

    Protected Overridable Sub getSe(ByVal sk As Single, ByVal d As Single)
        If debug = True Then Console.WriteLine("Protected Overridable Sub getSe(ByVal sk As Single, ByVal d As Single); EC1")
        ' se is non-zero only above 800 m. This check reads the unrounded altitude straight from
        ' para.
        If para("A").value > 800 Then
            Dim L, s_ml As Single
            L = 3
            ' Example: d = 1 gives s_ml = 3 (not capped), so se = sk². d = 2 gives 1.5, so se =
            ' 0.5 * sk². d = 0 gives Infinity, which the cap turns into 0.
            s_ml = 3 / d
            If s_ml > (d * L) Then
                s_ml = d * L
            End If
            se = s_ml / L * sk ^ 2
        Else
            se = 0
        End If
    End Sub

    ''' <summary>
    ''' b receives the "bsg" parameter, which starts at 0, so Fs is 0 until bsg is set.
    ''' </summary>
    Private Sub getFs(ByVal sk As Single, ByVal b As Single, ByVal alpha As Single)
        If debug = True Then Console.WriteLine("Private Sub getFs(ByVal sk As Single, ByVal b As Single, ByVal alpha As Single); EC1")
        ' System.Math.Sin takes radians, so alpha in degrees is converted first.
        Fs = sk * b * Sin(alpha * PI / 180)
    End Sub
    Public Sub printPara()
        If debug = True Then Console.WriteLine("Public Sub printPara(); EC1")
        For Each key As String In para.Keys

        Next
    End Sub
    ''' <summary>
    ''' Runs only computeWind, and only when every parameter value passes IsNumeric.
    ''' </summary>
    Private Sub verifyParameter()
        If debug = True Then Console.WriteLine("Private Sub verifyParameter(); EC1")
        Dim found As Boolean = True
        For Each key As String In para.Keys
            If IsNumeric(para(key).value) = False Then found = False
        Next
        If found = True Then
            computeWind()
        End If
    End Sub
    Public Function get_para(ByVal key As String) As Single

        get_para = para(key).value
    End Function
    Public Sub set_para(ByVal key As String, ByVal value As Single)
        para(key).value = value
    End Sub
    ''' <summary>
    ''' Hands over this object's own para dictionary, so the controller's starting values and later
    ''' setPara calls change the values that update computes from.
    ''' </summary>
    Public Sub observe(ByRef obs As IObservable)
        obs.addObserver(Me, para)
    End Sub
    Public Function get_qp() As Single Implements IWind.get_qp
        Return qp
    End Function
    ''' <summary>
    ''' Returns the live dictionary, which the next computeWind clears and refills.
    ''' </summary>
    Public Function get_cp() As Dictionary(Of String, Single(,)) Implements IWind.get_cp
        Return cp
    End Function
    Public Function get_sk() As Single Implements ISchnee.get_sk
        Return sk
    End Function
    Public Function get_sad() As Single
        Return sad
    End Function
    ''' <summary>
    ''' Returns the live dictionary, which getMuei clears on the next computeSchnee.
    ''' </summary>
    Public Function get_mue() As Dictionary(Of String, Single) Implements ISchnee.get_mue
        Return mue
    End Function
    Public Function get_se() As Single Implements ISchnee.get_se
        Return se

    End Function
    Public Function get_Fs() As Single Implements ISchnee.get_Fs
        Return Fs
    End Function
    ''' <summary>
    ''' The key argument is ignored; both calculations always run in full, wind first.
    ''' </summary>
    Public Overridable Sub update(ByVal key As String) Implements IObserver.update
        If debug = True Then Console.WriteLine("Public Overridable Sub update(ByVal key As String) Implements IObserver.update; EC1")
        computeWind()
        computeSchnee()
    End Sub

End Class
