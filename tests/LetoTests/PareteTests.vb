Imports torvemex.base
Imports Xunit

''' <summary>Walls of the library: thermal transmittance and periodic (dynamic) behaviour.</summary>
Public Class PareteTests
    Friend Shared Function Strato(cat As String, spess As Double, lambda As Double, rho As Double, c As Double) As ClsMateriale
        Dim m As New ClsMateriale With {.cat = cat}
        m.Spess = spess
        m.Lambda = lambda
        m.C = c
        m.Rho = rho
        Return m
    End Function

    Friend Shared Function Muro() As ClsPareteTermica
        Dim p As New ClsPareteTermica
        p.materiali.Add(Strato("INT", 0.015, 0.9, 1800, 1000))
        p.materiali.Add(Strato("MUR", 0.3, 0.5, 1200, 840))
        p.materiali.Add(Strato("ISO", 0.08, 0.035, 30, 1450))
        p.materiali.Add(Strato("INT", 0.015, 0.7, 1400, 1000))
        p.Orient = 1
        p.Calcola()
        Return p
    End Function

    <Fact>
    Public Sub TrasmittanzaSommaLeResistenzeInSerie()
        Dim p = Muro()
        Dim r As Double = 0.13 + 0.04 + 0.015 / 0.9 + 0.3 / 0.5 + 0.08 / 0.035 + 0.015 / 0.7
        Assert.Equal(1 / r, p.U, 6)
    End Sub

    <Fact>
    Public Sub TrasmittanzaPeriodicaMinoreDellaStazionaria()
        Dim p = Muro()
        Assert.InRange(p.Yie, 0.0001, p.U)
        Assert.True(p.ChiInt > 0)
    End Sub
End Class
