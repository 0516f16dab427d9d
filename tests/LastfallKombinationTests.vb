Public Class LastfallKombinationTests

    ' Simply supported beam L = 400 with g (KLED 1) and q (KLED 2). The governing moment of the
    ' basic combinations is taken relative to k_mod (0.6 for KLED 1, 0.8 for KLED 2):
    ' g = 1, q = 2: 1.35*20000 + 1.5*40000 = 87000 (/0.8) beats 1.35*20000 = 27000 (/0.6);
    ' g = 2, q = 0.5: 1.35*40000 = 54000 (/0.6 = 90000) beats 54000 + 15000 = 69000 (/0.8 = 86250).
    <Theory>
    <InlineData(1.0F, 2.0F, 87000.0, 2)>
    <InlineData(2.0F, 0.5F, 54000.0, 1)>
    Public Sub Zwei_Lastfaelle_Grundkombination(g As Single, q As Single, M_max As Double, KLED As Integer)
        Dim n As Integer = StatikVV.Statik_VV.AnzIntervalle
        ReDim StatikVV.Statik_SystemDefinition.StatischesSystem.Staebe(1)
        Dim LK As New LastfallKombination.LastfallKombinationClass
        LK.Statik_DIN_AnhangF_Obj = New Statik_DIN.Statik_DIN_AnhangF
        ReDim LK.EinzelLastfall(2)
        LK.EinzelLastfall(1).KLED = 1
        LK.EinzelLastfall(2).KLED = 2
        LK.EinzelLastfall(2).PSI_0 = 0.7
        ReDim LK.EinzelLastfall(1).SG(1, n)
        ReDim LK.EinzelLastfall(2).SG(1, n)
        StatikVV.Statik_Einfeldtraeger.SchnittgroessenEinfeldbalkenAusGleichstreckenlast(g, 400, LK.EinzelLastfall(1).SG, n)
        StatikVV.Statik_Einfeldtraeger.SchnittgroessenEinfeldbalkenAusGleichstreckenlast(q, 400, LK.EinzelLastfall(2).SG, n)

        LK.get_LastfallKombinationen()
        Dim SG = LK.get_ExtremalSchnittgroessen(1, "M"c, 1, 5, 0, UBound(LK.LastfallKombination), 1, 1, 0, n, New Single() {1, 0.6, 0.8, 0.9, 1, 1})

        Assert.Equal(M_max, SG.SG.M_Stab, 1)
        Assert.Equal(KLED, SG.KLED)
        Assert.Equal(n \ 2, SG.Intervall)

        ' An accidental case a = 1 (KLED 5) leads only under code 5, with q at PSI_1 = 0.5 beside it:
        ' 20000 · (g + 0.5 · q + 1). Rows: row 0, the g row, q leading under the seven other codes,
        ' and under code 5 q leading and a leading with q off and on.
        ReDim Preserve LK.EinzelLastfall(3)
        LK.EinzelLastfall(3).KLED = 5
        LK.EinzelLastfall(3).Aussergew = True
        LK.EinzelLastfall(2).PSI_1 = 0.5 : LK.EinzelLastfall(2).PSI_2 = 0.3
        ReDim LK.EinzelLastfall(3).SG(1, n)
        StatikVV.Statik_Einfeldtraeger.SchnittgroessenEinfeldbalkenAusGleichstreckenlast(1, 400, LK.EinzelLastfall(3).SG, n)
        LK.get_LastfallKombinationen()
        SG = LK.get_ExtremalSchnittgroessen(1, "M"c, 5, 5, 0, UBound(LK.LastfallKombination), 1, 1, 0, n, New Single() {1, 0.6, 0.8, 0.9, 1, 1})
        Assert.Equal(20000 * (g + 0.5 * q + 1), SG.SG.M_Stab, 1)
        Assert.Equal(12, LK.LastfallKombination.Count(Function(R) R.KombinationsBeiwert IsNot Nothing))
    End Sub

End Class
