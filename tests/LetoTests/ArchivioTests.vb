Imports System.Data.SQLite
Imports torvemex.base
Imports Xunit

''' <summary>Walls saved into the user archive (ZenvozoIO.connUte) and opened again, as FrmParete and FrmArchOpa do.</summary>
Public Class ArchivioTests
    ''' <summary>
    ''' Avvio.Avvia does its work only once per run, so every test finds connUte open in a fresh
    ''' user folder behind a passed licence check.
    ''' </summary>
    Public Sub New()
        Avvio.Avvia()
    End Sub

    ''' <summary>
    ''' Copies the layers of PareteTests.Muro and runs Calcola, so U and Yie are set before saving
    ''' and can be compared after reopening.
    ''' </summary>
    Private Shared Function Parete(descr As String) As ClsPareteLeto
        Dim p As New ClsPareteLeto
        For Each m In PareteTests.Muro().materiali
            p.materiali.Add(m)
        Next
        p.Descr = descr
        p.Orient = 1
        p.Calcola()
        Return p
    End Function

    ''' <summary>
    ''' Returns every ID saved under that description; callers use Single, so a second row with the
    ''' same name fails the test just as a missing one does.
    ''' </summary>
    Private Shared Function IDpar(descr As String) As Integer()
        Using cmd As New SQLiteCommand("SELECT IDpar FROM pareti WHERE descr=@d", ZenvozoIO.connUte)
            cmd.Parameters.AddWithValue("@d", descr)
            Using dr = cmd.ExecuteReader
                Dim ids As New List(Of Integer)
                While dr.Read
                    ids.Add(CInt(dr(0)))
                End While
                Return ids.ToArray
            End Using
        End Using
    End Function

    <Fact>
    Public Sub PareteSalvataERiapertaConGliStessiStratiEU()
        Dim p = Parete("Muro a cappotto")
        ' The test expects Salva to set this variable to Sì for a name not yet in the archive.
        Dim salva = ZenvozoIO.Salva.Nessuna
        p.Salva(ZenvozoIO.connUte, salva)
        Assert.Equal(ZenvozoIO.Salva.Sì, salva)

        Dim q As New ClsPareteLeto
        q.Apri(ZenvozoIO.connUte, "pareti", "paretiMat", 0, IDpar(p.Descr).Single)
        Assert.Equal(p.Descr, q.Descr)
        ' Layers are compared as ordered tuples, so a reordered or dropped layer fails even when U
        ' matches.
        Assert.Equal(p.materiali.Select(Function(m) (m.cat, m.Spess, m.Lambda, m.Rho, m.C)),
                     q.materiali.Select(Function(m) (m.cat, m.Spess, m.Lambda, m.Rho, m.C)))
        Assert.Equal(p.U, q.U, 6)
        Assert.Equal(p.Yie, q.Yie, 6)
    End Sub

    <Fact>
    Public Sub SovrascritturaSostituisceLaPareteConLoStessoNome()
        Dim p = Parete("Muro da sovrascrivere")
        p.Salva(ZenvozoIO.connUte, ZenvozoIO.Salva.Nessuna)
        Dim id = IDpar(p.Descr).Single
        p.materiali.RemoveAt(2)
        p.Calcola()
        ' SìTutti overwrites the existing row rather than adding one, so the ID must stay the same
        ' and stay unique.
        p.Salva(ZenvozoIO.connUte, ZenvozoIO.Salva.SìTutti)
        Assert.Equal(id, IDpar(p.Descr).Single)

        Dim q As New ClsPareteLeto
        q.Apri(ZenvozoIO.connUte, "pareti", "paretiMat", 0, id)
        ' The wall had four layers and one was removed at index 2, which leaves 3.
        Assert.Equal(3, q.materiali.Count)
        Assert.Equal(p.U, q.U, 6)
    End Sub

    ''' <summary>FrmApriPar (FrmArchOpa, FrmParete Apri): select all, Elimina, with more walls than the list shows at once.</summary>
    <Fact>
    Public Sub SelezionaTuttoEliminaAncheLeParetiFuoriVista()
        Progetto.Avvia()
        ' Forty walls are more than the list shows at once, so deletion must reach rows outside
        ' the view.
        For i = 1 To 40
            Parete("Da eliminare " & i).Salva(ZenvozoIO.connUte, ZenvozoIO.Salva.Nessuna)
        Next
        Using d As New Dialoghi, f As New FrmApriPar With {.CallNewParete = Function() New ClsPareteLeto}
            f.Show()
            f.cboOrient.SelectedIndex = 1
            f.txtFiltro.Text = "Da eliminare"
            ' Lets the filter refill the list before everything is selected.
            Windows.Forms.Application.DoEvents()
            f.ChkSel.Checked = True
            f.btnElim.PerformClick()
        End Using
        Assert.All(Enumerable.Range(1, 40), Sub(i) Assert.Empty(IDpar("Da eliminare " & i)))
    End Sub

    <Fact>
    Public Sub StratoUtenteEIntercapedineConLarghezzaRiapertiUguali()
        Dim p = Parete("Muro con intercapedine stretta")
        p.materiali(1).bUte = 1
        Dim cav As New ClsMateriale With {.cat = "INA", .Descr = "Intercapedine"}
        cav.Spess = 0.05
        ' B gives the cavity its width, and the thermal resistance Res reread from the archive
        ' must match the saved layer's.
        cav.B = 0.05
        p.materiali.Insert(2, cav)
        p.Salva(ZenvozoIO.connUte, ZenvozoIO.Salva.Nessuna)

        Dim q As New ClsPareteLeto
        q.Apri(ZenvozoIO.connUte, "pareti", "paretiMat", 0, IDpar(p.Descr).Single)
        Assert.Equal(1, CInt(q.materiali(1).bUte))
        Assert.Equal(cav.Res, q.materiali(2).Res, 6)
    End Sub
End Class
