''' <summary>
''' Loads characteristic material values and modification factors for timber design from the norm
''' database. Table names get the current norm's material-table suffix, and some columns are picked
''' by its national annex code. DBCom must be assigned before any query method runs, and Sprache
''' before get_charFestigkeiten or get_ListeKLED. MBox must be set before get_charFestigkeiten meets
''' an unmatched thickness. Material groups from 1000 up bypass the k_cr and k_mod tables.
''' Statik_KERTO holds two fixed thickness lists, one per KERTO product name, and serves them whole
''' or as index lookups.
''' </summary>
Public Class Statik_DIN_AnhangF
    Private _DBCom As MyDBCom.DBCommands
    ''' <summary>
    ''' Its ConNormDB connection is used by every query below, and its text lookup fills ListeKLED.
    ''' </summary>
    Public Property DBCom() As MyDBCom.DBCommands
        Get
            Return Me._DBCom
        End Get
        Set(ByVal value As MyDBCom.DBCommands)
            Me._DBCom = value
        End Set
    End Property

    Private _Sprache As MyDBCom.Spracheinstellungen
    Public Property Sprache() As MyDBCom.Spracheinstellungen
        Get
            Return Me._Sprache
        End Get
        Set(ByVal value As MyDBCom.Spracheinstellungen)
            Me._Sprache = value
        End Set
    End Property
    Private _MBox As MyMsgBox.ClassMyMsgBox
    Public Property MBox() As MyMsgBox.ClassMyMsgBox
        Get
            Return Me._MBox
        End Get
        Set(ByVal value As MyMsgBox.ClassMyMsgBox)
            Me._MBox = value
        End Set
    End Property


    Public charFestigkeiten As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikCharakteristischeWerte
    'Variablen-Liste LED
    Public Shared ListeKLED(5) As String
    Public k_def_mean As Single


    Public Function get_charFestigkeiten(ByVal IndexFKL As Integer, ByVal t_Mat As Double) As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikCharakteristischeWerte
        Dim query As String
        Dim FestigkeitenRow As DataRow
        Dim charFest As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikCharakteristischeWerte
        Dim Tab1 As String = "FestigkeitenTeil1" + NormEinstellungen.NormEinstellungenClass.CurrentNorm.MatTabKennung
        Dim Tab2 As String = "FestigkeitenTeil2" + NormEinstellungen.NormEinstellungenClass.CurrentNorm.MatTabKennung
        Dim TabMG As String = "MaterialKlassen" + NormEinstellungen.NormEinstellungenClass.CurrentNorm.MatTabKennung

        ' Reads the part-1 strength row for IndexFKL joined with its material group, to pick up
        ' the partial safety factor column named GAMMA_M_ plus the annex code; Rows(0) then throws
        ' if the index has no row.
        query = "SELECT " + Tab1 + ".*, " + TabMG + ".GAMMA_M_" + NormEinstellungen.NormEinstellungenClass.CurrentNorm.KennungNAD_EC5 + " FROM " + Tab1 + " INNER JOIN " + TabMG + " ON " + Tab1 + ".IndexMatGrp = " + TabMG + ".IndexMatGrp WHERE " + Tab1 + ".IndexNr=" + CStr(IndexFKL) + ";"


        Dim FestigkeitenDef As DataTable = MyDBCom.DBCommands.getDataTableFromDB(query, DBCom.ConNormDB)
        FestigkeitenRow = FestigkeitenDef.Rows(0)
        charFest.MaxMatNKL = CInt(FestigkeitenRow("MaxNKL"))

        ' The Teil2 flag marks materials with thickness-dependent values; a t_Mat of zero or less
        ' keeps the part-1 row.
        If FestigkeitenRow("Teil2") And t_Mat > 0 Then
            Dim kopie As DataRow
            ' Kept so the part-1 row can be restored when no thickness band matches.
            kopie = FestigkeitenRow
            query = "SELECT " + Tab2 + ".*, " + TabMG + ".GAMMA_M_" + NormEinstellungen.NormEinstellungenClass.CurrentNorm.KennungNAD_EC5 + " FROM " + Tab2 + " INNER JOIN " + TabMG + " ON " + Tab2 + ".IndexMatGrp = " + TabMG + ".IndexMatGrp WHERE " + Tab2 + ".IndexNr=" + CStr(IndexFKL) + ";"

            FestigkeitenDef = MyDBCom.DBCommands.getDataTableFromDB(query, DBCom.ConNormDB)
            For Each FestigkeitenRow In FestigkeitenDef.Rows
                ' Thickness is compared after rounding t_Mat*1000 to an integer (banker's
                ' rounding) and dividing by 100, e.g. t_Mat 0.0213 gives 21, then 2.1; a band
                ' matches when tMin < 2.1 <= tMax, so the lower bound is exclusive.
                If FestigkeitenRow("tMin") < Math.Round(t_Mat * 1000) / 100 And FestigkeitenRow("tMax") >= Math.Round(t_Mat * 1000) / 100 Then Exit For
            Next
            ' When no band matched, the loop leaves the last row in the variable, so the band test
            ' is repeated here; on failure the part-1 row is restored and message 1007 is shown.
            If Not (FestigkeitenRow("tMin") < Math.Round(t_Mat * 1000) / 100 And FestigkeitenRow("tMax") >= Math.Round(t_Mat * 1000) / 100) Then
                FestigkeitenRow = kopie
                MBox.ShowMyMessage(1007)
            End If
        End If

        With charFest
            .Name = CStr(FestigkeitenRow("FKL_" + Sprache.LandesKennungInput))
            ' Strengths and moduli are stored scaled by ten and divided here, so a stored 240
            ' becomes 24; density, indices and GAMMA_M are taken unscaled.
            .f_mk = CSng(FestigkeitenRow("f_mk") / 10)
            .f_mzk = CSng(FestigkeitenRow("f_mzk") / 10)
            .f_t0k = CSng(FestigkeitenRow("f_t0k") / 10)
            .f_t90k = CSng(FestigkeitenRow("f_t90k") / 10)
            .f_c0k = CSng(FestigkeitenRow("f_c0k") / 10)
            .f_c90k = CSng(FestigkeitenRow("f_c90k") / 10)
            .f_vk = CSng(FestigkeitenRow("f_vk") / 10)
            .E_0mean = CSng(FestigkeitenRow("E_0mean") / 10)
            ' A missing E_005 gives 0 instead of a conversion error.
            .E_005 = CSng(IIf(IsDBNull(FestigkeitenRow("E_005")), 0, FestigkeitenRow("E_005")) / 10)
            .E_90mean = CSng(FestigkeitenRow("E_90mean") / 10)
            .G_mean = CSng(FestigkeitenRow("G_mean") / 10)
            .ROH = CSng(FestigkeitenRow("Roh_k"))
            .MatGrpIndex = CInt(FestigkeitenRow("IndexMatGrp"))
            .MatIndex = CInt(FestigkeitenRow("IndexNr"))
            .GAMMA_M = CSng(FestigkeitenRow("GAMMA_M_" + NormEinstellungen.NormEinstellungenClass.CurrentNorm.KennungNAD_EC5))
            ' Height factors start at 1 for both axes; nothing in this method adjusts them.
            .k_h_My = 1.0F
            .k_h_Mz = 1.0F
        End With
        get_charFestigkeiten = charFest
    End Function


    Function get_k_cr(ByVal MatGrpIndex As Integer) As Single
        Dim query As String
        Dim TabValueRow As DataRow
        ' Groups from 1000 up skip the table and get k_cr = 1.
        If MatGrpIndex >= 1000 Then
            'Für Stahlbetonträger
            Return 1.0F
        End If
        Dim TabMg As String = "MaterialKlassen" + NormEinstellungen.NormEinstellungenClass.CurrentNorm.MatTabKennung

        query = "SELECT " + NormEinstellungen.NormEinstellungenClass.CurrentNorm.KennungNAD_EC5 + " FROM TabEC5_k_cr WHERE IndexMatGrp=" + CStr(MatGrpIndex) + ";"
        TabValueRow = MyDBCom.DBCommands.getDataTableFromDB(query, DBCom.ConNormDB).Rows(0)
        ' The column is named by the annex code itself, so the same code both selects and reads
        ' it; Rows(0) throws if the group has no row.
        get_k_cr = TabValueRow(NormEinstellungen.NormEinstellungenClass.CurrentNorm.KennungNAD_EC5)

    End Function

    Function get_kMod(ByVal MatGrpIndex As Integer, ByVal NKL As Integer, ByVal LED As Integer) As Double
        Dim query As String
        Dim TabValueRow As DataRow
        ' These groups get k_mod 0, unlike get_k_cr, which returns 1 for them.
        If MatGrpIndex >= 1000 Then
            'Für Stahlbetonträger
            Return 0.0
        End If
        ' -1 marks an unselected class or load duration; Exit Function then returns the Double
        ' default 0.
        If NKL = -1 Or LED = -1 Then
            Exit Function
        End If
        Dim TabMG As String = "MaterialKlassen" + NormEinstellungen.NormEinstellungenClass.CurrentNorm.MatTabKennung
        ' Joins the material group to its TabM1 k_mod table and reads the LED_n column for the
        ' given service class, e.g. LED 3 reads column LED_3.
        query = "SELECT [k_mod" + NormEinstellungen.NormEinstellungenClass.CurrentNorm.MatTabKennung + "(TabM1)].LED_" + CStr(LED) + " FROM " + TabMG + " INNER JOIN [k_mod" + NormEinstellungen.NormEinstellungenClass.CurrentNorm.MatTabKennung + "(TabM1)] ON " + TabMG + ".IndexTabM1 = [k_mod" + NormEinstellungen.NormEinstellungenClass.CurrentNorm.MatTabKennung + "(TabM1)].IndexTabM1  WHERE ((([k_mod" + NormEinstellungen.NormEinstellungenClass.CurrentNorm.MatTabKennung + "(TabM1)].NKL)=" + CStr(NKL) + ") AND ((" + TabMG + ".IndexMatGrp)=" + CStr(MatGrpIndex) + "));"
        TabValueRow = MyDBCom.DBCommands.getDataTableFromDB(query, DBCom.ConNormDB).Rows(0)

        get_kMod = CDbl(TabValueRow("LED_" + CStr(LED)))
    End Function

    Function get_kdef(ByVal MatGrpIndexM2 As Integer, ByVal NKL As Integer) As Double
        Dim query As String
        Dim TabValueRow As DataRow
        ' An NKL of -1 returns the Double default 0.
        If NKL = -1 Then
            Exit Function
        End If

        ' Unlike get_kMod, the passed index is used directly as the TabM2 key without a group
        ' join.
        query = "SELECT k_def FROM [k_def" + NormEinstellungen.NormEinstellungenClass.CurrentNorm.MatTabKennung + "(TabM2)] WHERE (IndexTabM2=" + CStr(MatGrpIndexM2) + " AND NKL=" + CStr(NKL) + ");"
        TabValueRow = MyDBCom.DBCommands.getDataTableFromDB(query, DBCom.ConNormDB).Rows(0)

        get_kdef = CDbl(TabValueRow("k_def"))
    End Function

    Function get_NKL(ByVal NameOfSelectedControl As String, ByVal CurCalModul_CurForm As Form) As Integer
        ' An empty name means nothing is selected and yields 0; otherwise the class number is read
        ' from the found control's Tag.
        If NameOfSelectedControl = "" Then
            Return 0
        End If
        Dim CurTextBox As Control = SteuerelementeIdentifizieren.SteuerelementIdentifizierenClass.Get_Control(CurCalModul_CurForm, NameOfSelectedControl)
        Return CInt(CurTextBox.Tag)
    End Function

    Function get_LED(ByVal NameOfSelectedControl As String, ByVal CurCalModul_CurForm As Form) As Integer
        ' Same lookup as get_NKL: an empty name yields 0, otherwise the duration class comes from
        ' the control's Tag.
        If NameOfSelectedControl = "" Then
            Return 0
        End If
        Dim CurTextBox As Control = SteuerelementeIdentifizieren.SteuerelementIdentifizierenClass.Get_Control(CurCalModul_CurForm, NameOfSelectedControl)
        Return CInt(CurTextBox.Tag)
    End Function

    Public Shared Function get_MaterialMindestdickeDIN1052(ByVal IndexMatGrp As Integer) As Single
        ' Returns a fixed minimum thickness per material group index; indices sharing a value are
        ' grouped in one Case, and any unlisted index gets 0.1.
        Select Case IndexMatGrp
            Case 0 'Fichte, Tanne
                Return 2.4
            Case 1 'Kiefer
                Return 1.8
            Case 2 'Euroline, Fichte, Tanne...
                Return 0.6
            Case 3 'GL 24 h
                Return 4
            Case 4 'GL 24 c
                Return 4
            Case 5, 21 ' C, R
                Return 0.6
            Case 6 ' AS130
                Return 0.6
            Case 7 ' AS140
                Return 0.6
            Case 8 ' AS150
                Return 0.8
            Case 9 ' SM14
                Return 0.4
            Case 10 ' Trapezfbleche
                Return 0.6
            Case 11, 20 'OSBI/III
                Return 0.6
            Case 12 ' Fichtekonstruktionsholz
                Return 2.4
            Case 13 ' Kiefernkonstruktionsholz
                Return 1.8
            Case 14, 22 ' Buche bzw Eiche
                Return 1.25
            Case 15 ' GL 28 h
                Return 4
            Case Else
                Return 0.1
        End Select

    End Function

    'Liste der LED Eigenschaften aufbauen
    Sub get_ListeKLED()
        ' Fills indices 1 to 5 with localized texts for keys 000KLED1 to 000KLED5 and leaves index
        ' 0 unset; the array is Shared, so each call overwrites it for all instances.
        For Index As Integer = 1 To 5
            ListeKLED(Index) = DBCom.get_TextByTextID_Output("000KLED" + CStr(Index), Sprache.LandesKennungOutput)
        Next
    End Sub

