Imports System.Reflection
Imports System.Windows.Forms
Imports torvemex.base
Imports Xunit
Imports Leto

''' <summary>
''' Behind the start, the main window opens every form of Leto and of the library, with a project of a
''' heated and an unheated zone and a plant of each service: through each node of its tree and its menus, the rest
''' as their callers open them (index fields at 1, the project's objects). No form may throw or show an error.
''' </summary>
Public Class FormeTests
    Private ReadOnly errori As New List(Of String)
    Private corrente As String

    Public Sub New()
        Progetto.Avvia()
    End Sub

    Private Sub Errore(sender As Object, e As Threading.ThreadExceptionEventArgs)
        errori.Add(corrente & ": " & e.Exception.ToString)
    End Sub

    ' Runs apri, lets Load and Activated run, and keeps what failed: an exception or a message box (the tree shows its errors so).
    Private Sub Apri(d As Dialoghi, nome As String, apri As Action)
        corrente = nome
        Dim n = d.Messaggi.Count
        Try
            apri()
            For i = 1 To 3 : Application.DoEvents() : Next
        Catch ex As Exception
            errori.Add(nome & ": " & ex.ToString)
        End Try
        ' questions (save? delete?) are the forms' own prompts
        errori.AddRange(d.Messaggi.Skip(n).Where(Function(m) Not m.TrimEnd.EndsWith("?")).Select(Function(m) nome & ": message box " & m))
    End Sub

    ' Index paths of every node, so a node is found again after the forms rebuild the tree.
    Private Shared Function Percorsi(nn As TreeNodeCollection, pre As Integer()) As IEnumerable(Of Integer())
        Return nn.Cast(Of TreeNode).SelectMany(Function(nd) {pre.Append(nd.Index).ToArray}.Concat(Percorsi(nd.Nodes, pre.Append(nd.Index).ToArray)))
    End Function

    ' The form as its callers have it: Leto's default instance, index fields at 1, objects of the project by type.
    Private Shared Function Istanza(t As Type, oggetti As List(Of Object)) As Form
        Dim def = GetType(Global.Leto.My.MyProject.MyForms).GetProperty(t.Name)
        Dim f = CType(If(def IsNot Nothing, def.GetValue(Global.Leto.My.MyProject.Forms), Activator.CreateInstance(t)), Form)
        For Each c In t.GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).Where(Function(x) x.IsPublic OrElse x.IsAssembly)
            If (c.FieldType Is GetType(Integer) OrElse c.FieldType Is GetType(Byte)) AndAlso (c.Name Like "ind*" OrElse c.Name Like "ID*") Then
                c.SetValue(f, Convert.ChangeType(1, c.FieldType))
            ElseIf Not c.FieldType.IsValueType AndAlso c.GetValue(f) Is Nothing AndAlso Not GetType([Delegate]).IsAssignableFrom(c.FieldType) Then
                Dim o = oggetti.FirstOrDefault(Function(x) c.FieldType.IsInstanceOfType(x))
                If o Is Nothing AndAlso c.FieldType.GetConstructor(Type.EmptyTypes) IsNot Nothing Then o = Activator.CreateInstance(c.FieldType)
                c.SetValue(f, o)
            End If
        Next
        Return f
    End Function

    <Fact>
    Public Sub OgniFormSiApre()
        Dim p = Progetto.Nuovo()
        Dim oggetti As New List(Of Object)
        With p.edif
            .BcalcCarichi = 1
            .AddZonaU()
            Dim risc = .impRisc(0)
            For Each g As ClsGeneratore In {New ClsPompaH(0), New ClsCogeneratore(0), New ClsTelerisc(0), New ClsSolTerm(0), New ClsEmissDir}
                g.descr = g.GetType.Name
                risc.generazione.generatori.Add(g)
            Next
            .impAcs(0).generazione.generatori.Add(New ClsScaldaAcqua With {.descr = "Scaldaacqua"})
            risc.accumulo.serbatoi.Add(New ClsSerbatoio(0))
            .AggNuovoImp(3)
            .zoneH(0).IDimpRaffr = 1
            .impRaffr(0).generazione.generatori.Add(New ClsPompaC With {.descr = "Pompa di calore"})
            .impRaffr(0).accumulo.serbatoi.Add(New ClsSerbatoio(3))
            .ventilatori.Add(New ClsVentilatore With {.descr = "Ventilatore"})
            .Fotovolt.Add(New ClsFotovolt With {.descr = "Fotovoltaico"})
            .trasporti.Add(New ClsTrasporto("A"))
            For Each imp In .impRisc.Concat(.impAcs).Concat(.impRaffr)
                oggetti.AddRange(imp.generazione.generatori)
            Next
            ' what the callers hand over: the project's elements, new auxiliaries, sub-zones and pipes, the archive to import from
            oggetti.AddRange({ .ParProg(0), .FinProg(0), .PonProg(0), p.Clima, .CarichiZo(0), New ClsAuxDistr(1), New ClsSubZona(1),
                              New ClsTubo(0, 0), New Data.SQLite.SQLiteCommand("", ZenvozoIO.connUte)})
        End With
        Dim xls = IO.Path.Combine(Avvio.Cartella, "foglio.xlsx")
        Using wb As New ClosedXML.Excel.XLWorkbook
            wb.AddWorksheet("Clima").Cell(1, 1).Value = 1
            wb.SaveAs(xls)
        End Using
        Using d As New Dialoghi
            AddHandler Application.ThreadException, AddressOf Errore
            Try
                Dim main = Global.Leto.My.MyProject.Forms.FrmMainLeto
                Apri(d, "FrmMainLeto", AddressOf main.Show)
                For Each perc In Percorsi(main.trvProg.Nodes, {}).ToList
                    Dim nn = main.trvProg.Nodes, nd As TreeNode = Nothing
                    For Each i In perc
                        nd = If(i < nn.Count, nn(i), Nothing)
                        If nd Is Nothing Then Exit For
                        nn = nd.Nodes
                    Next
                    If nd IsNot Nothing Then Apri(d, nd.FullPath, Sub() main.trvProg.SelectedNode = nd)
                Next
                For Each m In main.MainMenuStrip.Items.OfType(Of ToolStripMenuItem).Where(Function(x) x.Name Like "mnu*" AndAlso x IsNot main.mnuFile).SelectMany(Function(x) If(x.HasDropDownItems, x.DropDownItems.OfType(Of ToolStripMenuItem), {x})).ToList
                    Apri(d, m.Text, AddressOf m.PerformClick)
                Next
                Dim aperte = Application.OpenForms.Cast(Of Form).Concat(main.MdiChildren).Select(Function(f) f.GetType).ToList
                For Each t In {GetType(FrmMainLeto), GetType(FrmPW)}.SelectMany(Function(x) x.Assembly.GetTypes).Where(Function(x) GetType(Form).IsAssignableFrom(x) AndAlso Not x.IsAbstract AndAlso Not aperte.Contains(x))
                    Dim f As Form = Nothing
                    Apri(d, t.Name, Sub()
                                        f = Istanza(t, oggetti)
                                        Dim o As Object = f
                                        Select Case t.Name
                                            Case "FrmLocIllum" : o.indLoc = 0 ' a new room, as FrmIllum adds it
                                            Case "FrmImportaExcel" : o.Tag = xls
                                            Case "FrmUtubiAria" : o.tubo = New ClsTubo(1, 0)
                                            Case "FrmParete"
                                                o.Parete = p.edif.ParProg(0).Clone
                                                o.CallNewParete = New Func(Of ClsPareteTermica)(Function() New ClsPareteLeto(p.Clima))
                                        End Select
                                        f.Show()
                                        ' no window manager activates a top-level window under Xvfb: Activated is raised as Windows would
                                        If f.Visible AndAlso f.MdiParent Is Nothing Then GetType(Form).GetMethod("OnActivated", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {EventArgs.Empty})
                                    End Sub)
                    If f IsNot Nothing AndAlso Not f.IsDisposed Then f.Close()
                Next
                ' the art: each image and icon of both parts' My.Resources loads
                For Each r In {GetType(FrmMainLeto), GetType(FrmPW)}.Select(Function(x) x.Assembly.GetType(x.Namespace & ".My.Resources.Resources")).SelectMany(Function(x) x.GetProperties(BindingFlags.Static Or BindingFlags.NonPublic)).Where(Function(x) x.PropertyType Is GetType(Drawing.Bitmap) OrElse x.PropertyType Is GetType(Drawing.Icon))
                    Apri(d, "My.Resources." & r.Name, Sub() If r.GetValue(Nothing) Is Nothing Then Throw New Resources.MissingManifestResourceException(r.Name))
                Next
                main.Close()
            Finally
                RemoveHandler Application.ThreadException, AddressOf Errore
            End Try
        End Using
        Assert.True(errori.Count = 0, errori.Count & " failed:" & vbLf & String.Join(vbLf, errori))
    End Sub

    ''' <summary>FrmDatiApeConv activated on a certificate with an inspection: its stored date stays, not the picker's.</summary>
    <Fact>
    Public Sub DataSopralluogoMantenuta()
        Dim p = Progetto.Nuovo()
        Dim data As New Date(2020, 3, 15)
        For Each c In {p.edif.certEdif, p.edif.certConv}
            c.datiCert.bSoprall = 1
            c.datiCert.dataSoprall = data
        Next
        Using f As New FrmDatiApeConv
            f.Show()
            GetType(Form).GetMethod("OnActivated", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {EventArgs.Empty})
        End Using
        Assert.Equal(data, p.edif.certConv.datiCert.dataSoprall)
    End Sub

    ''' <summary>FrmApe with a first unit that has no zones: unticking the row of the second unit takes its zone out of the conventional certificate.</summary>
    <Fact>
    Public Sub ApeRigaDellUnitaDopoUnaSenzaZone()
        Dim p = Progetto.Nuovo()
        p.edif.UnitImm.Add(New ClsCertificato With {.Descr = "Vuota"})
        p.edif.UnitImm.Add(New ClsCertificato With {.Descr = "Con zona"})
        p.edif.zoneH(0).IDcert = 2
        p.edif.AggiornaCert()
        Using f As New FrmApe
            f.Show()
            GetType(Form).GetMethod("OnActivated", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {EventArgs.Empty})
            GetType(FrmApe).GetMethod("GrdZone_CellMouseUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {f.GrdZone, New DataGridViewCellMouseEventArgs(0, 0, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))})
        End Using
        Assert.Empty(p.edif.certConv.indZone)
    End Sub

    ''' <summary>FrmDatiApeConv activated again after the third cadastral entry was picked, the data now down to one entry: entry 0 is shown and kept.</summary>
    <Fact>
    Public Sub DatiCatastaliRicaricatiSullaPrimaVoce()
        Dim p = Progetto.Nuovo()
        For Each c In {p.edif.certEdif, p.edif.certConv}
            c.datiCert.indirEdif = "Via Roma 1"
            c.datiCert.Catasto(0).foglio = "10" : c.datiCert.Catasto(0).particella = "1"
            c.datiCert.Catasto.Add(New ClsCatasto With {.foglio = "20"})
            c.datiCert.Catasto.Add(New ClsCatasto With {.foglio = "30"})
        Next
        Dim attiva = GetType(Form).GetMethod("OnActivated", BindingFlags.Instance Or BindingFlags.NonPublic)
        Using f As New FrmDatiApeConv
            f.Show()
            attiva.Invoke(f, {EventArgs.Empty})
            f.CboCatasto.SelectedIndex = 2
            For Each c In {p.edif.certEdif, p.edif.certConv}
                c.datiCert.Catasto.RemoveRange(1, 2)
            Next
            attiva.Invoke(f, {EventArgs.Empty})
            Assert.Equal(("10", "10"), (f.txtFoglio.Text, p.edif.certConv.datiCert.Catasto(0).foglio))
        End Using
    End Sub

    ''' <summary>FrmDatiApeConv activated on a certificate with an emission date: the picker shows it and it stays.</summary>
    <Fact>
    Public Sub DataEmissioneCaricata()
        Dim p = Progetto.Nuovo()
        Dim data As New Date(2020, 5, 4)
        With p.edif.certConv.datiCert
            .DataEmiss = data
            .indirEdif = "Via Roma 1"
            .Catasto(0).foglio = "10" : .Catasto(0).particella = "1"
            .bSoprall = 1 : .dataSoprall = data
        End With
        Using f As New FrmDatiApeConv
            f.Show()
            GetType(Form).GetMethod("OnActivated", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {EventArgs.Empty})
            Assert.Equal((data, data), (f.DtpEmiss.Value, p.edif.certConv.datiCert.DataEmiss))
        End Using
    End Sub

    ''' <summary>FrmImpRaffrErog's monthly grid: the first column is the emitters' load factor, the second their mean power.</summary>
    <Fact>
    Public Sub ErogazioneRaffrescamentoMostraIlFattoreDiCarico()
        Dim p = Progetto.Nuovo()
        p.edif.AggNuovoImp(3)
        p.edif.zoneH(0).IDimpRaffr = 1
        Using f As New FrmImpRaffrErog With {.indImp = 1, .indZona = 1}
            f.Show()
            GetType(Form).GetMethod("OnActivated", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {EventArgs.Empty})
            Dim emi = p.edif.impRaffr(0).emiss(0)
            Assert.Equal(Enumerable.Range(1, 12).Select(Function(i) emi.FC(i).ToString("0.00")), f.grdThetaWemiss.Rows.Cast(Of DataGridViewRow).Take(12).Select(Function(r) r.Cells(0).Value.ToString))
        End Using
    End Sub

    ''' <summary>FrmScaldaAcqua on a stored water heater, description and power edited, then Annulla: the stored generator is as before.</summary>
    <Fact>
    Public Sub ScaldaAcquaAnnullaRipristina()
        Dim p = Progetto.Nuovo()
        p.edif.impAcs(0).generazione.generatori.Add(New ClsScaldaAcqua With {.descr = "Scaldaacqua", .PhiPn = 10})
        Using f As New FrmScaldaAcqua With {.indImp = 1, .indGen = 2}
            f.Show()
            GetType(Form).GetMethod("OnActivated", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {EventArgs.Empty})
            f.txtDescr.Text = "Cambiato"
            f.txtPhiPn.Text = "20"
            GetType(FrmScaldaAcqua).GetMethod("BtnAnn_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {f.btnAnn, EventArgs.Empty})
        End Using
        Dim gen = p.edif.impAcs(0).generazione.generatori(1)
        Assert.Equal(("Scaldaacqua", 10.0), (gen.descr, gen.PhiPn))
    End Sub

    ''' <summary>FrmCd's default button after an edit: the default factors of a modulating pump come back.</summary>
    <Fact>
    Public Sub CdTornaAiValoriDiDefault()
        Using f As New FrmCd With {.bCdUte = 1, .bMod = 1}
            f.cd(1) = 0.5
            f.Show()
            f.btnDefault.PerformClick()
            Assert.Equal((0.72, 0.72.ToString), (f.cd(1), f.grdCd.Rows(0).Cells(0).Value.ToString))
        End Using
    End Sub

    ''' <summary>The year box of a generator or PV form: "-", a key the box lets through, stores year 0 instead of stopping the form.</summary>
    <Theory>
    <InlineData("FrmPompaC")>
    <InlineData("FrmPompaCprog")>
    <InlineData("FrmScaldaAcquaProg")>
    <InlineData("FrmPompaH")>
    <InlineData("FrmPompaHprog")>
    <InlineData("FrmFotovolt")>
    Public Sub AnnoNonNumerico(nome As String)
        Using f = CType(Activator.CreateInstance(GetType(FrmMainLeto).Assembly.GetType(GetType(FrmMainLeto).Namespace & "." & nome)), Form)
            CType(f.Controls.Find("txtAnno", True).Single, TextBox).Text = "-"
        End Using
    End Sub
End Class
