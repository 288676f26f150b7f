' Builds chapter 9 of a fixed technical-report form on minimum renewable-energy provision, as
' MigraDoc paragraphs and tables appended to a caller's Section. Nothing is computed or read from
' project data: every heading, "[_]" checkbox and dotted fill line is literal text, so each call
' adds the same blank form to be completed by hand. Content lands in the order the calls are made,
' so that order is the printed layout. It reuses the shared variables Par, Tabella and Riga,
' reassigning them for each new paragraph, table or row. Every table totals 165mm across, so the
' boxes line up on the page.
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Styles
Imports MigraDoc.Rendering
Imports MigraDoc.RtfRendering
Imports MigraDoc.DocumentObjectModel.Tables

Partial Module modPDFemilia

    ''' <summary>
    ''' Appends the whole chapter to sec in one pass: the applicability checklist, then 9.1 thermal
    ''' renewables (9.1.1 to 9.1.5), 9.2 electric renewables and 9.3 sizing against technical
    ''' feasibility. Par, Tabella and Riga end up holding the last objects written here.
    ''' </summary>
    Public Sub Scrivi9Emilia(ByRef sec As Section)
        ' Bold is set on the paragraph that AddParagraph returns, so only this heading line is
        ' bold and later paragraphs keep the default style.
        sec.AddParagraph("9." & vbTab & "DOTAZIONE MINIMA DI ENERGIA PRODOTTA DA FONTI ENERGETICHE RINNOVABILI").Format.Font.Bold = True
        sec.AddParagraph("(Requisito All.2 Sezione B.7)").Format.Font.Size = 7
        sec.AddParagraph()

        ' The three "[_]" options are plain text for the reader to tick by hand; the code never
        ' marks any of them.
        sec.AddParagraph("Ambito di applicazione del requisito*:").Format.Font.Bold = True
        sec.AddParagraph("[_] edifici di nuova costruzione")
        sec.AddParagraph("[_] edifici esistenti soggetti ad interventi di ristrutturazione rilevante")
        sec.AddParagraph("[_] edificio non incluso nelle casistiche precedenti, pertanto IL PRESENTE REQUISITO NON SI APPLICA")

        ' Each footnote line takes the shared Par so that italic, size 7 and indent can be set
        ' after it is created. The lead line is indented 12 and the a) and b) items 20, so the
        ' items sit inside it.
        Par = sec.AddParagraph("* Il requisito si applica esclusivamente:")
        Par.Format.Font.Italic = True
        Par.Format.Font.Size = 7
        Par.Format.LeftIndent = 12
        Par = sec.AddParagraph("a)" & vbTab & "agli edifici di nuova costruzione di cui all’art. 3 comma 2 lett. a) dell’Atto;")
        Par.Format.Font.Italic = True
        Par.Format.Font.Size = 7
        Par.Format.LeftIndent = 20
        Par = sec.AddParagraph("b)" & vbTab & "agli edifici esistenti soggetti ad interventi di ristrutturazione rilevante, ovvero edifici aventi superficie utile superiore a 1000" & vbTab & "metri quadrati soggetti a ristrutturazione integrale degli elementi edilizi costituenti l’involucro.")
        Par.Format.Font.Italic = True
        Par.Format.Font.Size = 7
        Par.Format.LeftIndent = 20
        sec.AddParagraph()
        sec.AddParagraph("9.1" & vbTab & "DOTAZIONE MINIMA DI ENERGIA TERMICA DA FONTI ENERGETICHE RINNOVABILI").Format.Font.Bold = True
        sec.AddParagraph("(Requisito All.2 Sezione B.7.1)").Format.Font.Size = 7
        sec.AddParagraph()

        sec.AddParagraph("9.1.1" & vbTab & "Impianti a fonti rinnovabili per la sola produzione di acqua calda sanitaria (produzione di energia termica da FER)").Format.Font.Bold = True
        sec.AddParagraph()

        ' A one-column, 165mm table with a thin border gives a boxed space to write in. Its width
        ' matches the total width of the data tables below.
        Tabella = sec.AddTable()
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("165mm")
        ' AddRow()(0) takes cell 0 of the new row, and the run of dots is the writing line. The
        ' size and alignment apply only to this paragraph, not to the whole table.
        Par = Tabella.AddRow()(0).AddParagraph("Descrizione impianto ………………………………………………………………………………………………………………………………………………………………… …………………………………………………………………………………………………………………………………………………………………")
        Par.Format.Font.Size = 7
        Par.Format.Alignment = ParagraphAlignment.Left
        ' This note goes to the section, not the table, so it prints just below the box.
        Par = sec.AddParagraph("(Riportare la descrizione, caratteristiche tecniche e schemi funzionali, anche in allegato)")
        Par.Format.Font.Size = 7
        Par.Format.Font.Italic = True
        sec.AddParagraph()

        ' Four columns for label, value, unit and check: 90 + 30 + 10 + 35 = 165mm. Centring and
        ' size 7 are set at table level, and the label cells switch back to left alignment one by
        ' one.
        Tabella = sec.AddTable()
        Tabella.Borders.Width = 0.1
        Tabella.Format.Font.Size = 7
        Tabella.Format.Alignment = ParagraphAlignment.Center
        Tabella.Rows.VerticalAlignment = Tables.VerticalAlignment.Center
        Tabella.AddColumn("90mm")
        Tabella.AddColumn("30mm")
        Tabella.AddColumn("10mm")
        Tabella.AddColumn("35mm")
        Riga = Tabella.AddRow()
        Riga(0).AddParagraph("Specifiche")
        Riga(0).Format.Alignment = ParagraphAlignment.Left
        Riga(0).Format.Font.Italic = True
        ' The header's label cell gets a white left border, and the data rows below set that
        ' border's width to 0, so the label column shows no rule at its left edge.
        Riga(0).Borders.Left.Color = Colors.White
        Riga(1).AddParagraph("valore")
        Riga(2).AddParagraph("u.m.")
        ' MergeDown = 3 makes this cell span its own row and the three data rows below, 1 + 3 = 4
        ' rows. One check box then covers the whole table. If a data row is added or removed, this
        ' count must change with it.
        Riga(3).MergeDown = 3
        Riga(3).AddParagraph("(verifica, barrare)" & vbCrLf & vbCrLf & "[_]NA* [_]SI [_]NO")

        Riga = Tabella.AddRow
        ' Data rows fill only the label and unit cells. The value cell stays empty for hand entry,
        ' and cell 3 is covered by the merge above.
        Riga(0).AddParagraph("A - Fabbisogno di energia primaria annuo da fonti rinnovabili per la produzione di ACS")
        Riga(0).Format.Alignment = ParagraphAlignment.Left
        Riga(0).Borders.Left.Width = 0
        Riga(2).AddParagraph("kWh")

        Riga = Tabella.AddRow
        Riga(0).AddParagraph("B - Fabbisogno di energia primaria annuo per la produzione di ACS")
        Riga(0).Format.Alignment = ParagraphAlignment.Left
        Riga(0).Borders.Left.Width = 0
        Riga(2).AddParagraph("kWh")

        Riga = Tabella.AddRow
        ' The percentage A / B is only printed as a label; the form leaves the value blank and
        ' works nothing out.
        Riga(0).AddParagraph("Percentuale di copertura del fabbisogno annuo (A / B)")
        Riga(0).Format.Alignment = ParagraphAlignment.Left
        Riga(0).Borders.Left.Width = 0
        Riga(2).AddParagraph("%")

        ' This footnote explains the "NA*" in the merged check cell above.
        sec.AddParagraph("* N.A. (non applicabile)").Format.Font.Size = 7
        sec.AddParagraph()

        ' 9.1.2 repeats the 9.1.1 layout exactly: a description box, a note, then a four-column
        ' table with the same widths and MergeDown = 3. Only the row labels differ, so a layout
        ' change has to be made in both places.
        sec.AddParagraph("9.1.2" & vbTab & "Impianti a fonti rinnovabili per la produzione di acqua calda sanitaria il riscaldamento e il raffrescamento (produzione di energia termica da FER)").Format.Font.Bold = True
        sec.AddParagraph()

        Tabella = sec.AddTable()
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("165mm")
        Par = Tabella.AddRow()(0).AddParagraph("Descrizione impianto ………………………………………………………………………………………………………………………………………………………………… …………………………………………………………………………………………………………………………………………………………………")
        Par.Format.Font.Size = 7
        Par.Format.Alignment = ParagraphAlignment.Left
        Par = sec.AddParagraph("(Riportare la descrizione, caratteristiche tecniche e schemi funzionali, anche in allegato)")
        Par.Format.Font.Size = 7
        Par.Format.Font.Italic = True
        sec.AddParagraph()

        Tabella = sec.AddTable()
        Tabella.Borders.Width = 0.1
        Tabella.Format.Font.Size = 7
        Tabella.Format.Alignment = ParagraphAlignment.Center
        Tabella.Rows.VerticalAlignment = Tables.VerticalAlignment.Center
        Tabella.AddColumn("90mm")
        Tabella.AddColumn("30mm")
        Tabella.AddColumn("10mm")
        Tabella.AddColumn("35mm")
        Riga = Tabella.AddRow()
        Riga(0).AddParagraph("Specifiche")
        Riga(0).Format.Alignment = ParagraphAlignment.Left
        Riga(0).Format.Font.Italic = True
        Riga(0).Borders.Left.Color = Colors.White
        Riga(1).AddParagraph("valore")
        Riga(2).AddParagraph("u.m.")
        ' Three data rows follow, the same as in 9.1.1, so the merge spans four rows here too.
        Riga(3).MergeDown = 3
        Riga(3).AddParagraph("(verifica, barrare)" & vbCrLf & vbCrLf & "[_]NA* [_]SI [_]NO")

        Riga = Tabella.AddRow
        Riga(0).AddParagraph("A - Fabbisogno di energia primaria annuo da fonti rinnovabili per la produzione di ACS, il riscaldamento e il raffrescamento")
        Riga(0).Format.Alignment = ParagraphAlignment.Left
        Riga(0).Borders.Left.Width = 0
        Riga(2).AddParagraph("kWh")

        Riga = Tabella.AddRow
        Riga(0).AddParagraph("B - Fabbisogno totale annuo di energia primaria, da fonti rinnovabili e non rinnovabili, per la produzione di ACS, il riscaldamento e il raffrescamento")
        Riga(0).Format.Alignment = ParagraphAlignment.Left
        Riga(0).Borders.Left.Width = 0
        Riga(2).AddParagraph("kWh")

        Riga = Tabella.AddRow
        Riga(0).AddParagraph("Percentuale di copertura del fabbisogno annuo (A / B)")
        Riga(0).Format.Alignment = ParagraphAlignment.Left
        Riga(0).Borders.Left.Width = 0
        Riga(2).AddParagraph("%")

        sec.AddParagraph("* N.A. (non applicabile)").Format.Font.Size = 7
        sec.AddParagraph()

        ' These two checkboxes follow both tables and cover the limits of 9.1.1 and 9.1.2
        ' together.
        sec.AddParagraph("[_] i limiti, di cui ai punti precedenti, sono soddisfatti tramite impianti da fonti rinnovabili che NON producono esclusivamente energia elettrica utilizza per la produzione diretta di energia termica (effetto joule) per la produzione di acqua calda sanitaria, il riscaldamento e il raffrescamento.")
        sec.AddParagraph("[_] i pannelli solari termici sono aderenti o architettonicamente integrati nei tetti medesimi.")
        sec.AddParagraph()

        sec.AddParagraph("9.1.3" & vbTab & "Condizioni e sistemi alternativi/compensativi per il soddisfacimento del requisito").Format.Font.Bold = True
        sec.AddParagraph("(Allegato 2 sezione B.7.1 punto 5)")
        sec.AddParagraph()

        ' The 9.1.3 box uses five dotted groups instead of two, which gives more room to write the
        ' compensating systems.
        sec.AddParagraph("Descrivere i sistemi compensativi adottati ai fini del soddisfacimento dei requisiti minimi di produzione di energia termica da FER")
        Tabella = sec.AddTable()
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("165mm")
        Par = Tabella.AddRow()(0).AddParagraph("Descrizione impianto ………………………………………………………………………………………………………………………………………………………………… ………………………………………………………………………………………………………………………………………………………………… ………………………………………………………………………………………………………………………………………………………………… ………………………………………………………………………………………………………………………………………………………………… …………………………………………………………………………………………………………………………………………………………………")
        Par.Format.Font.Size = 7
        Par.Format.Alignment = ParagraphAlignment.Left
        Par = sec.AddParagraph("(Riportare la descrizione, caratteristiche tecniche e schemi funzionali, anche in allegato)")
        Par.Format.Font.Italic = True
        Par.Format.Font.Size = 7


        ' The page break makes 9.1.4 start on a new page.
        sec.AddPageBreak()
        Par = sec.AddParagraph("9.1.4" & vbTab & "Requisiti dei generatori di calore ai fini del riconoscimento della quota FER, nel caso di generatori ALIMENTATI A BIOMASSE COMBUSTIBILI ")
        Par.Format.Font.Bold = True
        ' The heading paragraph is bold through Format.Font, so the appended note passes NotBold
        ' Or Italic to show plain italic within the same line.
        Par.AddFormattedText("(compilare solo se presente)", TextFormat.NotBold Or TextFormat.Italic)

        sec.AddParagraph("(Allegato 2 sezione A.5.1)").Format.Font.Size = 7
        sec.AddParagraph()

        ' The leading vbTab indents these sub-headings a) and b) by the paragraph's default tab
        ' stop.
        Par = sec.AddParagraph(vbTab & "a) Requisiti degli impianti alimentati da biomasse combustibili")
        Par.Format.Font.Bold = True
        Par.Format.Font.Italic = True
        sec.AddParagraph()
        sec.AddParagraph("[_] i valori del rendimento termico utile nominale, i limiti di emissione e le tipologie di biomasse combustibili, rispettano i valori limiti previsti nel caso di utilizzo di generatori a biomassa, come riportato nella successiva sezione 12 della presente relazione tecnica")
        sec.AddParagraph()
        Par = sec.AddParagraph(vbTab & "b) Rispetto del valore di trasmittanza termica U delle strutture edilizie")
        Par.Format.Font.Bold = True
        Par.Format.Font.Italic = True
        sec.AddParagraph()
        sec.AddParagraph("[_] i valori di trasmittanza termica delle strutture edilizie opache e trasparenti rispettano i limiti previsti nel caso di utilizzo di generatori a biomassa, come riportato alla precedente sezione 4.1 della presente relazione tecnica.")
        sec.AddParagraph()
        sec.AddParagraph()

        Par = sec.AddParagraph("9.1.5" & vbTab & "Requisiti dei generatori di calore ai fini del riconoscimento della quota FER, nel caso di POMPE DI CALORE ")
        Par.Format.Font.Bold = True
        Par.AddFormattedText("(compilare se presente)", TextFormat.NotBold Or TextFormat.Italic)

        sec.AddParagraph("(Allegato 2 sezione A.5.2)").Format.Font.Size = 7
        sec.AddParagraph()

        ' Seven columns for the heat-pump table: six of 24mm and one of 21mm, 6 × 24 + 21 = 165mm.
        ' Alignment is not set on the table, so only the header row, set just below, is centred.
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.Format.Font.Size = 7
        Tabella.Rows.VerticalAlignment = Tables.VerticalAlignment.Center
        Tabella.AddColumn("24mm")
        Tabella.AddColumn("24mm")
        Tabella.AddColumn("24mm")
        Tabella.AddColumn("24mm")
        Tabella.AddColumn("21mm")
        Tabella.AddColumn("24mm")
        Tabella.AddColumn("24mm")
        ' Alignment is set on the row here, not the table, so the data row below keeps the default
        ' alignment.
        Riga = Tabella.AddRow
        Riga.Format.Alignment = ParagraphAlignment.Center
        Riga(0).AddParagraph("Pompa di calore (denominazione)")
        Riga(1).AddParagraph("Tipologia di alimentazione (gas/elettrica)")
        Riga(2).AddParagraph("Valore SCOP")
        Riga(3).AddParagraph("Valore SPF")
        Riga(4).AddParagraph("Valore SPF, limite per FER")
        Riga(5).AddParagraph("Verifica (barrare)")
        Riga(6).AddParagraph("ERES* (kWh/anno)")

        ' One blank data row is written. The ERES column, cell 6, is left empty and has no dotted
        ' placeholder.
        Riga = Tabella.AddRow
        Riga(0).AddParagraph("........")
        Riga(1).AddParagraph("........")
        Riga(2).AddParagraph("........")
        Riga(3).AddParagraph("........")
        Riga(4).AddParagraph("........")
        Riga(5).AddParagraph("[_]SI [_]NO")
        ' The footnote explains the "ERES*" header in column 6.
        sec.AddParagraph("* ERES = Quantità di energia rinnovabile attribuibile alla pompa di calore, espresso in kWh/anno").Format.Font.Size = 7
        sec.AddParagraph()
        sec.AddParagraph("[_] l’energia da pompa di calore E’ da considerarsi energia da fonti rinnovabili")
        sec.AddParagraph("[_] l’energia da pompa di calore NON E’ da considerarsi energia da fonti rinnovabili")

        ' The page break makes 9.2 start on a new page.
        sec.AddPageBreak()

        sec.AddParagraph("9.2" & vbTab & "DOTAZIONE MINIMA DI POTENZA ELETTRICA DA FONTI ENERGETICHE RINNOVABILI").Format.Font.Bold = True
        sec.AddParagraph("(Requisito All.2 Sezione B.7.2)").Format.Font.Size = 7
        sec.AddParagraph()
        sec.AddParagraph("9.2.1" & vbTab & "Impianti a fonti rinnovabili per la produzione di energia elettrica da FER").Format.Font.Bold = True
        sec.AddParagraph()

        Tabella = sec.AddTable()
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("165mm")
        Par = Tabella.AddRow()(0).AddParagraph("Descrizione impianto ………………………………………………………………………………………………………………………………………………………………… …………………………………………………………………………………………………………………………………………………………………")
        Par.Format.Font.Size = 7
        Par.Format.Alignment = ParagraphAlignment.Left
        Par = sec.AddParagraph("(Riportare la descrizione, caratteristiche tecniche e schemi funzionali, anche in allegato)")
        Par.Format.Font.Size = 7
        Par.Format.Font.Italic = True
        sec.AddParagraph()

        Tabella = sec.AddTable()
        Tabella.Borders.Width = 0.1
        Tabella.Format.Font.Size = 7
        Tabella.Format.Alignment = ParagraphAlignment.Center
        Tabella.Rows.VerticalAlignment = Tables.VerticalAlignment.Center
        Tabella.AddColumn("90mm")
        Tabella.AddColumn("30mm")
        Tabella.AddColumn("10mm")
        Tabella.AddColumn("35mm")
        Riga = Tabella.AddRow()
        Riga(0).AddParagraph("Specifiche")
        Riga(0).Format.Alignment = ParagraphAlignment.Left
        Riga(0).Format.Font.Italic = True
        Riga(0).Borders.Left.Color = Colors.White
        Riga(1).AddParagraph("valore")
        Riga(2).AddParagraph("u.m.")
        ' This table has only two data rows, so MergeDown = 2 makes the check cell span 1 + 2 = 3
        ' rows. A value of 3 would reach past the last row.
        Riga(3).MergeDown = 2
        Riga(3).AddParagraph("(verifica, barrare)" & vbCrLf & vbCrLf & "[_]NA* [_]SI [_]NO")

        Riga = Tabella.AddRow
        ' AddFormattedText adds the italic "(se applicabile)" to the end of the same paragraph, so
        ' the row label stays one line of mixed style.
        Riga(0).AddParagraph("Potenza elettrica da FER installata ").AddFormattedText("(se applicabile)", TextFormat.Italic)
        Riga(0).Format.Alignment = ParagraphAlignment.Left
        Riga(0).Borders.Left.Width = 0
        Riga(2).AddParagraph("kW")

        Riga = Tabella.AddRow
        Riga(0).AddParagraph("Potenza elettrica da FER valore limite minimo")
        Riga(0).Format.Alignment = ParagraphAlignment.Left
        Riga(0).Borders.Left.Width = 0
        Riga(2).AddParagraph("kW")

        sec.AddParagraph("* N.A. (non applicabile)").Format.Font.Size = 7
        sec.AddParagraph()

        sec.AddParagraph("9.2.2" & vbTab & "Condizioni e sistemi alternativi/compensativi per il soddisfacimento del requisito").Format.Font.Bold = True
        sec.AddParagraph("(Allegato 2 sezione B.7.2 punto 5)").Format.Font.Size = 7
        sec.AddParagraph()
        ' The 9.2.2 box that follows copies the five-group dotted fill of 9.1.3.
        sec.AddParagraph("Descrivere i sistemi compensativi adottati ai fini del soddisfacimento dei requisiti minimi di produzione di energia elettrica da FER").Format.Font.Size = 7
        Tabella = sec.AddTable()
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("165mm")
        Par = Tabella.AddRow()(0).AddParagraph("Descrizione impianto ………………………………………………………………………………………………………………………………………………………………… ………………………………………………………………………………………………………………………………………………………………… ………………………………………………………………………………………………………………………………………………………………… ………………………………………………………………………………………………………………………………………………………………… …………………………………………………………………………………………………………………………………………………………………")
        Par.Format.Font.Size = 7
        Par.Format.Alignment = ParagraphAlignment.Left
        Par = sec.AddParagraph("(Riportare la descrizione, caratteristiche tecniche e schemi funzionali, anche in allegato)")
        Par.Format.Font.Size = 7
        Par.Format.Font.Italic = True
        sec.AddParagraph()

        sec.AddParagraph("9.3" & vbTab & "DIMENSIONAMENTO DEGLI IMPIANTI DA FONTI RINNOVABILI IN RAPPORTO ALLA FATTIBILITÀ TECNICA").Format.Font.Bold = True
        sec.AddParagraph("(Allegato 2 sezione B.7.3)").Format.Font.Size = 7

        ' Six columns for description, achieved value, unit, required value, unit and check: 57 +
        ' 33 + 13 + 24 + 11 + 27 = 165mm.
        Tabella = sec.AddTable()
        Tabella.Borders.Width = 0.1
        Tabella.Format.Font.Size = 7
        Tabella.Format.Alignment = ParagraphAlignment.Center
        Tabella.Rows.VerticalAlignment = Tables.VerticalAlignment.Center
        Tabella.AddColumn("57mm")
        Tabella.AddColumn("33mm")
        Tabella.AddColumn("13mm")
        Tabella.AddColumn("24mm")
        Tabella.AddColumn("11mm")
        Tabella.AddColumn("27mm")
        Riga = Tabella.AddRow
        Riga(0).AddParagraph("Descrizione").Format.Alignment = ParagraphAlignment.Left
        Riga(1).AddParagraph("Valore di progetto effettivamente raggiunto")
        Riga(2).AddParagraph("u.m.")
        Riga(3).AddParagraph("Valore obbligo")
        Riga(4).AddParagraph("u.m.")
        Riga(5).AddParagraph("Verifica (barrare)" & vbCrLf & vbCrLf & "[_]NA* [_]SI [_]NO")
        ' MergeDown is set after the paragraph is added; either order works. It spans the header
        ' plus the three rows below, four in all, matching the three data rows written next.
        Riga(5).MergeDown = 3

        Riga = Tabella.AddRow
        ' Format.Alignment is applied to the returned paragraph, so only the description text is
        ' left-aligned and the rest of the row stays centred by the table setting.
        Riga(0).AddParagraph("Percentuale della somma dei consumi previsti per acqua calda sanitaria, riscaldamento raffrescamento coperta da rinnovabili").Format.Alignment = ParagraphAlignment.Left
        Riga(2).AddParagraph("%")
        Riga(4).AddParagraph("%")

        Riga = Tabella.AddRow
        Riga(0).AddParagraph("Potenza elettrica degli impianti alimentati da fonti rinnovabili").Format.Alignment = ParagraphAlignment.Left
        Riga(2).AddParagraph("kW")
        Riga(4).AddParagraph("kW")

        Riga = Tabella.AddRow
        ' The EP labels are written through ScriviPedice into a new, empty paragraph of the cell,
        ' with the text marked by "|" pairs and Nothing as the third argument. Its return value is
        ' then left-aligned, as the other description cells are.
        ScriviPedice(Riga(0).AddParagraph(), "Valore indice EP|gl,tot| (kWh/m² anno)", Nothing).Format.Alignment = ParagraphAlignment.Left
        ScriviPedice(Riga(2).AddParagraph(), "EP|gl,tot|", Nothing)
        ' The required-value label splits "tot" across a vbCrLf inside the "|" pair, most likely
        ' so it fits the narrow 24mm column.
        ScriviPedice(Riga(4).AddParagraph(), "EP|gl,t" & vbCrLf & "ot,limite|", Nothing)

        sec.AddParagraph("* N.A. (non applicabile)").Format.Font.Size = 7
        sec.AddParagraph()
        sec.AddParagraph("Descrivere le valutazioni concernenti il dimensionamento ottimale dell’impianto e l’eventuale impossibilità tecnica").Format.Font.Size = 7
        Tabella = sec.AddTable()
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("165mm")
        ' A single boxed cell of eleven dotted groups, left at the table defaults, gives the
        ' largest writing space in the chapter for the sizing and feasibility notes.
        Tabella.AddRow()(0).AddParagraph("………………………………………………………………………………………………………………… ………………………………………………………………………………………………………………… ………………………………………………………………………………………………………………… ………………………………………………………………………………………………………………… ………………………………………………………………………………………………………………… ………………………………………………………………………………………………………………… ………………………………………………………………………………………………………………… ………………………………………………………………………………………………………………… ………………………………………………………………………………………………………………… ………………………………………………………………………………………………………………… …………………………………………………………………………………………………………………")

        ' A trailing empty paragraph separates this chapter from whatever the caller adds to sec
        ' next.
        sec.AddParagraph()
    End Sub

End Module
