Imports System.Windows.Forms
Imports torvemex.base
Imports Xunit
Imports Leto

''' <summary>
''' Under Xvfb with no window manager Mono raises no Activated for a window shown with Show and no
''' Deactivate for a child left through the tree; the main window raises them where Mono did not.
''' </summary>
Public Class AttivazioneTests
    Public Sub New()
        Progetto.Avvia()
    End Sub

    ''' <summary>The tree's node at the keys under the root, e.g. "ndImp/ndRaffrescamento", then an index.</summary>
    Private Shared Function Nodo(main As FrmMainLeto, percorso As String, Optional i As Integer = -1) As TreeNode
        Dim nd = main.trvProg.Nodes(0)
        For Each k In percorso.Split("/"c)
            nd = nd.Nodes(k)
        Next
        Return If(i < 0, nd, nd.Nodes(i))
    End Function

    ''' <summary>Dati climatici → "Visualizza dati climatici": FrmClimaOraLeto, shown with Show, plots the months it reads in Activated.</summary>
    <Fact>
    Public Sub GraficoDelleTemperatureMensili()
        Dim p = Progetto.Nuovo()
        Using d As New Dialoghi
            Dim main = Global.Leto.My.MyProject.Forms.FrmMainLeto
            main.Show()
            main.trvProg.SelectedNode = Nodo(main, "ndClima")
            Application.DoEvents()
            Global.Leto.My.MyProject.Forms.FrmClima.BtnRad.PerformClick()
            ' the program's message loop, once the window is shown, goes idle
            Application.RaiseIdle(EventArgs.Empty)
            Dim f = Global.Leto.My.MyProject.Forms.FrmClimaOraLeto
            f.RbtGrafTemp.Checked = True
            Dim grafico = CType(f.Controls.Find("ChrCli", True)(0), DataVisualization.Charting.Chart)
            Assert.Equal(Enumerable.Range(1, 12).Select(Function(m) p.Clima.Mesi(m).Te), grafico.Series(0).Points.Select(Function(x) x.YValues(0)))
            ' FrmClimaOraLeto's Activated takes the hourly tab away
            Assert.Empty(f.Controls.Find("tpAnno", True))
            f.Close()
            main.Close()
        End Using
    End Sub

    ''' <summary>Cooling plant 1 (FrmAssocZone) with its zone ticked, left through the tree for plant 2: plant 1 keeps the zone.</summary>
    <Fact>
    Public Sub ZonaTenutaLasciandoLImpiantoDallAlbero()
        Dim p = Progetto.Nuovo()
        p.edif.AggNuovoImp(3)
        p.edif.AggNuovoImp(3)
        Using d As New Dialoghi
            Dim main = Global.Leto.My.MyProject.Forms.FrmMainLeto
            main.Show()
            main.trvProg.SelectedNode = Nodo(main, "ndImp/ndRaffrescamento", 1)
            Application.DoEvents()
            Global.Leto.My.MyProject.Forms.FrmAssocZone.GrdAssocZone.Rows(0).Cells(0).Value = True
            ' the user's click on the tree
            main.trvProg.Focus()
            main.trvProg.SelectedNode = Nodo(main, "ndImp/ndRaffrescamento", 2)
            Application.DoEvents()
            Assert.Equal(1, p.edif.zoneH(0).IDimpRaffr)
            main.Close()
        End Using
    End Sub

    ''' <summary>Grafica (FrmGraf) left through the menu for a form not made yet: "Aggiornare le tabelle?" asked once, as through the tree.</summary>
    <Fact>
    Public Sub GraficaLasciataDalMenuChiedeUnaVolta()
        Progetto.Nuovo()
        Dim main = Global.Leto.My.MyProject.Forms.FrmMainLeto
        main.Show()
        main.trvProg.SelectedNode = Nodo(main, "ndInv/ndZoneH", 0).Nodes("ndGraf")
        Application.DoEvents()
        ' the user answers once the program's loop is idle
        Dim domande = 0
        Dim rispondi As EventHandler = Sub()
                                           For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList
                                               If f.Text = "Grafico -> Tabelle" Then domande += 1
                                               f.Close()
                                           Next
                                       End Sub
        AddHandler Application.Idle, rispondi
        main.mnuClima.PerformClick()
        RemoveHandler Application.Idle, rispondi
        main.Close()
        Assert.Equal(1, domande)
    End Sub

    ''' <summary>A dialog opened from a child (FrmAssocZone) and closed: the child is neither left nor shown again, as Windows does for MDI children.</summary>
    <Fact>
    Public Sub DialogoDaUnFiglioNonLoLascia()
        Dim p = Progetto.Nuovo()
        p.edif.AggNuovoImp(3)
        Dim main = Global.Leto.My.MyProject.Forms.FrmMainLeto
        main.Show()
        main.trvProg.SelectedNode = Nodo(main, "ndImp/ndRaffrescamento", 1)
        Application.DoEvents()
        Dim figlio = Global.Leto.My.MyProject.Forms.FrmAssocZone, eventi = 0
        AddHandler figlio.Deactivate, Sub() eventi += 1
        AddHandler figlio.Activated, Sub() eventi += 1
        ' the user closes the dialog (and any message a form left open by another test shows) once the loop is idle
        Dim chiudi As EventHandler = Sub()
                                         For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList
                                             f.Close()
                                         Next
                                     End Sub
        AddHandler Application.Idle, chiudi
        Dim n As Integer
        Try
            Using dlg As New FrmFcop
                dlg.ShowDialog(figlio)
            End Using
            Application.RaiseIdle(EventArgs.Empty)
            n = eventi
            main.Close()
        Finally
            RemoveHandler Application.Idle, chiudi
        End Try
        Assert.Equal(0, n)
    End Sub
End Class
