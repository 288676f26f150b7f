Imports System.Drawing
Imports System.Windows.Forms
Imports Xunit
Imports Leto

''' <summary>
''' On a display with no window manager Mono maximises no window; the main window takes the
''' screen, so the graphic input (1161 px wide beside the tree) shows its vertical sizes grid.
''' </summary>
Public Class FinestraTests
    Public Sub New()
        Progetto.Avvia()
    End Sub

    <Fact>
    Public Sub LaGraficaStaNellaFinestra()
        Progetto.Nuovo()
        Using d As New Dialoghi
            Dim main = Global.Leto.My.MyProject.Forms.FrmMainLeto
            main.Show()
            main.trvProg.SelectedNode = main.trvProg.Nodes(0).Nodes("ndInv").Nodes("ndZoneH").Nodes(0).Nodes("ndGraf")
            For i = 1 To 3 : Application.DoEvents() : Next
            Dim g = main.MdiChildren.OfType(Of FrmGraf).Single.GrdSpessVert
            Dim destra = main.PointToClient(g.PointToScreen(New Point(g.Width, 0))).X
            Assert.True(destra <= main.ClientSize.Width, $"{destra} > {main.ClientSize.Width}")
            main.Close()
        End Using
    End Sub

    ''' <summary>A window with a typed Q saved into an older archive table that has neither indQ nor Q: it opens again with its Q.</summary>
    <Fact>
    Public Sub QSalvatoInUnArchivioVecchio()
        Using cnn As New SQLite.SQLiteConnection("Data Source=:memory:")
            cnn.Open()
            Dim cmd As New SQLite.SQLiteCommand("CREATE TABLE finestre (ID INT, descr VARCHAR(255), area DOUBLE, Ff DOUBLE, U DOUBLE, eps DOUBLE, tipoDato TINYINT, indSpess TINYINT, indEps TINYINT, indGas TINYINT, tipo TINYINT, opa TINYINT, Lw DOUBLE, Hw DOUBLE, Lg DOUBLE, Hg DOUBLE, Hg2 DOUBLE)", cnn)
            cmd.ExecuteNonQuery()
            Dim fin As New torvemex.base.ClsFinestra With {.Descr = "Vecchia", .Q = 3.3}
            fin.Salva(cnn, 1)
            Dim r As New torvemex.base.ClsFinestra
            r.Apri(cnn, 1)
            Assert.Equal(3.3, r.Q, 9)
        End Using
    End Sub
End Class
