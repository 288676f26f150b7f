Imports System.Windows.Forms
Imports torvemex.base
Imports Xunit
Imports Leto

''' <summary>
''' Behind the start: the main window shown with a project of three heated zones, an unheated one, two
''' heating plants, a hot-water plant, a PV system and a fan; its tree as CaricaProg builds it, as the forms change
''' it through InitNodi*/NuovaZonaInTrv, and the form each node opens.
''' </summary>
Public Class MainTests
    Implements IDisposable
    Private ReadOnly d As Dialoghi
    Private ReadOnly main As FrmMainLeto
    Private ReadOnly errori As New List(Of String)

    Public Sub New()
        Progetto.Avvia()
        With Progetto.Nuovo().edif
            .BcalcCarichi = 1
            .AddZonaH() : .AddZonaH() : .AddZonaU()
            .zoneH(2).maxImpRisc(0) = 1
            .AggNuovoImp(0)
            .Fotovolt.Add(New ClsFotovolt With {.descr = "Fv"})
            .ventilatori.Add(New ClsVentilatore With {.descr = "Vent"})
        End With
        d = New Dialoghi
        AddHandler Application.ThreadException, AddressOf Errore
        main = Global.Leto.My.MyProject.Forms.FrmMainLeto
        main.Show()
        Application.DoEvents()
    End Sub

    Private Sub Errore(sender As Object, e As Threading.ThreadExceptionEventArgs)
        errori.Add(e.Exception.ToString)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not main.IsDisposed Then main.Close()
        RemoveHandler Application.ThreadException, AddressOf Errore
        d.Dispose()
    End Sub

    ''' <summary>The node at a path of keys and indexes under the root, e.g. "ndInv/ndZoneH/0".</summary>
    Private Function Nodo(percorso As String) As TreeNode
        Dim nd = main.trvProg.Nodes(0)
        For Each p In percorso.Split("/"c)
            nd = If(IsNumeric(p), nd.Nodes(CInt(p)), nd.Nodes(p))
        Next
        Return nd
    End Function

    Private Function Testi(percorso As String) As String()
        Return Nodo(percorso).Nodes.Cast(Of TreeNode).Select(Function(x) x.Text).ToArray
    End Function

    Private Shared Function Forma(nn As TreeNodeCollection) As String
        Return String.Join(",", nn.Cast(Of TreeNode).Select(Function(x) x.Name & ":" & x.Text & If(x.Name = "ndDispU", "", ":" & CStr(x.Tag)) &
                                                            If(x.Nodes.Count = 0, "", "(" & Forma(x.Nodes) & ")")))
    End Function

    ''' <summary>The tree as the job left it is the one CaricaProg builds from the model (ndDispU's Tag, read by nothing, aside).</summary>
    Private Sub ComeRicaricato()
        Dim prima = Forma(main.trvProg.Nodes)
        main.CaricaProg()
        Assert.Equal(Forma(main.trvProg.Nodes), prima)
    End Sub

    <Fact>
    Public Sub AlberoDelProgettoCaricato()
        Dim e = modLeto.Prog.edif
        Assert.StartsWith("LETO 6 - " & modIO.sFile, main.Text)
        Assert.Equal(e.zoneH.Select(Function(z) z.Descr), Testi("ndInv/ndZoneH"))
        Assert.Equal({e.zoneH(0).Descr, e.zoneH(2).Descr}, Testi("ndInv/ndZoneH/1/ndDispH/ndZonaHH0"))
        Assert.Equal({e.zoneU(0).Descr}, Testi("ndInv/ndZoneH/2/ndDispH/ndZonaHU0"))
        Assert.Equal({e.zoneU(0).Descr}, Testi("ndInv/ndZoneU"))
        Assert.Equal("ndDispU", Nodo("ndInv/ndZoneU/0/0").Name)
        ' plants at Nodes(IDimp), after the project generators
        Assert.Equal({"ndGenProg", "ndImpRisc", "ndImpRisc"}, Nodo("ndImp/ndRiscaldamento").Nodes.Cast(Of TreeNode).Select(Function(x) x.Name))
        Assert.Equal(e.impRisc(1).descr, Nodo("ndImp/ndRiscaldamento/2").Text)
        Assert.Equal({"Caldaia"}, Testi("ndImp/ndRiscaldamento/1/ndRiscGenerazione"))
        Assert.Equal({e.zoneH(0).Descr, e.zoneH(2).Descr}, Testi("ndImp/ndRiscaldamento/1/ndRiscErog"))
        Assert.Equal({1, 3}, Nodo("ndImp/ndRiscaldamento/1/ndRiscErog").Nodes.Cast(Of TreeNode).Select(Function(x) CInt(x.Tag)))
        Assert.Empty(Testi("ndImp/ndRiscaldamento/2/ndRiscErog"))
        Assert.Equal({"Caldaia acs"}, Testi("ndImp/ndAcquaCalda/1/ndAcsGenerazione"))
        Assert.Equal({"Fv"}, Testi("ndImp/ndFv"))
        Assert.Equal({"Vent"}, Testi("ndImp/ndVentilazione"))
        Assert.NotNull(Nodo("ndRis/ndCarico"))
    End Sub

#Region "The jobs of the callers"
    ''' <summary>FrmZone, opened from its node, with its grids.</summary>
    Private Function Zone() As FrmZone
        main.trvProg.SelectedNode = Nodo("ndInv")
        Application.DoEvents()
        Return Global.Leto.My.MyProject.Forms.FrmZone
    End Function

    Private Shared Sub Clic(g As DataGridView, col As Integer, riga As Integer)
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(g, {New DataGridViewCellEventArgs(col, riga)})
    End Sub

    ' Runs azione answering Yes to the question it asks, the Dialoghi paused meanwhile.
    Private Sub ConSi(azione As Action)
        Dim tD = CType(GetType(Dialoghi).GetField("timer", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(d), Timer)
        Using t As New Timer With {.Interval = 20}
            AddHandler t.Tick, Sub()
                                   For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList
                                       Dim b = f.Controls.OfType(Of Button).FirstOrDefault(Function(x) x.Text = "Yes")
                                       If b IsNot Nothing Then b.PerformClick()
                                   Next
                               End Sub
            tD.Stop() : t.Start()
            azione()
            tD.Start()
        End Using
    End Sub

    ''' <summary>FrmZone: a heated zone added (0), an unheated one (1), the third heated one, served by the first plant, duplicated (2).</summary>
    <Theory, InlineData(0), InlineData(1), InlineData(2)>
    Public Sub NuovaZonaNellAlbero(caso As Integer)
        Dim e = modLeto.Prog.edif, z = Zone()
        Select Case caso
            Case 0 : z.BtnAddH.PerformClick()
            Case 1 : z.BtnAddU.PerformClick()
            Case 2 : Clic(z.GrdZoneH, 3, 2)
        End Select
        If caso = 1 Then
            Assert.Equal(e.zoneU.Last.Descr, Nodo("ndInv/ndZoneU/1").Text)
            Assert.Equal(e.zoneU.Last.Descr, Testi("ndInv/ndZoneH/0/ndDispH/ndZonaHU0").Last)
        Else
            Assert.Equal(e.zoneH.Last.Descr, Nodo("ndInv/ndZoneH/3").Text)
            Assert.Equal(e.zoneH.Last.Descr, Testi("ndInv/ndZoneH/0/ndDispH/ndZonaHH0").Last)
        End If
        ComeRicaricato()
    End Sub

    ''' <summary>FrmZone: heated zone ind (0) or unheated zone ind (1) deleted, the question answered Yes.</summary>
    <Theory, InlineData(0, 0), InlineData(0, 1), InlineData(0, 2), InlineData(1, 0)>
    Public Sub ZonaEliminata(bTipo As Byte, ind As Integer)
        Dim e = modLeto.Prog.edif, z = Zone(), n = e.zoneH.Count + e.zoneU.Count
        ConSi(Sub() Clic(If(bTipo = 0, z.GrdZoneH, z.GrdZoneU), If(bTipo = 0, 4, 3), ind))
        Assert.Equal(n - 1, e.zoneH.Count + e.zoneU.Count)
        Assert.Equal(e.zoneH.Select(Function(x) x.Descr), Testi("ndInv/ndZoneH"))
        ComeRicaricato()
    End Sub

    ''' <summary>FrmZone: the last heated zone moved up twice ends first.</summary>
    <Fact>
    Public Sub ZonaSpostataDueVolteInSu()
        Dim e = modLeto.Prog.edif, z = Zone(), ultima = e.zoneH(2).Descr
        z.GrdZoneH.CurrentCell = z.GrdZoneH.Rows(2).Cells(0)
        z.BtnSuH.PerformClick()
        z.BtnSuH.PerformClick()
        Assert.Equal(ultima, e.zoneH(0).Descr)
    End Sub

    ''' <summary>FrmZone as it opens, no unit row current: the units' up and down buttons do nothing.</summary>
    <Fact>
    Public Sub UnitaSpostataSenzaRigaCorrente()
        Dim z = Zone()
        z.BtnSuUI.PerformClick()
        z.BtnGiuUI.PerformClick()
        Assert.Empty(errori)
    End Sub

    ''' <summary>FrmImpianto's Add: the new plant of service b at Nodes(count) with its subtree.</summary>
    <Theory, InlineData(0), InlineData(1), InlineData(3)>
    Public Sub NuovoImpianto(b As Byte)
        modLeto.Prog.edif.AggNuovoImp(b)
        Select Case b
            Case 1 : main.InitNodiAcs()
            Case 3 : main.InitNodiRaffr()
            Case Else : main.InitNodiRisc()
        End Select
        Dim imp = {modLeto.Prog.edif.impRisc, modLeto.Prog.edif.impAcs, Nothing, modLeto.Prog.edif.impRaffr}(b)
        Dim serv = {"ndRiscaldamento", "ndAcquaCalda", "", "ndRaffrescamento"}(b)
        Assert.Equal(imp.Count + 1, Nodo("ndImp/" & serv).Nodes.Count)
        Assert.Equal(imp.Last.descr, Nodo("ndImp/" & serv & "/" & imp.Count).Text)
        ComeRicaricato()
    End Sub

    ''' <summary>FrmImpRiscGen, FrmImpAcsGen, FrmImpRaffrGen: a generator added, its branch rebuilt and expanded as FrmCald does.</summary>
    <Theory, InlineData(0), InlineData(1), InlineData(3)>
    Public Sub NuovoGeneratore(b As Byte)
        Dim e = modLeto.Prog.edif, percorso As String, atteso As String()
        Select Case b
            Case 0
                ' a new generator has no description yet: its kind is shown
                e.impRisc(0).generazione.generatori.Add(New ClsPompaH(0))
                main.InitNodiRiscGen(1)
                percorso = "ndImp/ndRiscaldamento/1/ndRiscGenerazione" : atteso = {"Caldaia", SnomeGen(2)}
            Case 1
                e.impAcs(0).generazione.generatori.Add(New ClsScaldaAcqua With {.descr = "Scaldaacqua"})
                main.InitNodiAcsGen(1)
                percorso = "ndImp/ndAcquaCalda/1/ndAcsGenerazione" : atteso = {"Caldaia acs", "Scaldaacqua"}
            Case Else
                e.AggNuovoImp(3)
                main.InitNodiRaffr()
                e.impRaffr(0).generazione.generatori.Add(New ClsPompaC With {.descr = "Pompa"})
                main.InitNodiRaffrGen(1)
                percorso = "ndImp/ndRaffrescamento/1/ndRaffrGenerazione" : atteso = {"Pompa"}
        End Select
        Nodo(percorso).Expand()
        Assert.Equal(atteso, Testi(percorso))
        ComeRicaricato()
    End Sub

    ''' <summary>FrmSerbRisc, FrmSerbRaffr: a tank added, the storage branch rebuilt.</summary>
    <Fact>
    Public Sub NuovoSerbatoio()
        modLeto.Prog.edif.impRisc(1).accumulo.serbatoi.Add(New ClsSerbatoio(0) With {.descr = "Puffer"})
        main.InitNodiRiscAcc(2)
        Nodo("ndImp/ndRiscaldamento/2/ndRiscAcc").Expand()
        Assert.Equal({"Puffer"}, Testi("ndImp/ndRiscaldamento/2/ndRiscAcc"))
        modLeto.Prog.edif.AggNuovoImp(3)
        main.InitNodiRaffr()
        modLeto.Prog.edif.impRaffr(0).accumulo.serbatoi.Add(New ClsSerbatoio(3) With {.descr = "Freddo"})
        main.InitNodiRaffrAcc(1)
        Assert.Equal({"Freddo"}, Testi("ndImp/ndRaffrescamento/1/ndRaffrAcc"))
        ComeRicaricato()
    End Sub

    ''' <summary>FrmAssocZone: the zones a plant serves changed, its emission branch rebuilt.</summary>
    <Fact>
    Public Sub ZoneServiteDallImpianto()
        Dim e = modLeto.Prog.edif
        e.zoneH(0).maxImpRisc(0) = 0
        e.zoneH(1).maxImpRisc(1) = 0.5
        main.InitNodiRiscErog(1)
        main.InitNodiRiscErog(2)
        Assert.Equal({e.zoneH(2).Descr}, Testi("ndImp/ndRiscaldamento/1/ndRiscErog"))
        Assert.Equal(2, CInt(Nodo("ndImp/ndRiscaldamento/2/ndRiscErog/0").Tag))
        e.AggNuovoImp(3)
        main.InitNodiRaffr()
        e.zoneH(1).IDimpRaffr = 1
        main.InitNodiRaffrErog(1)
        Assert.Equal(2, CInt(Nodo("ndImp/ndRaffrescamento/1/ndRaffrErog/0").Tag))
        ComeRicaricato()
    End Sub

    ''' <summary>FrmImpFV: a system duplicated and one deleted, the list rebuilt each time.</summary>
    <Fact>
    Public Sub ImpiantiFotovoltaici()
        Dim fv = modLeto.Prog.edif.Fotovolt
        fv.Add(fv(0).Clone)
        fv(1).descr = "Fv 2"
        main.InitNodiFv()
        Assert.Equal({"Fv", "Fv 2"}, Testi("ndImp/ndFv"))
        fv.RemoveAt(0)
        main.InitNodiFv()
        Assert.Equal({"Fv 2"}, Testi("ndImp/ndFv"))
        ComeRicaricato()
    End Sub

    ''' <summary>FrmImpFV: the first of two systems deleted, the question answered Yes: the fans served by the second are still served by it.</summary>
    <Fact>
    Public Sub FotovoltaicoEliminatoTieneILegamiDegliAltri()
        Dim e = modLeto.Prog.edif
        e.Fotovolt.Add(New ClsFotovolt With {.descr = "Fv 2"})
        e.impVent.IDimpFV = 2
        main.InitNodiFv()
        main.trvProg.SelectedNode = Nodo("ndImp/ndFv")
        Application.DoEvents()
        ConSi(Sub() Clic(Global.Leto.My.MyProject.Forms.FrmImpFV.GrdImpFV, 6, 0))
        Assert.Equal({"Fv 2"}, Testi("ndImp/ndFv"))
        Assert.Equal(1, e.impVent.IDimpFV)
    End Sub

    ''' <summary>frmVentilazione: the first of two fans deleted, the question answered Yes: the zone served by the second is still served by it.</summary>
    <Fact>
    Public Sub VentilatoreEliminatoTieneILegamiDegliAltri()
        Dim e = modLeto.Prog.edif
        e.ventilatori.Add(New ClsVentilatore With {.descr = "Vent 2"})
        e.zoneH(0).IDimpVent = 2
        main.InitNodiVent()
        main.trvProg.SelectedNode = Nodo("ndImp/ndVentilazione")
        Application.DoEvents()
        ConSi(Sub() Clic(Global.Leto.My.MyProject.Forms.frmVentilazione.GrdVentilatori, 9, 0))
        Assert.Equal({"Vent 2"}, Testi("ndImp/ndVentilazione"))
        Assert.Equal(1, e.zoneH(0).IDimpVent)
    End Sub

    ''' <summary>FrmCogen: only its year edited, then left through the tree, the question answered Yes: the generator keeps the year.</summary>
    <Fact>
    Public Sub CogeneratoreLasciatoTieneLAnno()
        Dim gens = modLeto.Prog.edif.impRisc(0).generazione.generatori
        gens.Add(New ClsCogeneratore(0) With {.descr = "Cogeneratore"})
        main.InitNodiRiscGen(1)
        main.trvProg.SelectedNode = Nodo("ndImp/ndRiscaldamento/1/ndRiscGenerazione/1")
        Application.DoEvents()
        Global.Leto.My.MyProject.Forms.FrmCogen.txtAnno.Text = "2015"
        ' the user's click on the tree
        main.trvProg.Focus()
        ConSi(Sub()
                  main.trvProg.SelectedNode = Nodo("ndInv")
                  Application.DoEvents()
              End Sub)
        Assert.Equal(2015, gens(1).Anno)
    End Sub

    ''' <summary>frmVentilazione adds the node of a duplicated fan itself; FrmVent rebuilds the list.</summary>
    <Fact>
    Public Sub Ventilatori()
        Dim v = modLeto.Prog.edif.ventilatori
        v.Add(v(0).Clone)
        Nodo("ndImp/ndVentilazione").Nodes.Add(New TreeNode With {.Name = "ndVentilatore", .Text = v(1).descr})
        ComeRicaricato()
        v.Add(New ClsVentilatore With {.descr = "Altro"})
        main.InitNodiVent()
        Assert.Equal({"Vent", "Vent", "Altro"}, Testi("ndImp/ndVentilazione"))
        ComeRicaricato()
    End Sub

    ''' <summary>FrmUteU: the heat-loss node goes with the simplified method and comes back, first, without it.</summary>
    <Fact>
    Public Sub DispersioniDellaZonaNonRiscaldata()
        Dim nd = Nodo("ndInv/ndZoneU/0")
        modLeto.Prog.edif.zoneU(0).BsemplHU = 1
        nd.Nodes(0).Remove()
        ComeRicaricato()
        nd = Nodo("ndInv/ndZoneU/0")
        modLeto.Prog.edif.zoneU(0).BsemplHU = 0
        main.InitNodiDispU(nd, 1)
        Assert.Equal({"ndDispU", "ndTerr", "ndVesp"}, {nd.Nodes(0).Name, nd.Nodes(0).Nodes(0).Name, nd.Nodes(0).Nodes(1).Name})
        ComeRicaricato()
    End Sub
#End Region

#Region "The branches they rest on"
    <Fact>
    Public Sub SenzaCalcoloDegliImpiantiNessunNodoDiImpianto()
        modLeto.Prog.edif.Bcalc11300 = 0
        main.CaricaProg()
        Assert.Null(Nodo("ndImp"))
        Assert.Equal({"ndCarico"}, Nodo("ndRis").Nodes.Cast(Of TreeNode).Select(Function(x) x.Name))
        ' the callers that don't look first find nothing to rebuild
        main.InitNodiRisc() : main.InitNodiRiscGen(1) : main.InitNodiRiscErog(1) : main.InitNodiFv() : main.InitNodiVent()
        Assert.Null(Nodo("ndImp"))
    End Sub

    <Fact>
    Public Sub SenzaCarichiNessunElencoDelleAltreZone()
        modLeto.Prog.edif.BcalcCarichi = 0
        main.CaricaProg()
        Assert.Null(Nodo("ndInv/ndZoneH/0/ndDispH/ndZonaHH0"))
        modLeto.Prog.edif.AddZonaH()
        main.NuovaZonaInTrv(0)
        ComeRicaricato()
    End Sub

    ''' <summary>A plant of the model whose node is not there yet (before InitNodiRisc) is not rebuilt.</summary>
    <Fact>
    Public Sub ImpiantoSenzaNodoNonCambiaLAlbero()
        Dim prima = Forma(main.trvProg.Nodes)
        modLeto.Prog.edif.AggNuovoImp(0)
        main.InitNodiRiscGen(3) : main.InitNodiRiscAcc(3) : main.InitNodiRiscErog(3)
        Assert.Equal(prima, Forma(main.trvProg.Nodes))
    End Sub

    ''' <summary>A rebuild keeps the selected position and opens no form again.</summary>
    <Fact>
    Public Sub LaRicostruzioneTieneLaSelezione()
        main.trvProg.SelectedNode = Nodo("ndImp/ndRiscaldamento/1/ndRiscGenerazione/0")
        Application.DoEvents()
        Dim cald = Global.Leto.My.MyProject.Forms.FrmCald
        cald.Hide()
        modLeto.Prog.edif.impRisc(0).generazione.generatori.Insert(0, New ClsPompaH(0) With {.descr = "Prima"})
        main.InitNodiRiscGen(1)
        Assert.Equal("Prima", main.trvProg.SelectedNode.Text)
        Assert.Same(Nodo("ndImp/ndRiscaldamento/1/ndRiscGenerazione/0"), main.trvProg.SelectedNode)
        main.CaricaProg()
        Assert.Same(Nodo("ndImp/ndRiscaldamento/1/ndRiscGenerazione/0"), main.trvProg.SelectedNode)
        Assert.False(cald.Visible)
        Assert.Empty(main.MdiChildren.Where(Function(f) f.Visible))
    End Sub
#End Region

    ''' <summary>Exit closes the program with a new project's building data (its year unset) among the forms.</summary>
    <Fact>
    Public Sub EsciChiudeIlProgramma()
        main.trvProg.SelectedNode = Nodo("ndInv/ndZoneH/0")
        main.trvProg.SelectedNode = main.trvProg.Nodes(0)
        Application.DoEvents()
        main.mnuEsci.PerformClick()
        Assert.True(main.IsDisposed)
        Assert.Empty(d.Messaggi)
    End Sub

    ''' <summary>A node selected after another: its form, an MDI child, is the only one shown, with its index fields set.</summary>
    <Theory>
    <InlineData("ndInv/ndZoneH/1", "FrmUte", "indZona=2")>
    <InlineData("ndInv/ndZoneH/0/ndDispH/ndZonaHH0/1", "FrmUte", "indZona=3")>
    <InlineData("ndInv/ndZoneH/2/ndDispH/ndZonaHH0/1", "FrmUte", "indZona=2")>
    <InlineData("ndInv/ndZoneH/2/ndDispH/ndZonaHU0/0", "FrmUteU", "indZona=1")>
    <InlineData("ndInv/ndZoneU/0", "FrmUteU", "indZona=1")>
    <InlineData("ndInv/ndZoneU/0/ndDispU", "FrmPhiSol", "indZona=1 bU=1")>
    <InlineData("ndInv/ndZoneH/1/ndDispH/ndVesp", "FrmStruttTerr", "indZona=2 bU=0 bVesp=1")>
    <InlineData("ndInv/ndZoneH/2/ndVent", "FrmVent", "indZona=3")>
    <InlineData("ndImp/ndRiscaldamento/2", "FrmAssocZone", "tipoAss=6 IDimp=2")>
    <InlineData("ndImp/ndAcquaCalda/1", "FrmAssocZone", "tipoAss=0 IDimp=1")>
    <InlineData("ndImp/ndRiscaldamento/1/ndRiscErog/1", "FrmImpRiscErog", "indImp=1 indZona=3")>
    <InlineData("ndImp/ndRiscaldamento/2/ndRiscGenerazione", "FrmImpRiscGen", "indImp=2")>
    <InlineData("ndImp/ndRiscaldamento/1/ndRiscGenerazione/0", "FrmCald", "bServizio=0 indImp=1 indGen=1")>
    <InlineData("ndImp/ndAcquaCalda/1/ndAcsGenerazione/0", "FrmCald", "bServizio=1 indImp=1 indGen=1")>
    <InlineData("ndImp/ndFv/0", "FrmFotovolt", "IDfv=1")>
    <InlineData("ndImp/ndVentilazione/0", "FrmVentilatore", "indVent=1")>
    Public Sub IlNodoApreLaSuaMaschera(percorso As String, maschera As String, campi As String)
        main.trvProg.SelectedNode = Nodo("ndInv")
        Application.DoEvents()
        Dim prima = main.MdiChildren.Single(Function(x) x.Visible)
        main.trvProg.SelectedNode = Nodo(percorso)
        For i = 1 To 3 : Application.DoEvents() : Next
        Dim f = main.MdiChildren.Single(Function(x) x.Visible)
        Assert.Equal(maschera, f.GetType.Name)
        Assert.False(prima.Visible)
        Assert.Equal(campi, String.Join(" ", campi.Split(" "c).Select(Function(c) c.Split("="c)(0) & "=" & CStr(CallByName(f, c.Split("="c)(0), CallType.Get)))))
        Assert.Equal(FormWindowState.Maximized, f.WindowState)
        Assert.Empty(errori)
        ' a form may say once what it finds (a plant serving no zone)
        Assert.True(d.Messaggi.Count <= 1, String.Join(vbLf, d.Messaggi))
    End Sub

    ''' <summary>FrmCald on a boiler burning liquid biomass (IndCombust 7), opened from its node: it shows that fuel and keeps it.</summary>
    <Fact>
    Public Sub CaldaiaABiomassaColSuoCombustibile()
        Dim b As New ClsBiomasse(0) With {.descr = "Biomassa", .IndCombust = 7}
        modLeto.Prog.edif.impRisc(0).generazione.generatori.Add(b)
        main.InitNodiRiscGen(1)
        main.trvProg.SelectedNode = Nodo("ndImp/ndRiscaldamento/1/ndRiscGenerazione/1")
        For i = 1 To 3 : Application.DoEvents() : Next
        Dim f = main.MdiChildren.OfType(Of FrmCald).Single(Function(x) x.Visible)
        Assert.Equal(1, f.cboCombustBio.SelectedIndex)
        Assert.Equal(7, b.IndCombust)
    End Sub

    ''' <summary>FrmImpRegolazione: a row ticked stays ticked when the form is activated again; another plant's node shows its zones.</summary>
    <Fact>
    Public Sub RegolazioneTieneLeSpunte()
        Dim e = modLeto.Prog.edif
        e.zoneH(1).maxImpRisc(1) = 1
        main.trvProg.SelectedNode = Nodo("ndImp/ndRiscaldamento/1/ndRiscReg")
        Application.DoEvents()
        Dim f = Global.Leto.My.MyProject.Forms.FrmImpRegolazione
        Dim zone = Function() f.GrdZone.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToArray
        Assert.Equal({e.zoneH(0).Descr, e.zoneH(2).Descr}, zone())
        f.GrdZone.Rows(1).Cells(2).Value = True
        ' the user comes back to the window: Windows raises Activated again
        GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {EventArgs.Empty})
        Assert.True(CBool(f.GrdZone.Rows(1).Cells(2).Value))
        main.trvProg.SelectedNode = Nodo("ndImp/ndRiscaldamento/2/ndRiscReg")
        Application.DoEvents()
        Assert.Equal({e.zoneH(1).Descr}, zone())
        Assert.Empty(errori)
    End Sub

    ''' <summary>FrmImpianto: a hot-water plant duplicated leaves each zone one heating share per heating plant.</summary>
    <Fact>
    Public Sub ImpiantoAcsDuplicato()
        Dim e = modLeto.Prog.edif
        main.trvProg.SelectedNode = Nodo("ndImp/ndAcquaCalda")
        Application.DoEvents()
        Clic(Global.Leto.My.MyProject.Forms.FrmImpianto.GrdImpianti, 7, 0)
        Application.DoEvents()
        Assert.Equal(2, e.impAcs.Count)
        Assert.All(e.zoneH, Sub(z) Assert.Equal(e.impRisc.Count, z.maxImpRisc.Count))
        Assert.Empty(errori)
    End Sub

    ''' <summary>FrmImpianto, heating, two plants: the first zone ticked and associated to plant 2, then a share of 40 typed for plant 1; each coverage cell shows its share.</summary>
    <Fact>
    Public Sub ZonaAssociataAlSecondoImpianto()
        Dim e = modLeto.Prog.edif
        main.trvProg.SelectedNode = Nodo("ndImp/ndRiscaldamento")
        Application.DoEvents()
        Dim f = Global.Leto.My.MyProject.Forms.FrmImpianto
        f.GrdZone.Rows(0).Cells(3).Value = True
        Clic(f.GrdImpianti, 6, 1)
        f.GrdZone.Rows(0).Cells(4).Value = "40"
        Assert.Equal({0.4, 1}, e.zoneH(0).maxImpRisc)
        Assert.Equal({"40", "100"}, {f.GrdZone.Rows(0).Cells(4).Value, f.GrdZone.Rows(0).Cells(5).Value})
        Assert.Empty(errori)
    End Sub

    ''' <summary>FrmPompaH: a pump with declared COP factors (type 4) keeps its type when opened after an absorption pump and when its kind is picked again.</summary>
    <Fact>
    Public Sub PompaDiCaloreDichiarataTieneIlTipo()
        Dim gen = modLeto.Prog.edif.impRisc(0).generazione.generatori
        gen.Add(New ClsPompaH(0) With {.descr = "Dichiarata", .TipoGen = 4})
        gen.Add(New ClsPompaH(0) With {.descr = "Assorbimento", .TipoGen = 2, .IndCombust = 1})
        main.InitNodiRiscGen(1)
        For Each i In {1, 2, 1}
            main.trvProg.SelectedNode = Nodo("ndImp/ndRiscaldamento/1/ndRiscGenerazione/" & i)
            Application.DoEvents()
        Next
        Assert.Equal(4, CType(gen(1), ClsPompaH).TipoGen)
        Dim f = Global.Leto.My.MyProject.Forms.FrmPompaH
        f.cboTipo.SelectedIndex = 1
        f.cboTipo.SelectedIndex = 0
        Assert.Equal(4, CType(gen(1), ClsPompaH).TipoGen)
        Assert.Empty(errori)
    End Sub

    ''' <summary>FrmPompaC: an air-to-water chiller with the eta 5 correction and not eta 6 keeps eta 5 when opened.</summary>
    <Fact>
    Public Sub RefrigeratoreTieneLaCorrezioneEta5()
        Dim e = modLeto.Prog.edif
        e.AggNuovoImp(3)
        e.zoneH(0).IDimpRaffr = 1
        Dim pc As New ClsPompaC With {.descr = "Chiller", .TipoGen = 1, .IndElemIn = 1, .IndElemOut = 2}
        pc.BcorrEta(5) = 1
        e.impRaffr(0).generazione.generatori.Add(pc)
        main.InitNodiRaffr()
        main.InitNodiRaffrGen(1)
        main.trvProg.SelectedNode = Nodo("ndImp/ndRaffrescamento/1/ndRaffrGenerazione/0")
        Application.DoEvents()
        Assert.Equal(1, CType(e.impRaffr(0).generazione.generatori(0), ClsPompaC).BcorrEta(5))
        Assert.Empty(errori)
    End Sub

    ''' <summary>FrmTrasporto opens FrmScalaMob: the daily energy of the accessory services typed in its row is the escalator's.</summary>
    <Fact>
    Public Sub ScalaMobileServiziAccessori()
        Dim sc As New ClsTrasporto("S") With {.descr = "Scala mobile"}
        modLeto.Prog.edif.trasporti.Add(sc)
        main.trvProg.SelectedNode = Nodo("ndImp/ndTrasporto")
        Application.DoEvents()
        Clic(Global.Leto.My.MyProject.Forms.FrmTrasporto.grdTrasporto, 5, 0)
        Application.DoEvents()
        Dim g = Global.Leto.My.MyProject.Forms.FrmScalaMob.grdE
        g.Rows(5).Cells(1).Value = "1.5"
        GetType(DataGridView).GetMethod("OnCellEndEdit", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(g, {New DataGridViewCellEventArgs(1, 5)})
        Assert.Equal(1.5, sc.Ealtri)
        Assert.Empty(errori)
    End Sub
End Class
