Imports torvemex.base
Imports Xunit

''' <summary>Windows, thermal bridges and ground floors of the library.</summary>
Public Class InvolucroTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so Avvio.Avvia runs before every test in this
    ''' class.
    ''' </summary>
    Public Sub New()
        Avvio.Avvia()
    End Sub

    <Fact>
    Public Sub FinestraUMediaPesataSulleAreeConIlGiunto()
        Dim f As New ClsFinestra
        f.Lw = 1.2
        f.Hw = 1.5
        f.Ff = 0.2
        f.Trasp.U = 1.1
        f.Telaio.U = 1.8
        f.GiuntoTrasp.Psi = 0.06
        f.GiuntoTrasp.LunghTot = 5.4
        ' glazing 1.44 m2, frame 0.36 m2 (Ff of 1.8 m2), no panel
        Dim atteso As Double = (1.1 * 1.44 + 1.8 * 0.36 + 0.06 * 5.4) / 1.8
        ' The frame is 0.2 × 1.8 = 0.36 m2 and the glazing 1.44 m2, so U = (1.584 + 0.648 + 0.324)
        ' / 1.8 = 1.42.
        Assert.Equal(atteso, f.U, 6)
        f.Oscur.DeltaR = 0.15
        f.Oscur.Fshut = 0.6
        ' The shutter adds a resistance of 0.15 in series: 1/(1/1.42 + 0.15) ≈ 1.171. Ucorr then
        ' weights this value by Fshut 0.6 and the bare window by 0.4, giving about 1.270.
        Dim ushut As Double = 1 / (1 / atteso + 0.15)
        Assert.Equal(0.6 * ushut + 0.4 * atteso, f.Ucorr, 6)
    End Sub

    <Fact>
    Public Sub PsiDelDistanzialeDipendeDalleLastreBassoEmissive()
        Dim f As New ClsFinestra
        f.Telaio.IndMat = 1
        f.Trasp.NrVetri = 2
        f.Trasp(1).epsInt = 0.9
        f.Trasp(2).epsEst = 0.9
        ' A Psi set to zero is expected to read back as a value chosen from the frame material and
        ' the panes' emissivities: 0.06 when both facing surfaces are at 0.9.
        f.GiuntoTrasp.Psi = 0
        Assert.Equal(0.06, f.GiuntoTrasp.Psi, 6)
        ' a low-emissivity coating on the inner pane leaves one uncoated pane: the higher Psi
        f.Trasp(2).epsEst = 0.1
        f.GiuntoTrasp.Psi = 0
        Assert.Equal(0.08, f.GiuntoTrasp.Psi, 6)
    End Sub

    <Fact>
    Public Sub PontiTermiciSommanoPsiPerLunghezzaNelTerreno()
        Dim t As New ClsTerra(0)
        t.ponti.Add(New ClsGiunto With {.Psi = 0.1, .LunghTot = 10})
        t.ponti.Add(New ClsGiunto With {.Psi = 0.2, .LunghTot = 5})
        ' The total is the sum of Psi × length: 0.1 × 10 + 0.2 × 5 = 2.0.
        Assert.Equal(2.0, t.HtPon, 6)
    End Sub

    <Fact>
    Public Sub PavimentoControTerraSecondoLaDimensioneCaratteristica()
        Dim t As New ClsTerra(0)
        t.Pavimento.Area = 100
        t.Pavimento.U = 0.5
        t.Muri(0).P = 40
        t.Muri(0).Spess = 0.3
        t.Muri(0).Z = 0
        t.Muri(0).U = 0.5
        ' CalcLs must run after the floor and wall data are set, since B, Ubf and Ls are read only
        ' afterwards.
        t.CalcLs()
        ' Here dt = 0.3 + 4 = 4.3 and B = 100 / (0.5 × 40) = 5. Because dt < B, Ubf takes the
        ' logarithmic branch: 4 × ln(15.708/4.3 + 1) / (15.708 + 4.3) ≈ 0.307, so Ls ≈ 30.7.
        Dim dt As Double = 0.3 + 2 / 0.5
        Dim atteso As Double = 2 * 2 * Math.Log(Math.PI * 5 / dt + 1) / (Math.PI * 5 + dt)
        Assert.Equal(5.0, t.B, 6)
        Assert.Equal(atteso, t.Ubf, 6)
        Assert.Equal(100 * atteso, t.Ls, 6)
        ' a larger insulation thickness takes the other branch (dt >= B')
        t.Pavimento.U = 0.3
        t.CalcLs()
        dt = 0.3 + 2 / 0.3
        ' Now dt = 0.3 + 6.667 ≈ 6.967, which is at least B = 5. Ubf is then 2 / (2.285 + 6.967) ≈
        ' 0.216.
        Assert.Equal(2 / (0.457 * 5 + dt), t.Ubf, 6)
    End Sub

    <Fact>
    Public Sub CondSupClonataTieneLoStessoBtrImpostoAMano()
        Dim cs As New ClsCondSup(ClimaTests.Comune("TO", 1)) With {.BsupE = 1, .TipoAmbNrisc = 2, .Btr = 0.3}
        ' The clone is expected to keep the Btr assigned directly, not one derived again from the
        ' unheated-space type.
        Dim c = cs.Clone
        Assert.Equal(0.3, c.Btr, 6)
        Assert.Equal(cs.Te(1), c.Te(1), 6)
    End Sub

    <Fact>
    Public Sub CondSupClonataVersoTerrenoUsaIlSuoTerreno()
        Dim cs As New ClsCondSup(ClimaTests.Comune("TO", 1)) With {.BsupE = 2}
        cs.controTerra.TipoTerr = 3
        cs.Up = 0.5
        ' With BsupE = 2 the surface faces the ground, so the clone's Te must come from its own
        ' copy of controTerra and Up.
        Assert.Equal(cs.Te(1), cs.Clone.Te(1), 6)
    End Sub

    ''' <summary>Ground opened for an ID with no saved row, through SQLite and OLE DB: each reader is closed again.</summary>
    <Fact>
    Public Sub ControTerraSenzaRigaChiudeIlLettore()
        Dim file = IO.Path.Combine(Avvio.Cartella, "terra0.mdb")
        IO.File.WriteAllText(file, "JetSQLite 1" & vbLf)
        Dim aperti As Integer
        Dim conta As SQLite.SQLiteConnectionEventHandler = Sub(s, e)
                                                               If e.EventType = SQLite.SQLiteConnectionEventType.NewDataReader Then aperti += 1
                                                               If e.EventType = SQLite.SQLiteConnectionEventType.ClosingDataReader Then aperti -= 1
                                                           End Sub
        Using cnn As New SQLite.SQLiteConnection("Data Source=:memory:"), ole As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & file)
            cnn.Open()
            ole.Open()
            Dim t As New ClsControTerra With {.P = 40}
            ' The row is saved under ID 1, but Apri asks for ID 2, so both readers find no row.
            t.Salva(cnn, 1)
            t.Salva(ole, 1)
            ' Changed is a static event, so it sees every SQLite connection. It is attached only
            ' after saving, so only the readers opened by Apri are counted.
            AddHandler SQLite.SQLiteConnection.Changed, conta
            t.Apri(cnn, 2)
            t.Apri(ole, 2)
            ' The handler is removed before the connections close, so their closing events are not
            ' counted and the handler does not stay attached for other tests.
            RemoveHandler SQLite.SQLiteConnection.Changed, conta
        End Using
        Assert.Equal(0, aperti)
    End Sub

    ''' <summary>Ground saved and opened again through SQLite and OLE DB: its transmittance, Ls and ground resistance come from the loaded data.</summary>
    <Fact>
    Public Sub ControTerraRiapertoRicalcolaUeLs()
        Dim file = IO.Path.Combine(Avvio.Cartella, "terra3.mdb")
        IO.File.WriteAllText(file, "JetSQLite 1" & vbLf)
        Dim t As New ClsControTerra With {.P = 40, .Area = 100, .Z = 1, .Spess = 0.3, .Upav = 0.5, .LambdaG = 2.5}
        Using cnn As New SQLite.SQLiteConnection("Data Source=:memory:"), ole As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & file)
            cnn.Open()
            ole.Open()
            t.Salva(cnn, 1)
            t.Salva(ole, 1)
            ' Fresh objects are used so that U, Ls and Rg can only come from the loaded row and a
            ' recalculation on load.
            Dim r1 As New ClsControTerra, r2 As New ClsControTerra
            r1.Apri(cnn, 1)
            r2.Apri(ole, 1)
            For Each r In {r1, r2}
                Assert.Equal(t.U(0), r.U(0), 9)
                Assert.Equal(t.Ls, r.Ls, 9)
                Assert.Equal(0.2, r.Rg, 9)
            Next
        End Using
    End Sub
End Class
