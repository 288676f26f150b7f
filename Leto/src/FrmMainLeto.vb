Imports torvemex.base

''' <summary>
''' Main window: the project tree on the left and the forms of the project as MDI children. A
''' node is found by its Name; zones, plants, tanks, generators, fans and photovoltaic systems are
''' found by their position (plants at Nodes(IDimp), after the project generators at index 0).
''' </summary>
Public Class FrmMainLeto
    Public inizioSalv As Date
    ' While above 0 the tree is being rebuilt and selections open nothing.
    Private nInit As Integer
    Private percSel As List(Of Integer)
    ' The form Attiva brought in front last, and whether it is at work.
    Private attivo As Form, attivando As Boolean

    Private Sub FrmMainLeto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Prog.ColForm(Me)
        BackColor = SystemColors.AppWorkspace
        ' The window takes the screen, as maximised (Mono maximises none on a display with no window manager).
        Bounds = Screen.PrimaryScreen.WorkingArea
        ' Mono on a display with no window manager raises no Activated for a window shown with Show or
        ' ShowDialog, and for a child not always Deactivate when it is left nor Activated when it is
        ' shown again (the forms load in Activated, some save in Deactivate): the form in front is
        ' followed here (Attiva) when the loop is idle, when a node is selected and when Mostra shows a child.
        AddHandler Application.Idle, Sub()
                                         Try
                                             Attiva(Davanti())
                                         Catch ex As Exception
                                             Application.OnThreadException(ex)
                                         End Try
                                         ' Mono leaves the windows disabled when a dialog shown with ShowDialog ends with Hide.
                                         If Enabled OrElse Application.OpenForms.Cast(Of Form).Any(Function(f) f.Modal AndAlso f.Visible) Then Exit Sub
                                         For Each f As Form In Application.OpenForms
                                             f.Enabled = True
                                         Next
                                     End Sub
        CaricaProg()
    End Sub

    ''' <summary>
    ''' Size of the MDI client area beside the tree.
    ''' </summary>
    Public Function MisuraInt() As Size
        Dim c As MdiClient = Controls.OfType(Of MdiClient)().FirstOrDefault()
        Return If(c Is Nothing, ClientSize, c.ClientSize)
    End Function

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        lblTempo.Text = (Now - inizioSalv).ToString("hh\:mm\:ss")
    End Sub

