Imports System.Reflection
Imports System.Windows.Forms
Imports torvemex.base
Imports Xunit
Imports Leto

''' <summary>The precalculated bridges' list, transport EP per item, the PV's other services, the APE's unit list.</summary>
Public Class CalcoliTests
    Public Sub New()
        Progetto.Avvia()
    End Sub

    ''' <summary>Raises a control's protected On&lt;nome&gt; as the user's action would.</summary>
    Private Shared Sub Evento(c As Object, nome As String, e As EventArgs)
        c.GetType.GetMethod("On" & nome, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {e.GetType}, Nothing).Invoke(c, {e})
    End Sub

    ''' <summary>The lift of ImpiantiTests, as FrmAscens fills it in.</summary>
    Private Shared Function Ascensore() As ClsTrasporto
        Dim asc As New ClsTrasporto("A") With {.descr = "Ascensore"}
        asc.NrImp = 1 : asc.TipoImp = 1 : asc.IndFreq = 1 : asc.IndQuadro = 1 : asc.P = 630 : asc.H = 12 : asc.NrFerm = 5
        Return asc
    End Function

    ''' <summary>FrmArchPon, "Ponte termico precalcolato": category B lists the archive's two balconies (ZenvozoIO.CaricaPonti).</summary>
    <Fact>
    Public Sub PontiPrecalcolatiDellaCategoria()
        Progetto.Nuovo()
        Using f As New FrmArchPon
            f.cboCat.SelectedItem = "B - Balcone"
            Assert.Equal(2, f.grdPon.Rows.Count)
        End Using
    End Sub

    ''' <summary>Impianti > Trasporto, one zone: two empty items beside the lift leave EPt as the lift alone gives it.</summary>
    <Fact>
    Public Sub TrasportoContatoUnaVolta()
        Dim p = Progetto.Nuovo()
        p.edif.trasporti.Add(Ascensore())
        Progetto.Calcola(p)
        Dim solo = p.edif.certEdif.EPTnren
        p.edif.trasporti.Add(New ClsTrasporto("M"))
        p.edif.trasporti.Add(New ClsTrasporto("S"))
        Progetto.Calcola(p)
        Assert.True(solo > 0)
        Assert.Equal(solo, p.edif.certEdif.EPTnren, 6)
    End Sub

    ''' <summary>Impianti > Trasporto, two zones each ticked in FrmAscens: a second like lift doubles EPt, not quadruples it.</summary>
    <Fact>
    Public Sub TrasportoDiPiuZoneContatoUnaVolta()
        Dim p = Progetto.Nuovo()
        p.edif.AddZonaH()
        p.edif.zoneH(1).DestUso = 1 : p.edif.zoneH(1).AreaN = 100 : p.edif.zoneH(1).VolN = 300 : p.edif.zoneH(1).AreaTot = 100
        p.edif.zoneH(0).mill = 500 : p.edif.zoneH(1).mill = 500 : p.edif.zoneH(1).piano = 1
        Dim ep As New List(Of Double)
        For n = 1 To 2
            Dim asc = Ascensore()
            asc.bZona(0) = 1 : asc.bZona(1) = 1
            p.edif.trasporti.Add(asc)
            p.edif.CalcPtrasp(n)
            Progetto.Calcola(p)
            ep.Add(p.edif.certEdif.EPTnren)
        Next
        Assert.True(ep(0) > 0)
        Assert.Equal(2 * ep(0), ep(1), 6)
    End Sub

    ''' <summary>FrmCogen, "metodo 2": the grid's FC column shows January's load factor, not the count of running units again.</summary>
    <Fact>
    Public Sub CogeneratoreMetodo2MostraFC()
        Dim p = Progetto.Nuovo()
        Dim cg As New ClsCogeneratore(0) With {.descr = "CHP", .NrUnit = 2, .EtaTer = 0.55, .EtaEl = 0.3, .PhiElNom = 1}
        p.edif.impRisc(0).generazione.generatori.Insert(0, cg)
        cg.TipoGen = 1 : cg.IndCombust = 1 : cg.TipoCalc = ClsGeneratore.enumCalcGen.noCti
        Progetto.Calcola(p)
        Using d As New Dialoghi, f As New FrmCogen With {.indImp = 1, .indGen = 1}
            f.Show()
            Evento(f, "Activated", EventArgs.Empty)
            Assert.NotEqual(Math.Round(cg.FC(1)), cg.FC(1))
            Assert.Equal(cg.FC(1).ToString("0.000"), f.grdQ2.Rows(0).Cells(3).Value)
        End Using
    End Sub

    ''' <summary>FrmTrasporto's duplicate button on a lift serving the zone: the copy serves it with the same shares.</summary>
    <Fact>
    Public Sub TrasportoDuplicatoConLeQuoteDelleZone()
        Dim p = Progetto.Nuovo()
        p.edif.zoneH(0).mill = 500 : p.edif.zoneH(0).piano = 1
        Dim asc = Ascensore()
        asc.bZona(0) = 1
        p.edif.trasporti.Add(asc)
        p.edif.CalcPtrasp(1)
        Dim copia = asc.Clone()
        Assert.Equal({1.0, 0.5, 1.0}, {CDbl(copia.bZona(0)), copia.pMill(0), copia.pPiano(0)})
    End Sub

    ''' <summary>FrmFotovolt, "Altri impianti" with only transport above zero: ticking its row gives the field to transport.</summary>
    <Fact>
    Public Sub CampoFvAlTrasporto()
        Dim p = Progetto.Nuovo()
        p.edif.trasporti.Add(Ascensore())
        p.edif.Fotovolt.Add(New ClsFotovolt With {.descr = "FV"})
        Progetto.Calcola(p)
        Using d As New Dialoghi
            Dim main = Global.Leto.My.MyProject.Forms.FrmMainLeto
            main.Show() ' its tree holds the field's node
            Dim f As New FrmFotovolt With {.IDfv = 1}
            f.Show()
            Evento(f, "Activated", EventArgs.Empty)
            Assert.Equal("Trasporto", f.GrdAltri.Rows(0).Cells(0).Value)
            Evento(f.GrdAltri, "CellMouseUp", New DataGridViewCellMouseEventArgs(1, 0, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
            main.Close()
        End Using
        Assert.Equal({1, 0}, {p.edif.impTrasp.IDimpFV, p.edif.impVent.IDimpFV})
    End Sub

    ''' <summary>FrmApe with an empty unit before "Alloggio": picking "Alloggio" hands Alloggio's number to the APE (FrmDatiAttDM).</summary>
    <Fact>
    Public Sub ApeDellUnitaScelta()
        Dim p = Progetto.Nuovo()
        p.edif.UnitImm.Add(New ClsCertificato With {.Descr = "Vuota"})
        p.edif.UnitImm.Add(New ClsCertificato With {.Descr = "Alloggio"})
        p.edif.zoneH(0).IDcert = 2
        p.edif.AggiornaCert()
        Using d As New Dialoghi, f As New FrmApe
            f.Show()
            Evento(f, "Activated", EventArgs.Empty)
            f.CboUI.SelectedItem = "Alloggio"
            Evento(f.BtnApe, "Click", EventArgs.Empty) ' the MDI child of a hidden main window
            Dim dati = Global.Leto.My.MyProject.Forms.FrmDatiAttDM
            dati.Close()
            Assert.Equal(2, dati.IDcert)
        End Using
    End Sub

    ''' <summary>FrmDatiAttDM on a unit: the picker shows the unit's emission date; the address typed there is the unit's; the building keeps its own.</summary>
    <Fact>
    Public Sub IndirizzoDellUnita()
        Dim p = Progetto.Nuovo()
        p.edif.certEdif.datiCert.indirEdif = "Via Roma 1"
        p.edif.UnitImm.Add(New ClsCertificato With {.Descr = "Alloggio"})
        p.edif.UnitImm(0).datiCert.DataEmiss = #5/4/2020#
        Using d As New Dialoghi, f As New FrmDatiAttDM With {.IDcert = 1}
            f.Show()
            Evento(f, "Activated", EventArgs.Empty)
            Assert.Equal(#5/4/2020#, f.DtpEmiss.Value)
            f.txtIndir.Text = "Via Verdi 2"
        End Using
        Assert.Equal({"Via Roma 1", "Via Verdi 2"}, {p.edif.certEdif.datiCert.indirEdif, p.edif.UnitImm(0).datiCert.indirEdif})
    End Sub

    ''' <summary>FrmDatiAttDM on the building: a new postcode goes to the units that had the building's old one too.</summary>
    <Fact>
    Public Sub CapDellEdificioAlleUnita()
        Dim p = Progetto.Nuovo()
        p.edif.certEdif.datiCert.capEdif = "10100"
        p.edif.UnitImm.Add(New ClsCertificato With {.Descr = "Alloggio"})
        p.edif.UnitImm(0).datiCert.capEdif = "10100"
        Using d As New Dialoghi, f As New FrmDatiAttDM With {.IDcert = 0}
            f.Show()
            Evento(f, "Activated", EventArgs.Empty)
            f.TxtCap.Text = "10121"
        End Using
        Assert.Equal({"10121", "10121"}, {p.edif.certEdif.datiCert.capEdif, p.edif.UnitImm(0).datiCert.capEdif})
    End Sub

    ''' <summary>Risultati > Indici and the technical report's unit choice, with an empty unit before "Alloggio": picking "Alloggio" takes Alloggio.</summary>
    <Fact>
    Public Sub IndiciERelazioneDellUnitaScelta()
        Dim p = Progetto.Nuovo()
        p.edif.UnitImm.Add(New ClsCertificato With {.Descr = "Vuota"})
        p.edif.UnitImm.Add(New ClsCertificato With {.Descr = "Alloggio"})
        p.edif.zoneH(0).IDcert = 2
        p.edif.AggiornaCert()
        Using d As New Dialoghi, f As New FrmIndici, s As New FrmSelRel
            f.Show()
            Evento(f, "Activated", EventArgs.Empty)
            f.cboCertif.SelectedItem = "Alloggio"
            Assert.Same(p.edif.UnitImm(1), GetType(FrmIndici).GetField("cert", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f))
            s.Show()
            Evento(s, "Activated", EventArgs.Empty)
            s.CboUI.SelectedItem = "Alloggio"
            Evento(s.btnAvanti, "Click", EventArgs.Empty)
            Dim dati = Global.Leto.My.MyProject.Forms.FrmDatiRelDM
            dati.Close()
            Assert.Equal(2, dati.IDui)
        End Using
    End Sub

    ''' <summary>FrmCald, a 2 kW boiler for the uninsulated zone: in January (FC above 1) Qres is the share of Qout above what it gives, Qout × (FC − 1) / FC.</summary>
    <Theory>
    <InlineData(2)>
    <InlineData(3)>
    Public Sub CaldaiaSottodimensionataQres(metodo As Byte)
        Dim p = Progetto.Nuovo(isol:=0)
        Dim c = CType(p.edif.impRisc(0).generazione.generatori(0), ClsCaldaia)
        c.TipoCalc = metodo : c.TipoGen = 1 : c.PhiPn = 2
        Progetto.Calcola(p)
        Assert.True(c.FC(1) > 1, "FC " & c.FC(1))
        Assert.Equal(c.Qout(1) * (c.FC(1) - 1) / c.FC(1), c.Qres(1), 6)
    End Sub

    ''' <summary>ClsGenerazione.OrdinaGen on a plant with a boiler, a water heater, a direct emission and a generic generator: all four stay, the boiler first.</summary>
    <Fact>
    Public Sub OrdinaGenTieneOgniGeneratore()
        Dim gen As New ClsGenerazione(1)
        gen.generatori.Add(New ClsScaldaAcqua With {.descr = "Scaldaacqua"})
        gen.generatori.Add(New ClsCaldaia(1) With {.descr = "Caldaia"})
        gen.generatori.Add(New ClsEmissDir With {.descr = "Stufa"})
        gen.generatori.Add(New ClsGeneratore(1))
        gen.OrdinaGen()
        Assert.Equal(1, gen.generatori(0).CatGen)
        Assert.Equal({-1, 0, 1, 7}, gen.generatori.Select(Function(x) x.CatGen).OrderBy(Function(c) c))
    End Sub
End Class