End Class

Public Class Statik_KERTO
    ''' <summary>
    ''' Both lists hold ten entries, matching the ReDim bound 9 below.
    ''' </summary>
    Private ListKertoS() As String = {"2.1", "2.7", "3.3", "3.9", "4.5", "5.1", "5.7", "6.3", "6.9", "7.5"}
    Private ListKertoQ() As String = {"2.1", "2.4", "2.7", "3.3", "3.9", "4.5", "5.1", "5.7", "6.3", "6.9"}

    Public Sub get_KERTO_MatStaerken(ByVal MatName As String, ByRef ParaList() As String)
        If MatName = "KERTO-S" Then
            ReDim ParaList(9)
            ' The assignment replaces the ReDim array with a reference to the private list, so the
            ' caller shares it and any change there alters later results; an unknown name leaves
            ' ParaList as it was.
            ParaList = ListKertoS
        ElseIf MatName = "KERTO-Q" Then
            ReDim ParaList(9)
            ParaList = ListKertoQ
        End If
    End Sub

    Public Function get_KERTO_ListIndex(ByVal MatName As String, ByVal CurVal As String) As Integer
        If MatName = "KERTO-S" Then
            ' Matching is an exact text comparison, so "2.10" or "2,1" return -1, as does any
            ' material name other than the two listed.
            For i = 0 To UBound(ListKertoS)
                If CurVal = ListKertoS(i) Then
                    Return i
                End If
            Next i
        ElseIf MatName = "KERTO-Q" Then
            For i = 0 To UBound(ListKertoQ)
                If CurVal = ListKertoQ(i) Then
                    Return i
                End If
            Next i
        End If
        Return -1
    End Function

End Class
