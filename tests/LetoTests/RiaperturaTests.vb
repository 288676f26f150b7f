Imports torvemex.base
Imports Xunit
Imports Leto

''' <summary>A project built as the forms build it gives the same results once saved and opened again (File > Salva, Apri).</summary>
Public Class RiaperturaTests
    Public Sub New()
        Progetto.Avvia()
    End Sub

    Private Shared Function Riapri(nome As String) As ClsProgLeto
        modIO.sFile = IO.Path.Combine(Avvio.Cartella, nome)
        Using d As New Dialoghi
            d.Attendi(modIO.SalvaProgLeto())
            d.Attendi(modIO.ApriProgLeto())
        End Using
        Return modLeto.Prog
    End Function

    ''' <summary>FrmAscens, box by box (the category of use after stops and height); then load and manoeuvre typed again once opened.</summary>
    <Fact>
    Public Sub AscensoreRiapertoConLoStessoFabbisogno()
        Dim p = Progetto.Nuovo()
        Dim asc As New ClsTrasporto("A") With {.descr = "Ascensore"}
        asc.TipoImp = 1 : asc.TipoArg = 2 : asc.P = 630 : asc.NrFerm = 4 : asc.H = 12 : asc.IndFreq = 3 : asc.IndQuadro = 1 : asc.TipoIll = 3
        p.edif.trasporti.Add(asc)
        p.edif.trasporti.Add(asc.Clone())
        Progetto.Calcola(p)
        Dim ed = asc.Ed, espc = asc.Espc
        Assert.True(ed > asc.Eapp + asc.Eill, "the trips count: " & ed)
        Dim t = Riapri("ascensore.leto").edif.trasporti
        Assert.Equal(ed, t(0).Ed, 9)
        t(0).P = 630
        t(1).TipoArg = 2
        Assert.Equal(espc, t(0).Espc, 9)
        Assert.Equal(espc, t(1).Espc, 9)
    End Sub

    ''' <summary>FrmCald, method 3, "Modulante" with three modules of 8 kW (2 kW minimum), count by load: opened again it is the same modulating unit.</summary>
    <Fact>
    Public Sub CaldaiaModulanteRiaperta()
        Dim p = Progetto.Nuovo()
        Dim c = CType(p.edif.impRisc(0).generazione.generatori(0), ClsCaldaia)
        c.TipoCalc = 3 : c.TipoGen = 1
        c.Bmod = 1 : c.TipoMod = 2 : c.Nt = 3 : c.PhiMaxMod = 8 : c.PhiMinMod = 2
        Progetto.Calcola(p)
        Dim qin = c.QinTot
        Dim r = CType(Riapri("modulante.leto").edif.impRisc(0).generazione.generatori(0), ClsCaldaia)
        Assert.Equal({1.0, 2, 3, 8, 2}, {r.Bmod, r.TipoMod, r.Nt, r.PhiMaxMod, r.PhiMinMod})
        Assert.Equal(qin, r.QinTot, 6)
    End Sub

    ''' <summary>The same modulating boiler saved and opened through SQLite (the ClsCaldaia overloads on SQLiteConnection).</summary>
    <Fact>
    Public Sub CaldaiaModulanteRiapertaDaSQLite()
        Progetto.Nuovo()
        Using cnn As New SQLite.SQLiteConnection("Data Source=:memory:")
            cnn.Open()
            Dim c As New ClsCaldaia(0) With {.descr = "Caldaia"}
            c.TipoCalc = 3 : c.TipoGen = 1 : c.IndCombust = 1
            c.Bmod = 1 : c.TipoMod = 3 : c.Nt = 2 : c.PhiMaxMod = 12 : c.PhiMinMod = 4
            c.Salva(cnn, 1, 1, 0)
            Dim r As New ClsCaldaia(0)
            r.Apri(cnn, 1, 1, 0)
            Assert.Equal({1.0, 3, 2, 12, 4}, {r.Bmod, r.TipoMod, r.Nt, r.PhiMaxMod, r.PhiMinMod})
        End Using
    End Sub

    ''' <summary>The building's house number (the ER XML's NumeroCivico) as a project opened with one holds it.</summary>
    <Fact>
    Public Sub NumeroCivicoRiaperto()
        Progetto.Nuovo().edif.certEdif.datiCert.nrCivico = "12"
        Assert.Equal("12", Riapri("civico.leto").edif.certEdif.datiCert.nrCivico)
    End Sub

    ''' <summary>FrmDatiApeConv reseeds the conventional APE's data from the building's (Clone): its ER data and persons go too, and are saved.</summary>
    <Fact>
    Public Sub DatiERDelCertificatoConvenzionaleRiaperti()
        Dim p = Progetto.Nuovo()
        p.edif.certEdif.datiCert.Proprietario = "Rossi"
        p.edif.certEdif.datiCert.Direttore.Cognome = "Bianchi"
        p.edif.certConv.datiCert = p.edif.certEdif.datiCert.Clone
        Dim dc = Riapri("convenzionale.leto").edif.certConv.datiCert
        Assert.Equal({"Rossi", "Bianchi"}, {dc.Proprietario, dc.Direttore.Cognome})
    End Sub

    ''' <summary>A heating plant whose emission and regulation are left as made (0: regulation "Manuale").</summary>
    <Fact>
    Public Sub RegolazioneLasciataAZeroRiapertaUguale()
        Dim p = Progetto.Nuovo()
        p.edif.impRisc(0).emiss(0) = New ClsEmissione(0)
        p.edif.impRisc(0).regol(0) = New ClsRegolazione(0)
        Progetto.Calcola(p)
        Dim ep = p.edif.EPtot
        Assert.True(p.edif.impRisc(0).regol(0).QlTot > 0)
        Assert.Equal(ep, Riapri("regolazione.leto").edif.EPtot, 6)
    End Sub

    ''' <summary>FrmPompaC left before its sink is chosen (pozzoCd 0): the project opens again with its chiller.</summary>
    <Fact>
    Public Sub PompaSenzaPozzoRiaperta()
        Dim p = Progetto.Nuovo()
        p.edif.AggNuovoImp(3)
        p.edif.zoneH(0).IDimpRaffr = 1
        p.edif.impRaffr(0).generazione.generatori.Add(New ClsPompaC With {.descr = "Chiller"})
        Dim g = Riapri("pompa.leto").edif.impRaffr(0).generazione.generatori
        Assert.Equal("Chiller", g.Single.descr)
    End Sub

    ''' <summary>A wall against the ground as the workbook import files it (modIO GestisciControterra), named with an apostrophe.</summary>
    <Fact>
    Public Sub MuroControTerraRiapertoColSuoNome()
        Dim p = Progetto.Nuovo()
        Dim t As New ClsTerra(0) With {.descr = "Controterra 1"}
        t.Muri(0).FromPar(Progetto.Muro("Muro dell'interrato", 0.08))
        p.edif.zoneH(0).controterra.Add(t)
        Assert.Equal("Muro dell'interrato", Riapri("controterra.leto").edif.zoneH(0).controterra(0).Muri(0).Descr)
    End Sub

    ''' <summary>FrmClima's Importa > Anno: an hourly user location. The project saves with no error and opens again with its zone.</summary>
    <Fact>
    Public Sub ClimaOrarioRiapertoConLaZona()
        Dim p = Progetto.Nuovo()
        p.ApriClima(True)
        p.Clima.Comune = "Località oraria"
        modIO.sFile = IO.Path.Combine(Avvio.Cartella, "orario.leto")
        Using d As New Dialoghi
            d.Attendi(modIO.SalvaProgLeto())
            Assert.Equal({"Salvataggio completato"}, d.Messaggi)
            d.Attendi(modIO.ApriProgLeto())
        End Using
        Assert.Single(modLeto.Prog.edif.zoneH)
    End Sub

    ''' <summary>ClsUta's save of its heat recovery into an older project file that has no recup table yet: the unit's row is written once the table is made.</summary>
    <Fact>
    Public Sub RecuperatoreSalvatoSenzaTabella()
        Using cnn As New SQLite.SQLiteConnection("Data Source=:memory:")
            cnn.Open()
            Dim rec As New ClsRecuperatore With {.Qn = 500}
            rec.Salva(cnn, 1)
            Assert.Equal(500.0, CDbl(New SQLite.SQLiteCommand("SELECT Qn FROM recup WHERE ID=1", cnn).ExecuteScalar()))
        End Using
    End Sub

    Private Shared Function FileOleDb(nome As String) As OleDb.OleDbConnection
        Dim file = IO.Path.Combine(Avvio.Cartella, nome)
        IO.File.WriteAllText(file, "JetSQLite 1" & vbLf)
        Dim cnn As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & file)
        cnn.Open()
        Return cnn
    End Function

    ''' <summary>ClsControTerra's save through OLE DB into a file with no controterra table yet: the ground opens again with its perimeter.</summary>
    <Fact>
    Public Sub ControTerraSalvatoSenzaTabella()
        Using cnn = FileOleDb("terra1.mdb")
            Dim t As New ClsControTerra With {.P = 40}
            t.Salva(cnn, 1)
            Dim r As New ClsControTerra
            r.Apri(cnn, 1)
            Assert.Equal(40.0, r.P, 9)
        End Using
    End Sub

    ''' <summary>The same ground saved twice through OLE DB: it opens again with the perimeter saved last.</summary>
    <Fact>
    Public Sub ControTerraRisalvatoRiapertoColNuovoPerimetro()
        Using cnn = FileOleDb("terra2.mdb")
            Dim t As New ClsControTerra With {.P = 40}
            t.Salva(cnn, 1)
            t.P = 50
            t.Salva(cnn, 1)
            Dim r As New ClsControTerra
            r.Apri(cnn, 1)
            Assert.Equal(50.0, r.P, 9)
        End Using
    End Sub

    ''' <summary>A wall's orientation rows (parOrient) read through OLE DB: the areas add up and the shading angle is read.</summary>
    <Fact>
    Public Sub PareteOrientamentiApertiDaOleDb()
        Using cnn = FileOleDb("orient.mdb")
            Dim cmd As New OleDb.OleDbCommand("CREATE TABLE parOrient (IDpar INT, area DOUBLE, orient INT, angOstrEst DOUBLE, angAggOrizz DOUBLE, angAggVert DOUBLE)", cnn)
            cmd.ExecuteNonQuery()
            cmd.CommandText = "INSERT INTO parOrient VALUES (7, 10, 1, 30, 0, 0), (7, 5, 3, 0, 0, 0)"
            cmd.ExecuteNonQuery()
            Dim par As New ClsPareteLeto
            par.ApriOrient(cnn, 7)
            Assert.Equal(15.0, par.Area, 9)
            Assert.Equal(30.0, par.Ombre.Ang(0, 1), 9)
        End Using
    End Sub

    ''' <summary>Two lifts serving the one zone (FrmAscens): once opened again each still gives the zone its share by thousandths.</summary>
    <Fact>
    Public Sub SecondoAscensoreRiapertoConLaQuotaDellaZona()
        Dim p = Progetto.Nuovo()
        p.edif.zoneH(0).mill = 500
        For Each d In {"Ascensore 1", "Ascensore 2"}
            Dim asc As New ClsTrasporto("A") With {.descr = d}
            asc.bZona(0) = 1
            p.edif.trasporti.Add(asc)
        Next
        Dim t = Riapri("quote.leto").edif.trasporti
        Assert.Equal(0.5, t(1).pMill(0), 9)
    End Sub

    ''' <summary>A hot-water plant whose storage is marked absent: the project opens again with the tank's loss coefficient as typed.</summary>
    <Fact>
    Public Sub AccumuloAssenteRiapertoConIlSuoCoefficiente()
        Dim p = Progetto.Nuovo()
        p.edif.impAcs(0).accumulo.serbatoi.Add(New ClsSerbatoio(1) With {.descr = "Bollitore", .Kboll = 2})
        p.edif.impAcs(0).accumulo.Bassente = 1
        Dim acc = Riapri("assente.leto").edif.impAcs(0).accumulo
        Assert.Equal(1, acc.Bassente)
        Assert.Equal(2.0, acc.serbatoi(0).Kboll, 9)
    End Sub

    ''' <summary>FrmImpRiscDistrA: two air auxiliaries of the heating plant's generation distribution; both open again.</summary>
    <Fact>
    Public Sub DueAusiliariAriaRiaperti()
        Dim p = Progetto.Nuovo()
        For Each nome In {"Ventilatore 1", "Ventilatore 2"}
            p.edif.impRisc(0).distrGener.auxA.Add(New ClsAuxDistr(1) With {.descr = nome})
        Next
        Dim a = Riapri("ausiliari.leto").edif.impRisc(0).distrGener.auxA
        Assert.Equal({"Ventilatore 1", "Ventilatore 2"}, a.Select(Function(x) x.descr))
    End Sub

    ''' <summary>FrmUte's intermittent heating (CboTdu 14 h, CboThu 2 h): the setback drop worked out again once opened.</summary>
    <Fact>
    Public Sub RipresaDopoAttenuazioneRiaperta()
        Dim p = Progetto.Nuovo()
        p.edif.BcalcCarichi = 1
        p.edif.Tprog = p.Clima.Tprog
        Dim c = p.edif.CarichiZo(0)
        c.IndTdu = 2
        c.Thu = 2
        Progetto.Calcola(p)
        c.CalcCarico()
        Dim dt = c.DeltaTsb
        Assert.True(dt > 0, "DeltaTsb " & dt)
        Dim r = Riapri("ripresa.leto").edif.CarichiZo(0)
        r.CalcCarico()
        Assert.Equal(dt, r.DeltaTsb, 6)
    End Sub
End Class
