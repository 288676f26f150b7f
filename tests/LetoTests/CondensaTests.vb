Imports torvemex.base
Imports Xunit

''' <summary>Surface condensation and mould check (ClsCondSup) on a shipped climate.</summary>
Public Class CondensaTests
    Private ReadOnly cli As ClsClima

    Public Sub New()
        Avvio.Avvia()
        cli = ClimaTests.Comune("TO", 1)
    End Sub

    <Fact>
    Public Sub PareteIsolataSuperaLaVerificaMuffa()
        Dim cs As New ClsCondSup(cli) With {.IndClass = 3}
        ' January, heated at 20 °C: outdoor vapour pressure plus the class-3 excess
        Dim te = cli.Mesi(1).Te
        Dim pi = cli.Mesi(1).Press + 100 + 710 * (20 - te) / 20
        Dim f = (ZenvozoUtil.InvPressSat(pi / 0.8) - te) / (20 - te)
        Assert.Equal(f, cs.FattTemp80(1), 6)
        Assert.Equal(1, cs.IndMese80)
        Assert.Equal(0.25 / (1 - f), cs.ResMin80, 6)
        ' July is not heated and indoor equals outdoor: no factor
        Assert.Equal(1000, Math.Abs(cs.FattTemp80(7)))
        Dim muro = PareteTests.Muro()
        Assert.True(1 / muro.U > cs.ResMin80)
        muro.materiali.RemoveAt(2)
        muro.Calcola()
        Assert.True(1 / muro.U < cs.ResMin80)
    End Sub

    <Fact>
    Public Sub ZonaDiCondensaUsaTemperatureFisseNelMesePiuFreddo()
        Dim cs As New ClsCondSup(cli) With {.Bcc = 1}
        Dim te = cli.Mesi(1).Te
        Assert.Equal(1, cs.IndMese80)
        Assert.Equal((17 - te) / (20 - te), cs.FrsiMax80, 6)
        Assert.Equal((12.6 - te) / (20 - te), cs.FrsiMax100, 6)
    End Sub

    <Fact>
    Public Sub UmiditaInternaImpostaSuTuttoLAnno()
        Dim cs As New ClsCondSup(cli) With {.TipoCalcSup = 1}
        ' indoor at Tint or at the outdoor temperature when warmer, 65 % humidity
        Assert.Equal(cli.Mesi(7).Te, cs.Ti(7), 6)
        Assert.Equal(20.0, cs.Ti(1), 6)
        Assert.Equal(0.65 * ZenvozoUtil.PressSat(20), cs.Pi(1), 6)
    End Sub

    <Fact>
    Public Sub ProduzioneDiVaporeSommataAllaPressioneEsterna()
        Dim cs As New ClsCondSup(cli) With {.TipoCalcSup = 2, .Vol = 100}
        Dim te = cli.Mesi(1).Te
        ' 0.25 kg/h in 100 m³ with 0.3 changes per hour
        Assert.Equal(cli.Mesi(1).Press + 462 * ((20 + te) / 2 + 273) * 0.25 / 30, cs.Pi(1), 6)
        cs.Vol = 0
        Assert.Equal(cli.Mesi(1).Press, cs.Pi(1), 6)
    End Sub

    <Fact>
    Public Sub VersoVanoNonRiscaldatoLaTemperaturaEsternaSale()
        Dim cs As New ClsCondSup(cli) With {.BsupE = 1, .Btr = 0.8}
        Dim te = cli.Mesi(1).Te
        Assert.Equal(te + 0.2 * (20 - te), cs.Te(1), 6)
        ' toward a heated room both sides are alike: no critical month
        cs.BsupE = 0
        Assert.Equal(0, cs.IndMese80)
    End Sub
End Class
