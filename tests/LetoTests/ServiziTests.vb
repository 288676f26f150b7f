Imports System.Globalization
Imports torvemex.base
Imports Xunit
Imports Leto

''' <summary>The local server stand-in (stubs/servizi) on a free port, with the program's server settings pointed at it.</summary>
Public NotInheritable Class Servizi
    Implements IDisposable
    Friend ReadOnly Cartella As String = IO.Path.GetFullPath(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Servizi).Assembly.Location), "../../../../../stubs/servizi/bin/Debug/net48"))
    Private ReadOnly server As Process

    Public Sub New()
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim porta = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        server = Process.Start(New ProcessStartInfo("mono", $"""{IO.Path.Combine(Cartella, "servizi.exe")}"" {porta}") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Assert.StartsWith("servizi:", server.StandardOutput.ReadLine()) ' printed once it listens
        Dim url = $"http://127.0.0.1:{porta}"
        Global.Leto.My.MySettings.Default("UrlEnea") = url
        Global.torvemex.base.My.MySettings.Default("UrlServizi") = url
        Global.torvemex.base.My.MySettings.Default("UrlPortale") = url
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Kill()
        server.Dispose()
    End Sub
End Class

<CollectionDefinition("Servizi")>
Public Class ServiziCollezione
    Implements ICollectionFixture(Of Servizi)
End Class

''' <summary>The ENEA "similar buildings" service, the licence and the sign-in servers, reached through the settings.</summary>
<Collection("Servizi")>
Public Class ServiziTests
    Private ReadOnly srv As Servizi

    Public Sub New(srv As Servizi)
        Me.srv = srv
        Progetto.Avvia()
    End Sub

    ''' <summary>The made-up building with its gross area and volume (FrmZone) and its emitters' power (FrmImpRisc), computed.</summary>
    Friend Shared Function Edificio() As ClsProgLeto
        Dim p = Progetto.Nuovo()
        p.edif.zoneH(0).AreaL = 120
        p.edif.zoneH(0).VolL = 380
        p.edif.impRisc(0).emiss(0).PhiPn = 10
        Progetto.Calcola(p)
        Return p
    End Function

    <Fact>
    Public Sub EPglNrenMediaDegliEdificiSimili()
        Dim cert = Edificio().edif.certEdif
        ' the rows of the server's file alike in zone, use and type, and within half of the surface, volume and S/V
        Dim inv = CultureInfo.InvariantCulture
        Dim vicino = Function(s As String, v As Double) Math.Abs(Double.Parse(s, inv) - v) <= v * 0.5
        Dim simili = IO.File.ReadAllLines(IO.Path.Combine(srv.Cartella, "edificisimili.csv")).Skip(1).Select(Function(r) r.Split(","c)).
            Where(Function(e) e(0) = "E" AndAlso e(1) = "0" AndAlso e(2) = "0" AndAlso vicino(e(3), Math.Round(cert.SupL, 2)) AndAlso
                  vicino(e(4), Math.Round(cert.VolL, 2)) AndAlso vicino(e(5), Math.Round(cert.SV, 4))).Select(Function(e) Double.Parse(e(6), inv)).ToList
        Assert.True(simili.Count >= 3, $"{cert.SupL} {cert.VolL} {cert.SV}")
        Using d As New Dialoghi
            Assert.Equal(Math.Round(simili.Average, 2), ModAPE.EPglNrenENEA(cert), 6)
            Assert.Empty(d.Messaggi)
        End Using
    End Sub

    <Fact>
    Public Sub EPglNrenZeroConPochiEdificiSimili()
        Dim p = Edificio()
        p.edif.zoneH(0).DestUso = 2 ' DPR 412 class 1: two rows in zone E
        p.edif.certEdif.Calcola()
        Using d As New Dialoghi
            Assert.Equal(0, ModAPE.EPglNrenENEA(p.edif.certEdif))
            Assert.Equal({"Valore EPgl,nren edifici simili non calcolabile per dati esigui"}, d.Messaggi)
        End Using
    End Sub

    <Fact>
    Public Sub EPglNrenZeroSenzaServizio()
        Dim cert = Edificio().edif.certEdif
        Dim url = Global.Leto.My.MySettings.Default("UrlEnea")
        Global.Leto.My.MySettings.Default("UrlEnea") = "http://127.0.0.1:1" ' nothing listens there
        Try
            Using d As New Dialoghi
                Assert.Equal(0, ModAPE.EPglNrenENEA(cert))
                Assert.Single(d.Messaggi)
            End Using
        Finally
            Global.Leto.My.MySettings.Default("UrlEnea") = url
        End Try
    End Sub

    ''' <summary>FrmPW's online activations (partner site: the licence server; association: the sign-in server) are refused and the program stays a demo.</summary>
    <Theory>
    <InlineData(True, "Attivazione rifiutata: nessuna licenza registrata per prova@example.com.")>
    <InlineData(False, "(400) Bad Request")>
    Public Sub AttivazioneDaFrmPWRifiutata(sito As Boolean, messaggio As String)
        Dim giorni = ZenvozoAttiv.VerifAttiv()
        Dim avviato = False
        Using d As New Dialoghi, f As New FrmPW With {.CallMain = Sub() avviato = True}
            f.Show()
            Call If(sito, f.BtnTEP, f.BtnSocio).PerformClick()
            f.txtUser.Text = "prova@example.com"
            f.txtPsw.Text = "segreta"
            f.ChkAccetto1.Checked = True
            f.ChkAccetto2.Checked = True
            f.BtnAttiv.PerformClick()
            Assert.Contains(messaggio, d.Messaggi.Single)
        End Using
        Assert.False(avviato)
        Assert.Equal(ZenvozoAttiv.TipoAttiv.demo, ZenvozoAttiv.bTipoAttiv)
        Assert.Equal(giorni, ZenvozoAttiv.VerifAttiv())
    End Sub
End Class
