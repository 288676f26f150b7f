Imports ClosedXML.Excel
Imports torvemex.base
Imports Xunit
Imports Leto

''' <summary>modIO.InputTab of a workbook made here (sheets 1 zones, 2 walls, 3 floors, 4 windows, 5 bridges; data from row 5).</summary>
Public Class ImportaTests
    Public Sub New()
        Progetto.Avvia()
    End Sub

    Private Shared Sub Righe(ws As IXLWorksheet, ParamArray righe As Object()())
        For r = 0 To righe.Length - 1
            For c = 0 To righe(r).Length - 1
                If righe(r)(c) IsNot Nothing Then ws.Cell(5 + r, 1 + c).Value = XLCellValue.FromObject(righe(r)(c), Globalization.CultureInfo.InvariantCulture)
            Next
        Next
    End Sub

    ''' <summary>Writes the workbook, answers InputTab's file dialog with it and returns the imported building.</summary>
    Private Shared Function Importa(nome As String, zone As Object()(), pareti As Object()(), solai As Object()(), finestre As Object()(), ponti As Object()()) As ClsEdificio
        Dim file = IO.Path.Combine(Avvio.Cartella, nome & ".xlsx")
        Using wb As New XLWorkbook
            For Each righeFoglio In {zone, pareti, solai, finestre, ponti}
                Righe(wb.AddWorksheet(), righeFoglio)
            Next
            wb.SaveAs(file)
        End Using
        modLeto.Prog = New ClsProgLeto
        modLeto.Prog.Clima.Sigla = "TO"
        modLeto.Prog.Clima.ID = 2
        Using d As New Dialoghi(file)
            modIO.InputTab()
            Assert.Empty(d.Messaggi)
        End Using
        Return modLeto.Prog.edif
    End Function

    <Fact>
    Public Sub ImportaZoneStruttureEPonti()
        ' zones: A name, D height, E net area, F net volume, H gross area, I gross volume, J type (ZNR unheated),
        ' K heating plant, L emitter category, M/N flow/return temperature, O power, P/Q regulation, R-V flags
        Dim zone = {
            New Object() {"Alloggio", Nothing, Nothing, 3, 100, 300, Nothing, 120, 380, "ZR", "Centrale", 1, 70, 55, 10, 4, 1, 1, 1, 0, 0, 0},
            New Object() {"Cantina", Nothing, Nothing, 2.5, 40, 100, Nothing, 45, 120, "ZNR"}}
        ' walls: A row, B zone, C element, D area, E orientation or what lies beyond, F U, G Chi int, H eps, I alpha, J Yie
        Dim pareti = {
            New Object() {1, "Alloggio", "Muro", 30, "S", 0.3, 50, 0.9, 0.6, 0.05},
            New Object() {2, "Alloggio", "Muro", 25, "N", 0.3, 50, 0.9, 0.6, 0.05},
            New Object() {3, "Alloggio", "Muro cantina", 12, "Cantina", 0.8, 40, 0.9, 0.6, 0.2},
            New Object() {4, "Alloggio", "Muro interrato", 20, "TERRENO", 0.5, 60, 0.9, 0.6, 0.1}}
        ' floors: A row, B zone, C element, D area, E perimeter, F beyond, G U, H Chi int, I eps, J alpha, K Yie
        Dim solai = {
            New Object() {1, "Alloggio", "Solaio", 100, Nothing, "ESTERNO", 0.25, 60, 0.9, 0.6, 0.05},
            New Object() {2, "Alloggio", "Platea", 100, 40, "TERRENO", 0.4, 70, 0.9, 0.6, 0.05}}
        ' windows: A row, B zone, D element, E height, F width, G area, H box area, I under-window area, J orientation,
        ' K-M bridge lengths (jamb, sill, box), N-Q shading angles, R U, S g, T shutter share, U shutter type + 1, V permeability
        Dim finestre = {
            New Object() {1, "Alloggio", Nothing, "F1", 1.5, 1.2, 1.8, 0.3, 0.5, "S", 3, 1.2, 1.2, 10, 20, 30, 0, 1.4, 0.6, 0.5, 2, 1},
            New Object() {2, "Alloggio", Nothing, "F1", 1.5, 1.2, 1.8, 0.3, 0, "S", 3, 1.2, 0, 0, 0, 0, 0, 1.4, 0.6, 0.5, 2, 1}}
        ' bridges: A element, B zone, C length, D share, F Psi, G orientation or what lies beyond
        Dim ponti = {
            New Object() {"Angolo", "Alloggio", 6, 1, Nothing, 0.1, "S"},
            New Object() {"Angolo", "Alloggio", 6, 1, Nothing, 0.3, "N"},
            New Object() {"Attacco a terra", "Alloggio", 40, 1, Nothing, 0.2, "TERRENO"}}
        Dim edif = Importa("tutto", zone, pareti, solai, finestre, ponti)

        Assert.Equal({"Alloggio"}, edif.zoneH.Select(Function(z) z.Descr))
        Assert.Equal({"Cantina"}, edif.zoneU.Select(Function(z) z.Descr))
        Dim zo = edif.zoneH(0), cantina = edif.zoneU(0)
        Assert.Equal((3.0, 100.0, 300.0, 120.0, 380.0), (zo.Alt, zo.AreaN, zo.VolN, zo.AreaL, zo.VolL))
        Assert.Equal(1, cantina.Tipo)
        ' the cellar's air changes count: the partition toward it loses part of its heat
        Assert.InRange(cantina.Btr, 0.01, 0.99)
        ' the plant named in the zone row, with the zone's emitter and regulation
        Assert.Equal("Centrale", edif.impRisc.Single.descr)
        Assert.Equal(1.0, zo.maxImpRisc.Single)
        With edif.impRisc(0)
            Assert.Equal((CByte(1), 70.0, 55.0, 10.0), (.emiss(0).IDcat, .emiss(0).ThetaWFdes, .emiss(0).ThetaWRdes, .emiss(0).PhiPn))
            Assert.Equal((CByte(4), CByte(1)), (.regol(0).IDreg, .regol(0).CarReg))
            Assert.Equal((CByte(1), CByte(1)), (.emiss(0).BvCost, .emiss(0).BtfCost))
        End With
        ' walls: one project element for both orientations, the partition toward the cellar, the ground wall
        Assert.Equal({"Muro", "Muro cantina", "Muro interrato", "Solaio", "Platea", "Cassonetto", "Sottofinestra"}, edif.ParProg.Select(Function(p) p.Descr))
        Dim muri = zo.struttEst.pareti.Where(Function(p) p.Descr = "Muro").ToList
        Assert.Equal({30.0, 25.0}, muri.Select(Function(p) p.AreeOrient(p.Orient)))
        Assert.Equal({1, 5}, muri.Select(Function(p) CInt(p.Orient)))
        Assert.Equal(12.0, zo.struttInt(0).pareti.Single.Area, 6)
        Assert.Equal(100.0, zo.struttEst.pareti.Single(Function(p) p.Descr = "Solaio").AreeOrient(0), 6)
        ' ground: the wall and the slab meet in one controterra; the perimeter 40 m sets the wall height 20/40
        Dim terra = zo.controterra.Single
        Assert.Equal(CByte(0), terra.Bvesp)
        Assert.Equal(100.0, terra.Pavimento.Area, 6)
        Assert.Equal((0.5, 40.0), (terra.Muri.Single.Z, terra.Muri.Single.P))
        Assert.Equal(40.0 * 0.2, terra.ponti.Single.LunghTot * terra.ponti.Single.Psi, 6)
        ' windows: two on the south, their box and under-window areas summed per orientation, the window bridges added up
        Assert.Equal(2, zo.struttEst.finestre.Sum(Function(f) f.Nr(1)))
        Assert.Equal(0.6, zo.struttEst.pareti.Single(Function(p) p.Descr = "Cassonetto").AreeOrient(1), 6)
        Assert.Equal(0.5, zo.struttEst.pareti.Single(Function(p) p.Descr = "Sottofinestra").AreeOrient(1), 6)
        Assert.Equal({6.0, 2.4, 1.2}, zo.struttEst.ponti.Take(3).Select(Function(g) g.Lungh(1)))
        Assert.Equal((10.0, 25.0), (zo.struttEst.finestre(0).Ombre.Ang(1, 1), zo.struttEst.finestre(0).Ombre.Ang(2, 1)))
        ' bridges: the first Psi of a repeated element is kept
        Dim angoli = zo.struttEst.ponti.Where(Function(g) g.Descr = "Angolo").ToList
        Assert.Equal({6.0, 6.0}, angoli.Select(Function(g) g.Lungh(1) + g.Lungh(5)))
        Assert.All(angoli, Sub(g) Assert.Equal(0.1, g.Psi, 6))
        ' and the imported building computes
        Assert.True(zo.QHndFabbTot > 0)
        Assert.True(zo.HT > 0)
        SalvaERiapri()
    End Sub

    <Fact>
    Public Sub AnnullatoNonCambiaIlProgetto()
        Dim p = Progetto.Nuovo()
        Dim edif = p.edif
        Using d As New Dialoghi
            modIO.InputTab()
        End Using
        Assert.Same(edif, modLeto.Prog.edif)
    End Sub

    ''' <summary>The imported project saved and opened again is the same building.</summary>
    Private Shared Sub SalvaERiapri()
        Dim prima = Riassunto(modLeto.Prog)
        modIO.sFile = IO.Path.Combine(Avvio.Cartella, "importato.leto")
        Using d As New Dialoghi
            d.Attendi(modIO.SalvaProgLeto())
            d.Attendi(modIO.ApriProgLeto())
            Assert.Equal({"Salvataggio completato"}, d.Messaggi)
        End Using
        Assert.Equal(prima, Riassunto(modLeto.Prog))
    End Sub

    <Fact>
    Public Sub ZoneSenzaImpiantoEDivisoriTraZone()
        Dim zone = {
            New Object() {"A", Nothing, Nothing, 3, 100, 300, Nothing, 110, 330, "ZR", "Imp 1", 1, 70, 55, 10, 4, 1, 1, 1, 0, 0, 0},
            New Object() {"B", Nothing, Nothing, 3, 80, 240, Nothing, 90, 270, "ZR", "Imp 2", 5, 35, 30, 6, 2, 1, 1, 1, 0, 0, 0},
            New Object() {"C", Nothing, Nothing, 3, 50, 150, Nothing, 55, 165, "ZR", Nothing},
            New Object() {"D", Nothing, Nothing, 3, 60, 180, Nothing, 66, 198, "ZR", "Imp 1", 1, 60, 50, 5, 4, 1, 1, 1, 0, 0, 0}}
        Dim pareti = {
            New Object() {1, "A", "Muro", 40, "S", 0.3, 50, 0.9, 0.6, 0.05},
            New Object() {2, "B", "Tramezzo", 15, "A", 1.5, 40, 0.9, 0.6, 0.5},
            New Object() {3, "A", "Tramezzo", 10, "C", 1.5, 40, 0.9, 0.6, 0.5},
            New Object() {4, "C", "Tramezzo", 8, "DIVISORIO", 1.5, 40, 0.9, 0.6, 0.5},
            New Object() {5, "D", "Tramezzo", 9, "EDIFICIO RISCALDATO", 1.5, 40, 0.9, 0.6, 0.5},
            New Object() {6, "X", "Muro", 5, "S", 0.3, 50, 0.9, 0.6, 0.05}}
        Dim edif = Importa("zone", zone, pareti, {}, {}, {})
        ' per-zone lists of each plant stay one per heated zone, shares one per plant
        Assert.Equal({"Imp 1", "Imp 2"}, edif.impRisc.Select(Function(i) i.descr))
        Assert.All(edif.impRisc, Sub(i) Assert.Equal((4, 4, 4, 4), (i.emiss.Count, i.regol.Count, i.distrUtenza.circAcqua.Count, i.distrUtenza.circAria.Count)))
        Assert.Equal({"1 0", "0 1", "0 0", "1 0"}, edif.zoneH.Select(Function(z) String.Join(" ", z.maxImpRisc)))
        Assert.Equal((CByte(1), 60.0, CByte(5), 35.0), (edif.impRisc(0).emiss(3).IDcat, edif.impRisc(0).emiss(3).ThetaWFdes, edif.impRisc(1).emiss(1).IDcat, edif.impRisc(1).emiss(1).ThetaWFdes))
        ' a row of an unknown zone is left out
        Assert.Equal(40.0, edif.zoneH.SelectMany(Function(z) z.struttEst.pareti).Single.Area, 6)
        ' a partition between heated zones is kept once, on the lower zone, at the other zone's number
        Assert.Equal(15.0, edif.zoneH(0).divInt(2).pareti.Single.Area, 6)
        Assert.Equal(10.0, edif.zoneH(0).divInt(3).pareti.Single.Area, 6)
        Assert.Equal(8.0, edif.zoneH(2).divInt(3).pareti.Single.Area, 6)
        Assert.Equal(9.0, edif.zoneH(3).divInt(0).pareti.Single.Area, 6)
        Assert.True(edif.zoneH.All(Function(z) z.divInt.Count = 5))
        SalvaERiapri()
    End Sub

    Private Shared Function Riassunto(p As ClsProgLeto) As String
        Dim s As New Text.StringBuilder
        For Each z In p.edif.zoneH.Concat(p.edif.zoneU)
            s.Append($"{z.Descr} {z.Tipo} {z.AreaN} {z.VolN} HT {z.HT:0.000} QH {z.QHndFabbTot:0.0} |")
            ' the ground walls are kept in controterra (struttTerr is saved only in the simplified mode)
            For Each st In {z.struttEst}.Concat(z.struttInt).Concat(z.divInt)
                s.Append($" [{String.Join(",", st.pareti.Select(Function(x) $"{x.Descr}:{x.Area}:{x.U}"))}; {String.Join(",", st.finestre.Select(Function(x) $"{x.Descr}:{x.NrTot}:{x.U:0.000}"))}; {String.Join(",", st.ponti.Select(Function(x) $"{x.Descr}:{x.LunghTot}:{x.Psi}"))}]")
            Next
            For Each t In z.controterra
                s.Append($" T{t.Bvesp} {t.Pavimento.Area} {t.Pavimento.U} {t.Hg:0.000} {String.Join(",", t.Muri.Select(Function(m) $"{m.P}x{m.Z}:{m.U}"))}")
            Next
            s.AppendLine($" {String.Join(",", z.maxImpRisc)}")
        Next
        For Each i In p.edif.impRisc
            s.AppendLine($"{i.descr} {i.QoutTot:0.0} {String.Join(",", i.emiss.Select(Function(e) $"{e.IDcat}/{e.ThetaWFdes}/{e.PhiPn}"))} {String.Join(",", i.regol.Select(Function(r) $"{r.IDreg}/{r.CarReg}"))}")
        Next
        Return s.ToString
    End Function
End Class
