Imports System.Reflection
Imports System.Threading
Imports torvemex.base
Imports Xunit
Imports Leto

''' <summary>Leto's start after ImpostaDB (leto.mdb, a new project), then a project made in code as the forms make it.</summary>
Friend Module Progetto
    Private aperto As Boolean

    Friend Sub Avvia()
        Avvio.Avvia()
        If aperto Then Return
        Global.Leto.My.MyApplication.ApriDati()
        aperto = True
    End Sub

    ''' <summary>A brick wall with isol metres of insulation, as picked from ParProg in FrmOpache.</summary>
    Friend Function Muro(descr As String, isol As Double) As ClsPareteLeto
        Dim p As New ClsPareteLeto(modLeto.Prog.Clima) With {.Descr = descr}
        p.materiali.Add(PareteTests.Strato("INT", 0.015, 0.9, 1800, 1000))
        p.materiali.Add(PareteTests.Strato("MUR", 0.3, 0.5, 1200, 840))
        If isol > 0 Then p.materiali.Add(PareteTests.Strato("ISO", isol, 0.035, 30, 1450))
        p.materiali.Add(PareteTests.Strato("INT", 0.015, 0.7, 1400, 1000))
        p.Orient = 1
        p.Calcola()
        Return p
    End Function

    ''' <summary>Calcola repeated until EPtot settles, as InputTab and ApriProgLeto do (a pass starts from the results of the one before).</summary>
    Friend Sub Calcola(p As ClsProgLeto)
        Dim ep As Double
        Do
            ep = p.edif.EPtot
            p.edif.Calcola()
        Loop While Math.Abs(p.edif.EPtot - ep) > 0.0001
    End Sub

    ''' <summary>
    ''' New project (FrmMainLeto mnuNuovo), climate (FrmClima), one heated zone (FrmZone, FrmUte) with walls,
    ''' a window and a bridge, a heating plant with a boiler (FrmImpianto, FrmAssocZone, FrmImpRiscGen, FrmCald)
    ''' and a hot-water plant with its own boiler (FrmImpAcsGen).
    ''' </summary>
    Friend Function Nuovo(Optional isol As Double = 0.08, Optional tipoGen As Byte = 1, Optional acsDaCaldaia As Boolean = False) As ClsProgLeto
        modLeto.Prog = New ClsProgLeto
        modLeto.Prog.Clima.Sigla = "TO"
        modLeto.Prog.Clima.ID = 2
        For i = 0 To 10
            fPnr(i) = FpStd(i)(0)
            fPr(i) = FpStd(i)(1)
        Next
        With modLeto.Prog.edif
            .AddZonaH()
            Dim z = .zoneH(0)
            z.DestUso = 1
            z.AreaN = 100
            z.VolN = 300
            z.AreaTot = 100

            Dim par = Muro("Muro", isol)
            .ParProg.Add(par)
            Dim est = par.Clone()
            est.AreeOrient(1) = 30 : est.AreeOrient(3) = 30 : est.AreeOrient(5) = 30 : est.AreeOrient(7) = 30
            z.struttEst.pareti.Add(est)
            Dim tetto = Muro("Copertura", isol)
            tetto.Orient = 0
            .ParProg.Add(tetto)
            tetto = tetto.Clone()
            tetto.AreeOrient(0) = 100
            z.struttEst.pareti.Add(tetto)

            Dim f As New ClsFinestra(modLeto.Prog.Clima) With {.Descr = "Finestra", .Lw = 1.2, .Hw = 1.5, .Ff = 0.2}
            f.Trasp.U = 1.1
            f.Telaio.U = 1.8
            f.Trasp.Ggln = 0.6
            Assert.True(f.U > 0) ' read as the project list shows it (FrmElementi): a clone takes the U last worked out
            .FinProg.Add(f)
            Dim fz = f.Clone()
            fz.Nr(1) = 4
            fz.Nr(5) = 2
            z.struttEst.finestre.Add(fz)

            Dim g As New ClsGiunto With {.Descr = "Pilastro", .Psi = 0.1}
            .PonProg.Add(g)
            Dim gz = g.Clone()
            gz.Lungh(1) = 12 : gz.Perc(1) = 1
            z.struttEst.ponti.Add(gz)

            .AggNuovoImp(0)
            z.maxImpRisc(0) = 1
            Dim imp = .impRisc(0)
            imp.emiss(0).IDcat = 1
            imp.emiss(0).Btipo = 2
            imp.regol(0).IDreg = 4
            imp.regol(0).CarReg = 1
            Dim cald As New ClsCaldaia(0) With {.descr = "Caldaia"}
            imp.generazione.generatori.Add(cald)
            cald.TipoCalc = 1
            cald.TipoGen = tipoGen
            cald.IndCombust = 1
            cald.PhiPn = 24

            .AggNuovoImp(1)
            z.IDimpAcs = 1
            If acsDaCaldaia Then
                ' FrmImpAcsGen: the heating boiler picked from the list serves hot water too
                .impAcs(0).generazione.generatori.Add(New ClsGeneratore(1) With {.IndImpH = 1, .IndGenH = 1})
                cald.Bservizio = 2
            Else
                Dim ca As New ClsCaldaia(1) With {.descr = "Caldaia acs"}
                .impAcs(0).generazione.generatori.Add(ca)
                ca.TipoCalc = 1
                ca.TipoGen = tipoGen
                ca.IndCombust = 1
                ca.PhiPn = 24
            End If
        End With
        Return modLeto.Prog
    End Function
