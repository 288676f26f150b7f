Imports torvemex.base
Imports Xunit

''' <summary>Climate of a municipality from the shipped datiClimatici data, chosen as FrmClima does.</summary>
Public Class ClimaTests
    Public Sub New()
        Avvio.Avvia()
    End Sub

    Friend Shared Function Comune(sigla As String, id As Integer) As ClsClima
        Dim c As New ClsClima
        c.Sigla = sigla
        c.ID = id
        Return c
    End Function

    <Fact>
    Public Sub ComuneLeggeTemperatureMensiliEGradiGiorno()
        Dim c = Comune("TO", 2)
        Assert.Equal("Moncalieri", c.Comune)
        ' Torino's monthly values (quota 239 m) brought to 260 m with delta 178 m/°C
        Dim dT As Double = (260 - 239) / 178.0
        Assert.Equal(0.4 - dT, c.Mesi(1).Te, 6)
        Assert.Equal(23.3 - dT, c.Mesi(7).Te, 6)
        Assert.Equal(85.0, c.Mesi(1).Urel, 6)
        Assert.Equal(2650.0, c.GG, 6)
        Assert.Equal("E", c.ZC)
        ' zone E heats from 15 October to 15 April
        Assert.Equal(17, c.Risc(10))
        Assert.Equal(15, c.Risc(4))
        Assert.Equal(183, c.Drisc)
    End Sub

    <Fact>
    Public Sub AltitudineCorreggeGradiGiornoETemperature()
        Dim c = Comune("TO", 2)
        c.Alt = 260 + 400
        Assert.Equal(2650.0 + 1.82 * 400, c.GG, 6)
        Assert.Equal("F", c.ZC)
        Assert.Equal(0.4 - (660 - 239) / 178.0, c.Mesi(1).Te, 6)
    End Sub

    <Fact>
    Public Sub ClimaUtenteSommaIGradiGiornoDeiMesiFreddi()
        Dim c = Comune("NA", 9)
        c.IndNorma = -1
        For i As Integer = 1 To 12
            c.Mesi(i).Te = If(i >= 5 And i <= 9, 22, 12)
        Next
        ' January-April and October-December below 20 °C
        Assert.Equal(8.0 * (31 + 28 + 31 + 30 + 31 + 30 + 31), c.GG, 6)
        Assert.Equal("D", c.ZC)
    End Sub
End Class
