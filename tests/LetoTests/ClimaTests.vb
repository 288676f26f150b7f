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

    ''' <summary>FrmClima activated on a project of the norm: the project's own altitude stays, with its degree days, not the municipality's.</summary>
    <Fact>
    Public Sub FormMantieneLaQuotaDelProgetto()
        Progetto.Avvia()
        Dim p = Progetto.Nuovo()
        p.Clima.Alt = 660
        Using f As New Global.Leto.FrmClima
            f.Show()
            GetType(Windows.Forms.Form).GetMethod("OnActivated", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {EventArgs.Empty})
            Assert.Equal((660.0, (2650.0 + 1.82 * 400).ToString("0")), (p.Clima.Alt, f.lblGG.Text))
        End Using
    End Sub

    ''' <summary>FrmClima: a key in the latitude degrees box, the degrees unchanged, keeps the stored 40 minutes and 10 seconds; new degrees clear them.</summary>
    <Fact>
    Public Sub FormGradiLatitudineMantengonoIMinuti()
        Progetto.Avvia()
        Dim p = Progetto.Nuovo()
        p.Clima.LatGr = 45 : p.Clima.LatMin = 40 : p.Clima.LatSec = 10
        Using f As New Global.Leto.FrmClima
            f.Show()
            GetType(Windows.Forms.Form).GetMethod("OnActivated", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {EventArgs.Empty})
            f.txtLatGr.Text = "45"
            GetType(Global.Leto.FrmClima).GetMethod("TxtLatGr_KeyUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {f.txtLatGr, New Windows.Forms.KeyEventArgs(Windows.Forms.Keys.D5)})
            Assert.Equal((40, 10, "40"), (p.Clima.LatMin, p.Clima.LatSec, f.txtLatPr.Text))
            f.txtLatGr.Text = "46"
            GetType(Global.Leto.FrmClima).GetMethod("TxtLatGr_KeyUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {f.txtLatGr, New Windows.Forms.KeyEventArgs(Windows.Forms.Keys.D6)})
            Assert.Equal((0, 0, ""), (p.Clima.LatMin, p.Clima.LatSec, f.txtLatPr.Text))
        End Using
    End Sub

    ''' <summary>FrmClima: a key in the longitude degrees box, the degrees unchanged, keeps the stored 40 minutes and 10 seconds; new degrees clear them.</summary>
    <Fact>
    Public Sub FormGradiLongitudineMantengonoIMinuti()
        Progetto.Avvia()
        Dim p = Progetto.Nuovo()
        p.Clima.LongGr = 7 : p.Clima.LongMin = 40 : p.Clima.LongSec = 10
        Using f As New Global.Leto.FrmClima
            f.Show()
            GetType(Windows.Forms.Form).GetMethod("OnActivated", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {EventArgs.Empty})
            f.txtLongGr.Text = "7"
            GetType(Global.Leto.FrmClima).GetMethod("TxtLongGr_KeyUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {f.txtLongGr, New Windows.Forms.KeyEventArgs(Windows.Forms.Keys.D7)})
            Assert.Equal((40, 10, "40"), (p.Clima.LongMin, p.Clima.LongSec, f.txtLongPr.Text))
            f.txtLongGr.Text = "8"
            GetType(Global.Leto.FrmClima).GetMethod("TxtLongGr_KeyUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {f.txtLongGr, New Windows.Forms.KeyEventArgs(Windows.Forms.Keys.D8)})
            Assert.Equal((0, 0, ""), (p.Clima.LongMin, p.Clima.LongSec, f.txtLongPr.Text))
        End Using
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

    <Fact>
    Public Sub NormaDel94PrendeLaDiffusaDallaSuaRiga()
        Dim c = Comune("TO", 2)
        c.IndNorma = 0
        ' irrMese (MJ/m² a day): orient 6 is the diffuse on the horizontal, the vertical ones follow
        Dim cmd As New OleDb.OleDbCommand("SELECT m1 FROM irrMese WHERE ID=? AND orient=?", c.ConnCli)
        cmd.Parameters.AddWithValue("@ID", 1)
        cmd.Parameters.AddWithValue("@orient", 6)
        Assert.Equal(31 * CDbl(cmd.ExecuteScalar) / 3.6, c.Mesi(1).IrrDiff, 6)
    End Sub

    ''' <summary>FrmImportaExcel with temperature (column A) and humidity in percent (column B), then the user locality opened again.</summary>
    <Fact>
    Public Sub ImportaMensileSalvaIValoriImportati()
        Progetto.Avvia()
        Dim c = Comune("TO", 2)
        Dim dt As New DataTable
        dt.Columns.Add("A")
        dt.Columns.Add("B")
        For m = 1 To 12
            ' December is text with a decimal dot, as a cell typed that way gives.
            dt.Rows.Add((m + 0.5).ToString(If(m = 12, Globalization.CultureInfo.InvariantCulture, New Globalization.CultureInfo("it-IT"))), "60")
        Next
        Dim dati = Enumerable.Range(0, 15).Select(Function(i) (i = 0 OrElse i = 13, If(i = 0, 1, 2))).ToArray
        Using d As New Dialoghi
            c.Importa(dt, 1, dati, New Windows.Forms.ProgressBar, New Windows.Forms.Label)
            Assert.Equal({"Importazione completata"}, d.Messaggi)
        End Using
        Dim u As New ClsClima
        u.ID = c.ID
        Assert.Equal((1.5, 60.0), (u.Mesi(1).Te, u.Mesi(1).Urel))
        Assert.Equal(12.5, u.Mesi(12).Te, 6)
    End Sub

    <Fact>
    Public Sub OrarioDiffusaSulleFacciateDallaDirettaDellaLocalita()
        Dim c As New ClsClimaOra
        c.Sigla = "TO"
        Dim caricata = c.RadDiffVora.ToArray
        c.CalcRadOrientamenti()
        Assert.Equal(c.RadDiffVora, caricata)
    End Sub

    <Fact>
    Public Sub OrarioTotaleOrizzontaleRicostruito()
        Dim c As New ClsClimaOra
        c.Sigla = "TO"
        c.CalcRadOrientamento(0)
        ' 30 June at noon: the direct on the horizontal plus the diffuse, which holds the circumsolar part
        Dim h = 24 * 180 + 12
        Assert.Equal(c.RadDirHora(h) + c.RadDiffHora(h), c(h, 0), 6)
    End Sub

    <Fact>
    Public Sub OrarioLeDueSerieDannoLoStessoSole()
        Dim c As New ClsClimaOra
        c.Sigla = "TO"
        ' 14 February at 9, when the equation of time is about a quarter of an hour
        Dim h = 24 * 44 + 9
        Dim alpha = c.AlphaS(h)
        c.BnormaRad = 0
        Assert.Equal(alpha, c.AlphaS(h), 0.01)
    End Sub

    ''' <summary>An hourly location stored in the user archive as the yearly import stores it (SalvaDatiImport), then picked again from FrmClima's list.</summary>
    <Fact>
    Public Sub OrarioUtenteSalvatoSiRiapre()
        Progetto.Avvia()
        Dim c As New ClsClimaOra
        c.Sigla = "TO"
        Using d As New Dialoghi
            c.SalvaDatiImport(New Windows.Forms.ProgressBar, New Windows.Forms.Label)
            Assert.Equal({"Importazione completata"}, d.Messaggi)
        End Using
        Dim u As New ClsClimaOra
        u.ID = c.ID
        Dim h = 24 * 180 + 12
        Assert.Equal(c.RadDirHora(h), u.RadDirHora(h), 6)
    End Sub
End Class