#Region "Albero del progetto"
    ''' <summary>
    ''' Rebuilds the whole tree from Prog, keeping the selected position, and sets the title.
    ''' </summary>
    Public Sub CaricaProg()
        ' Children closing with the main window may still call here.
        If IsDisposed OrElse Disposing Then Exit Sub
        Inizia()
        trvProg.BeginUpdate()
        trvProg.Nodes.Clear()
        Dim root As TreeNode = trvProg.Nodes.Add("ndProg", "Edificio")
        root.Nodes.Add("ndClima", "Dati climatici")
        root.Nodes.Add("ndUI", "Unità immobiliari")
        Dim inv As TreeNode = root.Nodes.Add("ndInv", "Involucro")
        Dim zH As TreeNode = inv.Nodes.Add("ndZoneH", "Zone riscaldate")
        For i As Integer = 0 To Prog.edif.zoneH.Count - 1
            zH.Nodes.Add(NodoZonaH(i))
        Next
        Dim zU As TreeNode = inv.Nodes.Add("ndZoneU", "Zone non riscaldate")
        For j As Integer = 0 To Prog.edif.zoneU.Count - 1
            zU.Nodes.Add(NodoZonaU(j))
        Next
        If Prog.edif.Bcalc11300 = 1 Then
            Dim imp As TreeNode = root.Nodes.Add("ndImp", "Impianti")
            imp.Nodes.Add("ndRiscaldamento", "Riscaldamento")
            imp.Nodes.Add("ndAcquaCalda", "Acqua calda sanitaria")
            imp.Nodes.Add("ndRaffrescamento", "Raffrescamento")
            imp.Nodes.Add("ndVentilazione", "Ventilazione meccanica")
            imp.Nodes.Add("ndFv", "Fotovoltaico")
            imp.Nodes.Add("ndTrasporto", "Trasporto")
            InitNodiRisc()
            InitNodiAcs()
            InitNodiRaffr()
            InitNodiVent()
            InitNodiFv()
        End If
        Dim ris As TreeNode = root.Nodes.Add("ndRis", "Risultati")
        If Prog.edif.Bcalc11300 = 1 Then
            ris.Nodes.Add("ndIndici", "Indici di prestazione")
            ris.Nodes.Add("ndApe", "Attestato di prestazione energetica")
            ris.Nodes.Add("ndVerLegge", "Verifiche di legge")
            ris.Nodes.Add("ndRisImp", "Risultati degli impianti")
        End If
        If Prog.edif.BcalcCarichi = 1 Then ris.Nodes.Add("ndCarico", "Carichi termici")
        root.Expand()
        inv.Expand()
        trvProg.EndUpdate()
        Finisci()
        Text = "LETO 6 - " & modIO.sFile
    End Sub

    Private Function NodoZonaH(i As Integer) As TreeNode
        Dim nd As New TreeNode(Prog.edif.zoneH(i).Descr) With {.Name = "ndZonaH"}
        Dim disp As TreeNode = nd.Nodes.Add("ndDispH", "Dispersioni e apporti solari")
        Dim hu As TreeNode = disp.Nodes.Add("ndZonaHU0", "Verso zone non riscaldate")
        For Each z As ClsZona In Prog.edif.zoneU
            hu.Nodes.Add("ndZonaHU", z.Descr)
        Next
        ' Each heated zone lists every other heated zone in order (FrmZone keeps this list only
        ' when the design loads are computed).
        If Prog.edif.BcalcCarichi = 1 Then
            Dim hh As TreeNode = disp.Nodes.Add("ndZonaHH0", "Verso altre zone riscaldate")
            For k As Integer = 0 To Prog.edif.zoneH.Count - 1
                If k <> i Then hh.Nodes.Add("ndZonaHH", Prog.edif.zoneH(k).Descr)
            Next
        End If
        disp.Nodes.Add("ndTerr", "Terreno")
        disp.Nodes.Add("ndVesp", "Vespaio aerato")
        nd.Nodes.Add("ndVent", "Ventilazione")
        nd.Nodes.Add("ndIllum", "Illuminazione")
        nd.Nodes.Add("ndGraf", "Grafica")
        Return nd
    End Function

    Private Function NodoZonaU(j As Integer) As TreeNode
        Dim nd As New TreeNode(Prog.edif.zoneU(j).Descr) With {.Name = "ndZonaU"}
        If Prog.edif.zoneU(j).BsemplHU <> 1 Then InitNodiDispU(nd, j + 1)
        Return nd
    End Function

    ''' <summary>
    ''' Puts the heat-loss node as first child of the node of unheated zone indZona (1-based).
    ''' </summary>
    Public Sub InitNodiDispU(nd As TreeNode, indZona As Integer)
        Dim d As New TreeNode("Dispersioni e apporti solari") With {.Name = "ndDispU", .Tag = indZona}
        d.Nodes.Add("ndTerr", "Terreno")
        d.Nodes.Add("ndVesp", "Vespaio aerato")
        nd.Nodes.Insert(0, d)
    End Sub

    ''' <summary>
    ''' Adds the node of the last zone (bTipo 0 heated, 1 unheated) and its entries in the lists of
    ''' the heated zones.
    ''' </summary>
    Public Sub NuovaZonaInTrv(bTipo As Byte)
        Dim inv As TreeNode = trvProg.Nodes(0).Nodes("ndInv")
        If bTipo = 0 Then
            Dim n As Integer = Prog.edif.zoneH.Count - 1
            inv.Nodes("ndZoneH").Nodes.Add(NodoZonaH(n))
            If Prog.edif.BcalcCarichi = 1 Then
                For i As Integer = 0 To n - 1
                    inv.Nodes("ndZoneH").Nodes(i).Nodes("ndDispH").Nodes("ndZonaHH0").Nodes.Add("ndZonaHH", Prog.edif.zoneH(n).Descr)
                Next
            End If
            ' A duplicated zone is served by the plants of its original.
            For k As Integer = 1 To Prog.edif.impRisc.Count : InitNodiRiscErog(k) : Next
            For k As Integer = 1 To Prog.edif.impRaffr.Count : InitNodiRaffrErog(k) : Next
        Else
            Dim z As ClsZona = Prog.edif.zoneU(Prog.edif.zoneU.Count - 1)
            inv.Nodes("ndZoneU").Nodes.Add(NodoZonaU(Prog.edif.zoneU.Count - 1))
            For Each nd As TreeNode In inv.Nodes("ndZoneH").Nodes
                nd.Nodes("ndDispH").Nodes("ndZonaHU0").Nodes.Add("ndZonaHU", z.Descr)
            Next
        End If
    End Sub

    Private Function NdServ(nome As String) As TreeNode
        If trvProg.Nodes.Count = 0 OrElse trvProg.Nodes(0).Nodes("ndImp") Is Nothing Then Return Nothing
        Return trvProg.Nodes(0).Nodes("ndImp").Nodes(nome)
    End Function

    Private Function NdImp(serv As String, k As Integer, nome As String) As TreeNode
        Dim s As TreeNode = NdServ(serv)
        If s Is Nothing OrElse k < 1 OrElse k >= s.Nodes.Count Then Return Nothing
        Return s.Nodes(k).Nodes(nome)
    End Function

    ''' <summary>
    ''' Replaces the children of nd with those crea adds; nothing happens when nd is missing.
    ''' </summary>
    Private Sub Ricrea(nd As TreeNode, crea As Action(Of TreeNodeCollection))
        If nd Is Nothing Then Exit Sub
        Inizia()
        nd.Nodes.Clear()
        crea(nd.Nodes)
        Finisci()
    End Sub

    Private Sub NodiImpianti(serv As String, impianti As List(Of ClsImpianto), nome As String, sotto As String())
        Ricrea(NdServ(serv), Sub(nn)
                                 nn.Add("ndGenProg", "Generatori del progetto")
                                 For Each imp As ClsImpianto In impianti
                                     Dim p As TreeNode = nn.Add(nome, imp.descr)
                                     For s As Integer = 0 To sotto.Length - 1 Step 2
                                         Dim d As TreeNode = p.Nodes.Add(sotto(s), sotto(s + 1))
                                         ' The distribution forms edit one level (ClsDistribuzione.TipoDistr 1-4) at a time.
                                         If sotto(s) Like "nd*Distr[WA]" Then
                                             For Each liv In {"Utenza", "Comune", "Primaria", "Generazione"}
                                                 d.Nodes.Add(sotto(s), liv)
                                             Next
                                         End If
                                     Next
                                 Next
                             End Sub)
    End Sub

    Public Sub InitNodiRisc()
        NodiImpianti("ndRiscaldamento", Prog.edif.impRisc, "ndImpRisc", {"ndRiscErog", "Emissione", "ndRiscReg", "Regolazione",
                     "ndRiscDistrW", "Distribuzione idronica", "ndRiscDistrA", "Distribuzione aeraulica", "ndRiscUta", "Unità di trattamento aria",
                     "ndRiscAcc", "Accumulo", "ndRiscGenerazione", "Generazione"})
        For k As Integer = 1 To Prog.edif.impRisc.Count
            InitNodiRiscErog(k)
            InitNodiRiscAcc(k)
            InitNodiRiscGen(k)
        Next
    End Sub

    Public Sub InitNodiAcs()
        NodiImpianti("ndAcquaCalda", Prog.edif.impAcs, "ndImpAcs", {"ndAcsGenerazione", "Generazione"})
        For k As Integer = 1 To Prog.edif.impAcs.Count
            InitNodiAcsGen(k)
        Next
    End Sub

    Public Sub InitNodiRaffr()
        NodiImpianti("ndRaffrescamento", Prog.edif.impRaffr, "ndImpRaffr", {"ndRaffrErog", "Emissione", "ndRaffrReg", "Regolazione",
                     "ndRaffrDistrW", "Distribuzione idronica", "ndRaffrDistrA", "Distribuzione aeraulica", "ndRaffrAcc", "Accumulo",
                     "ndRaffrGenerazione", "Generazione"})
        For k As Integer = 1 To Prog.edif.impRaffr.Count
            InitNodiRaffrErog(k)
            InitNodiRaffrAcc(k)
            InitNodiRaffrGen(k)
        Next
    End Sub

    Private Sub NodiGen(nd As TreeNode, generatori As List(Of ClsGeneratore), nome As String)
        Ricrea(nd, Sub(nn)
                       For Each g As ClsGeneratore In generatori
                           nn.Add(nome, If(String.IsNullOrEmpty(g.descr), SnomeGen(g.CatGen), g.descr))
                       Next
                   End Sub)
    End Sub

    Public Sub InitNodiRiscGen(indImp As Integer)
        NodiGen(NdImp("ndRiscaldamento", indImp, "ndRiscGenerazione"), Prog.edif.impRisc(indImp - 1).generazione.generatori, "ndGenRisc")
    End Sub

    Public Sub InitNodiAcsGen(indImp As Integer)
        NodiGen(NdImp("ndAcquaCalda", indImp, "ndAcsGenerazione"), Prog.edif.impAcs(indImp - 1).generazione.generatori, "ndGenAcs")
    End Sub

    Public Sub InitNodiRaffrGen(indImp As Integer)
        NodiGen(NdImp("ndRaffrescamento", indImp, "ndRaffrGenerazione"), Prog.edif.impRaffr(indImp - 1).generazione.generatori, "ndGenRaffr")
    End Sub

    Private Sub NodiSerb(nd As TreeNode, imp As ClsImpianto, nome As String)
        Ricrea(nd, Sub(nn)
                       For Each s As ClsSerbatoio In imp.accumulo.serbatoi
                           nn.Add(nome, s.descr)
                       Next
                   End Sub)
    End Sub

    Public Sub InitNodiRiscAcc(indImp As Integer)
        NodiSerb(NdImp("ndRiscaldamento", indImp, "ndRiscAcc"), Prog.edif.impRisc(indImp - 1), "ndSerbRisc")
    End Sub

    Public Sub InitNodiRaffrAcc(indImp As Integer)
        NodiSerb(NdImp("ndRaffrescamento", indImp, "ndRaffrAcc"), Prog.edif.impRaffr(indImp - 1), "ndSerbRaffr")
    End Sub

    ''' <summary>
    ''' One node per heated zone served by heating plant IDimp; its Tag is the 1-based zone.
    ''' </summary>
    Public Sub InitNodiRiscErog(IDimp As Integer)
        Ricrea(NdImp("ndRiscaldamento", IDimp, "ndRiscErog"), Sub(nn)
                                                                   For i As Integer = 0 To Prog.edif.zoneH.Count - 1
                                                                       Dim z As ClsZona = Prog.edif.zoneH(i)
                                                                       If z.maxImpRisc.Count >= IDimp AndAlso z.maxImpRisc(IDimp - 1) > 0 Then nn.Add("ndRiscErogZ", z.Descr).Tag = i + 1
                                                                   Next
                                                               End Sub)
    End Sub

    Public Sub InitNodiRaffrErog(IDimp As Integer)
        Ricrea(NdImp("ndRaffrescamento", IDimp, "ndRaffrErog"), Sub(nn)
                                                                     For i As Integer = 0 To Prog.edif.zoneH.Count - 1
                                                                         If Prog.edif.zoneH(i).IDimpRaffr = IDimp Then nn.Add("ndRaffrErogZ", Prog.edif.zoneH(i).Descr).Tag = i + 1
                                                                     Next
                                                                 End Sub)
    End Sub

    Public Sub InitNodiFv()
        Ricrea(NdServ("ndFv"), Sub(nn)
                                   For Each f As ClsFotovolt In Prog.edif.Fotovolt
                                       nn.Add("ndFotovolt", f.descr)
                                   Next
                               End Sub)
    End Sub

    Public Sub InitNodiVent()
        Ricrea(NdServ("ndVentilazione"), Sub(nn)
                                             For Each v As ClsVentilatore In Prog.edif.ventilatori
                                                 nn.Add("ndVentilatore", v.descr)
                                             Next
                                         End Sub)
    End Sub

    ' The selected position is taken when the first rebuild starts and selected again when the
    ' last one ends.
    Private Sub Inizia()
        If nInit = 0 Then
            percSel = New List(Of Integer)
            Dim nd As TreeNode = trvProg.SelectedNode
            Do While nd IsNot Nothing
                percSel.Insert(0, nd.Index)
                nd = nd.Parent
            Loop
        End If
        nInit += 1
    End Sub

    Private Sub Finisci()
        If nInit > 1 Then nInit -= 1 : Exit Sub
        Dim nd As TreeNode = Nothing
        Dim nn As TreeNodeCollection = trvProg.Nodes
        For Each i As Integer In percSel
            If i >= nn.Count Then Exit For
            nd = nn(i)
            nn = nd.Nodes
        Next
        If nd IsNot trvProg.SelectedNode Then trvProg.SelectedNode = nd
        nInit = 0
    End Sub
