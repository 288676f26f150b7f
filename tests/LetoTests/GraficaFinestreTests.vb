Imports System.Reflection
Imports System.Windows.Forms
Imports torvemex.base
Imports Xunit
Imports Leto

''' <summary>
''' The graphic input (FrmGraf): a window known by its area only ("Dato noto") placed on a wall, and the
''' zone's areas and volumes that "Grafico -> Tabelle" takes from the drawing.
''' </summary>
Public Class GraficaFinestreTests
    Public Sub New()
        Progetto.Avvia()
    End Sub

    ''' <summary>The window is drawn as a square of its area; the project's window keeps its area and U.</summary>
    <Fact>
    Public Sub FinestraDatoNotoNelMuro()
        Dim p = Progetto.Nuovo()
        Dim fin As New ClsFinestra(p.Clima) With {.Descr = "Nota", .Area = 2, .U = 1.4}
        p.edif.FinProg.Add(fin)
        Dim muro As New ClsStruttGraf(1)
        muro.W(0) = 10 : muro.H(0) = 3
        muro.InsFin(2, 1, 1)
        Assert.Equal(Math.Sqrt(2), muro.H(1), 9)
        Assert.Equal(2.0, fin.Area, 9)
        Assert.Equal(1.4, fin.U, 9)
    End Sub

    ''' <summary>Floor sized 10 x 10 m, then its element chosen in the structures grid: the tables get its area.</summary>
    <Fact>
    Public Sub ElementoDelPavimentoNelleTabelle()
        Dim p = Progetto.Nuovo()
        Using d As New Dialoghi, f As New FrmGraf With {.IDzona = 1}
            f.Show()
            GetType(Form).GetMethod("OnActivated", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {EventArgs.Empty})
            For Each grd In {f.GrdSpessOrizz, f.GrdSpessVert}
                grd.CurrentCell = grd.Rows(0).Cells(0)
                grd.BeginEdit(True)
                grd.EditingControl.Text = "10"
                grd.EndEdit()
                Application.DoEvents()
            Next
            f.GrdStrutt.CurrentCell = f.GrdStrutt.Rows(0).Cells("ColElemPrinc")
            f.GrdStrutt.BeginEdit(True)
            CType(f.GrdStrutt.EditingControl, ComboBox).SelectedItem = "Copertura"
            f.GrdStrutt.EndEdit()
            Application.DoEvents()
            p.edif.zoneH(0).GrafToTab(1)
            Assert.Equal(100.0, p.edif.zoneH(0).AreaL, 9)
            Assert.Equal(300.0, p.edif.zoneH(0).VolN, 9)
        End Using
    End Sub

    ''' <summary>Grafica of a second zone after the first's: the structures grid shows the second zone's floor, not the first's.</summary>
    <Fact>
    Public Sub StruttureDellaSecondaZona()
        Dim p = Progetto.Nuovo()
        p.edif.DuplZonaH(0)
        p.edif.zoneH(0).Graf.Pavimento.ElemPrinc = New ClsElemGraf(p.edif.ParProg.First(Function(x) x.Orient <= 0))
        Using d As New Dialoghi, f As New FrmGraf
            f.Show()
            For Each z In {1, 2}
                f.IDzona = z
                GetType(Form).GetMethod("OnActivated", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {EventArgs.Empty})
            Next
            Assert.Equal(p.edif.zoneH(1).Graf.Pavimento.ElemPrinc.Descr, f.GrdStrutt.Rows(0).Cells("ColElemPrinc").Value)
        End Using
    End Sub
End Class
