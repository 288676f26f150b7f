Imports System.Reflection
Imports System.Windows.Forms
Imports torvemex.base
Imports Xunit
Imports Leto

''' <summary>An element's layers, orientation and boundary edited in FrmParete, as FrmArchOpa's "Stratigrafia" opens it.</summary>
Public Class StratigrafiaTests
    Public Sub New()
        Progetto.Avvia()
    End Sub

    ' Shown, with Activated as Windows raises it (no window manager under Xvfb).
    Private Shared Function Apri(p As ClsPareteTermica) As FrmParete
        Dim f As New FrmParete With {.Parete = p}
        f.Show()
        GetType(Form).GetMethod("OnActivated", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {EventArgs.Empty})
        Return f
    End Function

    <Fact>
    Public Sub ApriUnPavimentoSuVespaioAeratoPoiSoffitto()
        Progetto.Nuovo()
        Using f = Apri(New ClsPareteLeto(modLeto.Prog.Clima) With {.Orient = 0})
            Dim p = Progetto.Muro("Pavimento", 0.08)
            p.Orient = -1
            p.Bint = 3
            ' the element picked in FrmApriPar, handed back in its Tag
            Using t As New Timer With {.Interval = 100}
                AddHandler t.Tick, Sub()
                                       Dim a = Application.OpenForms.OfType(Of FrmApriPar).FirstOrDefault
                                       If a Is Nothing Then Return
                                       t.Stop()
                                       a.Tag = p
                                       a.DialogResult = DialogResult.OK
                                   End Sub
                t.Start()
                f.btnApri.PerformClick()
            End Using
            Assert.Equal(-1, f.Parete.Orient)
            Assert.True(f.rbtOrPav.Checked)
            Assert.Equal(3, f.cboLim.SelectedIndex)
            ' made a ceiling: neither the ground nor a crawl space is below it
            f.rbtOrSoff.Checked = True
            Assert.Equal(0, f.Parete.Orient)
            Assert.Equal(2, f.cboLim.Items.Count)
        End Using
    End Sub

    ''' <summary>A floor over a crawl space opened again keeps its boundary.</summary>
    <Fact>
    Public Sub RiapreUnPavimentoSuVespaioAerato()
        Progetto.Nuovo()
        Dim p = Progetto.Muro("Pavimento", 0.08)
        p.Orient = -1
        p.Bint = 3
        Using f = Apri(p)
            Assert.Equal(3, f.cboLim.SelectedIndex)
            Assert.Equal(3, f.Parete.Bint)
        End Using
    End Sub

    <Fact>
    Public Sub SpostaGiuDallaPrimaRiga()
        Progetto.Nuovo()
        Using f = Apri(Progetto.Muro("Muro", 0.08))
            Dim strati = f.Parete.materiali.ToList
            ' the row above the first layer
            f.UcParete1.grdStrati.CurrentCell = f.UcParete1.grdStrati.Rows(0).Cells(1)
            f.UcParete1.btnGiu.PerformClick()
            Assert.Equal(strati, f.Parete.materiali)
        End Using
    End Sub
End Class
