Imports Xunit
Imports Leto
Public Class EsploraTests
    <Fact>
    Public Sub Esplora()
        Progetto.Avvia()
        Dim p = Progetto.Nuovo()
        Dim s As New Text.StringBuilder
        For k = 1 To 4
            p.edif.Calcola()
            Dim g = p.edif.impRisc(0).generazione.generatori(0)
            Dim ga = p.edif.impAcs(0).generazione.generatori(0)
            s.AppendLine($"{k}: EPtot {p.edif.EPtot} risc QpNren {p.edif.impRisc(0).QpNrenTot} Qin {p.edif.impRisc(0).generazione.QinTot} eta {g.Eta} acs QpNren {p.edif.impAcs(0).QpNrenTot} eta {ga.Eta} Qout {ga.QoutTot}")
        Next
        IO.File.WriteAllText("/tmp/esplora.txt", s.ToString)
    End Sub
End Class
