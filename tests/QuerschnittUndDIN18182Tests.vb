Imports StatikDIN18182
Imports StandardQuerschnittswerte
Imports StatikStrukturenDefinieren.StatikStructurenDefInterface

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class QuerschnittUndDIN18182Tests

    <Fact>
    Public Sub DIN18182_NagelDerTabelleT4_BestehtOderNicht()
        ' d_n 0.26 with no spacing: d_k >= 0.55 and 4 <= l_s <= 7
        Assert.True(Statik_DIN18182.check_VM18182_okay(4, 0.26F, 0.6F, 5, 0))
        ' The third value of 0.5 is under the 0.55 minimum, so the check fails.
        Assert.False(Statik_DIN18182.check_VM18182_okay(4, 0.26F, 0.5F, 5, 0))
        ' A value of 3.5 lies below the lower bound of 4.
        Assert.False(Statik_DIN18182.check_VM18182_okay(4, 0.26F, 0.6F, 3.5F, 0))
        ' Only the first argument differs from the passing case, 4 instead of 5, and that alone
        ' makes the check fail.
        Assert.False(Statik_DIN18182.check_VM18182_okay(5, 0.26F, 0.6F, 5, 0))
    End Sub

    <Fact>
    Public Sub Querschnittswerte_RechteckUndKreis()
        Dim Rechteck As New StatikParameterQuerschnitttswerte With {.QuerschnittsID = 1, .b = 10, .h = 20}
        ' The call writes the computed values into the passed object itself, and the asserts read
        ' them from there.
        Statik_StandardQuerschnittswerte.get_StandardQuerschnittsParameter(Rechteck)
        Assert.Equal(200.0F, Rechteck.A)
        Assert.Equal(10 * 20 ^ 2 / 6, Rechteck.Wy_o, 2)
        Assert.Equal(10 * 20 ^ 3 / 12, Rechteck.Iy, 1)
        ' Sy_o = b·h²/8 = 10·400/8 = 500.
        Assert.Equal(500.0F, Rechteck.Sy_o)
        Assert.Equal(20 / Math.Sqrt(12), Rechteck.i_y, 3)

        ' With QuerschnittsID 0, b = 10 acts as the diameter: A = π·10²/4 = 78.54, Iy = π·10⁴/64 =
        ' 490.87 and i_y = 10/4 = 2.5.
        Dim Kreis As New StatikParameterQuerschnitttswerte With {.QuerschnittsID = 0, .b = 10}
        Statik_StandardQuerschnittswerte.get_StandardQuerschnittsParameter(Kreis)
        Assert.Equal(78.54, Kreis.A, 2)
        Assert.Equal(490.87, Kreis.Iy, 2)
        Assert.Equal(2.5, Kreis.i_y, 3)
    End Sub

End Class
