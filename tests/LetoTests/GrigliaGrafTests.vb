Imports System.Reflection
Imports System.Windows.Forms
Imports torvemex.base
Imports Xunit
Imports Leto

''' <summary>
''' A value committed in a grid whose CellEndEdit rebuilds that grid (FrmParete's layers, FrmGraf's sizes).
''' The graphic input's elements and walls (ClsElemGraf, ClsZonaGraf).
''' </summary>
Public Class GrigliaGrafTests
    Public Sub New()
        Progetto.Avvia()
    End Sub

    ' Activated as Windows raises it for a window shown (no window manager under Xvfb).
    Private Shared Sub Attiva(f As Form)
        GetType(Form).GetMethod("OnActivated", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {EventArgs.Empty})
    End Sub

    ' The user's edit: the cell made current, typed into, committed; then the queued work runs.
    Private Shared Sub Digita(g As DataGridView, riga As Integer, col As Integer, testo As String)
        g.CurrentCell = g.Rows(riga).Cells(col)
        g.BeginEdit(True)
        g.EditingControl.Text = testo
        g.EndEdit()
        For i = 1 To 3 : Application.DoEvents() : Next
    End Sub

    ''' <summary>FrmParete as FrmArchOpa's "Stratigrafia" opens it: a thickness typed in, then OK.</summary>
    <Fact>
    Public Sub SpessoreDelloStratoNellaParete()
        Progetto.Nuovo()
        Dim errore As Exception = Nothing
        Using f As New FrmParete With {.Parete = Progetto.Muro("Muro", 0.08)}, t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   t.Stop()
                                   Try
                                       Attiva(f)
                                       ' the insulation (layer 2, row 3) from 0,08 to 0,1 m
                                       Digita(f.UcParete1.grdStrati, 3, 2, "0,1")
                                       f.btnOK.PerformClick()
                                   Catch ex As Exception
                                       errore = ex
                                       f.Close()
                                   End Try
                               End Sub
            t.Start()
            Dim esito = f.ShowDialog()
            If errore IsNot Nothing Then Throw errore
            Assert.Equal(DialogResult.OK, esito)
            Dim u = Progetto.Muro("Atteso", 0.1).U
            Assert.Equal(u, f.Parete.U, 9)
            Assert.Equal(u.ToString("0.000"), f.grdRis.Rows(4).Cells(0).Value)
        End Using
    End Sub

    Private Shared Function Grafica() As FrmGraf
        Dim f As New FrmGraf With {.IDzona = 1}
        f.Show()
        Attiva(f)
        Return f
    End Function

    <Fact>
    Public Sub MisuraVerticaleDelPavimento()
        Dim p = Progetto.Nuovo()
        Using d As New Dialoghi, f = Grafica()
            Digita(f.GrdSpessVert, 0, 0, "8")
            Assert.Equal(8.0, p.edif.zoneH(0).Graf.Pavimento.H(0))
            Assert.Equal("8", f.GrdSpessVert.Rows(1).Cells(0).Value)
        End Using
    End Sub

    <Fact>
    Public Sub MisuraOrizzontaleDelPavimento()
        Dim p = Progetto.Nuovo()
        Using d As New Dialoghi, f = Grafica()
            Digita(f.GrdSpessOrizz, 0, 0, "12")
            Assert.Equal(12.0, p.edif.zoneH(0).Graf.Pavimento.W(0))
            Assert.Equal("12", f.GrdSpessOrizz.Rows(0).Cells(1).Value)
        End Using
    End Sub

    ''' <summary>A floor width typed, then undone: the ceiling, which took the width, takes the old one back too.</summary>
    <Fact>
    Public Sub AnnullaMisuraDelPavimentoAncheNelSoffitto()
        Dim p = Progetto.Nuovo()
        Using d As New Dialoghi, f = Grafica()
            Dim graf = p.edif.zoneH(0).Graf, w = graf.Pavimento.W(0)
            Digita(f.GrdSpessOrizz, 0, 0, "12")
            ' the click on Undo (an MDI child of a hidden main window)
            GetType(Button).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.BtnUndo, {EventArgs.Empty})
            For i = 1 To 3 : Application.DoEvents() : Next
            Assert.Equal({w, w}, {graf.Pavimento.W(0), graf.Soffitto.W(0)})
        End Using
    End Sub

    ''' <summary>A project element handed to the drawing is not written back into its list (no "Modificare l'elemento" question, no change of FinProg).</summary>
    <Fact>
    Public Sub ElementoDelDisegnoNonModificaIlProgetto()
        Dim p = Progetto.Nuovo()
        Dim cambi = 0
        AddHandler p.edif.FinProg.CollectionChanged, Sub() cambi += 1
        Using d As New Dialoghi
            Dim muro As New ClsElemGraf(p.edif.ParProg(0)), finestra As New ClsElemGraf(p.edif.FinProg(0))
            Assert.Empty(d.Messaggi)
        End Using
        Assert.Equal(0, cambi)
    End Sub

    ''' <summary>The four walls of a new drawing are walls 1 to 4.</summary>
    <Fact>
    Public Sub PareteDelNuovoDisegnoNumerate()
        Dim g As New ClsZonaGraf
        g.Inizializza(100, 300)
        Assert.Equal({1, 2, 3, 4}, g.Muri.Select(Function(m) m.IDstrutt))
    End Sub

    ''' <summary>FrmGraf, thermal bridges on the plan: a click on its top edge (line 1, no row above) selects nothing.</summary>
    <Fact>
    Public Sub PonteSulBordoSuperioreDellaPianta()
        Dim g As New ClsZonaGraf
        g.Inizializza(16, 48)
        Dim s = g.Pavimento.Clone ' the plan as DefBordi copies it from the 4 x 4 m floor
        Dim uw = s.PuntoToInd({s.W(0) / 2, 0.05}, True)
        Assert.Equal(1, uw(1))
        Assert.False(s.BaddMat(uw(0), uw(1), 1))
    End Sub
End Class