#End Region

#Region "Apertura delle maschere"
    Private Sub TrvProg_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles trvProg.AfterSelect
        If nInit > 0 OrElse e.Node Is Nothing Then Exit Sub
        Try
            ' The child is left before FormNodo sets the indexes of the next (FrmAssocZone saves its plant
            ' in Deactivate); a tree rebuilt there has the node selected again.
            Attiva(Nothing)
            Mostra(FormNodo(trvProg.SelectedNode))
        Catch ex As Exception
            MessageBox.Show(ex.Message, e.Node.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the other children and shows frm maximised; hiding first makes Activated reload it.
    ''' </summary>
    Private Sub Mostra(frm As Form)
        If frm Is Nothing Then Exit Sub
        For Each c As Form In MdiChildren
            If c.Visible Then c.Hide()
        Next
        Attiva(Nothing)
        ' A maximised child that also sizes itself to its content (AutoSize, set in some designers)
        ' makes Mono's MDI layout loop without end.
        frm.AutoSize = False
        modCom.Inizializza(frm)
        frm.Show()
        frm.Activate()
        Attiva(frm)
    End Sub

    ' The form in front: the program's last dialog open, else its window that has the focus, else the
    ' child shown (a message box or a dialog of Mono's leaves the form under it in front).
    Private Function Davanti() As Form
        Dim ff = Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible AndAlso Not f.IsMdiChild AndAlso f IsNot Me AndAlso f.GetType.Assembly IsNot GetType(Form).Assembly).ToList
        Return If(If(ff.LastOrDefault(Function(f) f.Modal), ff.FirstOrDefault(Function(f) f.ContainsFocus)), ActiveMdiChild)
    End Function

    ' Deactivate on the forms left and Activated on d through Mono's own switches (a child's window
    ' manager, a window's IsActive), which raise each only where Mono did not; not again inside one,
    ' nor once the main window is closed. A child is left only for another child or for none (tree, menu):
    ' a dialog or window in front of it leaves it active, as Windows does.
    Private Sub Attiva(d As Form)
        If attivando OrElse IsDisposed Then Exit Sub
        attivando = True
        Dim bf = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Try
            For Each f As Form In Application.OpenForms.Cast(Of Form).Append(attivo).Append(d).Distinct.Where(Function(x) x IsNot Nothing AndAlso x IsNot Me AndAlso Not x.IsDisposed AndAlso Not (x.IsMdiChild AndAlso d IsNot Nothing AndAlso Not d.IsMdiChild)).OrderBy(Function(x) x Is d).ToList
                If f.IsMdiChild Then
                    CallByName(GetType(Form).GetField("window_manager", bf).GetValue(f), If(f Is d, "RaiseActivated", "RaiseDeactivate"), CallType.Method)
                Else
                    GetType(Form).GetProperty("IsActive", bf).SetValue(f, f Is d)
                End If
            Next
            attivo = d
        Finally
            attivando = False
        End Try
    End Sub

    ' 1-based index of the zone whose subtree holds nd, 0 outside zones.
    Private Shared Function ZonaDi(nd As TreeNode) As Integer
        Do While nd IsNot Nothing
            If nd.Name = "ndZonaH" OrElse nd.Name = "ndZonaU" Then Return nd.Index + 1
            nd = nd.Parent
        Loop
        Return 0
    End Function

    ' Plant number (its index under the service node), 0 outside plants.
    Private Shared Function ImpDi(nd As TreeNode) As Integer
        Do While nd IsNot Nothing AndAlso nd.Parent IsNot Nothing
            If nd.Name Like "ndImp?*" AndAlso nd.Name <> "ndImp" Then Return nd.Index
            nd = nd.Parent
        Loop
        Return 0
    End Function

    ''' <summary>
    ''' Sets the index fields of the form that belongs to node nd and returns it.
    ''' </summary>
    Private Function FormNodo(nd As TreeNode) As Form
        Dim z As Integer = ZonaDi(nd)
        Dim k As Integer = ImpDi(nd)
        Dim bU As Byte = If(nd.Name = "ndDispU" OrElse (nd.Parent IsNot Nothing AndAlso nd.Parent.Name = "ndDispU"), 1, 0)
        Select Case nd.Name
            Case "ndProg" : Return FrmDatiEdif
            Case "ndClima" : Return FrmClima
            Case "ndUI" : Return FrmUI
            Case "ndInv", "ndZoneH", "ndZoneU", "ndZonaHU0", "ndZonaHH0" : Return FrmZone
            Case "ndZonaH" : FrmUte.indZona = z : Return FrmUte
            Case "ndZonaU" : FrmUteU.indZona = z : Return FrmUteU
            Case "ndZonaHU" : FrmUteU.indZona = nd.Index + 1 : Return FrmUteU
            ' Heated zone z lists the others, so its k-th entry is zone k+1 before z, k+2 after.
            Case "ndZonaHH" : FrmUte.indZona = If(nd.Index < z - 1, nd.Index + 1, nd.Index + 2) : Return FrmUte
            Case "ndDispH", "ndDispU"
                FrmPhiSol.indZona = z : FrmPhiSol.bU = bU : Return FrmPhiSol
            Case "ndTerr", "ndVesp"
                With FrmStruttTerr
                    .indZona = z : .bU = bU : .bVesp = If(nd.Name = "ndVesp", 1, 0)
                End With
                Return FrmStruttTerr
            Case "ndVent" : FrmVent.indZona = z : Return FrmVent
            Case "ndIllum" : FrmIllum.indZona = z : Return FrmIllum
            Case "ndGraf" : FrmGraf.IDzona = z : Return FrmGraf
            Case "ndImp", "ndRisImp" : Return FrmRisImp
            Case "ndRiscaldamento" : FrmImpianto.bServizio = ClsGeneratore.enumServ.risc : Return FrmImpianto
            Case "ndAcquaCalda" : FrmImpianto.bServizio = ClsGeneratore.enumServ.acs : Return FrmImpianto
            Case "ndRaffrescamento" : FrmImpianto.bServizio = ClsGeneratore.enumServ.raffr : Return FrmImpianto
            Case "ndGenProg"
                FrmImpGenerazione.bServizio = If(nd.Parent.Name = "ndAcquaCalda", ClsGeneratore.enumServ.acs, If(nd.Parent.Name = "ndRaffrescamento", ClsGeneratore.enumServ.raffr, ClsGeneratore.enumServ.risc))
                Return FrmImpGenerazione
            Case "ndImpRisc" : FrmAssocZone.tipoAss = 6 : FrmAssocZone.IDimp = k : Return FrmAssocZone
            Case "ndImpAcs" : FrmAssocZone.tipoAss = 0 : FrmAssocZone.IDimp = k : Return FrmAssocZone
            Case "ndImpRaffr" : FrmAssocZone.tipoAss = 3 : FrmAssocZone.IDimp = k : Return FrmAssocZone
            Case "ndRiscErog", "ndRaffrErog"
                FrmImpEmissione.bServizio = If(nd.Name = "ndRaffrErog", 3, 0) : FrmImpEmissione.indImp = k : Return FrmImpEmissione
            Case "ndRiscErogZ" : FrmImpRiscErog.indImp = k : FrmImpRiscErog.indZona = nd.Tag : Return FrmImpRiscErog
            Case "ndRaffrErogZ" : FrmImpRaffrErog.indImp = k : FrmImpRaffrErog.indZona = nd.Tag : Return FrmImpRaffrErog
            Case "ndRiscReg", "ndRaffrReg"
                FrmImpRegolazione.bServizio = If(nd.Name = "ndRaffrReg", 3, 0) : FrmImpRegolazione.indImp = k : Return FrmImpRegolazione
            Case "ndRiscDistrW" : FrmImpRiscDistrW.indImp = k : FrmImpRiscDistrW.distrW = Livello(Prog.edif.impRisc(k - 1), nd) : Return FrmImpRiscDistrW
            Case "ndRiscDistrA" : FrmImpRiscDistrA.indImp = k : FrmImpRiscDistrA.distrA = Livello(Prog.edif.impRisc(k - 1), nd) : Return FrmImpRiscDistrA
            Case "ndRiscUta" : frmImpRiscUta.indImp = k : Return frmImpRiscUta
            Case "ndRiscAcc" : FrmImpRiscAcc.indImp = k : Return FrmImpRiscAcc
            Case "ndSerbRisc" : FrmSerbRisc.indImp = k : FrmSerbRisc.indSerb = nd.Index + 1 : Return FrmSerbRisc
            Case "ndRiscGenerazione" : FrmImpRiscGen.indImp = k : Return FrmImpRiscGen
            Case "ndGenRisc" : Return FormGen(Prog.edif.impRisc(k - 1).generazione.generatori(nd.Index).CatGen, ClsGeneratore.enumServ.risc, k, nd.Index + 1)
            Case "ndAcsGenerazione" : FrmImpAcsGen.indImp = k : Return FrmImpAcsGen
            Case "ndGenAcs" : Return FormGen(Prog.edif.impAcs(k - 1).generazione.generatori(nd.Index).CatGen, ClsGeneratore.enumServ.acs, k, nd.Index + 1)
            Case "ndRaffrDistrW" : FrmImpRaffrDistrW.indImp = k : FrmImpRaffrDistrW.distrW = Livello(Prog.edif.impRaffr(k - 1), nd) : Return FrmImpRaffrDistrW
            Case "ndRaffrDistrA" : FrmImpRaffrDistrA.indImp = k : FrmImpRaffrDistrA.distrA = Livello(Prog.edif.impRaffr(k - 1), nd) : Return FrmImpRaffrDistrA
            Case "ndRaffrAcc" : FrmImpRaffrAcc.indImp = k : Return FrmImpRaffrAcc
            Case "ndSerbRaffr" : FrmSerbRaffr.indImp = k : FrmSerbRaffr.indSerb = nd.Index + 1 : Return FrmSerbRaffr
            Case "ndRaffrGenerazione" : FrmImpRaffrGen.indImp = k : Return FrmImpRaffrGen
            Case "ndGenRaffr" : FrmPompaC.indImp = k : FrmPompaC.indGen = nd.Index + 1 : Return FrmPompaC
            Case "ndVentilazione" : Return frmVentilazione
            Case "ndVentilatore" : FrmVentilatore.indVent = nd.Index + 1 : Return FrmVentilatore
            Case "ndFv" : Return FrmImpFV
            Case "ndFotovolt" : FrmFotovolt.IDfv = nd.Index + 1 : Return FrmFotovolt
            Case "ndTrasporto" : Return FrmTrasporto
            Case "ndRis" : Return If(Prog.edif.Bcalc11300 = 1, CType(FrmIndici, Form), FrmCarico)
            Case "ndIndici" : Return FrmIndici
            Case "ndApe" : Return FrmApe
            Case "ndVerLegge" : Return FrmVerLegge
            Case "ndCarico" : Return FrmCarico
        End Select
        Return Nothing
    End Function

    ' Distribution level of node nd: its level children pick one, the distribution node itself the user level.
    Private Shared Function Livello(imp As ClsImpianto, nd As TreeNode) As ClsDistribuzione
        If nd.Parent.Name <> nd.Name Then Return imp.distrUtenza
        Return {imp.distrUtenza, imp.distrComune, imp.distrPrim, imp.distrGener}(nd.Index)
    End Function

    ''' <summary>
    ''' Form of generator indGen of plant indImp (bServizio 0 heating, 1 hot water) by its category.
    ''' </summary>
    Friend Function FormGen(cat As Integer, bServizio As Byte, indImp As Integer, indGen As Integer) As Form
        Select Case cat
            Case ClsGeneratore.EnumCatGen.caldaia, ClsGeneratore.EnumCatGen.biomasse : FrmCald.bServizio = bServizio : FrmCald.indImp = indImp : FrmCald.indGen = indGen : Return FrmCald
            Case ClsGeneratore.EnumCatGen.PompaCalore : FrmPompaH.bServizio = bServizio : FrmPompaH.indImp = indImp : FrmPompaH.indGen = indGen : Return FrmPompaH
            Case ClsGeneratore.EnumCatGen.cogeneratore : FrmCogen.bServizio = bServizio : FrmCogen.indImp = indImp : FrmCogen.indGen = indGen : Return FrmCogen
            Case ClsGeneratore.EnumCatGen.Telerisc : FrmTeleRisc.bServizio = bServizio : FrmTeleRisc.indImp = indImp : FrmTeleRisc.indGen = indGen : Return FrmTeleRisc
            Case ClsGeneratore.EnumCatGen.SolTerm : FrmSolTerm.bServizio = bServizio : FrmSolTerm.indImp = indImp : FrmSolTerm.indGen = indGen : Return FrmSolTerm
            Case ClsGeneratore.EnumCatGen.EmissDir : FrmEmissDir.indImp = indImp : FrmEmissDir.indGen = indGen : Return FrmEmissDir
            Case ClsGeneratore.EnumCatGen.ScaldaAcqua : FrmScaldaAcqua.indImp = indImp : FrmScaldaAcqua.indGen = indGen : Return FrmScaldaAcqua
        End Select
        ' A hot-water generator shared with a heating plant is edited in the plant's list.
        FrmImpAcsGen.indImp = indImp
        Return FrmImpAcsGen
    End Function
#End Region

#Region "Menu"
    ' Children hold objects of the current project, so they are closed before it is replaced.
    Private Sub ChiudiFigli()
        For Each c As Form In MdiChildren
            c.Close()
        Next
    End Sub

    Private Sub Riapri()
        CaricaProg()
        ' CaricaProg keeps the node selected before: cleared first, the first node opens its form again.
        trvProg.SelectedNode = Nothing
        trvProg.SelectedNode = trvProg.Nodes(0)
    End Sub

    Private Sub MnuNuovo_Click(sender As Object, e As EventArgs) Handles mnuNuovo.Click
        ChiudiFigli()
        Prog = New ClsProgLeto
        ' Not the factors of the project opened before: the standard ones, as at the program's start.
        For i = 0 To 10 : fPnr(i) = FpStd(i)(0) : fPr(i) = FpStd(i)(1) : Next
        modIO.sFile = ""
        Riapri()
    End Sub

    Private Async Sub MnuApri_Click(sender As Object, e As EventArgs) Handles mnuApri.Click
        Using ofd As New OpenFileDialog With {.Filter = "File LETO (*.leto)|*.leto"}
            If ofd.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            ChiudiFigli()
            modIO.sFile = ofd.FileName
        End Using
        Await modIO.ApriProgLeto()
        Riapri()
    End Sub

    Private Async Sub MnuSalva_Click(sender As Object, e As EventArgs) Handles mnuSalva.Click, mnuSalvaCome.Click
        Dim vecchio As String = modIO.sFile
        If sender Is mnuSalvaCome Then modIO.sFile = ""
        Await modIO.SalvaProgLeto()
        If modIO.sFile = "" Then modIO.sFile = vecchio
    End Sub

    Private Sub MnuImporta_Click(sender As Object, e As EventArgs) Handles mnuImporta.Click
        ChiudiFigli()
        modIO.InputTab()
        Riapri()
    End Sub

    Private Sub MnuEsci_Click(sender As Object, e As EventArgs) Handles mnuEsci.Click
        Close()
    End Sub

    Private Sub MnuForm_Click(sender As Object, e As EventArgs) Handles mnuClima.Click, mnuDatiEdif.Click, mnuUI.Click, mnuZone.Click,
        mnuFp.Click, mnuElementi.Click, mnuImpElem.Click, mnuApe.Click, mnuIndici.Click, mnuVerLegge.Click, mnuRisImp.Click, mnuCarico.Click, mnuRelazione.Click
        ' The child is left before the next form is made, as from the tree: a new child's MdiParent has Mono
        ' raise Deactivate outside Attiva, where FrmGraf's question let the idle loop raise Activated again.
        Attiva(Nothing)
        Dim f As Form = Nothing
        Select Case True
            Case sender Is mnuClima : f = FrmClima
            Case sender Is mnuDatiEdif : f = FrmDatiEdif
            Case sender Is mnuUI : f = FrmUI
            Case sender Is mnuZone : f = FrmZone
            Case sender Is mnuFp : f = FrmFp
            Case sender Is mnuElementi : f = FrmElementi
            Case sender Is mnuImpElem : f = FrmImpElem
            Case sender Is mnuApe : f = FrmApe
            Case sender Is mnuIndici : f = FrmIndici
            Case sender Is mnuVerLegge : f = FrmVerLegge
            Case sender Is mnuRisImp : f = FrmRisImp
            Case sender Is mnuCarico : f = FrmCarico
            Case sender Is mnuRelazione : f = FrmSelRel
        End Select
        ' As from the tree: an error of the form's loading is shown, not left to end the program.
        Try
            Mostra(f)
        Catch ex As Exception
            MessageBox.Show(ex.Message, CType(sender, ToolStripItem).Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub MnuManuale_Click(sender As Object, e As EventArgs) Handles mnuManuale.Click
        frmManuale.Show()
        frmManuale.Activate()
    End Sub

    Private Sub MnuAbout_Click(sender As Object, e As EventArgs) Handles mnuAbout.Click
        FrmAbout.ShowDialog(Me)
    End Sub
#End Region

End Class
