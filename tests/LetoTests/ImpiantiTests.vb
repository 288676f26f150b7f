Imports torvemex.base
Imports Xunit
Imports Leto

''' <summary>
''' The rules the plant forms rest on, through the model classes. Each job is added to the project of
''' Progetto.Nuovo (a zone, a heating plant with a boiler, a hot-water plant with its own) as its form adds it.
''' </summary>
Public Class ImpiantiTests
    Public Sub New()
        Progetto.Avvia()
    End Sub

    ''' <summary>The project with job applied, calculated; also the project without it (EPnren, heating and hot-water QpNren).</summary>
    Private Shared Function ConEsenza(job As Action(Of ClsProgLeto), ByRef base As Double()) As ClsProgLeto
        Dim b = Progetto.Nuovo()
        Progetto.Calcola(b)
        base = {b.edif.EPnren, b.edif.impRisc(0).QpNrenTot, b.edif.impAcs(0).QpNrenTot}
        Dim p = Progetto.Nuovo()
        job(p)
        Progetto.Calcola(p)
        Assert.False(Double.IsNaN(p.edif.EPtot), "EPtot NaN")
        Return p
    End Function

    Private Shared Function Somma(f As Func(Of Integer, Double)) As Double
        Return Enumerable.Range(1, 12).Sum(f)
    End Function

    ''' <summary>FrmPompaH: an air/water pump ahead of the boiler; a small one leaves the rest to the boiler (bivalence).</summary>
    <Theory>
    <InlineData(4.0)>
    <InlineData(0.5)>
    Public Sub PompaDiCaloreAbbassaEPnrenEAggiungeElettricita(phi As Double)
        Dim pdc As New ClsPompaH(0) With {.descr = "PdC"}
        Dim base As Double() = Nothing
        Dim p = ConEsenza(Sub(x)
                              pdc.TipoGen = 1
                              pdc.Bmod = 1
                              pdc.IndElemIn = 1 ' air: -7, 2, 7, 12 °C
                              pdc.IndElemOut = 2 ' water: 45, 55 °C
                              For f = 1 To pdc.DimFrif
                                  For c = 1 To pdc.DimCrif
                                      pdc.PhiRif(f, c) = phi
                                      pdc.COPrif(f, c) = 3
                                  Next
                              Next
                              pdc.PhiPn = phi
                              For m = 1 To 12 : pdc.ThetaOut(m) = 45 : Next ' flow temperature as typed; the source's from the climate
                              x.edif.impRisc(0).generazione.generatori.Insert(0, pdc)
                          End Sub, base)
        Dim cald = p.edif.impRisc(0).generazione.generatori(1)
        Assert.Equal(4, pdc.DimFrif)
        Assert.True(pdc.QinTot > 0 AndAlso pdc.COPm > 1 AndAlso pdc.COPm < 6, "COPm " & pdc.COPm)
        Assert.Equal(Somma(Function(m) pdc.Qin(m) * fPnr(0) + (pdc.Qaux(m) + pdc.Qelettr(m)) * fPnr(0)), pdc.QpNrenTot, 6)
        ' what the pump leaves the boiler takes
        Assert.Equal(pdc.QresTot, cald.QoutTot, 6)
        If phi > 1 Then
            Assert.True(cald.QoutTot < 0.01 * pdc.QoutTot, "caldaia " & cald.QoutTot)
        Else
            Assert.True(cald.QoutTot > 0 AndAlso cald.QoutTot < pdc.QoutTot)
        End If
        Assert.True(p.edif.EPnren < base(0), p.edif.EPnren & " vs " & base(0))
    End Sub

    ''' <summary>FrmPompaH, type 3 (COP from the table), too small for the load: auxiliaries typed as a percentage take that share of the heat the pump gives.</summary>
    <Fact>
    Public Sub PompaDiTipo3AusiliariInPercentuale()
        Dim pdc As New ClsPompaH(0) With {.descr = "PdC"}
        Dim base As Double() = Nothing
        ConEsenza(Sub(x)
                      pdc.TipoGen = 3
                      pdc.Bmod = 1
                      pdc.IndElemIn = 1
                      pdc.IndElemOut = 2
                      For f = 1 To pdc.DimFrif
                          For c = 1 To pdc.DimCrif
                              pdc.PhiRif(f, c) = 0.5
                              pdc.COPrif(f, c) = 3
                          Next
                      Next
                      pdc.PhiPn = 0.5
                      pdc.Waux = 2
                      For m = 1 To 12 : pdc.ThetaOut(m) = 45 : Next
                      x.edif.impRisc(0).generazione.generatori.Insert(0, pdc)
                  End Sub, base)
        Dim resa = pdc.QoutTot - pdc.QelettrTot - pdc.QresTot
        Assert.True(resa > 0, "resa " & resa)
        Assert.Equal(0.02 * resa, pdc.QauxTot, 6)
    End Sub

    ''' <summary>FrmImpianto "Duplica": a tank in a room whose temperature is worked out (ubication 4, Btr 0.5) has the same surroundings in the copy.</summary>
    <Fact>
    Public Sub SerbatoioDellImpiantoDuplicato()
        Dim p = Progetto.Nuovo()
        Dim s As New ClsSerbatoio(0) With {.descr = "Serbatoio", .Kboll = 2, .bUbic = 4, .bTr = 0.5}
        p.edif.impRisc(0).accumulo.serbatoi.Add(s)
        Dim copia = p.edif.impRisc(0).Clone().accumulo.serbatoi(0)
        Assert.Equal(s.thetaA(1), copia.thetaA(1), 6)
    End Sub

    ''' <summary>FrmCogen: a gas engine ahead of the boiler; its heat is charged only the thermal share of the fuel, the boiler takes the rest.</summary>
    <Fact>
    Public Sub CogeneratoreProduceElettricitaEAbbassaEPnren()
        Dim cg As New ClsCogeneratore(0) With {.descr = "CHP"}
        Dim base As Double() = Nothing
        Dim p = ConEsenza(Sub(x)
                              x.edif.impRisc(0).generazione.generatori.Insert(0, cg)
                              cg.TipoGen = 1
                              cg.IndCombust = 1
                              cg.NrUnit = 1
                              cg.EtaTer = 0.55
                              cg.EtaEl = 0.3
                              cg.PhiElNom = 1
                          End Sub, base)
        Dim cald = p.edif.impRisc(0).generazione.generatori(1)
        Assert.Equal(1 / 0.3 * 0.55, cg.PhiPn, 6)
        Assert.True(cg.QelTot > 0 AndAlso cg.QterTot > 0, "Qel " & cg.QelTot)
        Assert.Equal((0.55 / 0.9) / (0.3 / 0.413 + 0.55 / 0.9), cg.AlphaQ, 3)
        Assert.Equal(Somma(Function(m) cg.QcgIn(m) * cg.AlphaQ), cg.QinTot, 6)
        Assert.Equal(cg.QresTot, cald.QoutTot, 6)
        Assert.True(p.edif.EPnren < base(0), p.edif.EPnren & " vs " & base(0))
        ' unfilled (no efficiencies) it takes no share instead of making the results NaN
        Dim vuoto = Progetto.Nuovo()
        vuoto.edif.impRisc(0).generazione.generatori.Insert(0, New ClsCogeneratore(0))
        Progetto.Calcola(vuoto)
        Assert.Equal(base(0), vuoto.edif.EPnren, 6)
    End Sub

    ''' <summary>FrmTeleRisc: district heating takes its network's own primary-energy factors.</summary>
    <Fact>
    Public Sub TeleriscaldamentoUsaISuoiFattori()
        Dim ep As New List(Of Double)
        For Each fp In {0.5, 1.5}
            Dim tr As New ClsTelerisc(0) With {.descr = "Rete"}
            Dim base As Double() = Nothing
            Dim p = ConEsenza(Sub(x)
                                  x.edif.impRisc(0).generazione.generatori(0) = tr
                                  tr.PhiPn = 20
                                  tr.PhiPnTot = 1000
                                  tr.FpNren = fp
                                  tr.FpRen = 0.1
                              End Sub, base)
            Assert.Equal(0.0, tr.QresTot, 6)
            Assert.True(tr.QinTot >= tr.QoutTot)
            Assert.Equal(tr.QinTot * fp, tr.QpNrenTot, 6)
            Assert.Equal(tr.QinTot * 0.1, tr.QpRenTot, 6)
            ep.Add(p.edif.EPnren)
            If fp < 1 Then Assert.True(p.edif.EPnren < base(0))
        Next
        Assert.True(ep(1) > ep(0))
    End Sub

    ''' <summary>FrmSolTerm: collectors ahead of the hot-water boiler cover part of the need (Fsol); with no area they cover none.</summary>
    <Fact>
    Public Sub SolareTermicoCopreParteDellAcquaCalda()
        Dim st As New ClsSolTerm(1) With {.descr = "Solare"}
        Dim base As Double() = Nothing
        Dim p = ConEsenza(Sub(x)
                              x.edif.impAcs(0).generazione.generatori.Insert(0, st)
                              st.TipoColl = 1
                              st.Eta0 = 0.78 : st.A1 = 3.5 : st.A2 = 0.015 : st.IAM = 0.94
                              st.EtaLoop = 0.9
                              st.pannello.Beta = 45 : st.pannello.Gamma = 0
                              st.Area = 4
                          End Sub, base)
        Dim cald = p.edif.impAcs(0).generazione.generatori(1)
        Assert.InRange(st.FsolTot, 0.1, 0.99)
        Assert.Equal((st.QoutTot - st.QresTot) / st.QoutTot, st.FsolTot, 6)
        Assert.Equal(st.QresTot, cald.QoutTot, 6)
        Assert.Equal(0.0, st.QpNrenTot, 6)
        Assert.True(p.edif.impAcs(0).QpNrenTot < base(2) AndAlso p.edif.EPnren < base(0))
        ' unfilled (no area): the boiler takes all the need
        Dim vuoto = Progetto.Nuovo()
        vuoto.edif.impRisc(0).generazione.generatori.Insert(0, New ClsSolTerm(0))
        Progetto.Calcola(vuoto)
        Assert.Equal(base(0), vuoto.edif.EPnren, 6)
    End Sub

    ''' <summary>FrmEmissDir and frmScaldaAcqua: no network; the fuel's factors over the efficiency of the kind and version picked.</summary>
    <Fact>
    Public Sub EmissioneDirettaEScaldaacqua()
        Dim ed As New ClsEmissDir With {.descr = "Stufa"}
        Dim sa As New ClsScaldaAcqua With {.descr = "Scaldaacqua"}
        Dim base As Double() = Nothing
        Dim p = ConEsenza(Sub(x)
                              x.edif.impRisc(0).generazione.generatori(0) = ed
                              ed.IndCombust = 1
                              x.edif.impAcs(0).generazione.generatori(0) = sa
                              sa.TipoGen = 1
                              sa.Versione = 3
                              sa.IndCombust = 1
                          End Sub, base)
        Assert.Equal(1.0, ed.Eta)
        Assert.Equal(ed.QoutTot, ed.QinTot, 6)
        Assert.Equal(ed.QinTot * fPnr(1), ed.QpNrenTot, 6)
        Assert.True(p.edif.impRisc(0).QpNrenTot < base(1))
        Assert.Equal(0.8, sa.Eta, 6)
        Assert.Equal(sa.QoutTot / 0.8, sa.QinTot, 6)
        Dim acs = p.edif.impAcs(0).QpNrenTot
        sa.Versione = 1 ' 0.45
        Progetto.Calcola(p)
        Assert.Equal(0.45, sa.Eta, 6)
        Assert.True(p.edif.impAcs(0).QpNrenTot > acs)
    End Sub

    ''' <summary>FrmImpRaffrGen, FrmPompaC, FrmSerbRaffr: a cooling plant with a chiller and a tank gives a cooling EP, lower for a better EER.</summary>
    <Fact>
    Public Sub RaffrescamentoConPompaESerbatoio()
        Dim ep As New List(Of Double)
        For Each eer In {2.5, 4.0}
            Dim pc As New ClsPompaC With {.descr = "Chiller"}
            Dim base As Double() = Nothing
            Dim p = ConEsenza(Sub(x)
                                  x.edif.AggNuovoImp(3)
                                  x.edif.zoneH(0).IDimpRaffr = 1
                                  x.edif.impRaffr(0).generazione.generatori.Add(pc)
                                  x.edif.impRaffr(0).emiss(0).IDcat = 1
                                  x.edif.impRaffr(0).regol(0).IDreg = 2
                                  x.edif.impRaffr(0).regol(0).CarReg = 2
                                  x.edif.impRaffr(0).accumulo.serbatoi.Add(New ClsSerbatoio(3) With {.descr = "Serbatoio"})
                                  pc.TipoGen = 1
                                  pc.IndElemIn = 1
                                  pc.IndElemOut = 2
                                  For i = 1 To 4 : pc.EERrif(i) = eer : Next
                                  pc.PhiPn = 5
                              End Sub, base)
            Dim raffr = p.edif.impRaffr(0)
            Assert.True(p.edif.zoneH(0).QCndFabbTot > 0)
            Assert.True(pc.QoutTot > 0 AndAlso pc.QinTot > 0, "Qout " & pc.QoutTot & " Qin " & pc.QinTot & " regolazione " & raffr.regol(0).Eta)
            Assert.Equal(Somma(Function(m) If(pc.COP(m) = 0, 0, pc.Qout(m) / pc.COP(m))), pc.QinTot, 6)
            Assert.True(p.edif.impRaffrTot.QpNrenTot > 0 AndAlso p.edif.EPnren > base(0), "raffr " & p.edif.impRaffrTot.QpNrenTot)
            ep.Add(p.edif.EPnren)
        Next
        Assert.True(ep(1) < ep(0))
    End Sub

    ''' <summary>FrmVentilatore, FrmTrasporto, FrmScalaMob: fans, a lift and an escalator add electricity to EP.</summary>
    <Fact>
    Public Sub VentilatoriETrasportiAggiungonoElettricita()
        Dim v As New ClsVentilatore With {.descr = "Ventilatore"}
        Dim base As Double() = Nothing
        Dim p = ConEsenza(Sub(x)
                              For m = 1 To 12 : v.Wel(m) = 50 : Next
                              x.edif.ventilatori.Add(v)
                          End Sub, base)
        Assert.Equal(Somma(Function(m) 50 * 0.024 * ZenvozoUtil.GiorniMese(m)), v.QelTot, 6)
        Assert.Equal(v.QelTot * fPnr(0), v.QpNrenTot, 6)
        Assert.Equal(base(0) + v.QpNrenTot / p.edif.zoneH(0).AreaN, p.edif.EPnren, 3)
        Dim ep = p.edif.EPnren
        Dim asc As New ClsTrasporto("A") With {.descr = "Ascensore"}
        asc.NrImp = 1 : asc.TipoImp = 1 : asc.IndFreq = 1 : asc.IndQuadro = 1 : asc.P = 630 : asc.H = 12 : asc.NrFerm = 5
        Dim sc As New ClsTrasporto("S") With {.descr = "Scala mobile"}
        sc.H = 4 : sc.L = 10 : sc.Tattesa = 4 : sc.Tav = 8
        p.edif.trasporti.Add(asc)
        p.edif.trasporti.Add(sc)
        Progetto.Calcola(p)
        Assert.True(asc.QelTot > 0 AndAlso sc.QelTot > 0, asc.QelTot & " " & sc.QelTot)
        Assert.Equal(Somma(Function(m) asc.Ed * asc.Dmese(m)), asc.QelTot, 6)
        Assert.Equal(ep + (asc.QpNrenTot + sc.QpNrenTot) / p.edif.zoneH(0).AreaN, p.edif.EPnren, 3)
    End Sub

    ''' <summary>FrmImpFV, FrmFotovolt: the modules' output covers the building's electricity and lowers EPnren.</summary>
    <Fact>
    Public Sub FotovoltaicoAbbassaEPnren()
        Dim fv As New ClsFotovolt With {.descr = "FV"}
        Dim base As Double() = Nothing
        Dim p = ConEsenza(Sub(x)
                              Dim v As New ClsVentilatore With {.descr = "Ventilatore"}
                              For m = 1 To 12 : v.Wel(m) = 50 : Next
                              x.edif.ventilatori.Add(v)
                          End Sub, base)
        Dim ep = p.edif.EPnren
        Dim pan As New ClsPannelloFV
        pan.TipoMod = 1 : pan.TipoVent = 2 : pan.BcalcWpv = 1 : pan.Area = 10 : pan.Beta = 30 : pan.Gamma = 0
        fv.pannelli.Add(pan)
        p.edif.impVent.IDimpFV = 1 ' FrmImpFV: the fans are served by this plant
        p.edif.Fotovolt.Add(fv)
        Progetto.Calcola(p)
        Assert.True(pan.Wpv > 0 AndAlso fv.EelPvTot > 0, "Wpv " & pan.Wpv & " E " & fv.EelPvTot)
        Assert.Equal(Somma(Function(m) pan(m)), fv.EelPvTot, 6)
        Assert.True(p.edif.EPnren < ep, p.edif.EPnren & " vs " & ep)
    End Sub

    ''' <summary>frmUtubiAcqua: a pipe's loss grows with its length and drops with insulation.</summary>
    <Fact>
    Public Sub TubiPerditeConLunghezzaEIsolamento()
        Dim t As New ClsTubo(0, 0)
        t.Bubic = ClsTubo.Ubicazione.Non_riscaldato
        t.Bisol = 0
        t.D = 0.02
        Assert.Equal(51.83627878423159 * 0.02, t.Psi, 9)
        Dim nudo = t.Psi
        t.Qve = 100
        Dim uscita = Function(l As Double)
                         t.L = l
                         t.ThetaIn(1) = 60
                         t.ThetaA(1) = 10
                         t.CalcThetaOut(1)
                         Return t.ThetaOut(1)
                     End Function
        Dim corto = uscita(5), lungo = uscita(20)
        Assert.Equal(60 * Math.Exp(-nudo * 20 / 34) + 10 * (1 - Math.Exp(-nudo * 20 / 34)), lungo, 9)
        Assert.True(lungo < corto AndAlso corto < 60)
        t.Bisol = 1
        t.D = 0.021
        Assert.Equal(0.143 + 0.0018 * 21, t.Psi, 9)
        Assert.True(t.Psi < nudo)
        Assert.True(uscita(20) > lungo)
    End Sub

    ''' <summary>FrmImpEmissione, FrmImpRegolazione: the emitters' and the control's efficiencies from leto.mdb move the heating EP the other way.</summary>
    <Fact>
    Public Sub EmissioneERegolazioneCambianoEPRisc()
        Dim p = Progetto.Nuovo()
        Progetto.Calcola(p)
        Dim imp = p.edif.impRisc(0)
        Dim qh = p.edif.zoneH(0).QHndFabbTot
        Dim prima = {imp.emiss(0).Eta, imp.regol(0).Eta, imp.QpNrenTot}
        Assert.InRange(prima(0), 0.8, 1)
        Assert.InRange(prima(1), 0.8, 1)
        imp.regol(0).IDreg = 1 ' manual only
        Progetto.Calcola(p)
        Assert.True(imp.regol(0).Eta < prima(1), imp.regol(0).Eta & " vs " & prima(1))
        Assert.True(imp.QpNrenTot > prima(2))
        Dim reg = {imp.regol(0).Eta, imp.QpNrenTot}
        imp.emiss(0).Btipo = 1
        Progetto.Calcola(p)
        Assert.NotEqual(prima(0), imp.emiss(0).Eta)
        Assert.Equal(imp.emiss(0).Eta < prima(0), imp.QpNrenTot > reg(1))
        Assert.Equal(qh, p.edif.zoneH(0).QHndFabbTot, 6)
    End Sub

    ''' <summary>The boiler's CO2, as ModXML_ER exports it: the year's total is the sum of its months.</summary>
    <Fact>
    Public Sub Co2DelGeneratoreSullAnno()
        Dim p = Progetto.Nuovo()
        Progetto.Calcola(p)
        Dim cald = p.edif.impRisc(0).generazione.generatori(0)
        Assert.True(cald.CO2tot > 0, "CO2 " & cald.CO2tot)
        Assert.Equal(Somma(Function(m) cald.CO2(m)), cald.CO2tot, 6)
    End Sub

    ''' <summary>FrmTeleRisc twice in the heating plant: the fuel use of the APE and the XML (UsoCombust 9) counts both substations.</summary>
    <Fact>
    Public Sub TeleriscaldamentoDaDueSottostazioni()
        Dim p = Progetto.Nuovo()
        Dim gen = p.edif.impRisc(0).generazione.generatori
        gen.Clear()
        For i = 1 To 2
            Dim tr As New ClsTelerisc(0) With {.descr = "Rete " & i}
            gen.Add(tr)
            tr.PhiPn = 5
            tr.PhiPnTot = 1000
        Next
        Progetto.Calcola(p)
        p.edif.CalcUsoCombust()
        Assert.True(gen(0).QinTot > 0)
        Assert.Equal(gen(0).QinTot + gen(1).QinTot, p.edif.UsoCombust(9), 6)
    End Sub

    ''' <summary>FrmImpRiscUta with humidification: the unit's auxiliaries enter the plant's electricity once.</summary>
    <Fact>
    Public Sub AusiliariDellUtaContatiUnaVolta()
        Dim p = Progetto.Nuovo()
        Dim imp = p.edif.impRisc(0)
        imp.uta.Bumid = 1 : imp.uta.Gh2o = 2 : imp.uta.Wdir = 3 : imp.uta.Wind = 1
        Progetto.Calcola(p)
        Assert.True(imp.uta.QauxTot > 0)
        Assert.Equal(imp.QauxTot + Somma(Function(m) imp.uta.QhumEl(m)), imp.QelTot, 6)
    End Sub

    ''' <summary>FrmTeleRisc added behind the boiler and left with no power: it takes no share, and the results stay numbers.</summary>
    <Fact>
    Public Sub TeleriscaldamentoVuotoDietroLaCaldaia()
        Dim base As Double() = Nothing
        Dim p = ConEsenza(Sub(x) x.edif.impRisc(0).generazione.generatori.Add(New ClsTelerisc(0) With {.descr = "Rete"}), base)
        Assert.Equal(base(0), p.edif.EPnren, 6)
    End Sub

    ''' <summary>frmScaldaAcqua opened on a storage heater (type 4), then on an instantaneous one of version 3: the second keeps its version and efficiency.</summary>
    <Fact>
    Public Sub ScaldaacquaApertoDopoUnAltro()
        Dim p = Progetto.Nuovo()
        Dim gen = p.edif.impAcs(0).generazione.generatori
        gen.Clear()
        gen.Add(New ClsScaldaAcqua With {.descr = "Accumulo", .TipoGen = 4, .Versione = 1})
        Dim ist As New ClsScaldaAcqua With {.descr = "Istantaneo", .TipoGen = 1, .Versione = 3}
        gen.Add(ist)
        Dim eta = ist.Eta
        Using d As New Dialoghi, f As New FrmScaldaAcqua With {.indImp = 1}
            f.Show()
            For i = 1 To 2 ' FrmImpAcsGen's Modifica on each, the same form shown again
                f.indGen = i
                GetType(System.Windows.Forms.Form).GetMethod("OnActivated", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {EventArgs.Empty})
            Next
        End Using
        Assert.Equal({CByte(1), CByte(3)}, {ist.TipoGen, ist.Versione})
        Assert.Equal(eta, ist.Eta, 6)
    End Sub

    ''' <summary>frmImpRiscUta: an electric coil (Belettr 1) takes the air distribution's ventilation factor; the unit's auxiliaries follow it.</summary>
    <Fact>
    Public Sub AusiliariDellUtaColFattoreDiVentilazione()
        Dim imp = Progetto.Nuovo().edif.impRisc(0)
        imp.uta.Bumid = 1 : imp.uta.Gh2o = 2 : imp.uta.Wdir = 3 : imp.uta.Wind = 1
        Dim pieno = imp.uta.QauxTot
        imp.distrPrim.circAria(0).Fve = 0.5
        imp.uta.Belettr = 1
        imp.CalcFveUta()
        Assert.True(pieno > 0)
        Assert.Equal(0.5 * pieno, imp.uta.QauxTot, 9)
    End Sub

    ''' <summary>ClsVent.Salva run twice on the one zone of a project file: its twelve monthly supply temperatures are written once.</summary>
    <Fact>
    Public Sub VentilazioneSalvataDueVolteUnaRigaAlMese()
        Dim v = Progetto.Nuovo().edif.zoneH(0).vent
        Dim f = IO.Path.Combine(Avvio.Cartella, "ventMese.leto")
        IO.File.Copy(IO.Path.Combine(ZenvozoIO.percorsoAppl, "PROG", "progLeto.mdb"), f, True)
        Using cnn As New OleDb.OleDbConnection(ZenvozoIO.StringaConn(ZenvozoIO.TipoConn.OleDb, f))
            cnn.Open()
            v.Salva(cnn, 1, 0)
            v.Salva(cnn, 1, 0)
            Assert.Equal(12, CInt(New OleDb.OleDbCommand("SELECT COUNT(*) FROM ventMese WHERE IDzona=1", cnn).ExecuteScalar()))
        End Using
    End Sub

    ''' <summary>ClsVent.Apri on an SQLite project file, air pre-heated (bPreRisc 1) to 14 °C in January: the zone's supply temperature and Bve follow.</summary>
    <Fact>
    Public Sub VentilazionePreriscaldataAperta()
        Dim p = Progetto.Nuovo()
        Dim v = p.edif.zoneH(0).vent, te = p.Clima.Mesi(1).Te
        Using cnn As New SQLite.SQLiteConnection("Data Source=:memory:")
            cnn.Open()
            Dim cmd As New SQLite.SQLiteCommand("CREATE TABLE vent (IDzona INTEGER DEFAULT 0, tipoVent BYTE DEFAULT 0, bResMono BYTE DEFAULT 0, perm BYTE DEFAULT 0, scherm BYTE DEFAULT 0, bEsp BYTE DEFAULT 0, nNat DOUBLE DEFAULT 0, qVeRif DOUBLE DEFAULT 0, qVeSup DOUBLE DEFAULT 0, qVeExt DOUBLE DEFAULT 0, bFreeCool BYTE DEFAULT 0, qVeNight DOUBLE DEFAULT 0, tipoSens BYTE DEFAULT 0, bPreRisc INTEGER DEFAULT 0);
                CREATE TABLE ventMese (IDzona INTEGER, mese INTEGER, thetaSup DOUBLE);
                INSERT INTO vent (IDzona, bPreRisc) VALUES (1, 1); INSERT INTO ventMese VALUES (1, 1, 14)", cnn)
            cmd.ExecuteNonQuery()
            v.Apri(cnn, 1, 0)
        End Using
        Assert.Equal(14.0, v.ThetaSup(1), 9)
        Assert.Equal((20 - 14) / (20 - te), v.Bve(1), 9)
    End Sub

    ''' <summary>ClsVent.Clone of a zone of type 1 with its own natural air-change rate: the clone has the same type, rate and flows.</summary>
    <Fact>
    Public Sub VentilazioneClonataConTipoZonaENnat()
        Dim v = Progetto.Nuovo().edif.zoneH(0).vent
        v.TipoZona = 1 : v.Nnat = 2
        Dim c = v.Clone()
        Assert.Equal(1, CInt(c.TipoZona))
        Assert.Equal(2.0, c.Nnat, 9)
        Assert.Equal(v.Qve(1), c.Qve(1), 9)
    End Sub

    ''' <summary>ClsVent.Apri on a project file whose subZone table is missing: the zone still opens, with its one subzone of use 1.</summary>
    <Fact>
    Public Sub VentilazioneApertaSenzaSottozone()
        Dim v = Progetto.Nuovo().edif.zoneH(0).vent
        Dim f = IO.Path.Combine(Avvio.Cartella, "subZone.leto")
        IO.File.Copy(IO.Path.Combine(ZenvozoIO.percorsoAppl, "PROG", "progLeto.mdb"), f, True)
        Using cnn As New OleDb.OleDbConnection(ZenvozoIO.StringaConn(ZenvozoIO.TipoConn.OleDb, f))
            cnn.Open()
            v.Salva(cnn, 1, 0)
            Call New OleDb.OleDbCommand("DROP TABLE subZone", cnn).ExecuteNonQuery()
            v.Apri(cnn, 1, 0)
        End Using
        Assert.Single(v.subZone)
    End Sub
End Class
