' Builds load combinations from the single load cases in EinzelLastfall, combines their internal
' forces per member and interval, and reports on the results. get_LastfallKombinationen first
' writes one factor row per combination into LastfallKombination, using a recursive helper and a
' row writer, and then calls the superposition step. get_ExtremalSchnittgroessen reads those rows
' to find an extreme value. The four print functions render the load cases and the factor rows,
' once as a bracket-tag string and once as an XmlNode tree. EinzelLastfall and
' Statik_DIN_AnhangF_Obj must be set before generation, and generation must run before any query
' or print of combinations.
Imports Statik_DIN
Imports StatikVV
Imports StatikStrukturenDefinieren.StatikStructurenDefInterface
Imports System.Xml

''' <summary>
''' Instances keep state between calls: each generation call replaces LastfallKombination
''' completely, so the rows of an earlier run are discarded.
''' </summary>
Public Class LastfallKombinationClass
    Private _Statik_DIN_AnhangF_Obj As Statik_DIN_AnhangF
    ''' <summary>
    ''' The caller fills this array. Every loop starts at index 1, so slot 0 is not treated as a
    ''' load case. Slot 0 must still exist, because the row writer reads EinzelLastfall(0).KLED
    ''' while it walks factor slot 0. Each case's SG array has to match the combinations' SG bounds,
    ''' because superposition reads it at the same member and interval indices.
    ''' </summary>
    Public EinzelLastfall() As StatikPropertiesLastfall
    ''' <summary>
    ''' Slot 0 of a row's KombinationsBeiwert holds the code the row was built for, and slots 1..n
    ''' hold the factor for each load case. Rows beyond the last generated one keep
    ''' KombinationsBeiwert = Nothing, which is why every consumer below checks for Nothing first.
    ''' </summary>
    Public LastfallKombination() As StatikPropertiesLastfallKombination
    ''' <summary>
    ''' Must be assigned before get_LastfallKombinationen, because codes 11 and 12 are always
    ''' processed and read k_def_mean from this object.
    ''' </summary>
    Public Property Statik_DIN_AnhangF_Obj() As Statik_DIN_AnhangF
        Get
            Return _Statik_DIN_AnhangF_Obj
        End Get
        Set(ByVal value As Statik_DIN_AnhangF)
            _Statik_DIN_AnhangF_Obj = value
        End Set
    End Property
    ''' <summary>
    ''' Classifies the cases, sizes the row array to an upper bound, then for each code writes a row
    ''' of KLED-1 cases only where needed and lets the recursive helper enumerate every leading case
    ''' with all on/off choices of the others. Superposition of internal forces runs last.
    ''' </summary>
    Public Sub get_LastfallKombinationen()
        Dim Einw_Eigenl As Integer
        Dim Einw_Standbetr As Integer
        ' The codes run in this order. Each row stores its code in factor slot 0, and the print
        ' and extreme-value functions filter on that code later.
        Dim GrundkombinationMatrix() As Integer = {1, 2, 5, 10, 11, 12, 13, 14}
        Dim TeilsicherheitsbeiwertMatrix() As Single
        Dim z As Integer
        Dim k As Integer
        Dim l As Integer
        Dim Row_Cur As Integer
        Dim Anz_Einw_Eigenl As Integer
        Dim Anz_Kombi_Rows As Integer
        Dim TS_Beiwert As Single

        ' Row 0 is sized here but never passed to the row writer, so its factors stay zero and its
        ' combined values stay zero. Generated rows start at 1.
        ReDim LastfallKombination(0)
        ReDim LastfallKombination(0).KombinationsBeiwert(UBound(EinzelLastfall))
        ReDim LastfallKombination(0).SG(UBound(Statik_SystemDefinition.StatischesSystem.Staebe), Statik_VV.AnzIntervalle)

        ' Sorts the cases into three counters. KLED = 1 counts first, even when the case is also
        ' Aussergew; accidental cases come next; all remaining cases are the ones that can lead a
        ' combination.
        For z = 1 To UBound(EinzelLastfall)
            If EinzelLastfall(z).KLED = 1 Then
                Einw_Eigenl += 1
            Else
                If EinzelLastfall(z).Aussergew Then
                    Einw_Standbetr += 1
                Else
                    Anz_Einw_Eigenl += 1
                End If
            End If
        Next
        ' The row count is an upper bound. Each of the n leading candidates spawns 2^(n-1) rows,
        ' one per on/off choice of the other n-1 candidates, for each of 8 codes, plus one row of
        ' KLED-1 cases only. Example: n = 2 with no accidentals reserves 1 + 8*(2*2) = 33 slots.
        ' Code 5 is skipped then, so only 1 + 7*4 = 29 rows are filled.
        If Anz_Einw_Eigenl = 0 Then
            If Einw_Standbetr = 0 Then
                ' With nothing to combine, only the KLED-1 row is written for each code that runs,
                ' and 8 slots cover that.
                Anz_Kombi_Rows = 8
            Else
                Anz_Kombi_Rows = 1 + Einw_Standbetr + Einw_Eigenl
            End If
        Else
            If Einw_Standbetr = 0 Then
                Anz_Kombi_Rows = 1 + 8 * (Anz_Einw_Eigenl * 2 ^ (Anz_Einw_Eigenl - 1))
            Else
                Anz_Kombi_Rows = 1 + 8 * (Anz_Einw_Eigenl * 2 ^ (Anz_Einw_Eigenl - 1)) + (Einw_Standbetr + Einw_Eigenl) * 2 ^ Anz_Einw_Eigenl
            End If
        End If
        ' Preserve keeps row 0 with its sized arrays. The added rows start with Nothing arrays
        ' until the row writer fills them.
        ReDim Preserve LastfallKombination(Anz_Kombi_Rows)


        ' Row_Cur is passed ByRef into the recursive helper, which advances it for every row
        ' written, so numbering continues across codes and leading cases without gaps.
        Row_Cur = 1
        For l = 0 To 7
            ' Code 5 runs only when at least one accidental case with KLED other than 1 exists.
            If Einw_Standbetr > 0 Or GrundkombinationMatrix(l) <> 5 Then
                ' This is the factor applied to every KLED-1 case under the current code. Codes 11
                ' and 12 derive it from k_def_mean; for example, k_def_mean = 0.6 gives 0.6 and
                ' 1.6.
                Select Case GrundkombinationMatrix(l)
                    Case 1
                        TS_Beiwert = 1.35
                    Case 2
                        TS_Beiwert = 0.9
                    Case 5
                        TS_Beiwert = 1.0
                    Case 10
                        TS_Beiwert = 0.0
                    Case 11
                        TS_Beiwert = Statik_DIN_AnhangF_Obj.k_def_mean
                    Case 12
                        TS_Beiwert = (1 + Statik_DIN_AnhangF_Obj.k_def_mean)
                    Case 13
                        TS_Beiwert = 1
                    Case 14
                        TS_Beiwert = 1
                End Select
                ' A row holding only the KLED-1 cases, with all other slots zero, is written for
                ' the first code. When there are no leading or accidental cases it is written for
                ' every code instead, since the loop below then writes nothing.
                If l = 0 Or (Anz_Einw_Eigenl = 0 And Einw_Standbetr = 0) Then
                    ReDim TeilsicherheitsbeiwertMatrix(UBound(EinzelLastfall))
                    TeilsicherheitsbeiwertMatrix(0) = GrundkombinationMatrix(l)
                    For z = 1 To UBound(EinzelLastfall)
                        If EinzelLastfall(z).KLED = 1 Then
                            TeilsicherheitsbeiwertMatrix(z) = TS_Beiwert
                        Else
                            TeilsicherheitsbeiwertMatrix(z) = 0.0
                        End If
                    Next
                    Call set_ZeileTeilsicherheitsbeiwertMatrixTFK(TeilsicherheitsbeiwertMatrix, Row_Cur)
                    Row_Cur += 1
                End If
                ' A fresh array is built for each code: KLED-1 slots get this code's factor, and
                ' the other slots start at zero. The same array is then reused for every leading
                ' case k, which works because the helper rewrites every non-KLED-1 slot before it
                ' writes any row.
                ReDim TeilsicherheitsbeiwertMatrix(UBound(EinzelLastfall))
                TeilsicherheitsbeiwertMatrix(0) = GrundkombinationMatrix(l)
                For k = 1 To UBound(EinzelLastfall)
                    If EinzelLastfall(k).KLED = 1 Then
                        TeilsicherheitsbeiwertMatrix(k) = TS_Beiwert
                    End If
                Next

                ' Each eligible k becomes the leading case for one call. Normal variable cases
                ' qualify under every code, accidental cases only under code 5.
                For k = 1 To UBound(EinzelLastfall)

                    ' An accidental case, whatever its KLED, is taken as leading only under code 5.
                    If (EinzelLastfall(k).KLED <> 1 And Not EinzelLastfall(k).Aussergew) Or (EinzelLastfall(k).Aussergew And GrundkombinationMatrix(l) = 5) Then
                        ' cur_Col = 0 makes the helper's scan start at case 1.
                        Call set_TeilsicherheitsbeiwertMatrixTFK(TeilsicherheitsbeiwertMatrix, Row_Cur, 0, k, GrundkombinationMatrix(l))
                    End If
                Next
            End If
        Next l

        ' Superposition runs once, after every factor row exists, because it adds into SG arrays
        ' that the row writer has just zeroed.
        Call SchnittGroessenKombinieren()


    End Sub
    ''' <summary>
    ''' Scans cases from cur_Col + 1 and writes a row when the scan reaches the last case. MatrixRow
    ''' is an array, so ByVal still shares it across recursion levels. Values set at one level stay
    ''' visible to the deeper levels, and the row writer copies them, so each written row is a
    ''' snapshot. Example with G (KLED 1), A, B under code 1 and A leading: rows [1, 1.35, 1.5, 0]
    ''' and [1, 1.35, 1.5, 1.5*PSI_0 of B].
    ''' </summary>
    Private Sub set_TeilsicherheitsbeiwertMatrixTFK(ByVal MatrixRow() As Single, ByRef cur_Row As Integer, ByVal cur_Col As Integer, ByVal MainCol As Integer, ByVal BemSituatuation As Integer)
        Dim i As Integer
        Dim j As Integer
        Dim FIND_FIRST As Boolean = False

        For i = cur_Col + 1 To UBound(EinzelLastfall)
            If EinzelLastfall(i).KLED = 1 Then
                ' A KLED-1 case keeps the factor preset by the caller. It only matters here when
                ' it is the last case, where it triggers writing the row.
                If i = UBound(EinzelLastfall) Then
                    Call set_ZeileTeilsicherheitsbeiwertMatrixTFK(MatrixRow, cur_Row)
                    cur_Row += 1
                End If
            ElseIf EinzelLastfall(i).Aussergew Then
                ' Every accidental case gets 1 under code 5 and 0 under any other code, whichever
                ' case is leading.
                If BemSituatuation = 5 Then
                    MatrixRow(i) = 1
                Else
                    MatrixRow(i) = 0
                End If
                If i = UBound(EinzelLastfall) Then
                    Call set_ZeileTeilsicherheitsbeiwertMatrixTFK(MatrixRow, cur_Row)
                    cur_Row += 1
                    ' Nothing follows the last case, so this recursion level is finished.
                    Exit Sub
                End If
            Else
                ' The leading case gets its code-specific factor. When it is not the last case,
                ' the scan continues to the later cases.
                If i = MainCol Then
                    Select Case BemSituatuation
                        Case 1, 2
                            MatrixRow(i) = 1.5
                        Case 5
                            MatrixRow(i) = EinzelLastfall(i).PSI_1
                        Case 10
                            MatrixRow(i) = 1
                        Case 11
                            MatrixRow(i) = 1 + EinzelLastfall(i).PSI_2 * Statik_DIN_AnhangF_Obj.k_def_mean
                        Case 12
                            MatrixRow(i) = EinzelLastfall(i).PSI_2 * (1 + Statik_DIN_AnhangF_Obj.k_def_mean)
                        Case 13
                            MatrixRow(i) = EinzelLastfall(i).PSI_2
                        Case 14
                            MatrixRow(i) = 1.0
                    End Select
                    If i = UBound(EinzelLastfall) Then
                        Call set_ZeileTeilsicherheitsbeiwertMatrixTFK(MatrixRow, cur_Row)
                        cur_Row += 1
                        Exit Sub
                    End If
                Else
                    ' j = 0 leaves this case out and j = 1 adds it with its combination value; for
                    ' example, code 1 with PSI_0 = 0.7 gives 1.05. Each choice either writes the
                    ' row, when this is the last case, or recurses from i for the later cases, so
                    ' the row count doubles for each such case.
                    For j = 0 To 1
                        Select Case BemSituatuation
                            Case 1, 2
                                MatrixRow(i) = j * 1.5 * (EinzelLastfall(i).PSI_0)
                            Case 5
                                MatrixRow(i) = j * EinzelLastfall(i).PSI_2
                            Case 10
                                MatrixRow(i) = j * EinzelLastfall(i).PSI_0
                            Case 11
                                MatrixRow(i) = j * (EinzelLastfall(i).PSI_0 + EinzelLastfall(i).PSI_2 * Statik_DIN_AnhangF_Obj.k_def_mean)
                            Case 12
                                MatrixRow(i) = j * EinzelLastfall(i).PSI_2 * (1 + Statik_DIN_AnhangF_Obj.k_def_mean)
                            Case 13
                                MatrixRow(i) = j * EinzelLastfall(i).PSI_2
                            Case 14
                                MatrixRow(i) = j
                        End Select
                        If i = UBound(EinzelLastfall) Then
                            Call set_ZeileTeilsicherheitsbeiwertMatrixTFK(MatrixRow, cur_Row)
                            cur_Row += 1
                        Else
                            Call set_TeilsicherheitsbeiwertMatrixTFK(MatrixRow, cur_Row, i, MainCol, BemSituatuation)
                        End If
                    Next j
                    ' The recursive calls have already handled every later case for both choices
                    ' of j. Continuing the scan would write extra rows with this slot frozen at
                    ' its last value.
                    Exit For
                End If
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Adds each case's internal forces, weighted by the row's factor, into every generated
    ''' combination, over all members and intervals.
    ''' </summary>
    Private Sub SchnittGroessenKombinieren()
        Dim ID_Kombi As Integer
        Dim ID_LF As Integer
        Dim ID_Stab As Integer
        Dim ID_Intervall As Integer

        For ID_Kombi = 0 To UBound(LastfallKombination)
            ' Unfilled slots beyond the last generated row and below the upper bound are skipped.
            If LastfallKombination(ID_Kombi).KombinationsBeiwert Is Nothing Then
                Continue For
            End If
            For ID_LF = 1 To UBound(EinzelLastfall)
                For ID_Stab = 1 To UBound(Statik_SystemDefinition.StatischesSystem.Staebe)
                    For ID_Intervall = 0 To Statik_VV.AnzIntervalle
                        ' Each combined value is the factor-weighted sum over the cases; for
                        ' example, factors 1.35 and 1.5 on M values of 10 and 4 give 13.5 + 6 =
                        ' 19.5. Because it adds with +=, it relies on the zeroed SG from the row
                        ' writer and must run only once per generation.
                        LastfallKombination(ID_Kombi).SG(ID_Stab, ID_Intervall).N_Stab += LastfallKombination(ID_Kombi).KombinationsBeiwert(ID_LF) * EinzelLastfall(ID_LF).SG(ID_Stab, ID_Intervall).N_Stab
                        LastfallKombination(ID_Kombi).SG(ID_Stab, ID_Intervall).Q_Stab += LastfallKombination(ID_Kombi).KombinationsBeiwert(ID_LF) * EinzelLastfall(ID_LF).SG(ID_Stab, ID_Intervall).Q_Stab
                        LastfallKombination(ID_Kombi).SG(ID_Stab, ID_Intervall).M_Stab += LastfallKombination(ID_Kombi).KombinationsBeiwert(ID_LF) * EinzelLastfall(ID_LF).SG(ID_Stab, ID_Intervall).M_Stab
                        LastfallKombination(ID_Kombi).SG(ID_Stab, ID_Intervall).f_Stab += LastfallKombination(ID_Kombi).KombinationsBeiwert(ID_LF) * EinzelLastfall(ID_LF).SG(ID_Stab, ID_Intervall).f_Stab
                        LastfallKombination(ID_Kombi).SG(ID_Stab, ID_Intervall).w_Stab += LastfallKombination(ID_Kombi).KombinationsBeiwert(ID_LF) * EinzelLastfall(ID_LF).SG(ID_Stab, ID_Intervall).w_Stab
                    Next ID_Intervall
                Next ID_Stab
            Next ID_LF
        Next ID_Kombi
    End Sub
    ''' <summary>
    ''' Writes one row. Fresh factor and SG arrays are allocated, so SG starts at zero for
    ''' superposition. MatrixRow is copied including slot 0 with the code, and KombinationID is set
    ''' to the row index.
    ''' </summary>
    Private Sub set_ZeileTeilsicherheitsbeiwertMatrixTFK(ByVal MatrixRow() As Single, ByVal Cur_Row As Integer)
        ReDim LastfallKombination(Cur_Row).KombinationsBeiwert(UBound(EinzelLastfall))
        ReDim LastfallKombination(Cur_Row).SG(UBound(Statik_SystemDefinition.StatischesSystem.Staebe), Statik_VV.AnzIntervalle)
        Dim h As Integer

        LastfallKombination(Cur_Row).KombinationID = Cur_Row
        ' The row's KLED starts at 1 and rises to the largest KLED among slots with a nonzero
        ' factor. Slot 0 holds the nonzero code, so EinzelLastfall(0).KLED takes part as well.
        ' Example: nonzero factors on cases with KLED 1 and 3 give 3, but if the KLED-3 case was
        ' switched off (j = 0), the row stays lower.
        LastfallKombination(Cur_Row).KLED = 1
        For h = 0 To UBound(EinzelLastfall)
            LastfallKombination(Cur_Row).KombinationsBeiwert(h) = MatrixRow(h)
            If LastfallKombination(Cur_Row).KombinationsBeiwert(h) <> 0 And EinzelLastfall(h).KLED > LastfallKombination(Cur_Row).KLED Then
                LastfallKombination(Cur_Row).KLED = EinzelLastfall(h).KLED
            End If
        Next

    End Sub
    ''' <summary>
    ''' Scans the inclusive ranges of combinations, members and intervals and returns the position
    ''' and all five values of the extreme entry for CurSG ("N", "Q", "M", "w" or "f"). VZ = 1 looks
    ''' for the largest signed value, VZ = 0 for the largest magnitude, and any other VZ for the
    ''' smallest value. Indices are not checked, so every range must lie inside the arrays.
    ''' </summary>
    Public Function get_ExtremalSchnittgroessen(ByVal VZ As Integer, ByVal CurSG As Char, ByVal BemSituationMin As Integer, ByVal BemSituationMax As Integer, ByVal Kombi_Start As Integer, ByVal Kombi_Ende As Integer, ByVal Stab_Start As Integer, ByVal Stab_Ende As Integer, ByVal Intervall_Start As Integer, ByVal Intervall_Ende As Integer, ByVal k_mod() As Single) As StatikPropertiesBemessungsschnittgroessen
        Dim i As Integer
        Dim k As Integer
        Dim h As Integer
        Dim Change_Value As Boolean
        Dim ky As Single
        ' The result starts with all values zero and k_mod = 1. A candidate must therefore beat
        ' zero to be recorded; otherwise Kombination, Stab and Intervall stay 0. An unknown CurSG
        ' never changes the result.
        get_ExtremalSchnittgroessen.k_mod = 1.0

        For k = Kombi_Start To Kombi_Ende
            ' k_mod is indexed by the combination's KLED, and it is read before the Nothing check.
            ' The array must therefore have an entry for every KLED value in the scanned rows.
            ky = k_mod(LastfallKombination(k).KLED)
            If LastfallKombination(k).KombinationsBeiwert Is Nothing = False Then
                ' BemSituationMax = 0 turns the code filter off. Otherwise the code in slot 0 must
                ' lie within BemSituationMin..BemSituationMax; for example, 1..2 selects both code
                ' 1 and code 2 rows.
                If BemSituationMax = 0 Or (CInt(LastfallKombination(k).KombinationsBeiwert(0)) >= BemSituationMin And CInt(LastfallKombination(k).KombinationsBeiwert(0)) <= BemSituationMax) Then
                    For i = Stab_Start To Stab_Ende
                        For h = Intervall_Start To Intervall_Ende

                            Change_Value = False
                            ' N, Q and M are ranked after dividing by their own combination's ky,
                            ' and the stored best is divided by the k_mod kept with it, so both
                            ' sides of each comparison are on the same basis.
                            If VZ = 1 Then
                                Select Case CurSG
                                    Case "N"c
                                        If (LastfallKombination(k).SG(i, h).N_Stab / ky) > (get_ExtremalSchnittgroessen.SG.N_Stab / get_ExtremalSchnittgroessen.k_mod) Then
                                            Change_Value = True
                                        End If
                                    Case "Q"c
                                        If (LastfallKombination(k).SG(i, h).Q_Stab / ky) > (get_ExtremalSchnittgroessen.SG.Q_Stab / get_ExtremalSchnittgroessen.k_mod) Then
                                            Change_Value = True
                                        End If
                                    Case "M"c
                                        If (LastfallKombination(k).SG(i, h).M_Stab / ky) > (get_ExtremalSchnittgroessen.SG.M_Stab / get_ExtremalSchnittgroessen.k_mod) Then
                                            Change_Value = True
                                        End If
                                    Case "w"c
                                        ' Values w and f are compared without the k_mod scaling.
                                        If (LastfallKombination(k).SG(i, h).w_Stab) > (get_ExtremalSchnittgroessen.SG.w_Stab) Then
                                            Change_Value = True
                                        End If
                                    Case "f"c
                                        If (LastfallKombination(k).SG(i, h).f_Stab) > (get_ExtremalSchnittgroessen.SG.f_Stab) Then
                                            Change_Value = True
                                        End If
                                End Select
                            ElseIf VZ = 0 Then
                                Select Case CurSG
                                    Case "N"c
                                        If System.Math.Abs(LastfallKombination(k).SG(i, h).N_Stab) / ky > System.Math.Abs(get_ExtremalSchnittgroessen.SG.N_Stab) / get_ExtremalSchnittgroessen.k_mod Then
                                            Change_Value = True
                                        End If
                                    Case "Q"c
                                        If System.Math.Abs(LastfallKombination(k).SG(i, h).Q_Stab) / ky > System.Math.Abs(get_ExtremalSchnittgroessen.SG.Q_Stab) / get_ExtremalSchnittgroessen.k_mod Then
                                            Change_Value = True
                                        End If
                                    Case "M"c
                                        ' Example: M = -12 at ky 0.8 scores 15 and beats M = 14 at
                                        ' ky 1.0, which scores 14, so -12 is returned together
                                        ' with k_mod 0.8.
                                        If System.Math.Abs(LastfallKombination(k).SG(i, h).M_Stab) / ky > System.Math.Abs(get_ExtremalSchnittgroessen.SG.M_Stab) / get_ExtremalSchnittgroessen.k_mod Then
                                            Change_Value = True
                                        End If
                                    Case "w"c
                                        If System.Math.Abs(LastfallKombination(k).SG(i, h).w_Stab) > System.Math.Abs(get_ExtremalSchnittgroessen.SG.w_Stab) Then
                                            Change_Value = True
                                        End If
                                    Case "f"c
                                        If System.Math.Abs(LastfallKombination(k).SG(i, h).f_Stab) > System.Math.Abs(get_ExtremalSchnittgroessen.SG.f_Stab) Then
                                            Change_Value = True
                                        End If
                                End Select
                            Else
                                ' Any VZ other than 0 or 1 searches for the minimum signed value.
                                Select Case CurSG
                                    Case "N"c
                                        If (LastfallKombination(k).SG(i, h).N_Stab / ky) < (get_ExtremalSchnittgroessen.SG.N_Stab / get_ExtremalSchnittgroessen.k_mod) Then
                                            Change_Value = True
                                        End If
                                    Case "Q"c
                                        If (LastfallKombination(k).SG(i, h).Q_Stab / ky) < (get_ExtremalSchnittgroessen.SG.Q_Stab / get_ExtremalSchnittgroessen.k_mod) Then
                                            Change_Value = True
                                        End If
                                    Case "M"c
                                        If (LastfallKombination(k).SG(i, h).M_Stab / ky) < (get_ExtremalSchnittgroessen.SG.M_Stab / get_ExtremalSchnittgroessen.k_mod) Then
                                            Change_Value = True
                                        End If
                                    Case "w"c
                                        If (LastfallKombination(k).SG(i, h).w_Stab) < (get_ExtremalSchnittgroessen.SG.w_Stab) Then
                                            Change_Value = True
                                        End If
                                    Case "f"c
                                        If (LastfallKombination(k).SG(i, h).f_Stab) < (get_ExtremalSchnittgroessen.SG.f_Stab) Then
                                            Change_Value = True
                                        End If
                                End Select
                            End If

                            ' The comparisons are strict, so on a tie the entry found first is
                            ' kept. Storing ky keeps later comparisons against this entry
                            ' correctly scaled.
                            If Change_Value Then
                                get_ExtremalSchnittgroessen.Kombination = k
                                get_ExtremalSchnittgroessen.Stab = i
                                get_ExtremalSchnittgroessen.Intervall = h
                                get_ExtremalSchnittgroessen.k_mod = ky
                                get_ExtremalSchnittgroessen.KLED = LastfallKombination(k).KLED

                                get_ExtremalSchnittgroessen.SG.N_Stab = LastfallKombination(k).SG(i, h).N_Stab
                                get_ExtremalSchnittgroessen.SG.Q_Stab = LastfallKombination(k).SG(i, h).Q_Stab
                                get_ExtremalSchnittgroessen.SG.M_Stab = LastfallKombination(k).SG(i, h).M_Stab
                                get_ExtremalSchnittgroessen.SG.f_Stab = LastfallKombination(k).SG(i, h).f_Stab
                                get_ExtremalSchnittgroessen.SG.w_Stab = LastfallKombination(k).SG(i, h).w_Stab

                            End If
                        Next
                    Next
                End If
            End If
        Next
    End Function
    ''' <summary>
    ''' Builds the load case table as a bracket-tag string. It has a heading, a header row of six
    ''' columns, one row per case, and an optional footnote line when any case is accidental.
    ''' </summary>
    Public Function get_PrintCodeEinzellastfaelle() As String
        Dim z As Integer
        Dim ContAussergew As Boolean

        get_PrintCodeEinzellastfaelle = "[TAB][COL]100/L[/COL][/TAB]"
        get_PrintCodeEinzellastfaelle &= "[LINE][FONT]NAME=Microsoft Sans Serif,SIZE=10,BOLD[/FONT]"
        get_PrintCodeEinzellastfaelle &= "[FIXLH]1.1[/FIXLH]"
        get_PrintCodeEinzellastfaelle &= "[TXTID]MXX-P-0030[/TXTID][/LINE]"
        ' The header's first column (50) equals the body's first two columns (5 + 45), so the
        ' remaining 10-wide columns line up.
        get_PrintCodeEinzellastfaelle &= "[TAB][COL]50/C,10/C,10/C,10/C,10/C,10/C[/COL]SPACE=2,FRAME=1111/1111/1111/1111/1111/1111[/TAB]" & vbNewLine
        get_PrintCodeEinzellastfaelle &= "[LINE][FONT]NAME=Microsoft Sans Serif,SIZE=10[/FONT]"
        get_PrintCodeEinzellastfaelle &= "[TXTID]MXX-P-0021[/TXTID]|[TXTID]MXX-P-0031[/TXTID]|[TXTID]MXX-P-0032[/TXTID]"
        get_PrintCodeEinzellastfaelle &= "|[SYM]y[/SYM][TIEF]0[/TIEF]|[SYM]y[/SYM][TIEF]1[/TIEF]|[SYM]y[/SYM][TIEF]2[/TIEF][/LINE]" & vbNewLine
        get_PrintCodeEinzellastfaelle &= "[TAB][COL]5/C,45/L,10/C,10/C,10/C,10/C,10/C[/COL]SPACE=2,FRAME=1111/1111/1111/1111/1111/1111/1111[/TAB]" & vbNewLine

        ContAussergew = False
        For z = 1 To UBound(EinzelLastfall)
            With EinzelLastfall(z)
                ' The number printed is ID_LF + 1, and the description follows in the same cell.
                get_PrintCodeEinzellastfaelle &= "[LINE]" & .ID_LF + 1 & "|" & .Beschreibung
                ' Accidental cases get a raised "(1)" marker, and the flag set here decides
                ' whether the footnote line is added.
                If .Aussergew Then
                    get_PrintCodeEinzellastfaelle &= "[HOCH](1)[/HOCH]"
                    ContAussergew = True
                End If
                ' The KLED text comes from Statik_DIN_AnhangF.ListeKLED, indexed by the case's
                ' KLED value.
                get_PrintCodeEinzellastfaelle &= "|" & Statik_DIN_AnhangF.ListeKLED(.KLED) & "|" & .LGrp & "|" & .PSI_0 & "|" & .PSI_1 & "|" & .PSI_2 & "[/LINE]" & vbNewLine
            End With
        Next
        If ContAussergew Then
            get_PrintCodeEinzellastfaelle &= "[TAB][COL]100/L[/COL][/TAB]"
            get_PrintCodeEinzellastfaelle &= "[LINE][TXTID]MXX-P-0033[/TXTID][/LINE]"
        End If
        ' A one-column table with a blank line ends the block.
        get_PrintCodeEinzellastfaelle &= "[TAB][COL]100/L[/COL][/TAB]"
        get_PrintCodeEinzellastfaelle &= "[LINE] [/LINE]" & vbNewLine
    End Function
    ''' <summary>
    ''' Builds the same load case table as a TAB element tree in a new XmlDocument. The outer
    ''' one-column table holds a heading row, a header table and a case table, plus a footnote row
    ''' when any case is accidental.
    ''' </summary>
    Public Function get_PrintCodeEinzellastfaelleXML() As XmlNode
        Dim z As Integer
        Dim Tab_Width = 73
        Dim BoardAr_Width = 10
        Dim Kombi_Theo_Col = 5
        Dim ColWidth = 16
        ' The widths are chosen so the inner tables line up: 73 + 5*16 = 153 for both the header
        ' and the case table. The outer column is 153 + 10 = 163.
        Dim TabTotal_Width = Tab_Width + (Kombi_Theo_Col * ColWidth)
        Dim ContAussergew As Boolean

        Dim z_max As Integer
        Dim xN As XmlElement
        Dim xN1 As XmlElement
        Dim xN2 As XmlElement
        Dim xN3 As XmlElement
        Dim xN4 As XmlElement
        Dim xN5 As XmlElement
        Dim xN6 As XmlElement
        Dim xN7 As XmlElement
        Dim xN8 As XmlElement
        Dim xA As XmlAttribute
        Dim xDoc = New XmlDocument

        z_max = UBound(EinzelLastfall)

        xN = xDoc.CreateElement("TAB")

        xA = xDoc.CreateAttribute("COLS")
        xA.Value = "1"
        xN.Attributes.Append(xA)

        xA = xDoc.CreateAttribute("ROWS")
        ' The value is converted to its string form. It is changed to 4 further down when the
        ' footnote row is added.
        xA.Value = 3
        xN.Attributes.Append(xA)

        xA = xDoc.CreateAttribute("BORDERS")
        xA.Value = "NONE"
        xN.Attributes.Append(xA)

        xN1 = xDoc.CreateElement("COL")

        xA = xDoc.CreateAttribute("WIDTH")
        xA.Value = TabTotal_Width + BoardAr_Width
        xN1.Attributes.Append(xA)
        xN.AppendChild(xN1)


        '1. Zeile: Überschrift
        xN1 = xDoc.CreateElement("ROW")
        xN2 = xDoc.CreateElement("CELL")
        xN3 = xDoc.CreateElement("FONT")
        xA = xDoc.CreateAttribute("NAME")
        xA.Value = "Microsoft Sans Serif"
        xN3.Attributes.Append(xA)

        xA = xDoc.CreateAttribute("SIZE")
        xA.Value = "10"
        xN3.Attributes.Append(xA)

        xA = xDoc.CreateAttribute("BOLD")
        xA.Value = "True"
        xN3.Attributes.Append(xA)

        xN4 = xDoc.CreateElement("TXTID")
        xN4.InnerText = "MXX-P-0030"

        xN2.AppendChild(xN3)
        xN2.AppendChild(xN4)
        xN1.AppendChild(xN2)
        xN.AppendChild(xN1)

        xN1 = xDoc.CreateElement("ROW")
        xN2 = xDoc.CreateElement("CELL")

        ' The header table has 6 columns: one of width 73 and five of width 16.
        xN3 = xDoc.CreateElement("TAB")

        xA = xDoc.CreateAttribute("COLS")

        xA.Value = Kombi_Theo_Col + 1
        xN3.Attributes.Append(xA)

        xA = xDoc.CreateAttribute("ROWS")
        xA.Value = "1"
        xN3.Attributes.Append(xA)

        xA = xDoc.CreateAttribute("BORDERS")
        xA.Value = "ALL"
        xN3.Attributes.Append(xA)

        xN4 = xDoc.CreateElement("FONT")
        xA = xDoc.CreateAttribute("NAME")
        xA.Value = "Microsoft Sans Serif"
        xN4.Attributes.Append(xA)

        xA = xDoc.CreateAttribute("SIZE")
        xA.Value = "10"
        xN4.Attributes.Append(xA)

        xA = xDoc.CreateAttribute("BOLD")
        xA.Value = "False"
        xN4.Attributes.Append(xA)

        xN3.AppendChild(xN4)


        xN4 = xDoc.CreateElement("COL")

        xA = xDoc.CreateAttribute("WIDTH")
        xA.Value = Tab_Width
        xN4.Attributes.Append(xA)

        xA = xDoc.CreateAttribute("ALIGNMENT")
        xA.Value = "C"
        xN4.Attributes.Append(xA)

        xN3.AppendChild(xN4)

        For z = 1 To Kombi_Theo_Col
            xN4 = xDoc.CreateElement("COL")

            xA = xDoc.CreateAttribute("WIDTH")
            xA.Value = ColWidth
            xN4.Attributes.Append(xA)

            xA = xDoc.CreateAttribute("ALIGNMENT")
            xA.Value = "C"
            xN4.Attributes.Append(xA)

            xN3.AppendChild(xN4)
        Next

        ' Three text-ID cells come first, followed by three symbol cells tagged 0, 1 and 2 for the
        ' PSI columns of the case rows.
        xN5 = xDoc.CreateElement("ROW")
        xN6 = xDoc.CreateElement("CELL")
        xN7 = xDoc.CreateElement("TXTID")
        xN7.InnerText = "MXX-P-0021"

        xN6.AppendChild(xN7)
        xN5.AppendChild(xN6)

        xN6 = xDoc.CreateElement("CELL")
        xN7 = xDoc.CreateElement("TXTID")
        xN7.InnerText = "MXX-P-0031"

        xN6.AppendChild(xN7)
        xN5.AppendChild(xN6)

        xN6 = xDoc.CreateElement("CELL")
        xN7 = xDoc.CreateElement("TXTID")
        xN7.InnerText = "MXX-P-0032"

        xN6.AppendChild(xN7)
        xN5.AppendChild(xN6)

        xN6 = xDoc.CreateElement("CELL")
        xN7 = xDoc.CreateElement("SYM")
        xN7.InnerText = "y"
        xN8 = xDoc.CreateElement("TIEF")
        xN8.InnerText = "0"

        xN6.AppendChild(xN7)
        xN6.AppendChild(xN8)
        xN5.AppendChild(xN6)

        xN6 = xDoc.CreateElement("CELL")
        xN7 = xDoc.CreateElement("SYM")
        xN7.InnerText = "y"
        xN8 = xDoc.CreateElement("TIEF")
        xN8.InnerText = "1"

        xN6.AppendChild(xN7)
        xN6.AppendChild(xN8)
        xN5.AppendChild(xN6)

        xN6 = xDoc.CreateElement("CELL")
        xN7 = xDoc.CreateElement("SYM")
        xN7.InnerText = "y"
        xN8 = xDoc.CreateElement("TIEF")
        xN8.InnerText = "2"

        xN6.AppendChild(xN7)
        xN6.AppendChild(xN8)
        xN5.AppendChild(xN6)

        xN3.AppendChild(xN5)
        xN2.AppendChild(xN3)
        xN1.AppendChild(xN2)

        xN.AppendChild(xN1)

        '3. Zeilen: Kombi-Faktoren für Einzellastfälle
        xN1 = xDoc.CreateElement("ROW")
        xN2 = xDoc.CreateElement("CELL")

        ' The case table has 7 columns: 10 + 63 + 5*16 = 153. Its first two columns split the
        ' header's 73-wide first column. ROWS counts only the case rows.
        xN3 = xDoc.CreateElement("TAB")

        xA = xDoc.CreateAttribute("COLS")
        xA.Value = Kombi_Theo_Col + 2
        xN3.Attributes.Append(xA)

        xA = xDoc.CreateAttribute("ROWS")
        xA.Value = z_max
        xN3.Attributes.Append(xA)

        xA = xDoc.CreateAttribute("BORDERS")
        xA.Value = "ALL"
        xN3.Attributes.Append(xA)


        xN4 = xDoc.CreateElement("FONT")
        xA = xDoc.CreateAttribute("NAME")
        xA.Value = "Microsoft Sans Serif"
        xN4.Attributes.Append(xA)

        xA = xDoc.CreateAttribute("SIZE")
        xA.Value = "10"
        xN4.Attributes.Append(xA)

        xA = xDoc.CreateAttribute("BOLD")
        xA.Value = "False"
        xN4.Attributes.Append(xA)

        xN3.AppendChild(xN4)

        xN4 = xDoc.CreateElement("COL")

        xA = xDoc.CreateAttribute("WIDTH")
        xA.Value = BoardAr_Width
        xN4.Attributes.Append(xA)

        xA = xDoc.CreateAttribute("ALIGNMENT")
        xA.Value = "C"
        xN4.Attributes.Append(xA)
        xN3.AppendChild(xN4)

        xN4 = xDoc.CreateElement("COL")

        xA = xDoc.CreateAttribute("WIDTH")
        xA.Value = Tab_Width - BoardAr_Width
        xN4.Attributes.Append(xA)

        xA = xDoc.CreateAttribute("ALIGNMENT")
        xA.Value = "L"
        xN4.Attributes.Append(xA)
        xN3.AppendChild(xN4)

        For z = 1 To Kombi_Theo_Col
            xN4 = xDoc.CreateElement("COL")

            xA = xDoc.CreateAttribute("WIDTH")
            xA.Value = ColWidth
            xN4.Attributes.Append(xA)

            xA = xDoc.CreateAttribute("ALIGNMENT")
            xA.Value = "C"
            xN4.Attributes.Append(xA)

            xN3.AppendChild(xN4)
        Next

        ContAussergew = False
        ' Each case becomes one row of seven TEXT cells, whose CONTENT values are converted to
        ' strings on assignment.
        For z = 1 To z_max
            xN5 = xDoc.CreateElement("ROW")

            With EinzelLastfall(z)
                xN6 = xDoc.CreateElement("CELL")

                xN7 = xDoc.CreateElement("TEXT")
                xA = xDoc.CreateAttribute("CONTENT")
                xA.Value = .ID_LF + 1
                xN7.Attributes.Append(xA)
                xN6.AppendChild(xN7)

                xN5.AppendChild(xN6)

                xN6 = xDoc.CreateElement("CELL")
                xN7 = xDoc.CreateElement("TEXT")
                xA = xDoc.CreateAttribute("CONTENT")
                xA.Value = .Beschreibung
                xN7.Attributes.Append(xA)
                xN6.AppendChild(xN7)
                ' Accidental cases get a HOCH "(1)" element after the description, and the flag
                ' set here triggers the footnote row.
                If .Aussergew Then
                    xN8 = xDoc.CreateElement("HOCH")
                    xN8.InnerText = "(1)"
                    ContAussergew = True
                    xN6.AppendChild(xN8)
                End If
                xN5.AppendChild(xN6)

                xN6 = xDoc.CreateElement("CELL")
                xN7 = xDoc.CreateElement("TEXT")
                xA = xDoc.CreateAttribute("CONTENT")
                xA.Value = Statik_DIN_AnhangF.ListeKLED(.KLED)
                xN7.Attributes.Append(xA)
                xN6.AppendChild(xN7)
                xN5.AppendChild(xN6)

                xN6 = xDoc.CreateElement("CELL")
                xN7 = xDoc.CreateElement("TEXT")
                xA = xDoc.CreateAttribute("CONTENT")
                xA.Value = .LGrp
                xN7.Attributes.Append(xA)
                xN6.AppendChild(xN7)
                xN5.AppendChild(xN6)

                xN6 = xDoc.CreateElement("CELL")
                xN7 = xDoc.CreateElement("TEXT")
                xA = xDoc.CreateAttribute("CONTENT")
                xA.Value = .PSI_0
                xN7.Attributes.Append(xA)
                xN6.AppendChild(xN7)
                xN5.AppendChild(xN6)

                xN6 = xDoc.CreateElement("CELL")
                xN7 = xDoc.CreateElement("TEXT")
                xA = xDoc.CreateAttribute("CONTENT")
                xA.Value = .PSI_1
                xN7.Attributes.Append(xA)
                xN6.AppendChild(xN7)
                xN5.AppendChild(xN6)

                xN6 = xDoc.CreateElement("CELL")
                xN7 = xDoc.CreateElement("TEXT")
                xA = xDoc.CreateAttribute("CONTENT")
                xA.Value = .PSI_2
                xN7.Attributes.Append(xA)
                xN6.AppendChild(xN7)
                xN5.AppendChild(xN6)

                xN3.AppendChild(xN5)

            End With

        Next
        xN2.AppendChild(xN3)
        xN1.AppendChild(xN2)

        xN.AppendChild(xN1)

        ' The outer table's row count is updated to match the footnote row appended below.
        If ContAussergew Then
            xN.Attributes.GetNamedItem("ROWS").InnerText = 4
            xN1 = xDoc.CreateElement("ROW")
            xN2 = xDoc.CreateElement("CELL")
            xN3 = xDoc.CreateElement("FONT")
            xA = xDoc.CreateAttribute("NAME")
            xA.Value = "Microsoft Sans Serif"
            xN3.Attributes.Append(xA)

            xA = xDoc.CreateAttribute("SIZE")
            xA.Value = "10"
            xN3.Attributes.Append(xA)

            xA = xDoc.CreateAttribute("BOLD")
            xA.Value = "False"
            xN3.Attributes.Append(xA)

            xN4 = xDoc.CreateElement("TXTID")
            xN4.InnerText = "MXX-P-0033"

            xN2.AppendChild(xN3)
            xN2.AppendChild(xN4)
            xN1.AppendChild(xN2)
            xN.AppendChild(xN1)
        End If
        ' The element is created by xDoc but never appended to it. A caller adding it to a
        ' different XmlDocument must import it first.
        Return xN
    End Function
    ''' <summary>
    ''' Renders the factor rows for one code as a bracket-tag string. There is a heading, a
    ''' two-column header, a numbering row for the load cases, and one line per matching combination
    ''' with its KombinationID and factors.
    ''' </summary>
    Public Function get_PrintCodeKombinationen(ByVal Kombi_ID As Integer) As String
        Dim z As Integer
        Dim r As Integer
        Dim Anz_Faktor_AnzZeilen_Kombi As Integer = UBound(EinzelLastfall)
        Dim Summe_Faktor_Kombis As Integer
        Dim DeltaCol_Kombi As Integer

        ' Fewer than three cases get wider factor columns, 8 instead of 5.
        If Anz_Faktor_AnzZeilen_Kombi < 3 Then
            DeltaCol_Kombi = 8
        Else
            DeltaCol_Kombi = 5
        End If

        get_PrintCodeKombinationen = "[TAB][COL]100/L[/COL][/TAB]"
        get_PrintCodeKombinationen &= "[LINE][FONT]NAME=Microsoft Sans Serif,SIZE=10,BOLD[/FONT]"
        get_PrintCodeKombinationen &= "[FIXLH]1.1[/FIXLH]"
        ' Codes 1 and 2 share a heading because their rows are listed together below. Codes not
        ' listed get no heading text.
        Select Case Kombi_ID
            Case 1, 2
                get_PrintCodeKombinationen &= "[TXTID]MXX-P-0022[/TXTID][/LINE]"
            Case 5
                get_PrintCodeKombinationen &= "[TXTID]MXX-P-0023[/TXTID][/LINE]"
            Case 10
                get_PrintCodeKombinationen &= "[TXTID]MXX-P-0025[/TXTID][/LINE]"
            Case 11
                get_PrintCodeKombinationen &= "[TXTID]MXX-P-0026[/TXTID][/LINE]"
            Case 12
                get_PrintCodeKombinationen &= "[TXTID]MXX-P-0027[/TXTID][/LINE]"
            Case 13
                get_PrintCodeKombinationen &= "[TXTID]MXX-P-0028[/TXTID][/LINE]"
        End Select

        ' The header's second column spans all factor columns; with 4 cases it is 15 + 4*5 = 35
        ' wide in total.
        get_PrintCodeKombinationen &= "[TAB][COL]15/C"
        get_PrintCodeKombinationen &= "," & Anz_Faktor_AnzZeilen_Kombi * DeltaCol_Kombi & "/C"
        get_PrintCodeKombinationen &= "[/COL]SPACE=2,FRAME=1111/1111[/TAB]" & vbNewLine
        get_PrintCodeKombinationen &= "[LINE][FONT]NAME=Microsoft Sans Serif,SIZE=10[/FONT]"

        get_PrintCodeKombinationen &= "[TXTID]MXX-P-0020[/TXTID]|[TXTID]MXX-P-0021[/TXTID][/LINE]" & vbNewLine
        ' One 5- or 8-wide column is added per load case, numbered 1..n in the line below.
        get_PrintCodeKombinationen &= "[TAB][COL]15/C"
        For z = 1 To Anz_Faktor_AnzZeilen_Kombi
            get_PrintCodeKombinationen &= "," & DeltaCol_Kombi & "/C"
        Next
        get_PrintCodeKombinationen &= "[/COL]SPACE=2,FRAME=1111"
        For z = 1 To Anz_Faktor_AnzZeilen_Kombi
            get_PrintCodeKombinationen &= "/1111"
        Next
        get_PrintCodeKombinationen &= "[/TAB]" & vbNewLine
        get_PrintCodeKombinationen &= "[LINE]"
        For z = 1 To Anz_Faktor_AnzZeilen_Kombi
            get_PrintCodeKombinationen &= "|" & z
        Next
        get_PrintCodeKombinationen &= "[/LINE]" & vbNewLine

        ' The loop starts at 1, so row 0 is never listed. Rows with code 2 are included when
        ' Kombi_ID is 1.
        For r = 1 To UBound(LastfallKombination)
            If LastfallKombination(r).KombinationsBeiwert Is Nothing = False Then
                If LastfallKombination(r).KombinationsBeiwert(0) = Kombi_ID Or (Kombi_ID = 1 And LastfallKombination(r).KombinationsBeiwert(0) = 2) Then
                    Summe_Faktor_Kombis += 1
                    get_PrintCodeKombinationen &= "[LINE]" & LastfallKombination(r).KombinationID
                    For z = 1 To Anz_Faktor_AnzZeilen_Kombi
                        ' Each factor is printed with two decimals, so 1.35 stays 1.35 and 1
                        ' prints as 1.00.
                        get_PrintCodeKombinationen &= "|" & LastfallKombination(r).KombinationsBeiwert(z).ToString("0.00")
                    Next
                    get_PrintCodeKombinationen &= "[/LINE]" & vbNewLine
                End If
            End If
        Next
        get_PrintCodeKombinationen &= "[TAB][COL]100/L[/COL][/TAB]"
        get_PrintCodeKombinationen &= "[LINE] [/LINE]" & vbNewLine

    End Function
    ''' <summary>
    ''' Builds the factor table for one code as an XML TAB tree. The heading row, the two-column
    ''' header and the factor grid are each nested in a row of a one-column outer table.
    ''' </summary>
    Public Function get_PrintCodeKombinationenXML(ByVal Kombi_ID As Integer) As XmlNode

        Dim z As Integer
        Dim r As Integer
        Dim Anz_Faktor_AnzZeilen_Kombi As Integer = UBound(EinzelLastfall)
        Dim Summe_Faktor_Kombis As Integer
        Dim DeltaCol_Kombi As Integer
        Dim xN As XmlElement
        Dim xN1 As XmlElement
        Dim xN2 As XmlElement
        Dim xN3 As XmlElement
        Dim xN4 As XmlElement
        Dim xN5 As XmlElement
        Dim xN6 As XmlElement
        Dim xN7 As XmlElement
        Dim xA As XmlAttribute
        Dim xDoc = New XmlDocument

        ' These widths are wider than in the string version: 20 for fewer than three cases,
        ' otherwise 15.
        If Anz_Faktor_AnzZeilen_Kombi < 3 Then
            DeltaCol_Kombi = 20
        Else
            DeltaCol_Kombi = 15
        End If

        ' Width example with 4 cases: 25 + 4*15 = 85 for the grid, and the outer column gets 85 +
        ' 20 = 105.
        Dim tab_width_overall = 25
        Dim Tab_width_kombi = tab_width_overall
        For z = 1 To Anz_Faktor_AnzZeilen_Kombi
            Tab_width_kombi += DeltaCol_Kombi
        Next

        xN = xDoc.CreateElement("TAB")

        xA = xDoc.CreateAttribute("COLS")
        xA.Value = "1"
        xN.Attributes.Append(xA)

        xA = xDoc.CreateAttribute("ROWS")
        xA.Value = "3"
        xN.Attributes.Append(xA)

        xA = xDoc.CreateAttribute("BORDERS")
        xA.Value = "NONE"
        xN.Attributes.Append(xA)

        xN1 = xDoc.CreateElement("COL")

        xA = xDoc.CreateAttribute("WIDTH")
        xA.Value = Tab_width_kombi + 20
        xN1.Attributes.Append(xA)
        xN.AppendChild(xN1)


        xN1 = xDoc.CreateElement("ROW")
        xN2 = xDoc.CreateElement("CELL")
        xN3 = xDoc.CreateElement("FONT")
        xA = xDoc.CreateAttribute("NAME")
        xA.Value = "Microsoft Sans Serif"
        xN3.Attributes.Append(xA)

        xA = xDoc.CreateAttribute("SIZE")
        xA.Value = "10"
        xN3.Attributes.Append(xA)

        xA = xDoc.CreateAttribute("BOLD")
        xA.Value = "True"
        xN3.Attributes.Append(xA)

        xN4 = xDoc.CreateElement("TXTID")

        Select Case Kombi_ID
            Case 1, 2
                xN4.InnerText = "MXX-P-0022"
            Case 5
                xN4.InnerText = "MXX-P-0023"
            Case 10
                xN4.InnerText = "MXX-P-0025"
            Case 11
                xN4.InnerText = "MXX-P-0026"
            Case 12
                xN4.InnerText = "MXX-P-0027"
            Case 13
                xN4.InnerText = "MXX-P-0028"
        End Select
        xN2.AppendChild(xN3)
        xN2.AppendChild(xN4)

        xN1.AppendChild(xN2)
        xN.AppendChild(xN1)

        xN1 = xDoc.CreateElement("ROW")
        xN2 = xDoc.CreateElement("CELL")


        ' The header has two columns: 25 for the combination number and n*DeltaCol_Kombi spanning
        ' all factor columns.
        xN3 = xDoc.CreateElement("TAB")

        xA = xDoc.CreateAttribute("COLS")
        xA.Value = "2"
        xN3.Attributes.Append(xA)

        xA = xDoc.CreateAttribute("ROWS")
        xA.Value = "1"
        xN3.Attributes.Append(xA)

        xA = xDoc.CreateAttribute("BORDERS")
        xA.Value = "ALL"
        xN3.Attributes.Append(xA)

        xN4 = xDoc.CreateElement("FONT")
        xA = xDoc.CreateAttribute("NAME")
        xA.Value = "Microsoft Sans Serif"
        xN4.Attributes.Append(xA)

        xA = xDoc.CreateAttribute("SIZE")
        xA.Value = "10"
        xN4.Attributes.Append(xA)

        xA = xDoc.CreateAttribute("BOLD")
        xA.Value = "False"
        xN4.Attributes.Append(xA)

        xN3.AppendChild(xN4)


        xN4 = xDoc.CreateElement("COL")

        xA = xDoc.CreateAttribute("WIDTH")
        xA.Value = tab_width_overall
        xN4.Attributes.Append(xA)

        xA = xDoc.CreateAttribute("ALIGNMENT")
        xA.Value = "C"
        xN4.Attributes.Append(xA)
        xN3.AppendChild(xN4)

        xN4 = xDoc.CreateElement("COL")

        xA = xDoc.CreateAttribute("WIDTH")
        xA.Value = Anz_Faktor_AnzZeilen_Kombi * DeltaCol_Kombi
        xN4.Attributes.Append(xA)

        xA = xDoc.CreateAttribute("ALIGNMENT")
        xA.Value = "C"
        xN4.Attributes.Append(xA)
        xN3.AppendChild(xN4)


        xN5 = xDoc.CreateElement("ROW")
        xN6 = xDoc.CreateElement("CELL")

        xN7 = xDoc.CreateElement("TXTID")
        xN7.InnerText = "MXX-P-0020"

        xN6.AppendChild(xN7)
        xN5.AppendChild(xN6)

        xN6 = xDoc.CreateElement("CELL")
        xN7 = xDoc.CreateElement("TXTID")
        xN7.InnerText = "MXX-P-0021"

        xN6.AppendChild(xN7)
        xN5.AppendChild(xN6)
        xN3.AppendChild(xN5)
        xN2.AppendChild(xN3)
        xN1.AppendChild(xN2)
        xN.AppendChild(xN1)

        ' The grid has one ID column plus one column per load case.
        xN1 = xDoc.CreateElement("ROW")
        xN2 = xDoc.CreateElement("CELL")

        xN3 = xDoc.CreateElement("TAB")

        xA = xDoc.CreateAttribute("COLS")
        xA.Value = Anz_Faktor_AnzZeilen_Kombi + 1
        xN3.Attributes.Append(xA)

        xA = xDoc.CreateAttribute("ROWS")
        ' This row count is provisional and is replaced below by the number of rows actually
        ' added.
        xA.Value = UBound(LastfallKombination) + 1
        xN3.Attributes.Append(xA)

        xA = xDoc.CreateAttribute("BORDERS")
        xA.Value = "ALL"
        xN3.Attributes.Append(xA)


        xN4 = xDoc.CreateElement("FONT")
        xA = xDoc.CreateAttribute("NAME")
        xA.Value = "Microsoft Sans Serif"
        xN4.Attributes.Append(xA)

        xA = xDoc.CreateAttribute("SIZE")
        xA.Value = "10"
        xN4.Attributes.Append(xA)

        xA = xDoc.CreateAttribute("BOLD")
        xA.Value = "False"
        xN4.Attributes.Append(xA)

        xN3.AppendChild(xN4)

        xN4 = xDoc.CreateElement("COL")

        xA = xDoc.CreateAttribute("WIDTH")
        xA.Value = tab_width_overall
        xN4.Attributes.Append(xA)

        xA = xDoc.CreateAttribute("ALIGNMENT")
        xA.Value = "C"
        xN4.Attributes.Append(xA)
        xN3.AppendChild(xN4)

        For z = 1 To Anz_Faktor_AnzZeilen_Kombi
            xN4 = xDoc.CreateElement("COL")

            xA = xDoc.CreateAttribute("WIDTH")
            xA.Value = DeltaCol_Kombi
            xN4.Attributes.Append(xA)

            xA = xDoc.CreateAttribute("ALIGNMENT")
            xA.Value = "C"
            xN4.Attributes.Append(xA)
            xN3.AppendChild(xN4)
        Next

        ' The numbering row leaves its first cell empty, above the KombinationID column.
        xN5 = xDoc.CreateElement("ROW")
        xN6 = xDoc.CreateElement("CELL")

        xN5.AppendChild(xN6)

        For z = 1 To Anz_Faktor_AnzZeilen_Kombi
            xN6 = xDoc.CreateElement("CELL")
            xN7 = xDoc.CreateElement("TEXT")
            xA = xDoc.CreateAttribute("CONTENT")
            xA.Value = z
            xN7.Attributes.Append(xA)
            xN6.AppendChild(xN7)
            xN5.AppendChild(xN6)
        Next
        xN3.AppendChild(xN5)
        ' The count starts at 1 to include the numbering row.
        Dim Anz_KombinationenZeilen As Integer = 1

        ' The same filter as the string version applies: row 0 is skipped, unfilled rows are
        ' skipped, and code 2 rows join code 1.
        For r = 1 To UBound(LastfallKombination)
            If LastfallKombination(r).KombinationsBeiwert Is Nothing = False Then
                If LastfallKombination(r).KombinationsBeiwert(0) = Kombi_ID Or (Kombi_ID = 1 And LastfallKombination(r).KombinationsBeiwert(0) = 2) Then
                    Summe_Faktor_Kombis += 1
                    Anz_KombinationenZeilen += 1
                    xN5 = xDoc.CreateElement("ROW")
                    xN6 = xDoc.CreateElement("CELL")
                    xN7 = xDoc.CreateElement("TEXT")
                    xA = xDoc.CreateAttribute("CONTENT")
                    xA.Value = LastfallKombination(r).KombinationID
                    xN7.Attributes.Append(xA)
                    xN6.AppendChild(xN7)
                    xN5.AppendChild(xN6)

                    For z = 1 To Anz_Faktor_AnzZeilen_Kombi
                        xN6 = xDoc.CreateElement("CELL")
                        xN7 = xDoc.CreateElement("TEXT")
                        xA = xDoc.CreateAttribute("CONTENT")
                        xA.Value = LastfallKombination(r).KombinationsBeiwert(z).ToString("0.00")
                        xN7.Attributes.Append(xA)
                        xN6.AppendChild(xN7)
                        xN5.AppendChild(xN6)
                    Next

                    xN3.AppendChild(xN5)
                End If
            End If
        Next
        ' Example: 5 matching combinations give ROWS = 6, counting the numbering row.
        xN3.Attributes.GetNamedItem("ROWS").InnerText = Anz_KombinationenZeilen
        xN2.AppendChild(xN3)
        xN1.AppendChild(xN2)
        xN.AppendChild(xN1)

        Return xN

    End Function
End Class