End Module

''' <summary>
''' The main window on the test thread, a pump for the awaited jobs and an answer to each dialog the code opens:
''' message boxes are read and closed, a file dialog gets File (or is cancelled).
''' </summary>
Friend NotInheritable Class Dialoghi
    Implements IDisposable
    Friend ReadOnly Messaggi As New List(Of String)
    Friend File As String
    Private ReadOnly timer As New Windows.Forms.Timer With {.Interval = 50}
    Private ReadOnly contesto As SynchronizationContext = SynchronizationContext.Current
    Private ReadOnly principale As Windows.Forms.Form

    Friend Sub New(Optional file As String = Nothing)
        Me.File = file
        SynchronizationContext.SetSynchronizationContext(New Windows.Forms.WindowsFormsSynchronizationContext)
        principale = Global.Leto.My.MyProject.Forms.FrmMainLeto
        Dim h = principale.Handle
        AddHandler timer.Tick, AddressOf Rispondi
        timer.Start()
        AddHandler Windows.Forms.Application.Idle, AddressOf Sblocca
    End Sub

    ' A dialog that makes itself a child of the main window in Activated (FrmAssocZone in a plant's mode) leaves
    ' Application.OpenForms under Mono, so Rispondi misses it: it is ended when the loop is idle, with Hide as its
    ' own buttons end it.
    Private Sub Sblocca(sender As Object, e As EventArgs)
        If principale.IsDisposed Then Exit Sub
        For Each f In principale.MdiChildren.Where(Function(x) x.Modal AndAlso x.Visible)
            f.Hide()
        Next
    End Sub

    Private Shared Function Controlli(c As Windows.Forms.Control) As IEnumerable(Of Windows.Forms.Control)
        Return c.Controls.Cast(Of Windows.Forms.Control).SelectMany(Function(x) {x}.Concat(Controlli(x)))
    End Function

    Private Sub Rispondi(sender As Object, e As EventArgs)
        For Each f In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).Where(Function(x) x.Modal).ToList
            Dim testo = f.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
            Dim nome = Controlli(f).OfType(Of Windows.Forms.ComboBox).FirstOrDefault(Function(c) c.GetType Is GetType(Windows.Forms.ComboBox) AndAlso c.DropDownStyle = Windows.Forms.ComboBoxStyle.DropDown)
            If testo IsNot Nothing Then Messaggi.Add(CStr(testo.GetValue(f)))
            If testo Is Nothing AndAlso nome IsNot Nothing AndAlso File IsNot Nothing Then
                nome.Text = File
                Controlli(f).OfType(Of Windows.Forms.Button).First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
            Else
                f.Close()
            End If
        Next
    End Sub

    ''' <summary>Pumps the test thread (the awaited code comes back to it) until t ends.</summary>
    Friend Sub Attendi(t As Task)
        Dim fine = Now.AddMinutes(2)
        Do Until t.IsCompleted
            Windows.Forms.Application.DoEvents()
            Thread.Sleep(5)
            If Now > fine Then Throw New TimeoutException
        Loop
        t.GetAwaiter.GetResult()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
        RemoveHandler Windows.Forms.Application.Idle, AddressOf Sblocca
        SynchronizationContext.SetSynchronizationContext(contesto)
    End Sub
End Class

Public Class ProgettoTests
    Public Sub New()
        Progetto.Avvia()
    End Sub

    <Fact>
    Public Sub ProgettoCalcolaFabbisogniEIndici()
        Dim p = Progetto.Nuovo()
        Progetto.Calcola(p)
        Dim z = p.edif.zoneH(0)
        Dim risc = p.edif.impRisc(0), acs = p.edif.impAcs(0)
        Assert.InRange(z.QHndFabbTot, 1000, 10000)
        Assert.InRange(z.QhwTot, 500, 5000)
        ' cooling from the same daily irradiance as heating (not the monthly sums)
        Assert.InRange(z.QCndFabbTot, 0.001, z.QHndFabbTot)
        ' the plants take more than they give, and the indices are per m² of the zone
        Assert.True(risc.generazione.QinTot > risc.QoutTot AndAlso risc.QoutTot >= z.QHndFabbTot)
        Assert.True(acs.generazione.QinTot > acs.QoutTot AndAlso acs.QoutTot >= z.QhwTot)
        Assert.Equal(z.QHndFabbTot / z.AreaN, p.edif.EPHnd, 6)
        Assert.Equal(p.edif.EPren + p.edif.EPnren, p.edif.EPtot, 6)
        Assert.Equal(p.edif.QPtot / z.AreaN, p.edif.EPtot, 6)
        Assert.True(p.edif.EPnren * z.AreaN > risc.QpNrenTot + acs.QpNrenTot - 0.001)
    End Sub

    <Fact>
    Public Sub PiuIsolamentoAbbassaIlFabbisogno()
        Dim poco = Progetto.Nuovo(isol:=0.04)
        Progetto.Calcola(poco)
        Dim ht = poco.edif.zoneH(0).HT, qh = poco.edif.zoneH(0).QHndFabbTot, qw = poco.edif.zoneH(0).QhwTot, ep = poco.edif.EPtot
        Dim molto = Progetto.Nuovo(isol:=0.12)
        Progetto.Calcola(molto)
        Assert.True(molto.edif.zoneH(0).HT < ht)
        Assert.True(molto.edif.zoneH(0).QHndFabbTot < qh)
        Assert.True(molto.edif.EPtot < ep)
        Assert.Equal(qw, molto.edif.zoneH(0).QhwTot, 6)
    End Sub

    <Fact>
    Public Sub CaldaiaMiglioreAbbassaEP()
        Dim std = Progetto.Nuovo(tipoGen:=1)
        Progetto.Calcola(std)
        Dim qh = std.edif.zoneH(0).QHndFabbTot, eta = std.edif.impRisc(0).generazione.generatori(0).Eta, ep = std.edif.EPnren
        Dim cond = Progetto.Nuovo(tipoGen:=3)
        Progetto.Calcola(cond)
        Assert.Equal(qh, cond.edif.zoneH(0).QHndFabbTot, 6)
        Assert.True(cond.edif.impRisc(0).generazione.generatori(0).Eta > eta)
        Assert.True(cond.edif.EPnren < ep)
    End Sub

    <Fact>
    Public Sub ZonaSenzaImpiantiContaGliImpiantiConvenzionali()
        Dim p = Progetto.Nuovo()
        Dim z = p.edif.zoneH(0)
        ' FrmUte: heating and hot water marked absent
        z.BriscAssente = 1
        z.BacsAssente = 1
        Progetto.Calcola(p)
        Assert.Equal(0.0, p.edif.impRisc(0).QoutTot)
        Assert.Equal(0.0, p.edif.impAcs(0).QoutTot)
        Assert.Equal(z.QHndFabbTot / 0.81 / 0.95 * 1.05, p.edif.impRiscTot.QpNrenTot, 6)
        Assert.Equal(z.QhwTot / 0.7 / 0.85 * 1.05, p.edif.impAcsTot.QpNrenTot, 6)
        Assert.True(p.edif.EPnren * z.AreaN >= p.edif.impRiscTot.QpNrenTot + p.edif.impAcsTot.QpNrenTot - 0.001)
    End Sub

    ''' <summary>FrmUte, heating absent and the ventilation heated apart (plant need below the fabric need): classification gives the one zone all of the conventional plant's primary energy, non-renewable as renewable.</summary>
    <Fact>
    Public Sub ClasseConRiscaldamentoAssente()
        Dim p = Progetto.Nuovo()
        p.edif.zoneH(0).BriscAssente = 1
        p.edif.zoneH(0).vent.Brisc = 1
        Progetto.Calcola(p)
        Dim t = p.edif.impRiscTot, c = p.edif.certEdif
        Assert.Equal(t.QpNrenTotClass, c.QPHnrenClass, 6)
        Assert.Equal(t.QpRenTotClass, c.QPHrenClass, 6)
        Assert.True(c.QPHnrenClass > 0)
    End Sub

    <Fact>
    Public Sub SalvatoERiapertoConGliStessiValori()
        Dim p = Progetto.Nuovo()
        ' FrmFp: the project's own factor for the boiler's fuel
        fPnr(1) = 1.2
        modIO.VerGen(1)
        Progetto.Calcola(p)
        Dim prima = Valori(p)
        modIO.sFile = IO.Path.Combine(Avvio.Cartella, "prova.leto")
        Using d As New Dialoghi
            d.Attendi(modIO.SalvaProgLeto())
            Assert.Equal({"Salvataggio completato"}, d.Messaggi)
            Assert.StartsWith("JetSQLite", IO.File.ReadAllText(modIO.sFile))
            modLeto.Prog = New ClsProgLeto
            fPnr(1) = FpStd(1)(0)
            d.Attendi(modIO.ApriProgLeto())
            Assert.Single(d.Messaggi)
        End Using
        Assert.NotSame(p, modLeto.Prog)
        Assert.Equal(prima, Valori(modLeto.Prog))
        Assert.Equal(1.2, fPnr(1))
    End Sub

    <Fact>
    Public Sub AcquaCaldaDallaCaldaiaDiRiscaldamento()
        Dim separata = Progetto.Nuovo()
        Progetto.Calcola(separata)
        Dim ep = separata.edif.EPnren
        Dim p = Progetto.Nuovo(acsDaCaldaia:=True)
        Progetto.Calcola(p)
        ' the boiler's hot-water share is what the hot-water plant takes, as from a like boiler of its own
        Dim cald = p.edif.impRisc(0).generazione.generatori(0), acs = p.edif.impAcs(0)
        Assert.Equal(p.edif.zoneH(0).QhwTot, cald.QWoutTot, 6)
        Assert.Equal(cald.QWinTot, acs.generazione.QinTot, 6)
        Assert.Equal(cald.QWpNrenTot, acs.QpNrenTot, 6)
        Assert.Equal(ep, p.edif.EPnren, 6)
        Dim prima = Valori(p)
        modIO.sFile = IO.Path.Combine(Avvio.Cartella, "combinata.leto")
        Using d As New Dialoghi
            d.Attendi(modIO.SalvaProgLeto())
            d.Attendi(modIO.ApriProgLeto())
            Assert.Single(d.Messaggi)
        End Using
        Assert.Equal(prima, Valori(modLeto.Prog))
    End Sub

    <Fact>
    Public Sub SenzaFileIlSalvataggioChiedeIlNome()
        Dim p = Progetto.Nuovo()
        Dim nome = IO.Path.Combine(Avvio.Cartella, "scelto.leto")
        modIO.sFile = ""
        Using d As New Dialoghi
            d.Attendi(modIO.SalvaProgLeto())
            Assert.Equal("", modIO.sFile)
            d.File = nome
            d.Attendi(modIO.SalvaProgLeto())
            Assert.Equal({"Salvataggio completato"}, d.Messaggi)
        End Using
        Assert.Equal(nome, modIO.sFile)
        Assert.True(IO.File.Exists(nome))
        Assert.StartsWith("LETO 6 - " & nome, Global.Leto.My.MyProject.Forms.FrmMainLeto.Text)
    End Sub

    <Fact>
    Public Sub SeLaCopiaFallisceIlProgettoSiRecuperaAccanto()
        Progetto.Nuovo()
        ' a folder where the file should go: the copy over it fails
        modIO.sFile = IO.Path.Combine(Avvio.Cartella, "occupato.leto")
        IO.Directory.CreateDirectory(modIO.sFile)
        Using d As New Dialoghi
            d.Attendi(modIO.SalvaProgLeto())
            Assert.Equal(3, d.Messaggi.Count)
            Assert.StartsWith("Problema di salvataggio: progetto recuperato nel file: " & IO.Path.Combine(Avvio.Cartella, "occupato_"), d.Messaggi(1))
        End Using
        Assert.EndsWith(".leto", modIO.sFile)
        Assert.True(IO.File.Exists(modIO.sFile))
    End Sub

    <Fact>
    Public Sub FileMancanteLasciaUnProgettoVuoto()
        Progetto.Nuovo()
        modIO.sFile = IO.Path.Combine(Avvio.Cartella, "non-esiste.leto")
        Using d As New Dialoghi
            d.Attendi(modIO.ApriProgLeto())
            Assert.Contains("non-esiste.leto", d.Messaggi.Single)
        End Using
        Assert.Empty(modLeto.Prog.edif.zoneH)
    End Sub

    Private Shared Function Valori(p As ClsProgLeto) As String
        Dim z = p.edif.zoneH(0)
        Dim c = CType(p.edif.impRisc(0).generazione.generatori(0), ClsCaldaia)
        Return String.Join(" ", {p.Clima.Comune, z.Descr, z.AreaN, z.VolN, z.struttEst.pareti.Count, z.struttEst.pareti(0).U.ToString("0.0000"),
            z.struttEst.finestre(0).NrTot, z.struttEst.ponti(0).LunghTot * z.struttEst.ponti(0).Psi, c.TipoGen, c.PhiPn, c.IndCombust, z.IDimpAcs,
            z.HT.ToString("0.000"), z.QHndFabbTot.ToString("0.0"), z.QhwTot.ToString("0.0"), p.edif.EPtot.ToString("0.00"), p.edif.EPnren.ToString("0.00")})
    End Function
End Class
