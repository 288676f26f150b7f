Imports torvemex.base
Imports Xunit

''' <summary>Walls of the library: thermal transmittance and periodic (dynamic) behaviour.</summary>
Public Class PareteTests
    ''' <summary>
    ''' Builds one layer for the walls in this file and for the Progetto module's walls. The
    ''' category goes in the initializer, and thickness, conductivity, heat capacity and density are
    ''' assigned one by one afterwards.
    ''' </summary>
    Friend Shared Function Strato(cat As String, spess As Double, lambda As Double, rho As Double, c As Double) As ClsMateriale
        Dim m As New ClsMateriale With {.cat = cat}
        m.Spess = spess
        m.Lambda = lambda
        m.C = c
        m.Rho = rho
        Return m
    End Function

    ''' <summary>
    ''' Four layers with Orient 1, calculated before they are returned, so callers can read U and
    ''' the dynamic values straight away. The layer order is the one the resistance sum below
    ''' follows.
    ''' </summary>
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
        ' Adds 0.13 and 0.04 for the two surfaces (the horizontal-flow values of EN ISO 6946) to
        ' each layer's thickness over conductivity. That is 0.17 + 0.0167 + 0.6 + 2.2857 + 0.0214
        ' ≈ 3.0938 m²K/W, so U ≈ 0.3232 W/m²K to six decimals.
        Dim r As Double = 0.13 + 0.04 + 0.015 / 0.9 + 0.3 / 0.5 + 0.08 / 0.035 + 0.015 / 0.7
        Assert.Equal(1 / r, p.U, 6)
    End Sub

    <Fact>
    Public Sub TrasmittanzaPeriodicaMinoreDellaStazionaria()
        Dim p = Muro()
        ' Yie must be positive and no larger than the steady U of the same wall.
        Assert.InRange(p.Yie, 0.0001, p.U)
        Assert.True(p.ChiInt > 0)
    End Sub

    <Fact>
    Public Sub IntercapedineDebolmenteVentilataCheRiparteConservaRsi()
        Dim p As New ClsPareteTermica
        p.materiali.Add(Strato("ISO", 0.1, 0.035, 30, 1450))
        ' The cavity gets no conductivity, only a thickness, a vent area of 1000 and Vent = 1. Its
        ' resistance comes from resDebVent instead.
        Dim cav As New ClsMateriale With {.cat = "INA", .areaVent = 1000}
        cav.Spess = 0.05
        cav.Vent = 1
        p.materiali.Add(cav)
        p.materiali.Add(Strato("MUR", 0.3, 0.5, 1200, 840))
        p.Orient = 1
        p.Calcola()
        Assert.Equal(2, CInt(p.Bvent))
        ' The expected sum is Rsi as the wall computed it, plus the cavity, plus the masonry. The
        ' insulation before the cavity and any outer surface resistance are left out of it.
        Assert.Equal(1 / (p.Rsi + cav.resDebVent + 0.3 / 0.5), p.U, 6)
    End Sub

    <Fact>
    Public Sub TrascinamentoInUnPavimentoInserisceSopraLoStrato()
        Dim p = Muro()
        ' Orient -1 makes it a floor; Grafico must run first so that stratiBounds holds each
        ' layer's rectangle.
        p.Orient = -1
        p.Grafico()
        Dim muratura = p.stratiBounds(1)
        ' A point 5 px inside the top-left corner of layer 1 (the masonry) must give insertion
        ' index 2.
        Assert.Equal(2, p.DropIndex(New Drawing.Point(CInt(muratura.X + 5), CInt(muratura.Top + 5))))
    End Sub

    ''' <summary>Runs prova with two ft rows for material type 13 (0.004 up to 20 °C, 0.008 above it), taken away after.</summary>
    Private Shared Sub ConClasse13(prova As Action)
        Avvio.Avvia()
        ' Avvio.Avvia opens ZenvozoIO.conn, which this command needs. The rows use IDs 90 and 91
        ' and share lambda 0.03.
        Dim cmd As New OleDb.OleDbCommand("INSERT INTO ft (ID, IDmat, lambda, ft) VALUES (90, 13, 0.03, 0.004), (91, 13, 0.03, 0.008)", ZenvozoIO.conn)
        cmd.ExecuteNonQuery()
        Try
            prova()
        Finally
            ' The same command is reused in Finally, so the rows go even when prova fails; every
            ' row with IDmat 13 is removed, not only the two added.
            cmd.CommandText = "DELETE FROM ft WHERE IDmat = 13"
            cmd.ExecuteNonQuery()
        End Try
    End Sub

    ''' <summary>A type 13 material keeps both temperature slopes when its design data are set after the type and when it is saved and opened again.</summary>
    <Fact>
    Public Sub CarDinaMatClasse13TieneLeDuePendenze()
        ConClasse13(Sub()
                        Dim m As New ClsCarDinaMat With {.Tipo = 13, .LambdaD = 0.04, .UrProg = 0.5, .Tprog = 30}
                        ' Tprog 30 means 10 degrees from 10 to 20 °C at 0.004 and 10 degrees above
                        ' 20 °C at 0.008. So the exponent is 0.12 and LambdaP ≈ 0.04 × 1.1275 ≈
                        ' 0.0451.
                        Assert.Equal(0.04 * Math.Exp(0.004 * 10 + 0.008 * 10), m.LambdaP, 9)
                        ' An in-memory SQLite database lasts only while its connection is open, so
                        ' saving and reading back share cnn.
                        Using cnn As New SQLite.SQLiteConnection("Data Source=:memory:")
                            cnn.Open()
                            m.Salva(cnn, "ISO", 1, 2)
                            Dim r As New ClsCarDinaMat
                            r.Apri(cnn, "ISO", 1, 2)
                            Assert.Equal(m.LambdaP, r.LambdaP, 9)
                        End Using
                    End Sub)
    End Sub

    ''' <summary>A layer's type 13 dynamic data keep both temperature slopes when the design temperature changes, and when saved and opened again.</summary>
    <Fact>
    Public Sub CarDinaClasse13TieneLeDuePendenze()
        ConClasse13(Sub()
                        Dim c As New ClsCarDina With {.Bdina = 1, .Tipo = 13, .LambdaD = 0.04, .UrProg = 0.5, .Tprog = 30}
                        Assert.Equal(0.04 * Math.Exp(0.004 * 10 + 0.008 * 10), c.LambdaP, 9)
                        Using cnn As New SQLite.SQLiteConnection("Data Source=:memory:")
                            cnn.Open()
                            c.Salva(cnn, 2, 1, 1)
                            ' The reader starts with Bdina -1 and must still come back with the
                            ' saved LambdaP once Apri has run with the same three keys.
                            Dim r As New ClsCarDina With {.Bdina = -1}
                            r.Apri(cnn, 2, 1, 1)
                            Assert.Equal(c.LambdaP, r.LambdaP, 9)
                        End Using
                    End Sub)
    End Sub
End Class
