Imports Xunit
Imports Leto
Public Class EsploraTests
    <Fact>
    Public Sub Recupero()
        Progetto.Avvia()
        Progetto.Nuovo()
        Dim dir = IO.Path.Combine(Avvio.Cartella, "cartella.leto")
        IO.Directory.CreateDirectory(dir)
        modIO.sFile = dir
        Using d As New Dialoghi
            d.Attendi(modIO.SalvaProgLeto())
            IO.File.WriteAllText("/tmp/esplora.txt", String.Join(vbLf, d.Messaggi) & vbLf & modIO.sFile)
        End Using
    End Sub
    <Fact>
    Public Sub ApriSqlite()
        Progetto.Avvia()
        modIO.sFile = IO.Path.Combine(Avvio.Cartella, "vuoto.leto")
        IO.File.Copy(IO.Path.Combine(ZenvozoIO.percorsoAppl, "PROG", "progLeto.mdb"), modIO.sFile, True)
        Using d As New Dialoghi
            d.Attendi(modIO.ApriProgLeto())
            IO.File.WriteAllText("/tmp/esplora2.txt", String.Join(vbLf, d.Messaggi) & vbLf & modLeto.Prog.edif.zoneH.Count)
        End Using
    End Sub
End Class
