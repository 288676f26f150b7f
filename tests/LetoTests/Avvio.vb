Imports torvemex.base
Imports Xunit

''' <summary>
''' What the program does at its start, once per test run: the databases (ZenvozoIO.ImpostaDB) in a
''' fresh user folder, then the licence check; every test runs behind it, as a new installation in
''' its demo days.
''' </summary>
Friend Module Avvio
    Private giorni As Integer = -1
    Friend ReadOnly Cartella As String = IO.Path.Combine(IO.Path.GetTempPath(), "letotest-" & Process.GetCurrentProcess().Id)

    Friend Sub Avvia()
        If giorni > 0 Then Return
        IO.Directory.CreateDirectory(Cartella)
        Leto.My.MyApplication.ImpostaCultura()
        ' a message box at the start (a data file missing while a build makes them again) fails the tests instead of waiting
        Using d As New Dialoghi
            ZenvozoIO.ImpostaDB()
            ' Mono takes the home folder once, at start: the user archive is opened again in Cartella
            ZenvozoIO.connUte.Close()
            ZenvozoIO.percorsoDb = Cartella
            ZenvozoIO.ApriConnUte()
            Assert.Empty(d.Messaggi)
        End Using
        giorni = ZenvozoAttiv.VerifAttiv()
        If giorni <= 0 Then Throw New InvalidOperationException("licence check refused: " & giorni)
    End Sub
End Module
