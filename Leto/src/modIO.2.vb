' Builds the building model in modLeto.Prog from an input workbook read with ClosedXML, and saves
' or reopens whole projects through database files. InputTab drives the import: it replaces
' Prog.edif, then reads sheet 1 (zones and their heating plants), sheet 2 (walls), sheet 3
' (floors), sheet 4 (windows) and sheet 5 (thermal bridges) in that order. The order matters
' because every later sheet resolves zone names through SelZona and fills per-zone lists that are
' sized while the zones load. Each element sheet is scanned twice from row 5: the first pass
' builds a catalog of distinct descriptions in ParProg, FinProg or PonProg, and the second places
' a Clone of the matching entry into the structure of the named zone. ApriPareti, ApriSolai and
' ApriPonti place elements through one integer boundary code: 0 for outside, -1 for TERRENO, -2
' for VESPAIO, 1 to zoneU.Count for a zoneU, the next zoneH.Count values for a zoneH, and one past
' those for another building.
Imports ClosedXML
Imports ClosedXML.Excel
Imports System.Text
Imports System.ComponentModel
Imports System.Runtime
Imports System.Reflection
Imports System.Threading.Tasks
Imports System.Windows.Forms
Imports torvemex.base

Module modIO
    ''' <summary>
    ''' Path of the current project file. SalvaProgLeto asks for a path only while this is empty and
    ''' then keeps the chosen one. ApriProgLeto opens whatever path it holds.
    ''' </summary>
    Public sFile As String
    Public connLeto As OleDb.OleDbConnection
    ''' <summary>
    ''' Exclusive upper row bound for every sheet scan. Each loader starts at row 5, so it reads at
    ''' most 2995 rows, and a blank first-column cell ends a scan earlier.
    ''' </summary>
    Private ReadOnly Imax As Integer = 3000

    ''' <summary>
    ''' Copia gli FP relativi ai vettori energetici nei generatori
    ''' </summary>
    ''' <param name="Index">Indice del vettore energetico</param>
    ''' <remarks></remarks>
    Public Sub VerGen(ByVal Index As Integer)
        ' Each generator whose IndCombust equals Index takes the fPnr and fPr values at that
        ' index, and generators with any other IndCombust keep theirs. The same test runs over
        ' impRisc, impRaffr and impAcs, so one call carries a changed entry of those arrays to
        ' every plant that uses it.
        For Each imp In modLeto.Prog.edif.impRisc
            For Each gen In imp.generazione.generatori
                If gen.IndCombust = Index Then
                    gen.FpNren = modLeto.fPnr(gen.IndCombust)
                    gen.FpRen = modLeto.fPr(gen.IndCombust)
                End If
            Next
        Next
        For Each imp In modLeto.Prog.edif.impRaffr
            For Each gen In imp.generazione.generatori
                If gen.IndCombust = Index Then
                    gen.FpNren = modLeto.fPnr(gen.IndCombust)
                    gen.FpRen = modLeto.fPr(gen.IndCombust)
                End If
            Next
        Next
        For Each imp In modLeto.Prog.edif.impAcs
            For Each gen In imp.generazione.generatori
                If gen.IndCombust = Index Then
                    gen.FpNren = modLeto.fPnr(gen.IndCombust)
                    gen.FpRen = modLeto.fPr(gen.IndCombust)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Importa i dati di INPUT da un approposito modulo
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub InputTab()
        ' Cancelling the dialog returns before Prog is touched. Once a file is chosen, the current
        ' building is discarded.
        Dim openFile As New OpenFileDialog()
        Dim Wb As XLWorkbook
        Dim nomeFile As String
        openFile.Filter = "File Excel|*.xlsx"
        If openFile.ShowDialog(FrmMainLeto) = DialogResult.Cancel Then Exit Sub
        nomeFile = openFile.FileName
        Wb = New XLWorkbook(nomeFile)
        Try
        Application.UseWaitCursor = True
        Application.DoEvents()
        ' The building is replaced as a whole, so an import never merges with data already in the
        ' project.
        modLeto.Prog.edif = New ClsEdificio
        With FrmMainLeto
            .Text = "LETO - " & modIO.sFile
            .pnlTempo.Visible = True
            .inizioSalv = Now()
            .Timer1.Start()
            .pnlTempo.Visible = True
            .lblStep.Text = "Apri zone termiche"
            ' Zones must load first: SelZona, the struttInt and divInt slots and the boundary
            ' codes used by the later sheets all depend on zoneH and zoneU being complete.
            ApriZone(Wb)
            .lblStep.Text = "Apri strutture opache"
            ApriPareti(Wb)
            ' Floors share the ParProg catalog with walls, so a floor row whose description
            ' matches a wall already catalogued reuses that wall's values.
            ApriSolai(Wb)
            .lblStep.Text = "Apri serramenti"
            ' Windows load after walls and floors. ApriFinestre appends its Cassonetto and
            ' Sottofinestra walls to ParProg after those catalogs, and it merges into any walls of
            ' those names already placed in a structure.
            ApriFinestre(Wb)
            .lblStep.Text = "Apri ponti"
            ApriPonti(Wb)
            .lblStep.Text = ""
            .Timer1.Stop()
            .pnlTempo.Visible = False
        End With
        Finally
            ' Disposing in Finally releases the workbook file even when one of the loaders throws.
            Wb.Dispose()
        End Try


        'Iter di calcolo per essere certi che tutti gli LR siano nulli
        Dim epOld As Double
        Dim delta As Double
        epOld = modLeto.Prog.edif.EPtot
        ' Starting delta at 1 forces at least one Calcola. The loop then repeats until EPtot moves
        ' by no more than 0.0001 between passes. For example, an EPtot of 0 before the loop
        ' followed by 120.5, 121.0 and 121.00005 stops after three calls.
        delta = 1
        Do While delta > 0.0001
            modLeto.Prog.edif.Calcola()
            delta = Math.Abs(modLeto.Prog.edif.EPtot - epOld)
            epOld = modLeto.Prog.edif.EPtot
        Loop
        ' The wait cursor is cleared only after the recalculation, so it stays on for the whole
        ' import.
        Application.UseWaitCursor = False
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Carica la worksheet delle zone
    ''' </summary>
    ''' <param name="wb">il workbook</param>
    ''' <remarks></remarks>
    Private Sub ApriZone(ByVal wb As XLWorkbook)
        ' Reads sheet 1 from row 5 until the first blank or unreadable cell in column 1. Each row
        ' with a non-blank column 10 becomes a ClsZona. A row with a blank column 10 is skipped
        ' without ending the scan, and any failure inside a row drops only that row.
        Dim Ws As IXLWorksheet
        Dim i As Integer
        Dim str As String
        Dim tipo As String
        Dim iZo As Integer
        Dim Zo As ClsZona
        Ws = wb.Worksheet(1)
        i = 5
        Do While i < Imax
            Try
                str = Ws.Cell(i, 1).GetValue(Of String)
                If String.IsNullOrWhiteSpace(str) Then Exit Do
            Catch ex As Exception
                Exit Do
            End Try
            'tipo
            Try
                tipo = Ws.Cell(i, 10).GetValue(Of String)
                ' The type cell decides both whether a zone is created and which list it joins.
                If Not String.IsNullOrWhiteSpace(tipo) Then
                    Zo = New ClsZona
                    Zo.Descr = str
                    ' The type goes first: an unheated zone's air changes (HV) follow from it when the volume is set.
                    If tipo = "ZNR" Then Zo.Tipo = 1
                    ' Height, the two areas and the two volumes come from columns 4, 5, 6, 8 and
                    ' 9, each passed through ZenvozoUtil.VirgPunto and then ZenvozoUtil.Val.
                    Zo.Alt = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Ws.Cell(i, 4).GetValue(Of String)))
                    Zo.AreaN = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Ws.Cell(i, 5).GetValue(Of String)))
                    Zo.VolN = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Ws.Cell(i, 6).GetValue(Of String)))
                    Zo.AreaL = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Ws.Cell(i, 8).GetValue(Of String)))
                    Zo.VolL = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Ws.Cell(i, 9).GetValue(Of String)))
                    ' Rows typed "ZNR" go to zoneU, and every other non-blank type goes to zoneH.
                    ' A zoneH row reads its plant data at once, passing zoneH.Count as the new
                    ' zone's 1-based number, because ImportaImpianto indexes per-zone slots by it.
                    If tipo = "ZNR" Then
                        modLeto.Prog.edif.zoneU.Add(Zo)
                    Else
                        modLeto.Prog.edif.zoneH.Add(Zo)
                        ImportaImpianto(modLeto.Prog.edif.zoneH.Count, i, Ws)
                    End If
                    ' Column 11 is converted to Byte for DestUso. When the text does not convert,
                    ' the assignment is skipped but the zone stays in its list.
                    Try
                        Zo.DestUso = CType(Ws.Cell(i, 11).GetValue(Of String), Byte)
                    Catch ex As Exception
                    End Try
                End If
            Catch
            End Try
            i += 1
        Loop
        ' Runs after the whole sheet so that the counts are final. Each heated zone gets one
        ' struttInt per zoneU (slot = zoneU number - 1), one divInt per zoneH and a ClsCarico
        ' numbered from 1, and each zoneU gets one pZonaH entry per heated zone. For example, 2
        ' zoneU and 3 zoneH give every heated zone 2 struttInt and 3 divInt, every zoneU 3 pZonaH
        ' entries, and CarichiZo 3 new loads.
        iZo = 0
        For Each z As ClsZona In modLeto.Prog.edif.zoneH
            For j As Integer = 1 To modLeto.Prog.edif.zoneU.Count
                Dim st As New ClsStrutt()
                z.struttInt.Add(st)
            Next
            For j As Integer = 1 To modLeto.Prog.edif.zoneH.Count
                Dim st As New ClsStrutt()
                z.divInt.Add(st)
            Next
            iZo += 1
            modLeto.Prog.edif.CarichiZo.Add(New ClsCarico(iZo))
            For Each zn As ClsZona In modLeto.Prog.edif.zoneU
                zn.illum.pZonaH.Add(0)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Importa gli impianti e il circuito
    ''' </summary>
    ''' <param name="IDzona">Indice della zona</param>
    ''' <param name="IDriga">Indice della riga</param>
    ''' <param name="ws">Il worksheet</param>
    ''' <remarks></remarks>
    Private Sub ImportaImpianto(ByVal IDzona As Integer, ByVal IDriga As Integer, ByVal ws As IXLWorksheet)
        ' Called once for each heated zone as soon as that zone is added. Every plant already in
        ' impRisc grows its emiss, regol, circAcqua and circAria lists by one here, keeping those
        ' lists index-aligned with zoneH. The zone's maxImpRisc gains one 0 entry per plant.
        Dim z As ClsZona
        Dim idImp As Integer
        Dim scelto As Byte
        Dim trovaImp As ClsImpianto
        Dim i As Integer
        Dim s As String
        Dim sImp As String
        'Estrae l'ID dell'impianto (crea se non esiste, poi apre
        z = modLeto.Prog.edif.zoneH(IDzona - 1)
        For Each im In modLeto.Prog.edif.impRisc
            z.maxImpRisc.Add(0)
            im.emiss.Add(New ClsEmissione(0))
            im.regol.Add(New ClsRegolazione(0))
            im.distrUtenza.circAcqua.Add(New ClsCircuito(0))
            im.distrUtenza.circAria.Add(New ClsCircuito(1))
        Next
        Try
            ' Column 11 holds the plant description. Matching is by exact text against each
            ' plant's descr, and the first match sets this zone's maxImpRisc entry for that plant
            ' to 1.
            sImp = ws.Cell(IDriga, 11).GetValue(Of String)
            If Not String.IsNullOrWhiteSpace(sImp) Then
                scelto = 0
                For i = 1 To modLeto.Prog.edif.impRisc.Count
                    If modLeto.Prog.edif.impRisc(i - 1).descr = sImp Then
                        scelto = 1
                        z.maxImpRisc(i - 1) = 1
                        idImp = i
                        Exit For
                    End If
                    idImp = i
                Next
                ' A plant not found is created with one slot per heated zone, this one included,
                ' and every heated zone's maxImpRisc gets a trailing 0 for it. This zone then
                ' flags the last entry, and idImp becomes impRisc.Count, the new plant's 1-based
                ' number.
                If scelto = 0 Then
                    trovaImp = New ClsImpianto(0)
                    For Each zz As ClsZona In modLeto.Prog.edif.zoneH
                        zz.maxImpRisc.Add(0)
                        trovaImp.emiss.Add(New ClsEmissione(0))
                        trovaImp.regol.Add(New ClsRegolazione(0))
                        trovaImp.distrUtenza.circAcqua.Add(New ClsCircuito(0))
                        trovaImp.distrUtenza.circAria.Add(New ClsCircuito(1))
                    Next
                    trovaImp.descr = sImp
                    modLeto.Prog.edif.impRisc.Add(trovaImp)
                    z.maxImpRisc(modLeto.Prog.edif.impRisc.Count - 1) = 1
                    idImp = modLeto.Prog.edif.impRisc.Count
                End If
            End If
            ' Any exception while matching or reading ends this zone's plant import without a
            ' message.
            ImportaErog(idImp, IDzona, IDriga, ws)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Carica gli elementi di erogazione relativi ad una certa zona
    ''' </summary>
    ''' <param name="IDimp">Indice dell'impianto</param>
    ''' <param name="IDzona">Indice della zona</param>
    ''' <param name="IDriga">Riga corrente</param>
    ''' <param name="ws">Worksheet di pertinenza</param>
    ''' <remarks></remarks>
    Private Sub ImportaErog(ByVal IDimp As Integer, ByVal IDzona As Integer, ByVal IDriga As Integer, ByVal ws As IXLWorksheet)
        ' Fills the plant's emiss and regol slots for this zone from columns 12 to 22 of the row;
        ' IDimp and IDzona are 1-based. Fields are read in order, and the first cell that fails
        ' conversion stops the rest, which keep their earlier values.
        Try
            With modLeto.Prog.edif.impRisc(IDimp - 1).emiss(IDzona - 1)
                .IDcat = CType(ws.Cell(IDriga, 12).GetValue(Of String), Byte)
                .ThetaWFdes = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(ws.Cell(IDriga, 13).GetValue(Of String)))
                .ThetaWRdes = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(ws.Cell(IDriga, 14).GetValue(Of String)))
                .PhiPn = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(ws.Cell(IDriga, 15).GetValue(Of String)))
            End With
            With modLeto.Prog.edif.impRisc(IDimp - 1).regol(IDzona - 1)
                .IDreg = CType(ws.Cell(IDriga, 16).GetValue(Of String), Byte)
                .CarReg = CType(ws.Cell(IDriga, 17).GetValue(Of String), Byte)
                ' BvCost and BtfCost store 2 minus the cell value: 0 gives 2, 1 gives 1 and 2
                ' gives 0. A cell above 2 makes the Byte conversion overflow, which, like any
                ' other failure, skips the remaining fields.
                modLeto.Prog.edif.impRisc(IDimp - 1).emiss(IDzona - 1).BvCost = CType(2 - CType(ws.Cell(IDriga, 18).GetValue(Of String), Byte), Byte)
                modLeto.Prog.edif.impRisc(IDimp - 1).emiss(IDzona - 1).BtfCost = CType(2 - CType(ws.Cell(IDriga, 19).GetValue(Of String), Byte), Byte)
                .Bcontab = CType(ws.Cell(IDriga, 20).GetValue(Of String), Byte)
                modLeto.Prog.edif.impRisc(IDimp - 1).emiss(IDzona - 1).BonOff = CType(ws.Cell(IDriga, 21).GetValue(Of String), Byte)
                modLeto.Prog.edif.impRisc(IDimp - 1).emiss(IDzona - 1).Bvalv = CType(ws.Cell(IDriga, 22).GetValue(Of String), Byte)
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Carica le informazioni relative ai ponti
    ''' </summary>
    ''' <param name="wb"></param>
    ''' <remarks></remarks>
    Private Sub ApriPonti(ByVal wb As XLWorkbook)
        ' Sheet 5 is read twice; if that sheet cannot be fetched, the method returns without
        ' changes. The first pass catalogs one ClsGiunto per distinct column-1 description in
        ' PonProg, with Psi from column 6 (0 when unreadable). The second pass clones the catalog
        ' entry for each row, resolves the zone from column 2 and the orientation or boundary from
        ' column 7, and stores the column 3 length and column 4 percentage at the orientation
        ' index.
        Dim Ws As IXLWorksheet
        Dim i As Integer
        Dim str As String
        Dim isin As Boolean
        Dim scp As ClsGiunto
        Dim vDa, vA, vSt As Integer
        Dim DD As Integer
        Dim Zo As ClsZona
        Try
            Ws = wb.Worksheet(5)
        Catch ex As Exception
            Exit Sub
        End Try
        i = 5
        isin = False
        Do While i < Imax
            Try
                str = Ws.Cell(i, 1).GetValue(Of String)
                If String.IsNullOrWhiteSpace(str) Then Exit Do
            Catch ex As Exception
                Exit Do
            End Try
            Try
                If Not String.IsNullOrWhiteSpace(Ws.Cell(i, 2).GetValue(Of String)) Then
                    'NON CERCA + LO STESSO VINCOLO VIENE DUPLICATO
                    isin = False
                    For Each s As ClsInvolucro In modLeto.Prog.edif.PonProg
                        If s.Descr = str Then
                            isin = True
                            Exit For
                        End If
                    Next
                    If Not isin Then
                        scp = New ClsGiunto With {.Descr = str}
                        Try
                            scp.Psi = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Ws.Cell(i, 6).GetValue(Of String)))
                        Catch ex As Exception
                            scp.Psi = 0
                        End Try
                        modLeto.Prog.edif.PonProg.Add(scp)
                    End If
                End If
            Catch
            End Try
            i += 1
        Loop
        With FrmMainLeto
            ' Maximum is the row where the first scan stopped, which bounds the one-per-row
            ' increments made by the second pass.
            .prgSalva.Maximum = i
            .prgSalva.Value = 0
        End With
        Application.DoEvents()
        i = 5
        Do While i < Imax
            Try
                str = Ws.Cell(i, 1).GetValue(Of String)
                If String.IsNullOrWhiteSpace(str) Then Exit Do
            Catch ex As Exception
                Exit Do
            End Try
            Try
                If Not String.IsNullOrWhiteSpace(Ws.Cell(i, 2).GetValue(Of String)) Then
                    'LE TROVA TUTTE, DUNQUE
                    str = Ws.Cell(i, 2).GetValue(Of String)
                    DD = SelZona(str)
                    vSt = 0
                    'SCARTA LE VECCHIE
                    str = Ws.Cell(i, 1).GetValue(Of String)
                    For j As Integer = 0 To modLeto.Prog.edif.PonProg.Count - 1
                        If modLeto.Prog.edif.PonProg(j).Descr = str Then
                            vSt = j + 1
                            Exit For
                        End If
                    Next
                    'SCARTA LA VECCHIA PONTE
                    scp = modLeto.Prog.edif.PonProg(vSt - 1).Clone()
                    ' vDa is the orientation index, 1 to 8 for the compass codes, and stays 0 in
                    ' every other case; vA is the boundary code. For example, "SE" gives vDa 2 and
                    ' vA 0, an exterior bridge whose length goes into Lungh(2).
                    vA = 0 : vDa = 0
                    Select Case Ws.Cell(i, 7).GetValue(Of String)
                        Case "S" : vDa = 1
                        Case "SE" : vDa = 2
                        Case "E" : vDa = 3
                        Case "NE" : vDa = 4
                        Case "N" : vDa = 5
                        Case "NO" : vDa = 6
                        Case "O" : vDa = 7
                        Case "SO" : vDa = 8
                        Case "TERRENO" : vA = -1
                        Case "VESPAIO" : vA = -2
                        Case "DIVISORIO" : vA = modLeto.Prog.edif.zoneU.Count + DD
                        Case "ALTRO EDIFICIO", "EDIFICIO RISCALDATO" : vA = modLeto.Prog.edif.zoneH.Count + modLeto.Prog.edif.zoneU.Count + 1
                        Case Else
                            str = Ws.Cell(i, 7).GetValue(Of String)
                            ' Here a named target is looked up only among zoneU. A name that is
                            ' not found leaves vA at 0, which places the bridge as exterior.
                            For j As Integer = 0 To modLeto.Prog.edif.zoneU.Count - 1
                                If modLeto.Prog.edif.zoneU(j).Descr = str Then
                                    vA = j + 1
                                    Exit For
                                End If
                            Next
                    End Select
                    Try
                        ' A failure on either cell skips both assignments, but the bridge is still
                        ' placed.
                        scp.Lungh(vDa) = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Ws.Cell(i, 3).GetValue(Of String)))
                        scp.Perc(vDa) = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Ws.Cell(i, 4).GetValue(Of String)))
                    Catch ex As Exception
                    End Try
                    ' A DD beyond zoneH.Count is the zoneU at DD - zoneH.Count - 1. For those
                    ' zones only the VESPAIO, TERRENO and exterior codes attach the bridge, and
                    ' any other code places nothing.
                    If DD > modLeto.Prog.edif.zoneH.Count Then
                        Zo = modLeto.Prog.edif.zoneU(DD - modLeto.Prog.edif.zoneH.Count - 1)
                        Select Case vA
                            Case -2, -1
                                If vA = -2 Then Zo.struttVesp.ponti.Add(scp) Else Zo.struttTerr.ponti.Add(scp)
                                GestisciControterra(Zo, scp, vA)
                            Case 0 : Zo.struttEst.ponti.Add(scp)
                        End Select
                    Else
                        With modLeto.Prog.edif.zoneH(DD - 1)
                            Select Case vA
                                Case 0 : .struttEst.ponti.Add(scp)
                                Case 1 To modLeto.Prog.edif.zoneU.Count : .struttInt(vA - 1).ponti.Add(scp)
                                ' A bridge between two heated zones is kept on the lower-numbered
                                ' zone, in the divInt slot numbered by the higher one. With 2
                                ' zoneU and 3 zoneH, zone 2 facing heated zone 1 gives vA 3; since
                                ' 3 - 2 = 1 < 2, the bridge goes to zoneH(0).divInt(2).
                                Case modLeto.Prog.edif.zoneU.Count + 1 To modLeto.Prog.edif.zoneU.Count + modLeto.Prog.edif.zoneH.Count
                                    If vA - modLeto.Prog.edif.zoneU.Count < DD Then
                                        modLeto.Prog.edif.zoneH(vA - modLeto.Prog.edif.zoneU.Count - 1).divInt(DD).ponti.Add(scp)
                                    Else
                                        .divInt(vA - modLeto.Prog.edif.zoneU.Count).ponti.Add(scp)
                                    End If
                                ' The other-building code always uses divInt(0).
                                Case modLeto.Prog.edif.zoneU.Count + modLeto.Prog.edif.zoneH.Count + 1 : .divInt(0).ponti.Add(scp)
                                Case -2, -1
                                    ' Ground and VESPAIO bridges go both into the zone's structure
                                    ' and into its matching controterra entry.
                                    If vA = -2 Then .struttVesp.ponti.Add(scp) Else .struttTerr.ponti.Add(scp)
                                    GestisciControterra(modLeto.Prog.edif.zoneH(DD - 1), scp, vA)
                            End Select
                        End With
                    End If
                End If
            Catch ex As Exception
            End Try
            i += 1
            FrmMainLeto.prgSalva.Value += 1
            Application.DoEvents()
        Loop
    End Sub

    ''' <summary>
    ''' Carica la worksheet relativa alle pareti verticali e controterra
    ''' </summary>
    ''' <param name="wb"></param>
    ''' <remarks></remarks>
    Private Sub ApriPareti(ByVal wb As XLWorkbook)
        ' Sheet 2 is read twice; if that sheet cannot be fetched, the method returns without
        ' changes. The first pass catalogs distinct column-3 descriptions in ParProg, with U from
        ' column 6, ChiInt from 7, Yie from 10, and SupEst Alpha and Eps from columns 9 and 8. The
        ' second pass clones the entry for each row, resolves the zone from column 2 and the
        ' orientation or boundary from column 5, and stores the column 4 area at
        ' AreeOrient(Orient).
        Dim Ws As IXLWorksheet
        Dim i As Integer
        Dim str As String
        Dim isin As Boolean
        Dim DD As Integer
        Dim Scp As ClsPareteLeto
        Dim vDa, vA, vSt, vU As Integer
        Dim scp2 As ClsElemTerra
        Try
            Ws = wb.Worksheet(2)
        Catch ex As Exception
            Exit Sub
        End Try
        i = 5
        isin = False
        Do While i < Imax
            Try
                str = Ws.Cell(i, 1).GetValue(Of String)
                If String.IsNullOrWhiteSpace(str) Then Exit Do
            Catch ex As Exception
                Exit Do
            End Try
            Try
                If Not String.IsNullOrWhiteSpace(Ws.Cell(i, 3).GetValue(Of String)) Then
                    'NON CERCA + LO STESSO VINCOLO VIENE DUPLICATO
                    isin = False
                    For Each s As ClsInvolucro In modLeto.Prog.edif.ParProg
                        If s.Descr = Ws.Cell(i, 3).GetValue(Of String) Then
                            isin = True
                            Exit For
                        End If
                    Next
                    If Not isin Then
                        ' Each catalog wall is built against the project's Clima.
                        Scp = New ClsPareteLeto(modLeto.Prog.Clima) With {.Descr = Ws.Cell(i, 3).GetValue(Of String)}
                        With Scp
                            .Orient = 1
                            .U = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Ws.Cell(i, 6).GetValue(Of String)))
                            .ChiInt = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Ws.Cell(i, 7).GetValue(Of String)))
                            .Yie = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Ws.Cell(i, 10).GetValue(Of String)))
                            With .SupEst
                                .Alpha = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Ws.Cell(i, 9).GetValue(Of String)))
                                .Eps = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Ws.Cell(i, 8).GetValue(Of String)))
                            End With
                        End With
                        modLeto.Prog.edif.ParProg.Add(Scp)
                    End If
                End If
            Catch
            End Try
            i += 1
        Loop
        With FrmMainLeto
            .prgSalva.Maximum = i
            .prgSalva.Value = 0
        End With
        Application.DoEvents()
        'APRE
        i = 5
        Do While i < Imax
            Try
                str = Ws.Cell(i, 1).GetValue(Of String)
                If String.IsNullOrWhiteSpace(str) Then Exit Do
            Catch ex As Exception
                Exit Do
            End Try
            Try
                If Not String.IsNullOrWhiteSpace(Ws.Cell(i, 3).GetValue(Of String)) Then
                    'LE TROVA TUTTE, DUNQUE
                    str = Ws.Cell(i, 2).GetValue(Of String)
                    DD = SelZona(str)
                    vSt = 0
                    'SCARTA LE VECCHIE
                    str = Ws.Cell(i, 3).GetValue(Of String)
                    For j As Integer = 0 To modLeto.Prog.edif.ParProg.Count - 1
                        If modLeto.Prog.edif.ParProg(j).Descr = str Then
                            vSt = j + 1
                            Exit For
                        End If
                    Next
                    'SCARTA LA VECCHIA PARETE
                    Scp = modLeto.Prog.edif.ParProg(vSt - 1).Clone()
                    ' Orient is reset to 1 so that TERRENO, VESPAIO and DIVISORIO, which do not
                    ' set it, store their area in AreeOrient(1). The ALTRO EDIFICIO branch and the
                    ' named-zone branch set it to 0.
                    Scp.Orient = 1
                    Select Case Ws.Cell(i, 5).GetValue(Of String)
                        Case "S" : Scp.Orient = 1 : vDa = 0 : vA = 0 : vU = 1
                        Case "SE" : Scp.Orient = 2 : vDa = 0 : vA = 0 : vU = 1
                        Case "E" : Scp.Orient = 3 : vDa = 0 : vA = 0 : vU = 1
                        Case "NE" : Scp.Orient = 4 : vDa = 0 : vA = 0 : vU = 1
                        Case "N" : Scp.Orient = 5 : vDa = 0 : vA = 0 : vU = 1
                        Case "NO" : Scp.Orient = 6 : vDa = 0 : vA = 0 : vU = 1
                        Case "O" : Scp.Orient = 7 : vDa = 0 : vA = 0 : vU = 1
                        Case "SO" : Scp.Orient = 8 : vDa = 0 : vA = 0 : vU = 1
                        Case "TERRENO" : vA = -1 : vU = 2
                        Case "VESPAIO" : vA = -2 : vU = 2
                        Case "DIVISORIO" : vA = modLeto.Prog.edif.zoneU.Count + DD : vU = 2
                        Case "ALTRO EDIFICIO", "EDIFICIO RISCALDATO" : Scp.Orient = 0 : vA = modLeto.Prog.edif.zoneH.Count + modLeto.Prog.edif.zoneU.Count + 1 : vU = 2
                        ' A name is looked up among zoneU first and then among zoneH, where it
                        ' maps to zoneU.Count plus its 1-based position. With 2 zoneU, the third
                        ' heated zone gives 5. No match leaves 0, which places the wall as
                        ' exterior.
                        Case Else
                            Scp.Orient = 0
                            str = Ws.Cell(i, 5).GetValue(Of String)
                            vA = 0
                            For j As Integer = 0 To modLeto.Prog.edif.zoneU.Count - 1
                                If modLeto.Prog.edif.zoneU(j).Descr = str Then
                                    vA = j + 1
                                    Exit For
                                End If
                            Next
                            If vA = 0 Then
                                For j As Integer = 0 To modLeto.Prog.edif.zoneH.Count - 1
                                    If modLeto.Prog.edif.zoneH(j).Descr = str Then
                                        vA = modLeto.Prog.edif.zoneU.Count + j + 1
                                        Exit For
                                    End If
                                Next
                            End If
                            vU = 2
                    End Select
                    Scp.AreeOrient(Scp.Orient) = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Ws.Cell(i, 4).GetValue(Of String)))
                    ' For a zoneU only the VESPAIO, TERRENO and exterior codes place the wall;
                    ' other codes add nothing.
                    If DD > modLeto.Prog.edif.zoneH.Count Then
                        With modLeto.Prog.edif.zoneU(DD - modLeto.Prog.edif.zoneH.Count - 1)
                            Select Case vA
                                Case -2, -1
                                    If vA = -2 Then .struttVesp.pareti.Add(Scp) Else .struttTerr.pareti.Add(Scp)
                                    GestisciControterra(modLeto.Prog.edif.zoneU(DD - modLeto.Prog.edif.zoneH.Count - 1), Scp, vA)
                                Case 0 : .struttEst.pareti.Add(Scp)
                            End Select
                        End With
                    Else
                        With modLeto.Prog.edif.zoneH(DD - 1)
                            Select Case vA
                                Case 0 : .struttEst.pareti.Add(Scp)
                                Case 1 To modLeto.Prog.edif.zoneU.Count : .struttInt(vA - 1).pareti.Add(Scp)
                                ' Same pairing rule as the bridges: the wall is kept on the
                                ' lower-numbered heated zone, in the divInt slot numbered by the
                                ' higher one.
                                Case modLeto.Prog.edif.zoneU.Count + 1 To modLeto.Prog.edif.zoneU.Count + modLeto.Prog.edif.zoneH.Count
                                    If vA - modLeto.Prog.edif.zoneU.Count < DD Then
                                        modLeto.Prog.edif.zoneH(vA - modLeto.Prog.edif.zoneU.Count - 1).divInt(DD).pareti.Add(Scp)
                                    Else
                                        .divInt(vA - modLeto.Prog.edif.zoneU.Count).pareti.Add(Scp)
                                    End If
                                ' A wall toward another building goes to divInt(0).
                                Case modLeto.Prog.edif.zoneU.Count + modLeto.Prog.edif.zoneH.Count + 1 : .divInt(0).pareti.Add(Scp)
                                Case -1, -2
                                    If vA = -2 Then .struttVesp.pareti.Add(Scp) Else .struttTerr.pareti.Add(Scp)
                                    ' Ground and VESPAIO walls are also copied into the zone's
                                    ' controterra entry for that kind.
                                    GestisciControterra(modLeto.Prog.edif.zoneH(DD - 1), Scp, vA)
                            End Select
                        End With
                    End If
                End If
            Catch ex As Exception
            End Try
            i += 1
            FrmMainLeto.prgSalva.Value += 1
            Application.DoEvents()
        Loop
    End Sub

    ''' <summary>
    ''' Modifica il controterra della zona desiderata
    ''' </summary>
    ''' <param name="zo">Zona di pertinenza</param>
    ''' <param name="par">Parete leto da aggiungere</param>
    ''' <param name="IDstrutt">ID della struttura relativa</param>
    ''' <remarks></remarks>
    Private Sub GestisciControterra(zo As ClsZona, par As ClsPareteLeto, IDstrutt As Integer)
        ' The controterra entry is matched by Bvesp = -1 - IDstrutt, so TERRENO (-1) uses Bvesp 0
        ' and VESPAIO (-2) uses Bvesp 1. A missing entry is created and named by its position,
        ' such as "Controterra 2". The wall becomes a ClsElemTerra with Area and P both equal to
        ' the wall area and Z set to 1. ApriSolai runs after ApriPareti in InputTab, so a floor of
        ' the same kind with a positive column E value later recomputes P and Z for these walls.
        Dim idc As Integer = 0
        For i As Integer = 1 To zo.controterra.Count
            If zo.controterra(i - 1).Bvesp = -1 - IDstrutt Then
                idc = i
                Exit For
            End If
        Next
        If idc = 0 Then
            zo.controterra.Add(New ClsTerra(-1 - IDstrutt))
            idc = zo.controterra.Count
            zo.controterra(idc - 1).descr = "Controterra " & idc
        End If
        Dim scp2 As New ClsElemTerra
        scp2.FromPar(par)
        scp2.Area = par.Area
        scp2.P = par.Area
        scp2.Z = 1
        ' The first wall slot is reused while its area is 0; otherwise the new element is
        ' appended.
        If zo.controterra(idc - 1).Muri(0).Area = 0 Then
            zo.controterra(idc - 1).Muri(0) = scp2
        Else
            zo.controterra(idc - 1).Muri.Add(scp2)
        End If
    End Sub
    ''' <summary>
    ''' Uses the same Bvesp match and creation as the wall overload, then appends the bridge itself
    ''' to that controterra entry's ponti.
    ''' </summary>
    Private Sub GestisciControterra(zo As ClsZona, pon As ClsGiunto, IDstrutt As Integer)
        Dim idc As Integer = 0
        For i As Integer = 1 To zo.controterra.Count
            If zo.controterra(i - 1).Bvesp = -1 - IDstrutt Then
                idc = i
                Exit For
            End If
        Next
        If idc = 0 Then
            zo.controterra.Add(New ClsTerra(-1 - IDstrutt))
            idc = zo.controterra.Count
            zo.controterra(idc - 1).descr = "Controterra " & idc
        End If
        zo.controterra(idc - 1).ponti.Add(pon)
    End Sub


    ''' <summary>
    ''' Carica la worksheet relativa ai SOLAI
    ''' </summary>
    ''' <param name="wb"></param>
    ''' <remarks></remarks>
    Private Sub ApriSolai(ByVal wb As XLWorkbook)
        ' Sheet 3 is read by column letters with GetString, and a scan stops when column A is
        ' empty. The first pass adds distinct column C descriptions to the ParProg catalog shared
        ' with walls, with Orient 0, U from G, ChiInt from H, Yie from K, Alpha from J and Eps
        ' from I. The second pass clones the entry, resolves the zone from B and the boundary from
        ' F, stores the area from D at AreeOrient(0), and hands the row to GestisciSolaiZona,
        ' which also reads column E.
        Dim Ws As IXLWorksheet
        Dim i As Integer = 5
        Dim str As String
        Dim isin As Boolean
        Dim DD As Integer
        Dim Scp As ClsPareteLeto
        Dim vDa, vA, vSt As Integer

        Ws = wb.Worksheet(3)
        isin = False
        Do While i < Imax
            Try
                str = Ws.Cell("A" & i).GetString()
                If str = "" Then Exit Do
            Catch ex As Exception
                Exit Do
            End Try
            Try
                If Not Ws.Cell("C" & i).GetString() = "" Then
                    'NON CERCA + LO STESSO VINCOLO VIENE DUPLICATO
                    isin = False
                    For Each s As ClsInvolucro In modLeto.Prog.edif.ParProg
                        If s.Descr = Ws.Cell("C" & i).GetString() Then
                            isin = True
                            Exit For
                        End If
                    Next
                    If Not isin Then
                        Scp = New ClsPareteLeto(modLeto.Prog.Clima) With {.Descr = Ws.Cell("C" & i).GetString()}
                        With Scp
                            .Orient = 0
                            .U = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Ws.Cell("G" & i).GetString()))
                            .ChiInt = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Ws.Cell("H" & i).GetString()))
                            .Yie = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Ws.Cell("K" & i).GetString()))
                            With .SupEst
                                .Alpha = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Ws.Cell("J" & i).GetString()))
                                .Eps = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Ws.Cell("I" & i).GetString()))
                            End With
                        End With
                        modLeto.Prog.edif.ParProg.Add(Scp)
                    End If
                End If
            Catch
            End Try
            i += 1
        Loop
        With FrmMainLeto
            .prgSalva.Maximum = i
            .prgSalva.Value = 0
        End With
        Application.DoEvents()

        'APRE
        i = 5
        Do While i < Imax
            Try
                str = Ws.Cell("A" & i).GetString()
                If str = "" Then Exit Do
            Catch ex As Exception
                Exit Do
            End Try
            Try
                If Not Ws.Cell("C" & i).GetString() = "" Then
                    'LE TROVA TUTTE, DUNQUE
                    str = Ws.Cell("B" & i).GetString()
                    DD = SelZona(str)
                    vSt = 0 : vA = 0
                    'SCARTA LE VECCHIE
                    str = Ws.Cell("C" & i).GetString()
                    For j As Integer = 0 To modLeto.Prog.edif.ParProg.Count - 1
                        If modLeto.Prog.edif.ParProg(j).Descr = str Then
                            vSt = j + 1
                            Exit For
                        End If
                    Next
                    'SCARTA LA VECCHIA PARETE
                    Scp = modLeto.Prog.edif.ParProg(vSt - 1).Clone()
                    Scp.Orient = 0
                    ' "ESTERNO" gives 0 explicitly. Any other text is looked up among zoneU and
                    ' then zoneH, as for walls, and an unmatched name also gives 0.
                    Select Case Ws.Cell("F" & i).GetString()
                        Case "ESTERNO" : vA = 0
                        Case "TERRENO" : vA = -1
                        Case "VESPAIO" : vA = -2
                        Case "DIVISORIO" : vA = modLeto.Prog.edif.zoneU.Count + DD
                        Case "ALTRO EDIFICIO" : Scp.Orient = 0 : vA = modLeto.Prog.edif.zoneH.Count + modLeto.Prog.edif.zoneU.Count + 1
                        Case Else
                            Scp.Orient = 0
                            str = Ws.Cell("F" & i).GetString()
                            vA = 0
                            For j As Integer = 0 To modLeto.Prog.edif.zoneU.Count - 1
                                If modLeto.Prog.edif.zoneU(j).Descr = str Then
                                    vA = j + 1
                                    Exit For
                                End If
                            Next
                            If vA = 0 Then
                                For j As Integer = 0 To modLeto.Prog.edif.zoneH.Count - 1
                                    If modLeto.Prog.edif.zoneH(j).Descr = str Then
                                        vA = modLeto.Prog.edif.zoneU.Count + j + 1
                                        Exit For
                                    End If
                                Next
                            End If
                    End Select
                    Scp.AreeOrient(0) = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Ws.Cell("D" & i).GetString()))
                    ' Unlike walls, floors of a zoneU go through the same placement as heated
                    ' zones, so they can also land in struttInt or divInt.
                    If DD > modLeto.Prog.edif.zoneH.Count Then
                        GestisciSolaiZona(modLeto.Prog.edif.zoneU(DD - 1 - modLeto.Prog.edif.zoneH.Count), Scp, vA, Ws, i, DD)
                    Else
                        GestisciSolaiZona(modLeto.Prog.edif.zoneH(DD - 1), Scp, vA, Ws, i, DD)
                    End If
                End If
            Catch ex As Exception
            End Try
            i += 1
            FrmMainLeto.prgSalva.Value += 1
            Application.DoEvents()
        Loop
    End Sub

    ''' <summary>
    ''' Carica un solaio nella opportuna struttura
    ''' </summary>
    ''' <param name="zo">Zona di pertinenza</param>
    ''' <param name="par">Parete LETO</param>
    ''' <param name="IDstrutt">ID struttura</param>
    ''' <param name="ws">Worksheet di pertinenza</param>
    ''' <param name="i">Indice riga</param>
    ''' <param name="IDzo">Indice della zona H</param>
    ''' <remarks></remarks>
    Private Sub GestisciSolaiZona(ByVal zo As ClsZona, ByVal par As ClsPareteLeto, ByVal IDstrutt As Integer, ByVal ws As IXLWorksheet, ByVal i As Integer, ByVal IDzo As Integer)
        ' The Select Case order matters: 0, -1 and -2 are matched first, so the "Is <=" cases only
        ' see positive codes.
        Select Case IDstrutt
            Case 0
                zo.struttEst.pareti.Add(par)
            Case -1, -2
                If IDstrutt = -2 Then
                    zo.struttVesp.pareti.Add(par)
                Else
                    zo.struttTerr.pareti.Add(par)
                End If
                Dim idc As Integer = 0

                For idzC = 1 To zo.controterra.Count
                    ' Controterra lookup and creation follow the same Bvesp = -1 - IDstrutt rule
                    ' as GestisciControterra.
                    If zo.controterra(idzC - 1).Bvesp = -1 - IDstrutt Then
                        idc = idzC
                        Exit For
                    End If
                Next
                If idc = 0 Then
                    zo.controterra.Add(New ClsTerra(-1 - IDstrutt))
                    idc = zo.controterra.Count
                    zo.controterra(idc - 1).descr = "Controterra " & idc
                End If
                Dim scp2 As New ClsElemTerra
                scp2.FromPar(par)
                Dim p As Double = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(ws.Cell("E" & i).GetString()))
                If IDstrutt = -2 Then
                    ' A VESPAIO floor replaces the entry's PavSosp and a ground floor replaces its
                    ' Pavimento, so the last floor of each kind wins.
                    zo.controterra(idc - 1).PavSosp = scp2
                Else
                    zo.controterra(idc - 1).Pavimento = scp2
                End If
                'MODIFICA GLI EVENTUALI MURI GIA' PRESENTI
                If p > 0 Then
                    'TROVA ALTEZZA
                    Dim somma As Double = 0
                    ' Height is the total wall area divided by p. Each wall gets Z = height and P
                    ' = its area / height, so the P values add back up to p. For example, walls of
                    ' 10 and 20 with p = 15 give height 2 and P values of 5 and 10. When there is
                    ' no wall area the height is 0, and p is split equally among the walls.
                    For j As Integer = 0 To zo.controterra(idc - 1).Muri.Count - 1
                        somma += zo.controterra(idc - 1).Muri(j).Area
                    Next
                    Dim altez As Double = somma / p
                    For j As Integer = 0 To zo.controterra(idc - 1).Muri.Count - 1
                        zo.controterra(idc - 1).Muri(j).Z = altez
                        If altez = 0 Then
                            zo.controterra(idc - 1).Muri(j).P = p / zo.controterra(idc - 1).Muri.Count
                        Else
                            zo.controterra(idc - 1).Muri(j).P = zo.controterra(idc - 1).Muri(j).Area / altez
                        End If
                    Next
                End If
                ' Both floor elements of the entry take the floor's area, whichever kind was just
                ' placed.
                zo.controterra(idc - 1).Pavimento.Area = par.Area
                zo.controterra(idc - 1).PavSosp.Area = par.Area
            ' Codes up to zoneU.Count go to struttInt. The next zoneH.Count codes follow the
            ' lower-zone divInt pairing rule, and anything beyond them goes to divInt(0).
            Case Is <= modLeto.Prog.edif.zoneU.Count
                zo.struttInt(IDstrutt - 1).pareti.Add(par)
            Case Is <= modLeto.Prog.edif.zoneU.Count + modLeto.Prog.edif.zoneH.Count
                If IDstrutt - modLeto.Prog.edif.zoneU.Count < IDzo Then
                    modLeto.Prog.edif.zoneH(IDstrutt - modLeto.Prog.edif.zoneU.Count - 1).divInt(IDzo).pareti.Add(par)
                Else
                    zo.divInt(IDstrutt - modLeto.Prog.edif.zoneU.Count).pareti.Add(par)
                End If
            Case Else
                zo.divInt(0).pareti.Add(par)
        End Select
    End Sub

    ''' <summary>
    ''' Seleziona la zona ricercata
    ''' </summary>
    ''' <param name="descr">La descrizione della zona</param>
    ''' <returns>L'indice della zona</returns>
    ''' <remarks></remarks>
    Private Function SelZona(ByVal descr As String) As Integer
        ' Searches zoneH first and then zoneU, offset by zoneH.Count, and returns 1-based numbers.
        ' With 3 zoneH, the second zoneU gives 5. The first match wins, so a heated zone hides an
        ' unheated one with the same name. An unknown name gives 0, which makes the callers'
        ' zoneH(DD - 1) access throw, and their Catch skips the row.
        SelZona = 0
        For i As Integer = 0 To modLeto.Prog.edif.zoneH.Count - 1
            If modLeto.Prog.edif.zoneH(i).Descr = descr Then
                SelZona = i + 1
                Exit For
            End If
        Next
        If SelZona = 0 Then
            For i As Integer = 0 To modLeto.Prog.edif.zoneU.Count - 1
                If modLeto.Prog.edif.zoneU(i).Descr = descr Then
                    SelZona = i + 1 + modLeto.Prog.edif.zoneH.Count
                    Exit For
                End If
            Next
        End If
    End Function

    ''' <summary>
    ''' Carica la worksheet relativa ai serramenti
    ''' </summary>
    ''' <param name="exFile"></param>
    ''' <remarks></remarks>
    Private Sub ApriFinestre(ByVal exFile As XLWorkbook)
        ' Sheet 4 is read twice. The first pass catalogs windows in FinProg by column D: Area from
        ' G, Hw from E, Lw from F, U from R, Ggln from S, Fshut from T, TipoTapp from U and Perm
        ' from V. Between the passes, two template walls and three template bridges are appended.
        ' The second pass places a clone of each window in its zone's structure, adding Cassonetto
        ' and Sottofinestra areas and bridge lengths to that same structure.
        Dim Ws As IXLWorksheet
        Dim i As Integer
        Dim str As String
        Dim isin As Boolean
        Dim Scp As ClsFinestra
        Dim scp2A, scp2B As ClsPareteLeto
        Dim IDzo As Integer
        Dim IDst As Integer
        Dim scp3 As ClsGiunto
        Dim IDvers As Integer
        Dim IDstr As Integer
        Dim IDor As Integer
        Dim IDzoU As Integer
        Dim PTvert As Double
        Dim scp3A As ClsStrutt

        'apre variabili di comodo
        Ws = exFile.Worksheet(4)

        i = 5
        isin = False
        Do While i < Imax
            Try
                str = Ws.Cell("A" & i).GetString()
                If str = "" Then Exit Do
            Catch ex As Exception
                Exit Do
            End Try
            Try
                If Not (Ws.Cell("D" & i).GetString()) = "" Then
                    'NON CERCA + LO STESSO VINCOLO VIENE DUPLICATO
                    isin = False
                    For Each s As ClsInvolucro In modLeto.Prog.edif.FinProg
                        If s.Descr = Ws.Cell("D" & i).GetString() Then
                            isin = True
                            Exit For
                        End If
                    Next
                    If Not isin Then
                        Scp = New ClsFinestra(modLeto.Prog.Clima) With {.Descr = Ws.Cell("D" & i).GetString()}
                        With Scp
                            .Area = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Ws.Cell("G" & i).GetString()))
                            .Hw = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Ws.Cell("E" & i).GetString()))
                            .Lw = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Ws.Cell("F" & i).GetString()))
                            .U = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Ws.Cell("R" & i).GetString()))
                            With .Trasp
                                .Ggln = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Ws.Cell("S" & i).GetString()))
                            End With
                            With .Scherm
                                .Fshut = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Ws.Cell("T" & i).GetString()))
                            End With
                            With .Oscur
                                Try
                                    ' TipoTapp is one less than the cell value, so 1 gives 0. A
                                    ' value that fails conversion, including 0 (since 0 - 1
                                    ' overflows Byte), gives 0.
                                    .TipoTapp = CByte(CByte(ZenvozoUtil.Val(Ws.Cell("U" & i).GetString())) - 1)
                                Catch
                                    .TipoTapp = 0
                                End Try
                                Try
                                    .Perm = CByte(ZenvozoUtil.Val(Ws.Cell("V" & i).GetString()))
                                Catch
                                End Try
                            End With
                        End With
                        modLeto.Prog.edif.FinProg.Add(Scp)
                    End If
                End If
            Catch
            End Try
            i += 1
        Loop
        With FrmMainLeto
            .prgSalva.Maximum = i
            .prgSalva.Value = 0
        End With
        Application.DoEvents()
        ' The "Cassonetto" template (with bChius 1) and the "Sottofinestra" template are appended
        ' to ParProg, and IDvers and IDstr keep their 1-based positions so every row can clone
        ' fresh copies. The three ClsGiunto named PT spalla, PT davanzale and PT cassonetto are
        ' appended to PonProg.
        scp2A = New ClsPareteLeto(modLeto.Prog.Clima) With {.Descr = "Cassonetto", .bChius = 1}
        modLeto.Prog.edif.ParProg.Add(scp2A)
        IDvers = modLeto.Prog.edif.ParProg.Count
        scp2A = New ClsPareteLeto(modLeto.Prog.Clima) With {.Descr = "Sottofinestra"}
        modLeto.Prog.edif.ParProg.Add(scp2A)
        IDstr = modLeto.Prog.edif.ParProg.Count
        scp3 = New ClsGiunto With {.Descr = "PT spalla"}
        modLeto.Prog.edif.PonProg.Add(scp3)
        scp3 = New ClsGiunto With {.Descr = "PT davanzale"}
        modLeto.Prog.edif.PonProg.Add(scp3)
        scp3 = New ClsGiunto With {.Descr = "PT cassonetto"}
        modLeto.Prog.edif.PonProg.Add(scp3)
        PTvert = 0

        i = 5
        Do While i < Imax
            Try
                str = Ws.Cell("A" & i).GetString()
                If str = "" Then Exit Do
            Catch ex As Exception
                Exit Do
            End Try
            Try
                If Not Ws.Cell("D" & i).GetString() = "" Then
                    'LE TROVA TUTTE, DUNQUE
                    str = Ws.Cell("B" & i).GetString()
                    IDzo = SelZona(str)
                    IDst = 0
                    'SCARTA LE VECCHIE
                    str = Ws.Cell("D" & i).GetString()
                    For j As Integer = 0 To modLeto.Prog.edif.FinProg.Count - 1
                        If modLeto.Prog.edif.FinProg(j).Descr = str Then
                            IDst = j + 1
                            Exit For
                        End If
                    Next
                    'SCARTA LA VECCHIA PARETE
                    Scp = modLeto.Prog.edif.FinProg(IDst - 1).Clone()
                    ' Fresh clones for each row mean each row's areas start from the templates
                    ' rather than from earlier rows.
                    scp2A = modLeto.Prog.edif.ParProg(IDvers - 1).Clone()
                    scp2B = modLeto.Prog.edif.ParProg(IDstr - 1).Clone()
                    IDzoU = 0 : IDor = 0
                    ' A compass code sets Nr at its index 1 to 8 and uses it as IDor. Any other
                    ' text sets Nr(0), leaves IDor at 0 and, when it names a zoneU, records that
                    ' zone in IDzoU.
                    Select Case Ws.Cell("J" & i).GetString()
                        Case "S" : Scp.Nr(1) = 1 : IDor = 1
                        Case "SE" : Scp.Nr(2) = 1 : IDor = 2
                        Case "E" : Scp.Nr(3) = 1 : IDor = 3
                        Case "NE" : Scp.Nr(4) = 1 : IDor = 4
                        Case "N" : Scp.Nr(5) = 1 : IDor = 5
                        Case "NO" : Scp.Nr(6) = 1 : IDor = 6
                        Case "O" : Scp.Nr(7) = 1 : IDor = 7
                        Case "SO" : Scp.Nr(8) = 1 : IDor = 8
                        Case Else
                            Scp.Nr(0) = 1
                            str = Ws.Cell("J" & i).GetString()
                            For j As Integer = 0 To modLeto.Prog.edif.zoneU.Count - 1
                                If modLeto.Prog.edif.zoneU(j).Descr = str Then
                                    IDzoU = j + 1
                                    Exit For
                                End If
                            Next
                    End Select
                    ' The Cassonetto area comes from column H and the Sottofinestra area from
                    ' column I, both stored at the window's orientation index.
                    scp2A.AreeOrient(IDor) = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Ws.Cell("H" & i).GetString()))
                    scp2B.AreeOrient(IDor) = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Ws.Cell("I" & i).GetString()))
                    ' Shading angles are set only when the window does not face a zoneU. Ang(1)
                    ' takes column N, Ang(0) takes Q, and Ang(2) is the mean of O and P, so O 20
                    ' and P 30 give 25.
                    If IDzoU = 0 Then
                        Scp.Ombre.Ang(1, IDor) = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Ws.Cell("N" & i).GetString()))
                        Scp.Ombre.Ang(2, IDor) = (ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Ws.Cell("O" & i).GetString())) + ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Ws.Cell("P" & i).GetString()))) / 2
                        Scp.Ombre.Ang(0, IDor) = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Ws.Cell("Q" & i).GetString()))
                    End If
                    ' A zoneU's windows go to its struttEst. A heated zone's windows go to
                    ' struttEst, or to the struttInt of the zoneU named in column J.
                    If IDzo > modLeto.Prog.edif.zoneH.Count Then
                        scp3A = modLeto.Prog.edif.zoneU(IDzo - modLeto.Prog.edif.zoneH.Count - 1).struttEst
                    Else
                        If IDzoU = 0 Then
                            scp3A = modLeto.Prog.edif.zoneH(IDzo - 1).struttEst
                        Else
                            scp3A = modLeto.Prog.edif.zoneH(IDzo - 1).struttInt(IDzoU - 1)
                        End If
                    End If
                    scp3A.finestre.Add(Scp)
                    ' One Cassonetto wall per structure collects the areas of all its windows. The
                    ' first one is added as a clone, and later ones add their nine AreeOrient
                    ' values (indices 0 to 8) into it. For example, two south-facing rows with H
                    ' values 0.5 and 0.7 leave 1.2 in AreeOrient(1). iCass past pareti.Count means
                    ' no wall of that name exists yet.
                    If scp2A.Area > 0 Then
                        Dim iCass As Integer = 1
                        For Each p As ClsPareteLeto In scp3A.pareti
                            If p.Descr = "Cassonetto" Then Exit For
                            iCass += 1
                        Next
                        If iCass > scp3A.pareti.Count Then
                            scp3A.pareti.Add(scp2A.Clone())
                        Else
                            For k As Integer = 0 To 8
                                scp3A.pareti(iCass - 1).AreeOrient(k) += scp2A.AreeOrient(k)
                            Next
                        End If
                    End If
                    ' Sottofinestra areas accumulate the same way in a single wall per structure.
                    If scp2B.Area > 0 Then
                        Dim iSott As Integer = 1
                        For Each p As ClsPareteLeto In scp3A.pareti
                            If p.Descr = "Sottofinestra" Then Exit For
                            iSott += 1
                        Next
                        If iSott > scp3A.pareti.Count Then
                            scp3A.pareti.Add(scp2B.Clone())
                        Else
                            For k As Integer = 0 To 8
                                scp3A.pareti(iSott - 1).AreeOrient(k) += scp2B.AreeOrient(k)
                            Next
                        End If
                    End If
                    ' Columns K, L and M add lengths at IDor to ponti(0), ponti(1) and ponti(2).
                    ' The first positive length in a structure whose ponti list is empty first
                    ' adds clones of the first three PonProg entries.
                    PTvert = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Ws.Cell("K" & i).GetString()))
                    If PTvert > 0 Then
                        If scp3A.ponti.Count = 0 Then
                            For k As Integer = 0 To 2
                                scp3A.ponti.Add(modLeto.Prog.edif.PonProg(k).Clone())
                            Next
                        End If
                        scp3A.ponti(0).Lungh(IDor) += PTvert
                    End If
                    PTvert = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Ws.Cell("L" & i).GetString()))
                    If PTvert > 0 Then
                        If scp3A.ponti.Count = 0 Then
                            For k As Integer = 0 To 2
                                scp3A.ponti.Add(modLeto.Prog.edif.PonProg(k).Clone())
                            Next
                        End If
                        scp3A.ponti(1).Lungh(IDor) += PTvert
                    End If
                    PTvert = ZenvozoUtil.Val(ZenvozoUtil.VirgPunto(Ws.Cell("M" & i).GetString()))
                    If PTvert > 0 Then
                        If scp3A.ponti.Count = 0 Then
                            For k As Integer = 0 To 2
                                scp3A.ponti.Add(modLeto.Prog.edif.PonProg(k).Clone())
                            Next
                        End If
                        scp3A.ponti(2).Lungh(IDor) += PTvert
                    End If
                End If
            Catch ex As Exception
            End Try
            i += 1
            FrmMainLeto.prgSalva.Value += 1
            Application.DoEvents()
        Loop
    End Sub

    ''' <summary>
    ''' Salva il progetto in un file LETO
    ''' </summary>
    ''' <remarks></remarks>
    Public Async Function SalvaProgLeto() As Task
        ' Writes the project by copying the template progLeto.mdb from the application's PROG
        ' folder to a temporary file, saving Prog into it through OleDb, then copying the result
        ' over sFile. With no current path a save dialog asks for one, and an empty choice exits
        ' before anything is written.
        Dim dbProgLeto As OleDb.OleDbConnection
        Dim pProgLeto As String
        If sFile = "" Then
            Dim openFile As New SaveFileDialog()
            openFile.Filter = "File LETO (*.leto)|*.leto"
            openFile.ShowDialog(FrmMainLeto)
            sFile = openFile.FileName
            If sFile = "" Then Exit Function
        End If
        Application.UseWaitCursor = True
        'copia l'apposito mdb in una posizione temporanea
        pProgLeto = My.Computer.FileSystem.SpecialDirectories.Temp & "\temp.leto"
        ' If a leftover temporary file cannot be deleted, the binary form of the current time is
        ' appended to get a different name.
        If My.Computer.FileSystem.FileExists(pProgLeto) Then
            Try
                My.Computer.FileSystem.DeleteFile(pProgLeto)
            Catch ex As Exception
                pProgLeto &= Now.ToBinary()
            End Try
        End If
        Try
            My.Computer.FileSystem.CopyFile(ZenvozoIO.percorsoAppl & "\PROG\progLeto.mdb", pProgLeto)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Salva", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Application.UseWaitCursor = False
            Exit Function
        End Try
        ' The connection is disposed in Finally so that the temporary file is closed before it is
        ' copied.
        dbProgLeto = New OleDb.OleDbConnection(ZenvozoIO.StringaConn(ZenvozoIO.TipoConn.access, pProgLeto, ""))
        Try
            Await Prog.SalvaAsync(dbProgLeto)
        Finally
            dbProgLeto.Dispose()
        End Try
        'copia file temp in sFile
        Try
            My.Computer.FileSystem.CopyFile(pProgLeto, sFile, True)
        Catch ex As Exception
            MessageBox.Show(sFile & " " & ex.Message, "Salva", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The fallback name drops the last five characters (the length of ".leto") and appends
            ' an underscore, the binary time and ".leto", so "casa.leto" becomes "casa_<n>.leto".
            ' sFile now points to this recovered copy, so later saves go there too.
            sFile = String.Format("{0}_{1}.leto", sFile.Substring(0, sFile.Length - 5), Now.ToBinary())
            My.Computer.FileSystem.CopyFile(pProgLeto, sFile)
            MessageBox.Show("Problema di salvataggio: progetto recuperato nel file: " & sFile)
        End Try
        ' Failing to delete the temporary file is ignored, because the project has already been
        ' copied.
        Try
            My.Computer.FileSystem.DeleteFile(pProgLeto)
        Catch
        End Try
        MsgBox("Salvataggio completato")
        Application.UseWaitCursor = False
        FrmMainLeto.pnlTempo.Visible = False
        FrmMainLeto.Text = "LETO 6 - " & sFile
    End Function

    ''' <summary>
    ''' Apre il progetto da un file LETO
    ''' </summary>
    ''' <remarks></remarks>
    Public Async Function ApriProgLeto() As Task
        ' Prog is first replaced by an empty ClsProgLeto, so if opening fails a message is shown
        ' and the empty project stays. SQLite database files begin with the text "SQLite format
        ' 3", so a first line starting with "SQLite" selects an SQLite connection, and anything
        ' else is opened through OleDb with the TipoConn.access connection string. Each Using
        ' block closes its connection once loading ends.
        Application.UseWaitCursor = True
        Prog = New ClsProgLeto
        Try
            If System.IO.File.ReadLines(sFile).First.StartsWith("SQLite") Then
                Using dbProgLeto = New System.Data.SQLite.SQLiteConnection(ZenvozoIO.StringaConn(ZenvozoIO.TipoConn.sqlite, sFile, ""))
                    Prog = Await Leto.Prog.ApriAsync(dbProgLeto)
                End Using
            Else
                Using dbProgLeto = New OleDb.OleDbConnection(ZenvozoIO.StringaConn(ZenvozoIO.TipoConn.access, sFile, ""))
                    Prog = Await Leto.Prog.ApriAsync(dbProgLeto)
                End Using
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Application.UseWaitCursor = False
    End Function
End Module
