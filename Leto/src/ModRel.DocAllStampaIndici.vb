' Builds the attached-documentation part of an energy report with MigraDoc. It writes a monthly
' climate table for the project location, the envelope element tables when bDM is 1, heating and
' cooling balance tables for each selected zone, one result table per installed system, and
' finally the energy indices through ScriviIndici. ScriviDocAll appends all of this to a Section
' the caller supplies, reading every value from the shared Prog and UI objects. CreaStampaIndici
' instead creates a new Document, applies the report styles to it and writes only the indices. bDM
' switches layouts: 1 adds a periodic transmittance column and the element section, while 0 adds
' references to attached sheets.
Imports torvemex.base
Imports torvemex.Base.ZenvozoUtil
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Tables

Partial Module ModRel
    ' IrrGiorno index: 0 horizontal, then S, SE, E, NE, N, NO, O, SO
    Private Enum GradTilt
        Oriz = 0
        Sud = 1
        VertNord = 5
        VertOvest = 7
    End Enum

#Region "ScriviDocAll"
    ''' <summary>
    ''' Every major block starts on a new page. The blocks are written in this order: header,
    ''' climate, elements (only when bDM is 1), zone balances, heating, cooling, hot water,
    ''' ventilation, lighting, and indices.
    ''' </summary>
    Private Sub ScriviDocAll(ByRef sec As Section, bDM As Byte)
        Dim oPar As Paragraph

        sec.AddPageBreak()
        oPar = sec.AddParagraph()
        ' Two-column header table. The title goes in the second cell and the first cell stays
        ' empty as a narrow margin block.
        Dim oTab As Table = sec.AddTable
        oTab.Borders.Width = 1
        oTab.AddColumn("1.2cm")
        oTab.AddColumn("14.8cm")
        Dim oRow As Row = oTab.AddRow()
        oRow.Format.Font.Bold = True
        oRow.Cells(1).Shading.Color = ZenvozoRtfRep.lightGray
        oRow.Cells(1).AddParagraph("DOCUMENTAZIONE ALLEGATA")
        sec.AddParagraph()

        '-------------------------------------------------------------------------------------
        ' DATI CLIMATICI DELLA LOCALITà
        oTab = sec.AddTable()
        oTab.AddColumn("16cm")
        oRow = oTab.AddRow()
        oRow.Cells(0).Format.Font.Bold = True
        oRow.Cells(0).AddParagraph("Dati climatici della località")


        sec.AddParagraph()
        oTab = sec.AddTable()
        ' Eight columns: month, temperature, pressure, four irradiation values and days in the
        ' month. The widths add up to 1.6 + 2 + 2 + 4 × 2.1 + 2 = 16 cm, the full text width.
        oTab.AddColumn("1.6cm").Format.Alignment = ParagraphAlignment.Center
        oTab.AddColumn("2cm").Format.Alignment = ParagraphAlignment.Right
        oTab.AddColumn("2cm").Format.Alignment = ParagraphAlignment.Right
        oTab.AddColumn("2.1cm").Format.Alignment = ParagraphAlignment.Center
        oTab.AddColumn("2.1cm").Format.Alignment = ParagraphAlignment.Right
        oTab.AddColumn("2.1cm").Format.Alignment = ParagraphAlignment.Right
        oTab.AddColumn("2.1cm").Format.Alignment = ParagraphAlignment.Right
        oTab.AddColumn("2cm").Format.Alignment = ParagraphAlignment.Right
        oTab.Borders.Width = 1
        oRow = oTab.AddRow
        oRow.Cells(0).Format.Font.Bold = True
        ' MergeRight = 7 joins cell 0 with the seven cells to its right, so the location title
        ' spans all eight columns.
        oRow.Cells(0).MergeRight = 7
        oRow.Cells(0).AddParagraph(UCase(Prog.Clima.Comune) & " (" & Prog.Clima.Sigla & ") - Dati climatici secondo la norma UNI 10349")
        oRow.Cells(0).Shading.Color = ZenvozoRtfRep.lightGray
        oRow = oTab.AddRow
        oRow.Format.Font.Bold = True
        oRow.Format.Font.Size = 10
        ' This header row and the next one share a band. This row drops its bottom border and the
        ' next row drops its top border, so the two labels read as one stacked caption, for
        ' example "Durata" over "del mese".
        oRow.Borders.Bottom.Width = 0
        oRow.Format.Alignment = ParagraphAlignment.Center
        oRow.Shading.Color = ZenvozoRtfRep.lightGray
        ' MergeDown = 2 joins the month-column cell of this row with the same cell in the next two
        ' header rows. The cell is made transparent so the three-row month corner looks blank
        ' against the gray header.
        oRow.Cells(0).MergeDown = 2
        oRow.Cells(0).Shading.Color = Colors.Transparent
        oRow.Cells(1).AddParagraph("T media")
        oRow.Cells(2).AddParagraph("Pressione")
        ' Cells 3 to 6 merge under one "Irraggiamento mensile" caption. The next row then splits
        ' them into Oriz., Sud, Est-Ovest and Nord.
        oRow.Cells(3).MergeRight = 3
        oRow.Cells(3).AddParagraph("Irraggiamento mensile")
        oRow.Cells(7).AddParagraph("Durata")
        oRow = oTab.AddRow
        oRow.Format.Font.Bold = True
        oRow.Format.Font.Size = 10
        oRow.Borders.Top.Width = 0
        oRow.Format.Alignment = ParagraphAlignment.Center
        oRow.Shading.Color = ZenvozoRtfRep.lightGray
        oRow.Cells(3).AddParagraph("Oriz.")
        oRow.Cells(4).AddParagraph("Sud")
        oRow.Cells(5).AddParagraph("Est-Ovest")
        oRow.Cells(6).AddParagraph("Nord")
        oRow.Cells(7).AddParagraph("del mese")
        oRow = oTab.AddRow
        oRow.Shading.Color = ZenvozoRtfRep.lightGray
        oRow.Format.Alignment = ParagraphAlignment.Center

        oRow.Cells(1).AddParagraph("[°C]")
        oRow.Cells(2).AddParagraph("[Pa]")
        ' The unit row puts the same kWh/m² unit under each of the four irradiation columns 3 to
        ' 6.
        For i1 = 3 To 6
            oRow.Cells(i1).AddParagraph("[kWh/m²]")
        Next
        oRow.Cells(7).AddParagraph("[giorni]")

        Dim oZona As ClsZona
        ' Mesi, Mese and GiorniMese are all indexed by month from 1 to 12. The three-letter label
        ' needs each month name to be at least three characters long, otherwise Substring throws.
        For i1 = 1 To 12
            oRow = oTab.AddRow
            oRow.Format.Alignment = ParagraphAlignment.Right
            oRow.Cells(0).Format.Font.Bold = True
            oRow.Cells(0).Format.Alignment = ParagraphAlignment.Left
            oRow.Cells(0).Shading.Color = ZenvozoRtfRep.lightGray
            oRow.Cells(0).AddParagraph(Mese(i1).Substring(0, 3))
            oRow.Cells(1).AddParagraph(Prog.Clima.Mesi(i1).Te.ToString("0.0"))
            oRow.Cells(2).AddParagraph(Prog.Clima.Mesi(i1).Press.ToString("0"))
            oRow.Cells(3).AddParagraph(Prog.Clima.Mesi(i1).IrrGiorno(GradTilt.Oriz).ToString("0.0"))
            oRow.Cells(4).AddParagraph(Prog.Clima.Mesi(i1).IrrGiorno(GradTilt.Sud).ToString("0.0"))
            ' The Est-Ovest column prints only the west value (index 7). No east or averaged
            ' figure is computed here.
            oRow.Cells(5).AddParagraph(Prog.Clima.Mesi(i1).IrrGiorno(GradTilt.VertOvest).ToString("0.0"))
            oRow.Cells(6).AddParagraph(Prog.Clima.Mesi(i1).IrrGiorno(GradTilt.VertNord).ToString("0.0"))
            oRow.Cells(7).AddParagraph(GiorniMese(i1).ToString())
        Next

        '---------------------------------------------
        ' Elementi disperdenti
        If bDM = 1 Then
            ' The envelope element tables get their own page, and they are written only for the
            ' bDM = 1 layout.
            sec.AddPageBreak()
            ScriviElemDisp(sec, bDM)
        End If

        '-------------------------------------------------------------------------------------

        sec.AddPageBreak()
        oPar = sec.AddParagraph("BILANCIO DELLE ZONE TERMICHE")
        oPar.Format.Font.Bold = True
        ' The entries of UI.indZone are 1-based zone numbers. The next line subtracts 1 to index
        ' zoneH.
        For Each i As Integer In UI.indZone

            oZona = Prog.edif.zoneH(i - 1)
            sec.AddParagraph()
            ' Riscaldamento e raffrescamento 
            oPar = sec.AddParagraph(oZona.Descr)
            oPar.Format.Font.Bold = True

            sec.AddParagraph()
            oTab = sec.AddTable
            oTab.AddColumn("7cm")
            oTab.AddColumn("9cm")
            oRow = oTab.AddRow()
            oRow.Cells(0).Format.Font.Bold = True
            oRow.Cells(0).AddParagraph("Coefficienti di trasmissione")
            oRow = oTab.AddRow()
            oRow.Cells(0).AddParagraph("Trasmissione verso l'esterno")
            oRow.Cells(1).AddParagraph(oZona.struttEst.Ht.ToString("0.00") & "W/K")
            Dim Htu As Double = 0.00
            Dim iRow As Integer
            ' struttInt is read with the same index as zoneU, so each zone must hold at least one
            ' struttInt entry per unheated zone. A row is printed only when that entry's Ht is
            ' positive. The printed and summed value is Ht × Btr. For example, Ht 10 W/K with Btr
            ' 0.5 gives a row of 5.00 W/K and adds 5 to Htu.
            For iRow = 0 To Prog.edif.zoneU.Count - 1
                If oZona.struttInt(iRow).Ht > 0 Then
                    oRow = oTab.AddRow()
                    oRow.Cells(0).AddParagraph("Trasmissione attraverso " & LCase(Prog.edif.zoneU(iRow).Descr))
                    oRow.Cells(1).AddParagraph((oZona.struttInt(iRow).Ht * Prog.edif.zoneU(iRow).Btr).ToString("0.00") & "W/K")
                    Htu += oZona.struttInt(iRow).Ht * Prog.edif.zoneU(iRow).Btr
                End If

            Next
            Dim Htg As Double = 0.00
            ' When BsemplTerr is 1, ground transmission uses fixed weights of 0.45 and 0.8. For
            ' example, struttTerr.Ht 20 and struttVesp.Ht 10 give 20 × 0.45 + 10 × 0.8 = 17.00
            ' W/K. The row appears only if the unweighted sum is above zero.
            If oZona.BsemplTerr = 1 Then
                If oZona.struttTerr.Ht + oZona.struttVesp.Ht > 0 Then
                    oRow = oTab.AddRow()
                    oRow.Cells(0).AddParagraph("Trasmissione verso il terreno")
                    Htg = oZona.struttTerr.Ht * 0.45 + oZona.struttVesp.Ht * 0.8
                    oRow.Cells(1).AddParagraph(Htg.ToString("0.00") & "W/K")
                End If
            Else
                ' Otherwise Htg is the sum of Hg over the zone's controterra entries. An empty
                ' list leaves Htg at 0, and no ground row is printed.
                For Each oCon As ClsTerra In oZona.controterra
                    Htg += oCon.Hg
                Next
                If Htg > 0 Then
                    oRow = oTab.AddRow()
                    oRow.Cells(0).AddParagraph("Trasmissione verso il terreno")
                    oRow.Cells(1).AddParagraph(Htg.ToString("0.00") & "W/K")
                End If
            End If

            oRow = oTab.AddRow()
            oRow.Cells(0).AddParagraph("Trasmissione globale")
            ' The global value is external + Htu + Htg, using the same weighted numbers printed
            ' above. Ventilation HV is not part of it and is shown on its own row.
            oRow.Cells(1).AddParagraph((oZona.struttEst.Ht + Htu + Htg).ToString("0.00") & "W/K")
            oRow = oTab.AddRow()
            oRow.Cells(0).AddParagraph("Ventilazione")
            oRow.Cells(1).AddParagraph(oZona.HV.ToString("0.00") & "W/K")

            '---------------------------------------------------------------------------------------

            sec.AddParagraph()
            oPar = sec.AddParagraph("Riscaldamento")
            oPar.Format.Font.Bold = True
            ' Seven columns: the month label plus six quantities. The widths add up to 1.6 + 6 ×
            ' 2.4 = 16 cm.
            oTab = sec.AddTable
            oTab.AddColumn("1.6cm")
            oTab.AddColumn("2.4cm")
            oTab.AddColumn("2.4cm")
            oTab.AddColumn("2.4cm")
            oTab.AddColumn("2.4cm")
            oTab.AddColumn("2.4cm")
            oTab.AddColumn("2.4cm")
            oTab.Borders.Width = 1
            oTab.Format.Alignment = ParagraphAlignment.Center
            oRow = oTab.AddRow
            oRow.Shading.Color = ZenvozoRtfRep.lightGray
            oRow.Format.Font.Size = 11
            oRow.Format.Font.Bold = True
            oRow.Cells(1).AddParagraph("Qtr[kWh] Dispersioni trasmissione")
            oRow.Cells(2).AddParagraph("Qve[kWh] Dispersioni ventilazione")
            oRow.Cells(3).AddParagraph("Qsol[kWh] Apporti solari")
            oRow.Cells(4).AddParagraph("Qint[kWh] Apporti interni")
            oRow.Cells(5).AddParagraph("ηgn Fattore di utilizzazione")
            oRow.Cells(6).AddParagraph("Qh,nd[kWh] Fab.energ. dell'involucro")

            ' Monthly rows 1 to 12. The month label comes from ZenvozoUtil.Mese, the same source as
            ' the climate table.
            For i1 = 1 To 12
                ' One row per month. The arrays QHtr, QHveRif, QHsolW, QHint, EtaHfabb and
                ' QHndFabb are read at indices 1 to 12.
                oRow = oTab.AddRow
                oRow.Cells(0).Shading.Color = ZenvozoRtfRep.lightGray
                oRow.Cells(0).Format.Font.Bold = True
                oRow.Cells(0).AddParagraph(ZenvozoUtil.Mese(i1).Substring(0, 3))
                oRow.Cells(1).AddParagraph(oZona.QHtr(i1).ToString("0"))
                oRow.Cells(2).AddParagraph(oZona.QHveRif(i1).ToString("0"))
                oRow.Cells(3).AddParagraph(oZona.QHsolW(i1).ToString("0"))
                oRow.Cells(4).AddParagraph(oZona.QHint(i1).ToString("0"))
                oRow.Cells(5).AddParagraph(oZona.EtaHfabb(i1).ToString("0.00"))
                oRow.Cells(6).AddParagraph(oZona.QHndFabb(i1).ToString("0"))
            Next
            ' The TOT row leaves cell 5 empty because no total is printed for the utilization
            ' factor. The other totals come from the zone's *Tot fields rather than being summed
            ' here.
            oRow = oTab.AddRow
            oRow.Shading.Color = ZenvozoRtfRep.lightGray
            oRow.Cells(0).Format.Font.Bold = True
            oRow.Cells(0).AddParagraph("TOT")
            oRow.Cells(1).AddParagraph(oZona.QHtrTot.ToString("0"))
            oRow.Cells(2).AddParagraph(oZona.QHveRifTot.ToString("0"))
            oRow.Cells(3).AddParagraph(oZona.QHsolWtot.ToString("0"))
            oRow.Cells(4).AddParagraph(oZona.QHintTot.ToString("0"))

            oRow.Cells(6).AddParagraph(oZona.QHndFabbTot.ToString("0"))

            '------------ Raffrescamento
            sec.AddParagraph()
            oPar = sec.AddParagraph("Raffrescamento")
            oPar.Format.Font.Bold = True
            ' The cooling table repeats the heating layout exactly and reads the QC* arrays and
            ' totals instead of the QH* ones.
            oTab = sec.AddTable
            oTab.AddColumn("1.6cm")
            oTab.AddColumn("2.4cm")
            oTab.AddColumn("2.4cm")
            oTab.AddColumn("2.4cm")
            oTab.AddColumn("2.4cm")
            oTab.AddColumn("2.4cm")
            oTab.AddColumn("2.4cm")
            oTab.Borders.Width = 1
            oTab.Format.Alignment = ParagraphAlignment.Center
            oRow = oTab.AddRow
            oRow.Shading.Color = ZenvozoRtfRep.lightGray
            oRow.Format.Font.Size = 11
            oRow.Format.Font.Bold = True
            oRow.Cells(1).AddParagraph("Qtr[kWh] Dispersioni trasmissione")
            oRow.Cells(2).AddParagraph("Qve[kWh] Dispersioni ventilazione")
            oRow.Cells(3).AddParagraph("Qsol[kWh] Apporti solari")
            oRow.Cells(4).AddParagraph("Qint[kWh] Apporti interni")
            oRow.Cells(5).AddParagraph("ηgn Fattore di utilizzazione")
            oRow.Cells(6).AddParagraph("Qc,nd[kWh] Fab.energ. dell'involucro")

            For i1 = 1 To 12
                oRow = oTab.AddRow
                oRow.Cells(0).Shading.Color = ZenvozoRtfRep.lightGray
                oRow.Cells(0).Format.Font.Bold = True
                oRow.Cells(0).AddParagraph(ZenvozoUtil.Mese(i1).Substring(0, 3))
                oRow.Cells(1).AddParagraph(oZona.QCtr(i1).ToString("0"))
                oRow.Cells(2).AddParagraph(oZona.QCveRif(i1).ToString("0"))
                oRow.Cells(3).AddParagraph(oZona.QCsolW(i1).ToString("0"))
                oRow.Cells(4).AddParagraph(oZona.QCint(i1).ToString("0"))
                oRow.Cells(5).AddParagraph(oZona.EtaCfabb(i1).ToString("0.00"))
                oRow.Cells(6).AddParagraph(oZona.QCndFabb(i1).ToString("0"))
            Next
            oRow = oTab.AddRow
            oRow.Shading.Color = ZenvozoRtfRep.lightGray
            oRow.Cells(0).Format.Font.Bold = True
            oRow.Cells(0).AddParagraph("TOT")
            oRow.Cells(1).AddParagraph(oZona.QCtrTot.ToString("0"))
            oRow.Cells(2).AddParagraph(oZona.QCveRifTot.ToString("0"))
            oRow.Cells(3).AddParagraph(oZona.QCsolWtot.ToString("0"))
            oRow.Cells(4).AddParagraph(oZona.QCintTot.ToString("0"))

            oRow.Cells(6).AddParagraph(oZona.QCndFabbTot.ToString("0"))

        Next

        ' Each heating system fills its own empty table through ScriviRis. A summary from
        ' impRiscTot is added only when there are two or more systems. The cooling and hot-water
        ' blocks below follow the same pattern.
        If Prog.edif.impRisc.Count > 0 Then
            sec.AddPageBreak()
            sec.AddParagraph("IMPIANTO DI RISCALDAMENTO").Format.Font.Bold = True
            For i1 = 0 To Prog.edif.impRisc.Count - 1
                sec.AddParagraph()
                sec.AddParagraph(Prog.edif.impRisc(i1).descr).Format.Font.Bold = True
                oTab = sec.AddTable
                Prog.edif.impRisc(i1).ScriviRis(oTab)
            Next
            If Prog.edif.impRisc.Count > 1 Then
                sec.AddParagraph()
                sec.AddParagraph("Riepilogo impianto di riscaldamento").Format.Font.Bold = True
                oTab = sec.AddTable
                Prog.edif.impRiscTot.ScriviRis(oTab)
            End If
        End If
        If Prog.edif.impRaffr.Count > 0 Then
            sec.AddPageBreak()
            sec.AddParagraph("IMPIANTO DI RAFFRESCAMENTO").Format.Font.Bold = True
            For i1 = 0 To Prog.edif.impRaffr.Count - 1
                sec.AddParagraph()
                sec.AddParagraph(Prog.edif.impRaffr(i1).descr).Format.Font.Bold = True
                oTab = sec.AddTable
                Prog.edif.impRaffr(i1).ScriviRis(oTab)
            Next
            If Prog.edif.impRaffr.Count > 1 Then
                sec.AddParagraph()
                sec.AddParagraph("Riepilogo impianto di raffrescamento").Format.Font.Bold = True
                oTab = sec.AddTable
                Prog.edif.impRaffrTot.ScriviRis(oTab)
            End If
        End If
        If Prog.edif.impAcs.Count > 0 Then
            sec.AddPageBreak()
            sec.AddParagraph("IMPIANTO PER LA PRODUZIONE DI ACQUA CALDA SANITARIA").Format.Font.Bold = True
            For i1 = 0 To Prog.edif.impAcs.Count - 1
                sec.AddParagraph()
                sec.AddParagraph(Prog.edif.impAcs(i1).descr).Format.Font.Bold = True
                oTab = sec.AddTable
                Prog.edif.impAcs(i1).ScriviRis(oTab)
            Next
            If Prog.edif.impAcs.Count > 1 Then
                sec.AddParagraph()
                sec.AddParagraph("Riepilogo impianto per ACS").Format.Font.Bold = True
                oTab = sec.AddTable
                Prog.edif.impAcsTot.ScriviRis(oTab)
            End If
        End If
        ' Ventilation and lighting are single objects rather than lists. Each section is printed
        ' only when its non-renewable plus renewable totals exceed zero.
        If Prog.edif.impVent.QpNrenTot + Prog.edif.impVent.QpRenTot > 0 Then
            sec.AddPageBreak()
            sec.AddParagraph("IMPIANTO DI VENTILAZIONE").Format.Font.Bold = True
            sec.AddParagraph()
            oTab = sec.AddTable
            Prog.edif.impVent.ScriviRis(oTab)
        End If
        If Prog.edif.impIll.QpNrenTot + Prog.edif.impIll.QpRenTot > 0 Then
            sec.AddPageBreak()
            sec.AddParagraph("IMPIANTO DI ILLUMINAZIONE").Format.Font.Bold = True
            sec.AddParagraph()
            oTab = sec.AddTable
            Prog.edif.impIll.ScriviRis(oTab)
        End If

        sec.AddPageBreak()
        ' The indices always close the document. Here no certificate is passed, whereas
        ' CreaStampaIndici passes one.
        ScriviIndici(sec, bDM, Nothing)

    End Sub

    ''' <summary>
    ''' Inserisci le tabelle degli elementi disperdenti
    ''' </summary>
    ''' <param name="sec">Sezione nella quale inserire le tabelle</param>
    ''' <param name="bDM">Informazioni sulla norma utilizzata</param>
    ''' <remarks></remarks>
    Private Sub ScriviElemDisp(ByRef sec As Section, bDM As Byte)
        Dim oPar As Paragraph
        ' The section title is added only for bDM = 1, which is the only value ScriviDocAll calls
        ' this with.
        If bDM = 1 Then
            oPar = sec.AddParagraph("ELEMENTI DISPERDENTI")
            oPar.Format.Font.Bold = True
            sec.AddParagraph()
        End If
        oPar = sec.AddParagraph("Caratteristiche termiche dei componenti opachi dell'involucro edilizio")
        ' In the bDM = 0 layout the caption points to the attached sheets.
        If bDM = 0 Then
            oPar.AddText(" (si vedano anche schede allegate)")
        End If
        oPar.Format.Font.Italic = True
        Dim oTab As Table = sec.AddTable
        oTab.Borders.Width = 1
        ' Both layouts fill 16 cm: bDM = 1 uses 8 + 4 × 2 with an extra Yie column, and bDM = 0
        ' uses 7 + 3 × 3. The value columns are right-aligned.
        If bDM = 1 Then
            oTab.AddColumn("8cm")
            For i1 = 1 To 4
                oTab.AddColumn("2cm")
                oTab.Columns(i1).Format.Alignment = ParagraphAlignment.Right
            Next
        Else
            oTab.AddColumn("7cm")
            For i1 = 1 To 3
                oTab.AddColumn("3cm")
                oTab.Columns(i1).Format.Alignment = ParagraphAlignment.Right
            Next
        End If
        Dim oRow As Row = oTab.AddRow()
        oRow.Format.Font.Bold = True
        ' The header row overrides the right alignment of the value columns so that the long
        ' captions stay left-aligned.
        oRow.Format.Alignment = ParagraphAlignment.Left
        oRow.Cells(0).AddParagraph("Descrizione")
        oRow.Cells(1).AddParagraph("Massa superficiale [kg/m²]")
        oRow.Cells(2).AddParagraph("Trasmittanza termica stazionaria U[W/m²K]")
        oRow.Cells(3).AddParagraph("Capacità termica interna C [kJ/m²K]")
        If bDM = 1 Then
            oRow.Cells(4).AddParagraph("Trasmittanza termica periodica Yie[W/m²K]")
        End If
        oRow.Shading.Color = ZenvozoRtfRep.lightGray
        ' One row per opaque component in ParProg. If the list is empty, only the header row is
        ' printed.
        For Each oParete As ClsPareteLeto In Prog.edif.ParProg
            oRow = oTab.AddRow
            oRow.Cells(0).AddParagraph(oParete.Descr)
            oRow.Cells(1).AddParagraph(oParete.MassaSup.ToString("0.0"))
            oRow.Cells(2).AddParagraph(oParete.U.ToString("0.00"))
            oRow.Cells(3).AddParagraph(oParete.ChiInt.ToString("0.0"))
            If bDM = 1 Then
                oRow.Cells(4).AddParagraph(oParete.Yie.ToString("0.00"))
            End If
        Next
        sec.AddParagraph()
        ' The caption is placed in a single 16 cm cell so that its italic, size-10 format applies
        ' to that cell alone.
        oTab = sec.AddTable
        oTab.AddColumn("16cm")
        oRow = oTab.AddRow
        oRow.Cells(0).Format.Font.Italic = True
        oRow.Cells(0).Format.Font.Size = 10
        If bDM = 1 Then
            oRow.Cells(0).AddParagraph("Caratteristiche termiche dei componenti finestrati dell'involucro edilizio")
        Else
            oRow.Cells(0).AddParagraph("Caratteristiche termiche dei componenti finestrati (serramenti e vetri) dell'involucro edilizio (si vedano anche schede allegate)")
        End If

        oTab = sec.AddTable
        oTab.Borders.Width = 1
        oTab.AddColumn("7cm")
        For i1 = 1 To 3
            oTab.AddColumn("3cm")
            oTab.Columns(i1).Format.Alignment = ParagraphAlignment.Right
        Next
        oRow = oTab.AddRow()
        oRow.Format.Font.Bold = True
        oRow.Shading.Color = ZenvozoRtfRep.lightGray
        oRow.Format.Alignment = ParagraphAlignment.Left
        oRow.Cells(0).AddParagraph("Descrizione")
        oRow.Cells(1).AddParagraph("Area [m²]")
        oRow.Cells(2).AddParagraph("Trasmittanza termica U [W/m2K]")
        oRow.Cells(3).AddParagraph("Fattore di trsmissione solare [-]")
        For Each oFin As ClsFinestra In Prog.edif.FinProg
            oRow = oTab.AddRow
            oRow.Cells(0).AddParagraph(oFin.Descr)
            oRow.Cells(1).AddParagraph(oFin.Area.ToString("0.0"))
            oRow.Cells(2).AddParagraph(oFin.Ucorr.ToString("0.00"))
            ' The printed solar factor is the product of the glazing's Ggln and the shading's
            ' Fshut. For example, 0.60 × 0.80 prints as 0.48.
            oRow.Cells(3).AddParagraph((oFin.Trasp.Ggln * oFin.Scherm.Fshut).ToString("0.00"))
        Next
        sec.AddParagraph()
        oTab = sec.AddTable
        oTab.AddColumn("16cm")
        oRow = oTab.AddRow
        oRow.Cells(0).Format.Font.Italic = True
        oRow.Cells(0).Format.Font.Size = 10
        oPar = oRow.Cells(0).AddParagraph("Caratteristiche termiche dei ponti termici")
        If bDM = 0 Then
            oPar.AddText(" analizzati agli elementi finiti:")
        End If
        ' Thermal bridge table, 10 + 6 = 16 cm wide, with one row per joint in PonProg.
        oTab = sec.AddTable
        oTab.Borders.Width = 1
        oTab.AddColumn("10cm")
        oTab.AddColumn("6cm")
        oTab.Columns(1).Format.Alignment = ParagraphAlignment.Right
        oRow = oTab.AddRow()
        oRow.Format.Font.Bold = True
        oRow.Shading.Color = ZenvozoRtfRep.lightGray
        oRow.Format.Alignment = ParagraphAlignment.Left
        oRow.Cells(0).AddParagraph("Descrizione")
        oRow.Cells(1).AddParagraph("Trasmittanza lineica [W/mK]")
        For Each ogiu As ClsGiunto In Prog.edif.PonProg
            oRow = oTab.AddRow
            oRow.Cells(0).AddParagraph(ogiu.Descr)
            oRow.Cells(1).AddParagraph(ogiu.Psi.ToString("0.00"))
        Next
    End Sub

    ''' <summary>
    ''' Crea un documento per la stampa degli indici energetici secondo i risultati del motore di calcolo
    ''' </summary>
    ''' <param name="cert">riferimento a un certificato Leto</param>
    ''' <returns>Documento</returns>
    ''' <remarks></remarks>
    Public Function CreaStampaIndici(ByRef cert As ClsCertificato) As Document

        ' Builds a standalone document that holds only the indices, always using the bDM = 1
        ' layout and the given certificate.
        Dim oDoc As New MigraDoc.DocumentObjectModel.Document


        ' The report styles are defined on the document before the section and its content are
        ' added.
        DefinisciStiliRel(oDoc)

        Dim sec = oDoc.AddSection()
        ScriviIndici(sec, 1, cert)

        Return oDoc
    End Function
#End Region



End Module
