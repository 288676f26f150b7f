Imports System.Reflection
Imports System.Windows.Forms
Imports ClosedXML.Excel
Imports torvemex.base
Imports Xunit
Imports Leto

''' <summary>
''' The rules under the building, zone and envelope forms (FrmUte, FrmZone, FrmOpache, FrmStruttTerr,
''' FrmElementi/FrmArchOpa, FrmVent/FrmSubZone, FrmBve, FrmIllum, FrmCarico), on the project of Progetto.Nuovo.
''' </summary>
Public Class ZoneTests
    Public Sub New()
        Progetto.Avvia()
    End Sub

    ''' <summary>Raises a control's protected On&lt;nome&gt; as the user's action would.</summary>
    Private Shared Sub Evento(c As Object, nome As String, e As EventArgs)
        c.GetType.GetMethod("On" & nome, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {e.GetType}, Nothing).Invoke(c, {e})
    End Sub

    Private Shared Sub Digita(t As TextBox, testo As String)
        t.Text = testo
        Evento(t, "KeyUp", New KeyEventArgs(Keys.End))
    End Sub

    ''' <summary>Two heated zones (the second without roof), one unit each (FrmUI) and a partition between them (FrmOpache).</summary>
    Private Shared Function DueUnita() As ClsProgLeto
        Dim p = Progetto.Nuovo()
        With p.edif
            .BcalcCarichi = 1
            .Tprog = p.Clima.Tprog ' as ClsProgLeto.Apri sets it
            .AddZonaH()
            Dim b = .zoneH(1)
            b.DestUso = 1 : b.AreaN = 80 : b.VolN = 240 : b.AreaTot = 80
            b.struttEst = .zoneH(0).struttEst.Clone
            b.struttEst.pareti.RemoveAt(1)
            For i = 1 To 2
                .UnitImm.Add(New ClsCertificato With {.Descr = "UI " & i})
                .zoneH(i - 1).IDcert = i
            Next
            .AggiornaCert()
            Dim div = .ParProg(0).Clone
            div.AreeOrient(0) = 20
            .zoneH(0).divInt(2).pareti.Add(div)
        End With
        Return p
    End Function

    ''' <summary>Every per-zone list of the building has one entry per heated zone, each load on its zone.</summary>
    Private Shared Sub Allineate(e As ClsEdificio)
        Dim n = e.zoneH.Count
        For Each imp In e.impRisc.Concat(e.impRaffr)
            Assert.Equal({n, n, n, n}, {imp.emiss.Count, imp.regol.Count, imp.distrUtenza.circAcqua.Count, imp.distrUtenza.circAria.Count})
        Next
        Assert.All(e.impAcs, Sub(imp) Assert.Equal(n, imp.distrUtenza.circAcqua.Count))
        Assert.All(e.zoneU, Sub(zu) Assert.Equal(n, zu.illum.pZonaH.Count))
        Assert.Equal(n, e.CarichiZo.Count)
        For i = 0 To n - 1
            Assert.Same(e.zoneH(i), e.CarichiZo(i).zona)
            Assert.Equal({n + 1, e.zoneU.Count, e.impRisc.Count}, {e.zoneH(i).divInt.Count, e.zoneH(i).struttInt.Count, e.zoneH(i).maxImpRisc.Count})
        Next
    End Sub

#Region "The jobs"
    ''' <summary>FrmUte: internal gains per UNI/TS 11300-1 as coded.</summary>
    <Fact>
    Public Sub ApportiInterni()
        Dim z = Progetto.Nuovo().edif.zoneH(0)
        ' dwelling of Af = 100 m² (≤ 120): 7.987·Af − 0.0353·Af²
        Assert.Equal(7.987 * 100 - 0.0353 * 100 ^ 2, z.PhiInt, 6)
        ' a unit of 150 m² (> 120) gives 450 W, the zone holds 100/150 of it
        z.AreaTot = 150
        Assert.Equal(450 * 100 / 150, z.PhiInt, 6)
        ' offices: 6 W/m² of net area
        z.DestUso = 4
        Assert.Equal(6 * 100, z.PhiInt, 6)
    End Sub

    ''' <summary>FrmUte: daily hot water per UNI/TS 11300-2 as coded, Qw = ρc·Vw·(θer − θe,mean)·(1 − Cr).</summary>
    <Fact>
    Public Sub FabbisognoDiAcquaCalda()
        Dim p = Progetto.Nuovo()
        Dim z = p.edif.zoneH(0)
        ' dwelling of 100 m² (50-200 m²): Vw = 1.067·Su + 36.67 l/day
        Assert.Equal(1.067 * 100 + 36.67, z.fabbAcs.Vw, 6)
        ' hotel, three stars with laundry: 130 l per bed and day, 20 beds
        z.DestUso = 3
        z.fabbAcs.SubDest = 13
        z.fabbAcs.Nu = 20
        Assert.Equal(2600.0, z.fabbAcs.Vw, 6)
        Assert.Equal(4184 * 2600 * (40 - p.Clima.Tme) / 3600, z.fabbAcs.QwDay, 6)
        ' showers with heat recovery: Cr = ε·0.85·0.4·Nrec/(0.4·(Nrec + Nnorec) + Nbaths)
        z.fabbAcs.NdRec = 2 : z.fabbAcs.NdNrec = 1 : z.fabbAcs.Nv = 1
        Dim cr = 0.3 * 0.85 * 0.4 * 2 / (0.4 * 3 + 1)
        Assert.Equal(cr, z.fabbAcs.Cr, 9)
        Assert.Equal(4184 * 2600 * (40 - p.Clima.Tme) * (1 - cr) / 3600, z.fabbAcs.QwDay, 6)
    End Sub

    ''' <summary>FrmOpache, FrmPonti, FrmStruttTerr: the zone's transmission coefficient.</summary>
    <Fact>
    Public Sub DispersioniDellaZona()
        Dim p = Progetto.Nuovo()
        Dim z = p.edif.zoneH(0), s = z.struttEst
        Dim muro = p.edif.ParProg(0), tetto = p.edif.ParProg(1)
        p.edif.CalcHT(0)
        ' walls 4 × 30 m², a roof of 100 m², six windows 1.2 × 1.5 m, 12 m of bridge with ψ 0.1
        Assert.Equal(120 * muro.U + 100 * tetto.U, s.HtOpa, 6)
        Assert.Equal(6 * 1.2 * 1.5 * s.finestre(0).Ucorr, s.HtFin, 6)
        Assert.Equal(12 * 0.1, s.HtPon, 6)
        Assert.Equal(s.HtOpa + s.HtFin + s.HtPon, z.HT, 6)
        ' simplified ground: a floor on the ground counts 0.45 of its A·U, one over a crawl space 0.8
        z.BsemplTerr = 1
        Dim pav = tetto.Clone, vesp = tetto.Clone
        pav.AreeOrient(0) = 60
        vesp.AreeOrient(0) = 40
        z.struttTerr.pareti.Add(pav)
        z.struttVesp.pareti.Add(vesp)
        p.edif.CalcHT(0)
        Assert.Equal(s.Ht + (0.45 * 60 + 0.8 * 40) * tetto.U, z.HT, 6)
    End Sub

    ''' <summary>FrmArchPon, category Wb in climate zone B: the reference building counts the bridge with ψ 0.07 W/mK, as for zone C.</summary>
    <Fact>
    Public Sub PonteWbDiRiferimentoInZonaB()
        Dim p = Progetto.Nuovo()
        Dim z = p.edif.zoneH(0)
        p.Clima.ZC = "B"
        p.edif.CalcHTrif(0, 2)
        Dim senza = z.HTrif
        z.struttEst.ponti(0).Cat = "Wb"
        p.edif.CalcHTrif(0, 2)
        Assert.Equal(senza + 12 * 0.07, z.HTrif, 6)
    End Sub

    ''' <summary>FrmElementi → FrmArchOpa (known U, after its two refusals), then FrmOpache: the zone's HT grows by A·U.</summary>
    <Fact>
    Public Sub ElementoDellArchivioUsatoNellaZona()
        Dim p = Progetto.Nuovo()
        Dim z = p.edif.zoneH(0)
        p.edif.CalcHT(0)
        Dim ht = z.HT
        Dim nuova As ClsPareteLeto
        Using d As New Dialoghi, f As New FrmArchOpa With {.parete = New ClsPareteLeto}
            f.Show()
            f.rbtDatoMis.Checked = True
            f.btnOK.PerformClick()
            Digita(f.txtDescrOpa, "Parete nota")
            f.btnOK.PerformClick()
            Digita(f.txtU, "0.25")
            f.btnOK.PerformClick()
            Assert.Equal({"Inserire la descrizione", "Inserire la trasmittanza"}, d.Messaggi)
            Assert.Equal(DialogResult.OK, f.DialogResult)
            nuova = f.parete
        End Using
        p.edif.ParProg.Add(nuova)
        Dim par = p.edif.ParProg.Last.Clone
        par.AreeOrient(3) = 25
        z.struttEst.pareti.Add(par)
        p.edif.CalcHT(0)
        Assert.Equal(ht + 25 * 0.25, z.HT, 6)
    End Sub

    ''' <summary>FrmVent/FrmSubZone: the reference flow from the sub-zones (UNI/TS 11300-1, UNI 10339 as coded); HV = ρa·ca·qve.</summary>
    <Fact>
    Public Sub PortataDiRiferimentoDalleSottozone()
        Dim z = Progetto.Nuovo().edif.zoneH(0)
        ' a dwelling: one sub-zone as the zone, 0.5 volumes an hour reduced by 0.6
        z.vent.CalcQveRif()
        z.CalcHV()
        Assert.Equal(0.5 * 300 / 3600 * 0.6, z.vent.QveRif, 9)
        Assert.Equal(1200 * z.vent.QveRif, z.HV, 9)
        ' offices: 60 m² single offices (11 l/s a person, 0.06 persons/m², Fve 0.59), 40 m² meeting rooms (10 l/s, 0.6/m², Fve 0.51)
        z.DestUso = 4
        z.vent.subZone.Clear()
        z.vent.subZone.Add(New ClsSubZona(4) With {.SubDest = 1, .Area = 60})
        z.vent.subZone.Add(New ClsSubZona(4) With {.SubDest = 3, .Area = 40})
        z.vent.CalcQveRif()
        Assert.Equal((11 * 0.06 * 60 * 0.59 + 10 * 0.6 * 40 * 0.51) / 1000, z.vent.QveRif, 9)
        Assert.Equal(100.0, z.vent.AreaSub)
        ' FrmSubZone: more area than is left is refused and brought back to what is free
        Using d As New Dialoghi, f As New FrmSubZone With {.subZ = New ClsSubZona(4), .areaRes = 30}
            f.Show()
            f.txtArea.Text = "50"
            Assert.Equal({"Area superiore all'area disponibile"}, d.Messaggi)
            Assert.Equal(30.0, f.subZ.Area)
        End Using
    End Sub

    ''' <summary>FrmSubZone opened on a stored sub-zone shows its category and keeps it: Servizi (13) of a dwelling, the eleventh of a school.</summary>
    <Theory, InlineData(2, 13), InlineData(17, 11)>
    Public Sub SottozonaRiapertaConLaSuaCategoria(dest As Byte, subDest As Byte)
        Using d As New Dialoghi, f As New FrmSubZone With {.subZ = New ClsSubZona(dest) With {.SubDest = subDest}, .areaRes = 30}
            f.Show()
            Assert.Equal(modLeto.SsubDest(dest, subDest), f.cboSubDest.SelectedItem.ToString)
            Assert.Equal(subDest, f.subZ.SubDest)
        End Using
    End Sub

    ''' <summary>FrmBve: with pre-heated air the typed supply temperature gives Bve = (θint − θsup)/(θint − θe).</summary>
    <Fact>
    Public Sub TemperaturaDiImmissioneScritta()
        Dim p = Progetto.Nuovo()
        Dim v = p.edif.zoneH(0).vent, te = p.Clima.Mesi(1).Te
        Using d As New Dialoghi, f As New FrmBve With {.indZona = 1}
            f.Show()
            Evento(f, "Activated", EventArgs.Empty)
            ' outdoor air: supplied at θe
            Assert.Equal(te, v.ThetaSup(1), 9)
            Assert.Equal(1.0, v.Bve(1), 9)
            f.rbtPreRisc1.Checked = True
            f.grdThetaSup.Rows(0).Cells(0).Value = "14"
            Evento(f.grdThetaSup, "CellEndEdit", New DataGridViewCellEventArgs(0, 0))
            Assert.Equal(1, v.BpreRisc)
            Assert.Equal(14.0, v.ThetaSup(1), 9)
            Assert.Equal((20 - 14) / (20 - te), v.Bve(1), 9)
            Assert.Equal(v.Bve(1).ToString("0.00"), f.grdBve.Rows(0).Cells(0).Value)
            Assert.Empty(d.Messaggi)
        End Using
    End Sub

    ''' <summary>FrmIllum/FrmLocIllum: yearly lighting energy, W = Pn·Fc·Fo·(td·Fd + tn) + 6 kWh/m² of parasitic load (EN 15193).</summary>
    <Fact>
    Public Sub EnergiaPerIlluminazione()
        Dim p = Progetto.Nuovo()
        Dim ill = p.edif.zoneH(0).illum
        p.edif.zoneH(0).DestUso = 4 ' offices: 2250 day and 250 night hours
        Dim l As New ClsLocIllum(4) With {.descr = "Uffici", .SubDest = 1, .area = 40, .Pn = 0.5}
        l.IndD = 0 ' no daylight: Fd = 1
        ill.locali.Add(l)
        ill.CalcQ()
        Assert.Equal(0.5 * (2250 + 250), ill.QillTot, 6)
        Assert.Equal(0.5 * (2250 + 250) + 6 * 40, ill.QelTot, 6)
        Assert.Equal(ill.QelTot * fPnr(0), ill.QpNrenTot, 6)
        ' daylight, manual control: Fds = 1.2425 − 0.0117·latitude, Fdc = 0.2
        l.IndLux = 1
        l.IndD = 1
        ill.CalcQ()
        Assert.Equal(1 - (1.2425 - 0.0117 * p.Clima.Lat) * 0.2, l.FdAnno, 9)
        Assert.InRange(ill.QillTot, 0.5 * 250, 0.5 * (2250 + 250) - 1)
    End Sub

    ''' <summary>FrmLocIllum opened on a room of FrmIllum's list and cancelled: the room keeps its area and power.</summary>
    <Fact>
    Public Sub LocaleAnnullatoNonCambia()
        Dim p = Progetto.Nuovo()
        Dim ill = p.edif.zoneH(0).illum
        p.edif.zoneH(0).DestUso = 4
        ill.locali.Add(New ClsLocIllum(4) With {.descr = "Uffici", .SubDest = 1, .area = 40, .Pn = 0.5})
        Using d As New Dialoghi, f As New FrmLocIllum With {.indZona = 1, .indLoc = 1}
            f.Show()
            f.txtPn.Text = "900"
            f.btnAnnulla.PerformClick()
            Assert.Empty(d.Messaggi)
        End Using
        Assert.Equal({40, 0.5}, {ill.locali(0).area, ill.locali(0).Pn})
    End Sub

    ''' <summary>FrmCarico: design heat load per EN 12831-1 as coded, for each zone and the building, and its Excel export.</summary>
    <Fact>
    Public Sub CaricoDiProgettoEsportato()
        Dim p = DueUnita()
        Dim xls = IO.Path.Combine(Avvio.Cartella, "carichi.xlsx")
        Dim c = p.edif.certEdif, zz = p.edif.CarichiZo
        Using d As New Dialoghi(xls), f As New FrmCarico
            f.Show()
            f.RbtCaricoEdif.Checked = True
            For Each k In zz
                ' ΦHL = ΦT + ΦV + ΦHU − Φgain; towards outside ΦT,ie = Σ(A·U + Aw·Uw + L·ψ)·(θint − θe)
                Assert.Equal(k.PhiT + k.PhiV + k.PhiHU - k.PhiGain, k.PhiHL, 6)
                Assert.Equal((k.zona.struttEst.HtOpa + k.zona.struttEst.HtFin + k.zona.struttEst.HtPon) * (k.zona.TintC - p.Clima.Tprog), k.PhiTie, 6)
            Next
            ' the building sums its zones, leaving out what goes between its units
            Assert.True(zz(0).PhiTiaBE > 0 AndAlso zz(1).PhiTiaBE > 0)
            Assert.Equal(zz.Sum(Function(k) k.PhiT - k.PhiTiaBE), c.PhiT, 6)
            Assert.Equal(zz.Sum(Function(k) k.PhiVz), c.PhiV, 6)
            Assert.Equal(c.PhiT + c.PhiV + c.PhiHU - c.PhiGain, c.PhiHL, 6)
            Evento(f.BtnExp, "Click", EventArgs.Empty) ' the MDI child of a hidden main window
            Assert.Equal({"Esportazione effettuata"}, d.Messaggi)
        End Using
        Using wb As New XLWorkbook(xls)
            Dim ws = wb.Worksheet("Zone termiche")
            For i = 0 To 1
                Assert.Equal({"UI " & (i + 1), p.edif.zoneH(i).Descr, zz(i).PhiHL.ToString("0.0")}, {ws.Cell(i + 2, 1).GetString, ws.Cell(i + 2, 2).GetString, ws.Cell(i + 2, 3).GetString})
            Next
            Assert.Equal({"Intero edificio", c.PhiHL.ToString("0.0")}, {wb.Worksheet("Intero edificio").Cell(2, 1).GetString, wb.Worksheet("Intero edificio").Cell(2, 2).GetString})
            Assert.Equal("UI 2", wb.Worksheet("Unità immobiliari").Cell(3, 1).GetString)
        End Using
        ' the file dialog cancelled: nothing is written
        IO.File.Delete(xls)
        Using d As New Dialoghi, f As New FrmCarico
            f.Show()
            Evento(f.BtnExp, "Click", EventArgs.Empty) ' the MDI child of a hidden main window
            Assert.Empty(d.Messaggi)
        End Using
        Assert.False(IO.File.Exists(xls))
    End Sub

    ''' <summary>FrmZone: zones added, duplicated, moved and deleted; the plants', loads' and unheated zones' lists follow.</summary>
    <Fact>
    Public Sub ZoneAggiunteDuplicateSpostateEliminate()
        Dim p = Progetto.Nuovo()
        With p.edif
            .AddZonaU()
            .AggNuovoImp(3)
            .AddZonaH()
            .zoneH(1).Descr = "Seconda"
            Allineate(p.edif)
            .DuplZonaH(0)
            Assert.Equal(3, .zoneH.Select(Function(z) z.Descr).Distinct.Count)
            Allineate(p.edif)
            .impRisc(0).emiss(0).descr = "della prima"
            .CarichiZo(0).QvComb = 50
            Dim prima = .zoneH(0).Descr
            .SpostaZonaH(0, 1)
            Assert.Equal({"Seconda", prima}, { .zoneH(0).Descr, .zoneH(1).Descr})
            Assert.Equal("della prima", .impRisc(0).emiss(1).descr)
            Assert.Equal(50.0, .CarichiZo(1).QvComb)
            Allineate(p.edif)
            .SpostaZonaH(0, -1) ' out of the list: nothing moves
            Assert.Equal("Seconda", .zoneH(0).Descr)
            .RemoveZonaH(1)
            Assert.Equal("Seconda", .zoneH(0).Descr)
            Allineate(p.edif)
        End With
    End Sub
#End Region

#Region "The branches they rest on"
    ''' <summary>A duplicated zone keeps the sub-zones of its ventilation and its partitions, so its capacity and its load.</summary>
    <Fact>
    Public Sub ZonaDuplicataComeLOriginale()
        Dim p = Progetto.Nuovo()
        With p.edif
            .BcalcCarichi = 1
            .Tprog = p.Clima.Tprog
            Dim a = .zoneH(0)
            a.DestUso = 4
            a.vent.subZone.Clear()
            a.vent.subZone.Add(New ClsSubZona(4) With {.SubDest = 1, .Area = 60})
            a.vent.subZone.Add(New ClsSubZona(4) With {.SubDest = 3, .Area = 40})
            a.vent.CalcQveRif()
            ' towards a zone heated by another plant (divInt(0)) and within the zone (its own number)
            Dim verso = .ParProg(0).Clone, interna = .ParProg(0).Clone
            verso.AreeOrient(0) = 20
            interna.AreeOrient(0) = 15
            a.divInt(0).pareti.Add(verso)
            a.divInt(1).pareti.Add(interna)
            .DuplZonaH(0)
            Dim b = .zoneH(1)
            b.AreaN = a.AreaN ' FrmUte writes the area back: the flow is summed again
            Assert.Equal(2, b.vent.subZone.Count)
            Assert.Equal(a.vent.QveRif, b.vent.QveRif, 9)
            For i = 0 To 1
                .CalcQzona(i)
                .CarichiZo(i).CalcCarico()
            Next
            Assert.Equal(a.C, b.C, 6)
            Assert.Equal(.CarichiZo(0).PhiT, .CarichiZo(1).PhiT, 6)
        End With
    End Sub

    ''' <summary>A zone moved down keeps its lighting, its plants' entries, its load and the partition with its neighbour.</summary>
    <Fact>
    Public Sub ZonaSpostataConISuoiDati()
        Dim p = DueUnita()
        With p.edif
            Dim a = .zoneH(0)
            a.illum.locali.Add(New ClsLocIllum(1) With {.descr = "Cucina", .area = 10, .Pn = 0.1})
            .certEdif.indZone.AddRange({1, 2})
            .CalcCaricoUI(0)
            Dim phi = .CarichiZo.Select(Function(k) k.PhiT).ToArray, phiBE = .CarichiZo.Select(Function(k) k.PhiTiaBE).ToArray
            .SpostaZonaH(0, 1)
            Assert.Equal(a.Descr, .zoneH(1).Descr)
            Assert.Single(.zoneH(1).illum.locali)
            Allineate(p.edif)
            .CalcCaricoUI(0)
            Assert.Equal(phi(1), .CarichiZo(0).PhiT, 6)
            Assert.Equal(phi(0), .CarichiZo(1).PhiT, 6)
            Assert.Equal(phiBE(0), .CarichiZo(1).PhiTiaBE, 6)
        End With
    End Sub

    ''' <summary>The first of three zones moved two places down: the unheated zone's lighting shares and the lift's thousandths follow the zones.</summary>
    <Fact>
    Public Sub ZonaSpostataDiDuePosti()
        Dim p = Progetto.Nuovo()
        With p.edif
            .AddZonaU()
            .AddZonaH()
            .AddZonaH()
            .trasporti.Add(New ClsTrasporto("A"))
            For i = 0 To 2
                .zoneU(0).illum.pZonaH(i) = i + 1
                .trasporti(0).pMill(i) = i + 1
            Next
            .SpostaZonaH(0, 2)
            Assert.Equal({2.0, 3.0, 1.0}, .zoneU(0).illum.pZonaH)
            Assert.Equal({2.0, 3.0, 1.0}, .trasporti(0).pMill)
        End With
    End Sub

    ''' <summary>FrmUte on a duplicated shop whose users come from its area (chkCalcNu): a new area reworks its hot water as it does the original's.</summary>
    <Fact>
    Public Sub AcquaCaldaDellaZonaDuplicata()
        Dim p = Progetto.Nuovo()
        p.edif.zoneH(0).DestUso = 10
        p.edif.zoneH(0).fabbAcs.BcalcNu = 1
        p.edif.DuplZonaH(0)
        For Each z In p.edif.zoneH
            z.AreaN = 150
        Next
        Assert.Equal(p.edif.zoneH(0).fabbAcs.Vw, p.edif.zoneH(1).fabbAcs.Vw, 6)
    End Sub

    ''' <summary>Two unheated rooms beside the zone (FrmZone, FrmOpache): each passes on its share of the outdoor exchange once.</summary>
    <Fact>
    Public Sub ScambioDaDueZoneNonRiscaldate()
        Dim p = Progetto.Nuovo()
        With p.edif
            For i = 0 To 1
                .AddZonaU()
                Dim par = .ParProg(0).Clone, tetto = .ParProg(1).Clone
                par.AreeOrient(0) = 10
                tetto.AreeOrient(0) = 20
                .zoneH(0).struttInt(i).pareti.Add(par)
                .zoneU(i).struttEst.pareti.Add(tetto)
            Next
            Progetto.Calcola(p)
            Dim qex = CDbl(GetType(ClsEdificio).GetMethod("CalcQex", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(p.edif, {0, 1, 31}))
            Dim z = .zoneH(0)
            Assert.NotEqual(0.0, z.phiExU(1))
            Assert.Equal((z.struttEst.PhiExOp(1) + z.struttEst.PhiExW(1) + z.phiExU(1)) * 0.024 * 31, qex, 6)
        End With
    End Sub

    ''' <summary>FrmCarico's detail of a zone with a wall to another building (divInt(0)): the row and ΦT,iaeA go by θint − max(θm,e; 5 °C).</summary>
    <Fact>
    Public Sub CaricoVersoAltriEdifici()
        Dim p = Progetto.Nuovo()
        With p.edif
            .BcalcCarichi = 1
            .Tprog = p.Clima.Tprog
            Dim m = .ParProg(0).Clone
            m.AreeOrient(0) = 20
            .zoneH(0).divInt(0).pareti.Add(m)
            .CalcQzona(0) ' as FrmCarico's Activated does
        End With
        Dim z = p.edif.zoneH(0), c = p.edif.CarichiZo(0)
        Using d As New Dialoghi, f As New FrmCarico
            f.Show()
            f.RbtCaricoZona.Checked = True
            Evento(f.GrdZone, "CellClick", New DataGridViewCellEventArgs(f.GrdZone.Columns("ColDett").Index, 0))
            Dim atteso = z.divInt(0).Ht * (z.TintC - Math.Max(p.Clima.Tme, 5))
            Assert.True(atteso > 0, "atteso " & atteso)
            Assert.Equal(atteso, c.PhiTiaeA, 6)
            Dim riga = f.GrdPhiT.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.HeaderCell.Value) = "H_T,iae")
            Assert.Equal(atteso, CDbl(riga.Cells(7).Value), 6)
        End Using
    End Sub

    ''' <summary>FrmCarico's export with a unit (FrmUI) that has no zone yet: each unit gets its row.</summary>
    <Fact>
    Public Sub CaricoEsportatoConUnitaSenzaZone()
        Dim p = DueUnita()
        p.edif.UnitImm.Add(New ClsCertificato With {.Descr = "UI 3"})
        p.edif.AggiornaCert()
        Dim xls = IO.Path.Combine(Avvio.Cartella, "carichi3.xlsx")
        Using d As New Dialoghi(xls), f As New FrmCarico
            f.Show()
            Evento(f.BtnExp, "Click", EventArgs.Empty)
            Assert.Equal({"Esportazione effettuata"}, d.Messaggi)
        End Using
        Using wb As New XLWorkbook(xls)
            Assert.Equal("UI 3", wb.Worksheet("Unità immobiliari").Cell(4, 1).GetString)
        End Using
    End Sub

    ''' <summary>A unit (FrmUI) copied, then its copy's certificate data edited: the original keeps its own.</summary>
    <Fact>
    Public Sub UnitaCopiataConIPropriDati()
        Dim u = DueUnita().edif.UnitImm(0)
        u.datiCert.note = "prima"
        u.datiCert.DataEmiss = #3/1/2026#
        Dim copia = u.Clone
        copia.datiCert.note = "copia"
        Assert.Equal("prima", u.datiCert.note)
        Assert.Equal(#3/1/2026#, copia.datiCert.DataEmiss)
    End Sub

    ''' <summary>FrmZone: the first of three units moved two places down and back: each zone still points at its own unit.</summary>
    <Fact>
    Public Sub UnitaSpostataDiDuePosti()
        Dim p = DueUnita()
        With p.edif
            .AddZonaH()
            .UnitImm.Add(New ClsCertificato With {.Descr = "UI 3"})
            .zoneH(2).IDcert = 3
            .SpostaUI(0, 2)
            Assert.Equal({"UI 2", "UI 3", "UI 1"}, .UnitImm.Select(Function(u) u.Descr))
            Assert.Equal({"UI 1", "UI 2", "UI 3"}, .zoneH.Select(Function(z) .UnitImm(z.IDcert - 1).Descr))
            .SpostaUI(2, -2) ' and back up
            Assert.Equal({1, 2, 3}, .zoneH.Select(Function(z) z.IDcert))
        End With
    End Sub

    ''' <summary>FrmUte: a zone kept at 22 °C (TxtTintI), then duplicated in FrmZone: the copy is kept at 22 °C too.</summary>
    <Fact>
    Public Sub ZonaDuplicataConLaSuaTemperatura()
        Dim p = Progetto.Nuovo()
        p.edif.zoneH(0).TintI = 22
        p.edif.DuplZonaH(0)
        Assert.Equal(22.0, p.edif.zoneH(1).TintI)
    End Sub

    ''' <summary>FrmGraf: a zone turned by three eighths (Azimut), then duplicated in FrmZone: the copy faces the same way.</summary>
    <Fact>
    Public Sub ZonaDuplicataConIlSuoAzimut()
        Dim p = Progetto.Nuovo()
        p.edif.zoneH(0).Graf.Azimut = 3
        p.edif.DuplZonaH(0)
        Assert.Equal(3, p.edif.zoneH(1).Graf.Azimut)
    End Sub
#End Region
End Class
