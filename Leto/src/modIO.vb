' Imports a building description from an Excel workbook into Prog.edif, and saves or opens whole
' projects as database files. InputTab calls the readers in a fixed order because later sheets
' resolve zone names through SelZona and index lists that ApriZone sizes. Each element sheet is
' read twice from row 5. The first pass builds a catalog of unique types (ParProg, FinProg,
' PonProg). The second pass clones the catalog entry for every row and attaches it to a zone by a
' numeric target code. SalvaProgLeto and ApriProgLeto share the module-level sFile path.
Imports System.Data.OleDb
Imports System.IO
Imports System.Data.SQLite
Imports System.IO.Compression
Imports ClosedXML.Excel
Imports torvemex.base
Imports torvemex.base.ZenvozoUtil
Imports torvemex.base.ZenvozoIO
Module modIO
    ''' <summary>
    ''' Path of the current project. SalvaProgLeto asks for a path only while this is empty,
    ''' ApriProgLeto reads from it, and InputTab and SalvaProgLeto show it in the main form title.
    ''' </summary>
    Public sFile As String
    Public connLeto As OleDbConnection
    ''' <summary>
    ''' Exclusive upper bound for every row scan, so a pass reads at most rows 5 through 2999; a
    ''' blank column A usually ends the scan earlier.
    ''' </summary>
    Private ReadOnly Imax As Integer = 3000

    ''' <summary>
    ''' Looks at every generator in the heating, cooling and hot-water plants and refreshes FpNren
    ''' and FpRen from fPnr and fPr when its IndCombust equals Index. Generators with other indexes
    ''' are left untouched.
    ''' </summary>
    Public Sub VerGen(Index As Integer)
        For Each imp As ClsImpianto In Prog.edif.impRisc
            For Each gen As ClsGeneratore In imp.generazione.generatori
                If gen.IndCombust = Index Then
                    gen.FpNren = fPnr(gen.IndCombust)
                    gen.FpRen = fPr(gen.IndCombust)
                End If
            Next
        Next
        For Each imp As ClsImpianto In Prog.edif.impRaffr
            For Each gen As ClsGeneratore In imp.generazione.generatori
                If gen.IndCombust = Index Then
                    gen.FpNren = fPnr(gen.IndCombust)
                    gen.FpRen = fPr(gen.IndCombust)
                End If
            Next
        Next
        For Each imp As ClsImpianto In Prog.edif.impAcs
            For Each gen As ClsGeneratore In imp.generazione.generatori
                If gen.IndCombust = Index Then
                    gen.FpNren = fPnr(gen.IndCombust)
                    gen.FpRen = fPr(gen.IndCombust)
                End If
            Next
        Next

    End Sub
#Region "Switch tabula"
    ''' <summary>
    ''' Lets the user pick an .xlsx file and rebuilds the building from it; the workbook stays open
    ''' in the Using block until every sheet reader has finished.
    ''' </summary>
    Public Sub InputTab()
        Dim ofd As New OpenFileDialog With {.Filter = "File Excel|*.xlsx"}
        ' Cancelling returns before Prog.edif is replaced, so the current building survives.
        If ofd.ShowDialog(FrmMainLeto) = DialogResult.Cancel Then
            Exit Sub
        End If
        Dim sFil As String
        sFil = ofd.FileName
        Using wb As XLWorkbook = New XLWorkbook(sFil)
        ' The wait cursor is set and DoEvents repaints the UI before the long synchronous import
        ' blocks the message loop.
        Application.UseWaitCursor = True
        Application.DoEvents()

        ' Replaces the whole building; every reader below only appends to these fresh lists, so
        ' nothing from the previous project carries over.
        Prog.edif = New ClsEdificio
        With FrmMainLeto

            .Text = "LETO - " + sFile
            .pnlTempo.Visible = True

            ' inizioSalv stores the start time and Timer1 runs until all sheets are read, while
            ' pnlTempo stays visible.
            .inizioSalv = Now
            .Timer1.Start()

            .pnlTempo.Visible = True

            .lblStep.Text = "Apri zone termiche"
            ' Zones must come first because every later sheet turns its zone column into an index
            ' with SelZona and fills the struttInt and divInt slots that ApriZone creates.
            ApriZone(wb)
            .lblStep.Text = "Apri strutture opache"
            ApriPareti(wb)
            ' Floors are read after walls because GestisciSolaiZona recomputes Z and P of the
            ' ground-contact walls that ApriPareti has already attached.
            ApriSolai(wb)

            .lblStep.Text = "Apri serramenti"
            ' Windows are read before the joint sheet, so the three joint types ApriFinestre
            ' appends precede any joint read from sheet 5; the window pass clones PonProg entries
            ' 0 to 2 by position.
            ApriFinestre(wb)

            .lblStep.Text = "Apri ponti"
            ApriPonti(wb)

            .lblStep.Text = ""
            .Timer1.Stop()

            .pnlTempo.Visible = False

            Application.UseWaitCursor = False
            Application.DoEvents()
        End With
        End Using

    End Sub
    ''' <summary>
    ''' Reads zones from sheet 1 starting at row 5. Column 1 holds names, and column 10 holds a flag
    ''' where "ZNR" marks an unheated zone and any other non-blank value a heated one. Columns 4, 5,
    ''' 6, 8 and 9 hold the numeric fields. Once all rows are read, it sizes each heated zone's
    ''' per-zone lists to the final zone counts.
    ''' </summary>
    Private Sub ApriZone(wb As XLWorkbook)
        Dim ws As IXLWorksheet = wb.Worksheet(1)
        Dim i As Integer
        Dim sVal As String
        i = 5
        Do While i < Imax
            Try
                ' A blank or unreadable name in column 1 ends the sheet, so zones below a gap are
                ' never read.
                sVal = ws.Cell(i, 1).GetValue(Of String)()
                If String.IsNullOrWhiteSpace(sVal) Then Exit Do
            Catch ex As Exception
                Exit Do
            End Try
            Try
                Dim sRNR As String = ws.Cell(i, 10).GetValue(Of String)
                ' A row with an empty column 10 is skipped but does not stop the scan.
                If Not String.IsNullOrWhiteSpace(sRNR) Then
                    ' Val returns 0 for text that does not start with a number and stops at the
                    ' first character it cannot parse, so a malformed cell becomes 0 rather than
                    ' an error.
                    Dim par As New ClsZona With {.Descr = sVal,
                                               .Alt = Val(VirgPunto(ws.Cell(i, 4).GetValue(Of String))),
                                               .AreaN = Val(VirgPunto(ws.Cell(i, 5).GetValue(Of String))),
                                               .VolN = Val(VirgPunto(ws.Cell(i, 6).GetValue(Of String))),
                                               .AreaL = Val(VirgPunto(ws.Cell(i, 8).GetValue(Of String))),
                                               .VolL = Val(VirgPunto(ws.Cell(i, 9).GetValue(Of String)))
                                               }
                    ' Unheated zones get Tipo 1 and go to zoneU. Heated ones go to zoneH and get
                    ' their plant data at once; zoneH.Count right after the Add is this zone's
                    ' 1-based number.
                    If sRNR = "ZNR" Then
                        par.Tipo = 1
                        Prog.edif.zoneU.Add(par)
                    Else
                        Prog.edif.zoneH.Add(par)
                        ImportaImpianto(Prog.edif.zoneH.Count, i, ws)
                    End If
                    ' This has its own Try, so a failure reading DestUso leaves the zone already
                    ' added.
                    Try
                        par.DestUso = ws.Cell(i, 11).GetValue(Of String)
                    Catch ex As Exception
                    End Try
                End If
            Catch
            End Try
            i += 1
        Loop
        ' Runs after all rows so the counts are final. Each heated zone gets one struttInt slot
        ' per unheated zone and one divInt slot per heated zone; the wall, floor, window and joint
        ' readers fill these slots by index.
        Dim IDzono As Integer = 0
        For Each zo As ClsZona In Prog.edif.zoneH
            Dim IDzou, IDdivisInt As Integer
            For IDzou = 1 To Prog.edif.zoneU.Count
                Dim strutt As New ClsStrutt
                zo.struttInt.Add(strutt)
            Next
            For IDdivisInt = 1 To Prog.edif.zoneH.Count
                Dim divis As New ClsStrutt
                zo.divInt.Add(divis)
            Next

            ' CarichiZo gets one ClsCarico per heated zone, numbered from 1 in zoneH order.
            IDzono = IDzono + 1
            Prog.edif.CarichiZo.Add(New ClsCarico(IDzono))

            ' Every unheated zone gets a 0 in illum.pZonaH for each heated zone; with 3 heated
            ' zones, each unheated zone ends with 3 entries.
            For Each zoU As ClsZona In Prog.edif.zoneU
                zoU.illum.pZonaH.Add(0)
            Next
        Next

    End Sub
    ''' <summary>
    ''' Registers a heated zone with the heating plants and records which plant serves it. Each
    ''' plant keeps one emission, regulation, water circuit and air circuit per heated zone. Each
    ''' zone keeps one maxImpRisc flag per plant, and both lists stay aligned by index as zones and
    ''' plants are added.
    ''' </summary>
    Private Sub ImportaImpianto(IDzona As Integer, IDriga As Integer, ws As IXLWorksheet)

        ' IDzona is 1-based, and ApriZone has already added the zone to zoneH.
        Dim zo As ClsZona = Prog.edif.zoneH(IDzona - 1)
        Dim IDimp As Integer
        ' Existing plants get this zone's entries first, so index IDzona - 1 of their emiss and
        ' regol lists belongs to this zone.
        For Each imp As ClsImpianto In Prog.edif.impRisc
            zo.maxImpRisc.Add(0)

            imp.emiss.Add(New ClsEmissione(0))
            imp.regol.Add(New ClsRegolazione(0))
            imp.distrUtenza.circAcqua.Add(New ClsCircuito(0))
            imp.distrUtenza.circAria.Add(New ClsCircuito(1))
        Next
        Try
            Dim sImp As String = ws.Cell(IDriga, 11).GetValue(Of String)
            If Not String.IsNullOrWhiteSpace(sImp) Then
                Dim impEsist As Byte = 0
                Dim iImp As Integer
                ' Searches the plants by description; on a match, the zone's flag for that plant
                ' is set to 1 and IDimp holds the plant's 1-based number.
                For iImp = 1 To Prog.edif.impRisc.Count
                    If Prog.edif.impRisc(iImp - 1).descr = sImp Then
                        impEsist = 1
                        zo.maxImpRisc(Index:=iImp - 1) = 1
                        IDimp = iImp
                        Exit For
                    End If
                    IDimp = iImp
                Next
                ' A new plant gets entries for every heated zone read so far, this one included,
                ' and every zone gains a flag slot for it. For example, with 2 zones and 1 plant,
                ' the new plant gets 2 emissions and each zone's maxImpRisc grows from 1 to 2
                ' entries.
                If impEsist = 0 Then
                    Dim imp As New ClsImpianto(0)
                    For Each zona As ClsZona In Prog.edif.zoneH
                        zona.maxImpRisc.Add(0)
                        imp.emiss.Add(New ClsEmissione(0))
                        imp.regol.Add(New ClsRegolazione(0))
                        imp.distrUtenza.circAcqua.Add(New ClsCircuito(0))
                        imp.distrUtenza.circAria.Add(New ClsCircuito(1))
                    Next
                    imp.descr = sImp
                    Prog.edif.impRisc.Add(imp)
                    zo.maxImpRisc(Index:=Prog.edif.impRisc.Count - 1) = 1
                    IDimp = Prog.edif.impRisc.Count
                End If
            End If

            ' IDimp selects the plant whose emission and regulation entries for this zone receive
            ' the row's columns 12 to 22.
            ImportaErog(IDimp, IDzona, IDriga, ws)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Copies the row's emitter and control columns into the plant's entries for this zone; IDimp
    ''' and IDzona are both 1-based. Everything sits in one Try, so a failing cell stops the
    ''' remaining assignments and keeps the earlier ones.
    ''' </summary>
    Private Sub ImportaErog(IDimp As Integer, IDzona As Integer, IDriga As Integer, ws As IXLWorksheet)
        Try
            Dim erog As ClsEmissione = Prog.edif.impRisc(IDimp - 1).emiss(Index:=IDzona - 1)
            erog.IDcat = ws.Cell(IDriga, 12).GetValue(Of String)
            erog.ThetaWFdes = Val(VirgPunto(ws.Cell(IDriga, 13).GetValue(Of String)))
            erog.ThetaWRdes = Val(VirgPunto(ws.Cell(IDriga, 14).GetValue(Of String)))
            erog.PhiPn = Val(VirgPunto(ws.Cell(IDriga, 15).GetValue(Of String)))
            With Prog.edif.impRisc(IDimp - 1).regol(Index:=IDzona - 1)
                .IDreg = ws.Cell(IDriga, 16).GetValue(Of String)
                .CarReg = ws.Cell(IDriga, 17).GetValue(Of String)
                ' Columns 18 and 19 are inverted through 2 - CByte: a cell of 1 gives 1 and a cell
                ' of 2 gives 0. Text that CByte cannot convert throws and ends the method here.
                erog.BvCost = 2 - CByte(ws.Cell(IDriga, 18).GetValue(Of String))
                erog.BtfCost = 2 - CByte(ws.Cell(IDriga, 19).GetValue(Of String))

                .Bcontab = ws.Cell(IDriga, 20).GetValue(Of String)

            End With
            erog.BonOff = ws.Cell(IDriga, 21).GetValue(Of String)
            erog.Bvalv = ws.Cell(IDriga, 22).GetValue(Of String)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Reads joint types (ClsGiunto) and their placements from sheet 5 in two passes; a workbook
    ''' without a fifth sheet leaves the building with no joints from this sheet.
    ''' </summary>
    Private Sub ApriPonti(wb As XLWorkbook)
        Dim ws As IXLWorksheet
        Try
            ws = wb.Worksheet(5)
        Catch ex As Exception
            Exit Sub
        End Try
        Dim i As Integer = 5
        Dim sRNR As String
        Dim trovato As Boolean = False
        Do While i < Imax
            Try
                sRNR = ws.Cell(i, 1).GetValue(Of String)
                If String.IsNullOrWhiteSpace(sRNR) Then Exit Do
            Catch
                Exit Do
            End Try

            ' First pass: column 1 holds the joint description, and each new description becomes
            ' one PonProg entry with Psi from column 6. Later rows with the same description are
            ' ignored, so the first row's Psi wins. Rows with a blank zone in column 2 add
            ' nothing.
            Try
                If String.IsNullOrWhiteSpace(ws.Cell(i, 2).GetValue(Of String)) Then
                Else
                    trovato = False
                    For Each p In Prog.edif.PonProg
                        If p.Descr = sRNR Then
                            trovato = True
                            Exit For
                        End If
                    Next
                    If trovato Then
                    Else
                        Dim giunto As New ClsGiunto With {.Descr = sRNR}
                        With giunto
                            Try
                                ' An unreadable Psi falls back to 0.
                                .Psi = Val(VirgPunto(ws.Cell(i, 6).GetValue(Of String)))
                            Catch
                                .Psi = 0
                            End Try

                        End With
                        Prog.edif.PonProg.Add(giunto)
                    End If
                End If

            Catch
            End Try
            i += 1
        Loop
        ' Maximum is the row where the first pass stopped. With rows 5 to 24 filled, i is 25, and
        ' the second pass advances the bar by 20.
        FrmMainLeto.prgSalva.Maximum = i
        FrmMainLeto.prgSalva.Value = 0
        Application.DoEvents()
        i = 5
        Do While i < Imax
            Try
                sRNR = ws.Cell(i, 1).GetValue(Of String)
                If String.IsNullOrWhiteSpace(sRNR) Then Exit Do
            Catch
                Exit Do
            End Try

            Try
                ' Second pass: every row with a zone gets its own clone of the catalog joint, so
                ' per-row quantities never alter the shared PonProg entry.
                If String.IsNullOrWhiteSpace(ws.Cell(i, 2).GetValue(Of String)) Then
                Else
                    sRNR = ws.Cell(i, 2).GetValue(Of String)

                    'selezione zona
                    Dim IDzo As Integer = SelZona(sRNR)
                    Dim IDponte As Integer = 0
                    sRNR = ws.Cell(i, 1).GetValue(Of String)
                    For ip = 0 To Prog.edif.PonProg.Count - 1
                        If Prog.edif.PonProg(ip).Descr = sRNR Then
                            IDponte = ip + 1
                            Exit For
                        End If
                    Next
                    Dim ponte As ClsGiunto = Prog.edif.PonProg(IDponte - 1).Clone
                    Dim IDstrutt As Integer = 0

                    Dim IDombra As Integer = 0
                    ' Column 7 names the side. The eight compass codes set Ombre slots 1 to 8 with
                    ' IDstrutt 0 (outside). Otherwise IDombra stays 0 and IDstrutt is -1 for
                    ' TERRENO, -2 for VESPAIO, zoneU.Count + IDzo for a divider, or zoneU.Count +
                    ' zoneH.Count + 1 for another building. An unheated zone's name gives its
                    ' 1-based position, and unmatched names stay 0.
                    sRNR = ws.Cell(i, 7).GetValue(Of String)
                    Select Case sRNR
                        Case "S"
                            IDombra = 1
                        Case "SE"
                            IDombra = 2
                        Case "E"
                            IDombra = 3
                        Case "NE"
                            IDombra = 4
                        Case "N"
                            IDombra = 5
                        Case "NO"
                            IDombra = 6
                        Case "O"
                            IDombra = 7
                        Case "SO"
                            IDombra = 8
                        Case "TERRENO"
                            IDstrutt = -1
                        Case "VESPAIO"
                            IDstrutt = -2
                        Case "DIVISORIO"
                            ' For a divider, IDstrutt - zoneU.Count equals IDzo, so the element is
                            ' stored in the zone's own divInt(IDzo).
                            IDstrutt = Prog.edif.zoneU.Count + IDzo
                        Case "ALTRO EDIFICIO", "EDIFICIO RISCALDATO"
                            IDstrutt = Prog.edif.zoneH.Count + Prog.edif.zoneU.Count + 1
                        Case Else
                            sRNR = ws.Cell(i, 7).GetValue(Of String)
                            For iu = 0 To Prog.edif.zoneU.Count - 1
                                If Prog.edif.zoneU(iu).Descr = sRNR Then
                                    IDstrutt = iu + 1
                                    Exit For
                                End If
                            Next

                    End Select
                    Try
                        ' Column 3 gives the quantity and column 4 gives Perc, both stored in the
                        ' chosen slot. If either read fails they stay unset, but the joint is
                        ' still attached.
                        ponte.Ombre(IDombra).Qta = Val(VirgPunto(ws.Cell(i, 3).GetValue(Of String)))
                        ponte.Ombre(IDombra).Perc = Val(VirgPunto(ws.Cell(i, 4).GetValue(Of String)))
                    Catch
                    End Try

                    ' For an unheated zone, only outside, ground and crawl-space targets are
                    ' stored; any other IDstrutt attaches nothing.
                    If IDzo > Prog.edif.zoneH.Count Then
                        Dim zoU As ClsZona = Prog.edif.zoneU(IDzo - Prog.edif.zoneH.Count - 1)
                        Select Case IDstrutt
                            Case 0
                                zoU.struttEst.ponti.Add(ponte)
                            Case -1
                                zoU.struttTerr.ponti.Add(ponte)
                                GestisciControterra(zoU, ponte, IDstrutt)
                            Case -2
                                zoU.struttVesp.ponti.Add(ponte)
                                GestisciControterra(zoU, ponte, IDstrutt)
                        End Select
                    Else
                        With Prog.edif.zoneH(IDzo - 1)
                            Select Case IDstrutt
                                Case 0
                                    .struttEst.ponti.Add(ponte)
                                ' Targets that are unheated zones use struttInt, whose slot
                                ' IDstrutt - 1 ApriZone created per unheated zone.
                                Case 1 To Prog.edif.zoneU.Count
                                    .struttInt(IDstrutt - 1).ponti.Add(ponte)
                                ' A heated pair is stored once, on the lower-numbered zone, at the
                                ' index of the other zone. With 2 unheated and 3 heated zones,
                                ' zone 2 facing heated zone 1 has IDstrutt 3, and 3 - 2 = 1 < 2,
                                ' so it goes to zoneH(0).divInt(2).
                                Case Prog.edif.zoneU.Count + 1 To Prog.edif.zoneU.Count + Prog.edif.zoneH.Count
                                    'ITERO = invertitaaaaaaa
                                    If (IDstrutt - Prog.edif.zoneU.Count) < IDzo Then
                                        Prog.edif.zoneH(IDstrutt - Prog.edif.zoneU.Count - 1).divInt(IDzo).ponti.Add(ponte)
                                    Else
                                        .divInt(IDstrutt - Prog.edif.zoneU.Count).ponti.Add(ponte)
                                    End If
                                ' Another building always uses slot 0 of divInt.
                                Case Prog.edif.zoneU.Count + Prog.edif.zoneH.Count + 1
                                    .divInt(0).ponti.Add(ponte)
                                ' Ground and crawl-space elements go into the zone's own list and
                                ' also into its ground-contact group through GestisciControterra.
                                Case -1, -2
                                    Select Case IDstrutt
                                        Case -2
                                            .struttVesp.ponti.Add(ponte)
                                        Case Else
                                            .struttTerr.ponti.Add(ponte)
                                    End Select
                                    GestisciControterra(Prog.edif.zoneH(IDzo - 1), ponte, IDstrutt)
                            End Select
                        End With

                    End If


                End If
            Catch
            End Try
            i += 1
            ' Advancing the bar and calling DoEvents on every row keeps the form repainting during
            ' the scan.
            FrmMainLeto.prgSalva.Value += 1
            Application.DoEvents()

        Loop


    End Sub
    ''' <summary>
    ''' Reads wall types and placements from sheet 2 with the same two-pass pattern. Column 3 holds
    ''' the type description and columns 6 to 10 its properties. Column 2 holds the zone, column 4
    ''' the quantity, and column 5 the orientation or the space on the other side.
    ''' </summary>
    Private Sub ApriPareti(wb As XLWorkbook)
        Dim ws As IXLWorksheet
        Try
            ws = wb.Worksheet(2)
        Catch ex As Exception
            Exit Sub
        End Try
        Dim i As Integer = 5
        Dim sRNR As String
        Dim trovato As Boolean = False
        Do While i < Imax
            Try
                sRNR = ws.Cell(i, 1).GetValue(Of String)
                If String.IsNullOrWhiteSpace(sRNR) Then Exit Do
            Catch ex As Exception
                Exit Do
            End Try

            Try
                If String.IsNullOrWhiteSpace(ws.Cell(i, 3).GetValue(Of String)) Then
                Else
                    ' Only the first row of each description defines the catalog entry. Floors
                    ' share ParProg and are read after walls, so a floor with a wall's description
                    ' reuses the wall's entry.
                    trovato = False
                    For Each p In Prog.edif.ParProg
                        If p.Descr = ws.Cell(i, 3).GetValue(Of String) Then
                            trovato = True
                            Exit For
                        End If
                    Next
                    If trovato Then
                    Else
                        ' Catalog walls start with Orient 1; column 9 goes to SupEst.Alpha and
                        ' column 8 to SupEst.Eps.
                        Dim par As New ClsPareteLeto With {.Descr = ws.Cell(i, 3).GetValue(Of String),
                               .Orient = 1,
                               .U = Val(VirgPunto(ws.Cell(i, 6).GetValue(Of String))),
                               .ChiInt = Val(VirgPunto(ws.Cell(i, 7).GetValue(Of String))),
                               .Yie = Val(VirgPunto(ws.Cell(i, 10).GetValue(Of String)))
                               }
                        With par
                            .SupEst.Alpha = Val(VirgPunto(ws.Cell(i, 9).GetValue(Of String)))
                            .SupEst.Eps = Val(VirgPunto(ws.Cell(i, 8).GetValue(Of String)))
                        End With
                        Prog.edif.ParProg.Add(par)
                    End If
                End If

            Catch
            End Try
            i += 1
        Loop
        FrmMainLeto.prgSalva.Maximum = i
        FrmMainLeto.prgSalva.Value = 0
        Application.DoEvents()
        i = 5
        Do While i < Imax
            Try
                sRNR = ws.Cell(i, 1).GetValue(Of String)
                If String.IsNullOrWhiteSpace(sRNR) Then Exit Do
            Catch ex As Exception
                Exit Do
            End Try

            Try
                If String.IsNullOrWhiteSpace(ws.Cell(i, 3).GetValue(Of String)) Then
                Else
                    sRNR = ws.Cell(i, 2).GetValue(Of String)

                    'selezione zona
                    Dim IDzo As Integer = SelZona(sRNR)
                    Dim IDparete As Integer = 0
                    sRNR = ws.Cell(i, 3).GetValue(Of String)
                    For ip = 0 To Prog.edif.ParProg.Count - 1
                        If Prog.edif.ParProg(ip).Descr = sRNR Then
                            IDparete = ip + 1
                            Exit For
                        End If
                    Next
                    ' The clone is the per-row instance; Orient is reset to 1 and then set from
                    ' column 5.
                    Dim parete As ClsPareteLeto = Prog.edif.ParProg(IDparete - 1).Clone
                    parete.Orient = 1
                    Dim IDstrutt As Integer = 0

                    ' The compass codes set Orient 1 to 8, which also picks the Ombre slot for the
                    ' quantity. TERRENO, VESPAIO and DIVISORIO keep Orient 1, so their quantity
                    ' lands in Ombre(1); another building and named zones set Orient 0.
                    sRNR = ws.Cell(i, 5).GetValue(Of String)
                    Select Case sRNR
                        Case "S"
                            parete.Orient = 1
                            IDstrutt = 0
                        Case "SE"
                            parete.Orient = 2
                            IDstrutt = 0
                        Case "E"
                            parete.Orient = 3
                            IDstrutt = 0
                        Case "NE"
                            parete.Orient = 4
                            IDstrutt = 0
                        Case "N"
                            parete.Orient = 5
                            IDstrutt = 0
                        Case "NO"
                            parete.Orient = 6
                            IDstrutt = 0
                        Case "O"
                            parete.Orient = 7
                            IDstrutt = 0
                        Case "SO"
                            parete.Orient = 8
                            IDstrutt = 0
                        Case "TERRENO"
                            IDstrutt = -1
                        Case "VESPAIO"
                            IDstrutt = -2
                        Case "DIVISORIO"
                            IDstrutt = Prog.edif.zoneU.Count + IDzo
                        Case "ALTRO EDIFICIO", "EDIFICIO RISCALDATO"
                            parete.Orient = 0
                            IDstrutt = Prog.edif.zoneH.Count + Prog.edif.zoneU.Count + 1
                        ' Names are matched against unheated zones first (1 to zoneU.Count) and
                        ' then heated ones (zoneU.Count plus the 1-based position). A name
                        ' matching neither stays 0 and is stored as an outside wall.
                        Case Else
                            parete.Orient = 0
                            sRNR = ws.Cell(i, 5).GetValue(Of String)
                            IDstrutt = 0
                            For iu = 0 To Prog.edif.zoneU.Count - 1
                                If Prog.edif.zoneU(iu).Descr = sRNR Then
                                    IDstrutt = iu + 1
                                    Exit For
                                End If
                            Next
                            If IDstrutt = 0 Then
                                For ie = 0 To Prog.edif.zoneH.Count - 1
                                    If Prog.edif.zoneH(ie).Descr = sRNR Then
                                        IDstrutt = Prog.edif.zoneU.Count + ie + 1
                                        Exit For
                                    End If
                                Next
                            End If
                    End Select
                    ' Only Qta is set; this sheet has no percentage column.
                    parete.Ombre(parete.Orient).Qta = Val(VirgPunto(ws.Cell(i, 4).GetValue(Of String)))


                    ' For unheated zones, only outside, ground and crawl-space walls are attached;
                    ' other targets are dropped.
                    If IDzo > Prog.edif.zoneH.Count Then
                        Dim zoU As ClsZona = Prog.edif.zoneU(IDzo - Prog.edif.zoneH.Count - 1)
                        Select Case IDstrutt
                            Case 0
                                zoU.struttEst.pareti.Add(parete)
                            Case -1
                                zoU.struttTerr.pareti.Add(parete)
                                GestisciControterra(zoU, parete, IDstrutt)
                            Case -2
                                zoU.struttVesp.pareti.Add(parete)
                                GestisciControterra(zoU, parete, IDstrutt)
                        End Select
                    Else
                        With Prog.edif.zoneH(IDzo - 1)
                            Select Case IDstrutt
                                Case 0
                                    .struttEst.pareti.Add(parete)
                                Case 1 To Prog.edif.zoneU.Count
                                    .struttInt(IDstrutt - 1).pareti.Add(parete)
                                ' Uses the same lower-numbered-zone rule as the joints: the wall
                                ' goes to the zone with the smaller number, at the other zone's
                                ' index in divInt.
                                Case Prog.edif.zoneU.Count + 1 To Prog.edif.zoneU.Count + Prog.edif.zoneH.Count
                                    'ITERO = invertitaaaaaaa
                                    If (IDstrutt - Prog.edif.zoneU.Count) < IDzo Then
                                        Prog.edif.zoneH(IDstrutt - Prog.edif.zoneU.Count - 1).divInt(IDzo).pareti.Add(parete)
                                    Else
                                        .divInt(IDstrutt - Prog.edif.zoneU.Count).pareti.Add(parete)
                                    End If
                                Case Prog.edif.zoneU.Count + Prog.edif.zoneH.Count + 1
                                    .divInt(0).pareti.Add(parete)
                                Case -1, -2
                                    Select Case IDstrutt
                                        Case -2
                                            .struttVesp.pareti.Add(parete)
                                        Case Else
                                            .struttTerr.pareti.Add(parete)
                                    End Select
                                    GestisciControterra(Prog.edif.zoneH(IDzo - 1), parete, IDstrutt)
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
    ''' Adds a wall to the zone's ground-contact group for its kind; -1 - IDstrutt maps -1 to Bvesp
    ''' 0 and -2 to Bvesp 1. A group is created on first use and named "Controterra" followed by its
    ''' 1-based position.
    ''' </summary>
    Private Sub GestisciControterra(zo As ClsZona, par As ClsPareteLeto, IDstrutt As Integer)
        Dim ico As Integer = 0
        Dim iC As Integer
        Dim muro As ClsElemTerra
        For iC = 1 To zo.controterra.Count
            If zo.controterra(iC - 1).Bvesp = (-1 - IDstrutt) Then
                ico = iC
                Exit For
            End If
        Next
        If ico = 0 Then
            zo.controterra.Add(New ClsTerra(-1 - IDstrutt))
            ico = zo.controterra.Count
            zo.controterra(ico - 1).descr = "Controterra " & ico
        End If
        ' The wall starts with P equal to its area and Z equal to 1; GestisciSolaiZona rescales
        ' both once the floor's ground area is known.
        muro = New ClsElemTerra
        muro.FromPar(par)
        muro.Area = par.Area
        muro.P = par.Area
        muro.Z = 1

        ' While the first Muri entry still has area 0 it is overwritten by the first real wall;
        ' later walls are appended.
        If zo.controterra(ico - 1).Muri(0).Area = 0 Then
            zo.controterra(ico - 1).Muri(0) = muro
        Else
            zo.controterra(ico - 1).Muri.Add(muro)
        End If

    End Sub
    ''' <summary>
    ''' Finds or creates the group exactly as the wall overload does, but a joint is only appended
    ''' to the group's ponti.
    ''' </summary>
    Private Sub GestisciControterra(zo As ClsZona, pon As ClsGiunto, IDstrutt As Integer)
        Dim ico As Integer = 0
        Dim iC As Integer
        For iC = 1 To zo.controterra.Count
            If zo.controterra(iC - 1).Bvesp = (-1 - IDstrutt) Then
                ico = iC
                Exit For
            End If
        Next
        If ico = 0 Then
            zo.controterra.Add(New ClsTerra(-1 - IDstrutt))
            ico = zo.controterra.Count
            zo.controterra(ico - 1).descr = "Controterra " & ico
        End If
        zo.controterra(ico - 1).ponti.Add(pon)

    End Sub
    ''' <summary>
    ''' Reads floor types and placements from sheet 3 by column letter: C type, B zone, D quantity,
    ''' E ground area, F the space below or beyond, G to K properties. There are no compass codes
    ''' here; ESTERNO means outside, and the quantity always goes into Ombre(0).
    ''' </summary>
    Private Sub ApriSolai(wb As XLWorkbook)
        Dim ws As IXLWorksheet
        Dim i As Integer
        ws = wb.Worksheet(3)
        i = 5
        Dim sRNR As String
        Dim trovato As Boolean = False
        Do While i < Imax
            Try
                sRNR = ws.Cell("A" & i).GetString
                If sRNR = "" Then Exit Do
            Catch ex As Exception
                Exit Do
            End Try

            Try
                ' A blank column C skips the row without stopping the scan; only a blank column A
                ' ends it.
                If ws.Cell("C" & i).GetString <> "" Then
                    trovato = False
                    For Each p In Prog.edif.ParProg
                        If p.Descr = ws.Cell("C" & i).GetString Then
                            trovato = True
                            Exit For
                        End If
                    Next
                    If trovato Then
                    Else
                        Dim par As New ClsPareteLeto With {.Descr = ws.Cell("C" & i).GetString,
                                       .Orient = 0,
                                       .U = Val(VirgPunto(ws.Cell("G" & i).GetString)),
                                       .ChiInt = Val(VirgPunto(ws.Cell("H" & i).GetString)),
                                       .Yie = Val(VirgPunto(ws.Cell("K" & i).GetString))
                                       }
                        With par
                            .SupEst.Alpha = Val(VirgPunto(ws.Cell("J" & i).GetString))
                            .SupEst.Eps = Val(VirgPunto(ws.Cell("I" & i).GetString))
                        End With
                        Prog.edif.ParProg.Add(par)
                    End If
                End If

            Catch
            End Try
            i += 1
        Loop
        FrmMainLeto.prgSalva.Maximum = i
        FrmMainLeto.prgSalva.Value = 0
        Application.DoEvents()
        i = 5
        Do While i < Imax
            Try
                sRNR = ws.Cell("A" & i).GetString
                If sRNR = "" Then Exit Do
            Catch ex As Exception
                Exit Do
            End Try

            Try
                If ws.Cell("C" & i).GetString <> "" Then
                    sRNR = ws.Cell("B" & i).GetString

                    'selezione zona
                    Dim IDzo As Integer = SelZona(sRNR)
                    Dim IDparete As Integer = 0
                    Dim IDstrutt = 0
                    sRNR = ws.Cell("C" & i).GetString
                    For ip = 0 To Prog.edif.ParProg.Count - 1
                        If Prog.edif.ParProg(ip).Descr = sRNR Then
                            IDparete = ip + 1
                            Exit For
                        End If
                    Next
                    Dim parete As ClsPareteLeto = Prog.edif.ParProg(IDparete - 1).Clone
                    parete.Orient = 0

                    ' Uses the same codes as the wall sheet, except ESTERNO replaces the compass
                    ' codes and only "ALTRO EDIFICIO" stands for another building.
                    sRNR = ws.Cell("F" & i).GetString
                    Select Case sRNR
                        Case "ESTERNO"
                            IDstrutt = 0

                        Case "TERRENO"
                            IDstrutt = -1
                        Case "VESPAIO"
                            IDstrutt = -2
                        Case "DIVISORIO"
                            IDstrutt = Prog.edif.zoneU.Count + IDzo
                        Case "ALTRO EDIFICIO"
                            parete.Orient = 0
                            IDstrutt = Prog.edif.zoneH.Count + Prog.edif.zoneU.Count + 1
                        Case Else
                            parete.Orient = 0
                            sRNR = ws.Cell("F" & i).GetString
                            IDstrutt = 0
                            For iu = 0 To Prog.edif.zoneU.Count - 1
                                If Prog.edif.zoneU(iu).Descr = sRNR Then
                                    IDstrutt = iu + 1
                                    Exit For
                                End If
                            Next
                            If IDstrutt = 0 Then
                                For ie = 0 To Prog.edif.zoneH.Count - 1
                                    If Prog.edif.zoneH(ie).Descr = sRNR Then
                                        IDstrutt = Prog.edif.zoneU.Count + ie + 1
                                        Exit For
                                    End If
                                Next
                            End If
                    End Select
                    parete.Ombre(0).Qta = Val(VirgPunto(ws.Cell("D" & i).GetString))

                    ' Unheated zones are numbered after heated ones, so IDzo - 1 - zoneH.Count
                    ' turns IDzo 5 with 3 heated zones into zoneU(1).
                    If IDzo > Prog.edif.zoneH.Count Then
                        GestisciSolaiZona(Prog.edif.zoneU(IDzo - 1 - Prog.edif.zoneH.Count), parete, IDstrutt, ws, i, IDzo)
                    Else
                        GestisciSolaiZona(Prog.edif.zoneH(IDzo - 1), parete, IDstrutt, ws, i, IDzo)
                    End If
                End If
            Catch
            End Try
            i += 1
            FrmMainLeto.prgSalva.Value += 1
            Application.DoEvents()

        Loop
    End Sub

    ''' <summary>
    ''' Attaches one floor to the zone by IDstrutt. Cases are tested in order: 0, then -1 and -2,
    ''' then values up to zoneU.Count for an unheated neighbor, then values up to zoneU.Count +
    ''' zoneH.Count for a heated neighbor. Anything higher goes to divInt(0).
    ''' </summary>
    Private Sub GestisciSolaiZona(zo As ClsZona, par As ClsPareteLeto, IDstrutt As Integer, ws As IXLWorksheet, i As Integer, IDzo As Integer)
        Select Case IDstrutt
            Case 0
                zo.struttEst.pareti.Add(par)
                Exit Sub
            Case -1, -2
                Select Case IDstrutt
                    Case -2
                        zo.struttVesp.pareti.Add(par)
                    Case Else
                        zo.struttTerr.pareti.Add(par)
                End Select
                ' Same group lookup as GestisciControterra; a floor creates the group when no wall
                ' has.
                Dim ico As Integer = 0
                Dim iC As Integer
                For iC = 1 To zo.controterra.Count
                    If zo.controterra(iC - 1).Bvesp = (-1 - IDstrutt) Then
                        ico = iC
                        Exit For
                    End If
                Next
                If ico = 0 Then
                    zo.controterra.Add(New ClsTerra(-1 - IDstrutt))
                    ico = zo.controterra.Count
                    zo.controterra(ico - 1).descr = "Controterra " & ico
                End If
                ' A ground floor becomes the group's Pavimento and a crawl-space floor its
                ' PavSosp.
                Dim pavim = New ClsElemTerra
                pavim.FromPar(par)
                Dim Asoll As Double = Val(VirgPunto(ws.Cell("E" & i).GetString))
                Select Case IDstrutt
                    Case -2
                        zo.controterra(ico - 1).PavSosp = pavim
                    Case Else
                        zo.controterra(ico - 1).Pavimento = pavim
                End Select

                ' Z is the total wall area divided by the column E area, and each wall's P is its
                ' area divided by Z, so the P values add back up to Asoll. Walls of 20 and 10 with
                ' Asoll 50 give Z 0.6 and P 33.3 and 16.7. If every wall has area 0, Asoll is
                ' split evenly; a zero or missing Asoll leaves the walls unchanged.
                If Asoll > 0 Then
                    Dim Aumu As Double = 0
                    For iM = 0 To zo.controterra(ico - 1).Muri.Count - 1
                        Aumu = Aumu + zo.controterra(ico - 1).Muri(iM).Area
                    Next
                    Dim Zaux As Double = Aumu / Asoll
                    For iM = 0 To zo.controterra(ico - 1).Muri.Count - 1
                        zo.controterra(ico - 1).Muri(iM).Z = Zaux
                        If Zaux = 0 Then
                            zo.controterra(ico - 1).Muri(iM).P = Asoll / zo.controterra(ico - 1).Muri.Count
                        Else
                            zo.controterra(ico - 1).Muri(iM).P = zo.controterra(ico - 1).Muri(iM).Area / Zaux
                        End If
                    Next
                End If
                ' Both floor slots receive this floor's area, whichever one was assigned above.
                zo.controterra(ico - 1).Pavimento.Area = par.Area
                zo.controterra(ico - 1).PavSosp.Area = par.Area

            ' Only values 1 to zoneU.Count reach this case, since 0 and the negative codes matched
            ' earlier.
            Case Is <= Prog.edif.zoneU.Count
                zo.struttInt(IDstrutt - 1).pareti.Add(par)
            ' Same lower-numbered-zone rule as for walls and joints.
            Case Is <= Prog.edif.zoneU.Count + Prog.edif.zoneH.Count
                'ITERO = invertitaaaaaaa
                If (IDstrutt - Prog.edif.zoneU.Count) < IDzo Then
                    Prog.edif.zoneH(IDstrutt - Prog.edif.zoneU.Count - 1).divInt(IDzo).pareti.Add(par)
                Else
                    zo.divInt(IDstrutt - Prog.edif.zoneU.Count).pareti.Add(par)
                End If
            Case Else
                zo.divInt(0).pareti.Add(par)
        End Select

    End Sub
    ''' <summary>
    ''' Maps a zone name onto one numbering: heated zones are 1 to zoneH.Count, and unheated zones
    ''' follow from zoneH.Count + 1. With 3 heated zones, the second unheated zone is 5. A heated
    ''' zone wins when both lists share a name, the first match wins within a list, and an unknown
    ''' name returns 0.
    ''' </summary>
    Private Function SelZona(descr As String) As Integer
        Dim ID As Integer = 0
        For i = 0 To Prog.edif.zoneH.Count - 1
            If Prog.edif.zoneH(i).Descr = descr Then
                ID = i + 1
                Exit For
            End If
        Next
        If ID = 0 Then
            For i = 0 To Prog.edif.zoneU.Count - 1
                If Prog.edif.zoneU(i).Descr = descr Then
                    ID = i + 1 + Prog.edif.zoneH.Count
                    Exit For
                End If
            Next

        End If
        Return ID
    End Function

    ''' <summary>
    ''' Reads window types and placements from sheet 4. The first pass builds FinProg from the
    ''' column D descriptions. The second pass clones a window per row and attaches it to a
    ''' structure. It also adds "Cassonetto" and "Sottofinestra" wall quantities and three joint
    ''' quantities to that same structure.
    ''' </summary>
    Private Sub ApriFinestre(exFile As XLWorkbook)

        Dim ws As IXLWorksheet

        Dim i As Integer
        ws = exFile.Worksheet(4)
        i = 5
        Dim sRNR As String
        Dim trovato As Boolean = False
        Dim strutt As ClsStrutt
        Do While i < Imax
            Try
                sRNR = ws.Cell("A" & i).GetString
                If sRNR = "" Then Exit Do
            Catch
                Exit Do
            End Try

            Try
                If ws.Cell("D" & i).GetString <> "" Then
                    trovato = False
                    For Each f In Prog.edif.FinProg

                        If f.Descr = ws.Cell("D" & i).GetString Then
                            trovato = True
                            Exit For
                        End If
                    Next
                    If trovato Then
                    Else
                        Dim win As New ClsFinestra

                        With win
                            .Descr = ws.Cell("D" & i).GetString
                            .Area = Val(VirgPunto(ws.Cell("G" & i).GetString))
                            .Hw = Val(VirgPunto(ws.Cell("E" & i).GetString))
                            .Lw = Val(VirgPunto(ws.Cell("F" & i).GetString))
                            .U = Val(VirgPunto(ws.Cell("R" & i).GetString))
                            With .Trasp
                                .Ggln = Val(VirgPunto(ws.Cell("S" & i).GetString))
                            End With
                            With .Scherm
                                .Fshut = Val(VirgPunto(ws.Cell("T" & i).GetString))
                            End With
                            With .Oscur
                                Try
                                    ' Column U is stored minus 1, so 2 becomes 1; a failed
                                    ' conversion gives 0. Column V is passed to Val without
                                    ' VirgPunto.
                                    .TipoTapp = CByte(Val(ws.Cell("U" & i).GetString)) - 1
                                Catch
                                    .TipoTapp = 0
                                End Try
                                Try
                                    .Perm = Val(ws.Cell("V" & i).GetString)
                                Catch

                                End Try
                            End With
                        End With

                        Prog.edif.FinProg.Add(win)
                    End If
                End If
            Catch
            End Try

            i += 1
        Loop
        FrmMainLeto.prgSalva.Maximum = i
        FrmMainLeto.prgSalva.Value = 0
        Application.DoEvents()

        ' Two template walls and three template joints are appended on every import, and IDcass
        ' and IDsotto record the walls' 1-based positions. The joints are added in the order
        ' spalla, davanzale, cassonetto; below, structures clone PonProg entries 0 to 2, which are
        ' these three when PonProg held nothing before.
        Dim par As New ClsPareteLeto With {.Descr = "Cassonetto",
                               .Bchius = 1
                               }
        Prog.edif.ParProg.Add(par)
        Dim IDcass As Integer = Prog.edif.ParProg.Count
        Dim par1 As New ClsPareteLeto With {.Descr = "Sottofinestra"
                                     }
        Prog.edif.ParProg.Add(par1)
        Dim IDsotto As Integer = Prog.edif.ParProg.Count

        Dim pon1 As New ClsGiunto With {.Descr = "PT spalla"}
        Prog.edif.PonProg.Add(pon1)
        Dim pon2 As New ClsGiunto With {.Descr = "PT davanzale"}
        Prog.edif.PonProg.Add(pon2)
        Dim pon3 As New ClsGiunto With {.Descr = "PT cassonetto"}
        Prog.edif.PonProg.Add(pon3)
        Dim Asoll As Double = 0
        i = 5
        Do While i < Imax
            Try
                sRNR = ws.Cell("A" & i).GetString
                If sRNR = "" Then Exit Do
            Catch
                Exit Do
            End Try

            Try
                If ws.Cell("D" & i).GetString <> "" Then
                    sRNR = ws.Cell("B" & i).GetString

                    'selezione zona
                    Dim IDzo As Integer = SelZona(sRNR)
                    Dim IDwin As Integer = 0
                    sRNR = ws.Cell("D" & i).GetString
                    For ip = 0 To Prog.edif.FinProg.Count - 1
                        If Prog.edif.FinProg(ip).Descr = sRNR Then
                            IDwin = ip + 1
                            Exit For
                        End If
                    Next
                    Dim win As ClsFinestra = Prog.edif.FinProg(IDwin - 1).Clone
                    Dim ponte As ClsPareteLeto = Prog.edif.ParProg(IDcass - 1).Clone
                    Dim ponte1 As ClsPareteLeto = Prog.edif.ParProg(IDsotto - 1).Clone

                    Dim IDstrutt As Integer = 0

                    Dim IDombra As Integer = 0
                    ' In column J, a compass code gives the window Qta 1 in that Ombre slot and
                    ' sets IDombra. Any other value uses slot 0 and is matched only against
                    ' unheated zone names.
                    sRNR = ws.Cell("J" & i).GetString
                    Select Case sRNR
                        Case "S"

                            win.Ombre(1).Qta = 1
                            IDombra = 1
                        Case "SE"
                            win.Ombre(2).Qta = 1
                            IDombra = 2
                        Case "E"
                            win.Ombre(3).Qta = 1
                            IDombra = 3
                        Case "NE"
                            win.Ombre(4).Qta = 1
                            IDombra = 4
                        Case "N"
                            win.Ombre(5).Qta = 1
                            IDombra = 5
                        Case "NO"
                            win.Ombre(6).Qta = 1
                            IDombra = 6
                        Case "O"
                            win.Ombre(7).Qta = 1
                            IDombra = 7
                        Case "SO"
                            win.Ombre(8).Qta = 1
                            IDombra = 8
                        Case Else
                            win.Ombre(0).Qta = 1
                            sRNR = ws.Cell("J" & i).GetString
                            For iu = 0 To Prog.edif.zoneU.Count - 1
                                If Prog.edif.zoneU(iu).Descr = sRNR Then
                                    IDstrutt = iu + 1
                                    Exit For
                                End If
                            Next
                    End Select

                    ' IDombra stays 0 for non-compass sides, so those quantities go to slot 0.
                    ponte.Ombre(IDombra).Qta = Val(VirgPunto(ws.Cell("H" & i).GetString))
                    ponte1.Ombre(IDombra).Qta = Val(VirgPunto(ws.Cell("I" & i).GetString))
                    ' Shading angles apply only to windows not facing an unheated zone: N goes to
                    ' Ang(1), Q to Ang(0), and the mean of O and P to Ang(2), so 30 and 50 give
                    ' 40.
                    If IDstrutt = 0 Then
                        win.Ombre(IDombra).Ang(1) = Val(VirgPunto(ws.Cell("N" & i).GetString))
                        win.Ombre(IDombra).Ang(2) = 0.5 * (Val(VirgPunto(ws.Cell("O" & i).GetString)) + Val(VirgPunto(ws.Cell("P" & i).GetString)))
                        win.Ombre(IDombra).Ang(0) = Val(VirgPunto(ws.Cell("Q" & i).GetString))
                    End If

                    ' Windows in unheated zones always use the outside structure. Heated zones use
                    ' outside when no unheated neighbor matched, and otherwise the struttInt slot
                    ' of that neighbor.
                    If IDzo > Prog.edif.zoneH.Count Then
                        strutt = Prog.edif.zoneU(IDzo - Prog.edif.zoneH.Count - 1).struttEst
                    ElseIf IDstrutt = 0 Then
                        strutt = Prog.edif.zoneH(IDzo - 1).struttEst
                    Else
                        strutt = Prog.edif.zoneH(IDzo - 1).struttInt(IDstrutt - 1)
                    End If

                    With strutt
                        .finestre.Add(win)
                        ' Each structure keeps at most one "Cassonetto" wall. im counts 1-based up
                        ' to a match, so im > pareti.Count means none was found and a clone is
                        ' added. Otherwise all nine slots 0 to 8 are added onto the existing wall.
                        If ponte.Area > 0 Then
                            Dim im As Integer = 1
                            For Each par In .pareti
                                If par.Descr = "Cassonetto" Then
                                    Exit For
                                End If
                                im += 1
                            Next
                            If im > .pareti.Count Then
                                .pareti.Add(ponte.Clone)
                            Else
                                For im1 = 0 To 8
                                    .pareti(im - 1).Ombre(im1).Qta += ponte.Ombre(im1).Qta

                                Next
                            End If

                        End If


                        ' Same merge for the single "Sottofinestra" wall of the structure.
                        If ponte1.Area > 0 Then
                            Dim im As Integer = 1
                            For Each par In .pareti
                                If par.Descr = "Sottofinestra" Then
                                    Exit For
                                End If
                                im += 1
                            Next
                            If im > .pareti.Count Then
                                .pareti.Add(ponte1.Clone)
                            Else
                                For im1 = 0 To 8
                                    .pareti(im - 1).Ombre(im1).Qta += ponte1.Ombre(im1).Qta

                                Next
                            End If

                        End If

                        ' Columns K, L and M add to ponti(0), ponti(1) and ponti(2) in the
                        ' window's slot. The three joints are cloned from PonProg 0 to 2 the first
                        ' time a positive value meets a structure with no joints.
                        Asoll = Val(VirgPunto(ws.Cell("K" & i).GetString))
                        If Asoll > 0 Then
                            If .ponti.Count = 0 Then
                                For ipo = 0 To 2
                                    .ponti.Add(Prog.edif.PonProg(ipo).Clone)
                                Next
                            End If
                            .ponti(0).Ombre(IDombra).Qta += Asoll
                        End If
                        Asoll = Val(VirgPunto(ws.Cell("L" & i).GetString))
                        If Asoll > 0 Then
                            If .ponti.Count = 0 Then
                                For ipo = 0 To 2
                                    .ponti.Add(Prog.edif.PonProg(ipo).Clone)
                                Next
                            End If
                            .ponti(1).Ombre(IDombra).Qta += Asoll
                        End If
                        Asoll = Val(VirgPunto(ws.Cell("M" & i).GetString))
                        If Asoll > 0 Then
                            If .ponti.Count = 0 Then
                                For ipo = 0 To 2
                                    .ponti.Add(Prog.edif.PonProg(ipo).Clone)
                                Next
                            End If
                            .ponti(2).Ombre(IDombra).Qta += Asoll
                        End If

                    End With


                End If
            Catch


            End Try
            i += 1
            FrmMainLeto.prgSalva.Value += 1
            Application.DoEvents()

        Loop

    End Sub
    ''' <summary>
    ''' Saves the project by copying the template progLeto.mdb from the application folder to a temp
    ''' file, writing into it through OleDb, and copying the result over sFile. It asks for a path
    ''' only when sFile is empty; cancelling the dialog leaves it empty and returns without saving.
    ''' </summary>
    Public Async Function SalvaProgLeto() As Task
        If String.IsNullOrEmpty(sFile) Then
            Dim sfd = New SaveFileDialog With {.Filter = "File LETO (*.leto)|*.leto"}
            sfd.ShowDialog(FrmMainLeto)
            sFile = sfd.FileName
            If String.IsNullOrEmpty(sFile) Then Exit Function
        End If
        Application.UseWaitCursor = True
        ' A leftover temp file is deleted; if that fails, the ToBinary value of the current time
        ' is appended to get an unused name.
        Dim destFile As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\temp.leto"
        If My.Computer.FileSystem.FileExists(destFile) Then

            Try
                My.Computer.FileSystem.DeleteFile(destFile)
            Catch
                destFile = destFile & Now.ToBinary
            End Try
        End If
        Try
            ' Writing into a fresh copy means sFile is replaced only after SalvaAsync has
            ' finished.
            My.Computer.FileSystem.CopyFile(percorsoAppl & "\PROG\progLeto.mdb", destFile)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Salva", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Application.UseWaitCursor = False
            Exit Function
        End Try
        Using conn = New OleDbConnection(StringaConn(TipoConn.Microsoft, destFile, ""))
            ' The Using block closes the connection before the temp file is copied and deleted.
            Await Prog.SalvaAsync(conn)
        End Using

        Try
            ' If overwriting fails, the project goes to a sibling name: cutting the five
            ' characters ".leto" turns "prog.leto" into "prog_" plus the ToBinary value plus
            ' ".leto", and sFile then points to that copy.
            My.Computer.FileSystem.CopyFile(destFile, sFile, True)
        Catch ex As Exception
            MessageBox.Show(sFile & " " & ex.Message, "Salva", MessageBoxButtons.OK, MessageBoxIcon.Error)
            sFile = $"{sFile.Substring(0, sFile.Length - 5)}_{Now.ToBinary()}.leto"
            My.Computer.FileSystem.CopyFile(destFile, sFile)
            MessageBox.Show($"Problema di salvataggio: progetto recuperato nel file: {sFile}")
        End Try
        ' A failure to delete the temp file is ignored.
        Try
            My.Computer.FileSystem.DeleteFile(destFile)
        Catch
        End Try

        MsgBox("Salvataggio completato")
        Application.UseWaitCursor = False
        FrmMainLeto.pnlTempo.Visible = False

        ' The title shows the path actually saved, which may be the recovery name.
        FrmMainLeto.Text = "LETO 6 - " & sFile


    End Function


    ''' <summary>
    ''' Sets Prog to a new ClsProgLeto and loads sFile through ApriAsync, whose returned object
    ''' becomes Prog. On any error the message is shown and Prog keeps the last assigned value,
    ''' which is the empty new project if ApriAsync threw.
    ''' </summary>
    Public Async Function ApriProgLeto() As Task
        Application.UseWaitCursor = True
        Prog = New ClsProgLeto

        Try


            ' SQLite database files begin with the text "SQLite format 3", so a first line
            ' starting with "SQLite" selects the SQLite provider, and anything else is opened as
            ' an Access database through OleDb. ReadLines reads only as far as the first line.
            If System.IO.File.ReadLines(sFile).First.StartsWith("SQLite") Then
                Using conn = New SQLiteConnection(StringaConn(TipoConn.SQlite, sFile, ""))
                    Prog = Await Prog.ApriAsync(conn)
                End Using
            Else
                Using conn = New OleDbConnection(StringaConn(TipoConn.Microsoft, sFile, ""))
                    Prog = Await Prog.ApriAsync(conn)
                End Using


            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Application.UseWaitCursor = False

    End Function
#End Region
End Module
