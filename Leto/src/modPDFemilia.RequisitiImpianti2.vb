' Appends section 7 of a printed form (plant requirements, subsections 7.1 to 7.9) to a MigraDoc
' Section. The section holds bold headings, small-print notes, bordered tables with dotted
' placeholders and "[_]" tick boxes, footnotes, separator lines and page breaks. Nothing is read
' from program data, so every call appends the same content. Par, Tabella and Riga are
' module-level variables shared with the rest of the partial module, and each is overwritten
' whenever a new paragraph, table or row is created. Everything is appended in call order, so the
' printed order is exactly the statement order below.
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Tables
Imports MigraDoc.Rendering

Partial Module modPDFemilia

    ''' <summary>
    ''' The method only appends to sec and never assigns it, so ByRef has no visible effect here.
    ''' sec must be a live Section, because the first statement dereferences it. Greek letters in
    ''' headings come from passing "h" with the "Symbol" font to ScriviPedice; the Symbol font draws
    ''' h as eta. A second call then adds the text that follows the letter.
    ''' </summary>
    Public Sub Scrivi7Emilia2(ByRef sec As Section)

        ' The chained form sets bold on the new paragraph without keeping a reference. Par is not
        ' updated here, so the next line must assign Par before it is used.
        sec.AddParagraph("7. REQUISITI DEGLI IMPIANTI").Format.Font.Bold = True
        ' The regulation reference under each heading is a separate paragraph shrunk to 7pt. Par
        ' is kept so the size can be set on the following line.
        Par = sec.AddParagraph("(Requisito All.2 D.5).")
        Par.Format.Font.Size = 7

        ' Empty paragraphs act as vertical spacers between blocks throughout the method.
        sec.AddParagraph()

        ' vbTab separates the subsection number from its title, so the title starts at the next
        ' default tab stop rather than after a space.
        sec.AddParagraph("7.1" & vbTab & "REQUISITI IMPIANTO TERMICO PER LA CLIMATIZZAZIONE INVERNALE").Format.Font.Bold = True
        sec.AddParagraph("(Requisito All.2 Sezione D.5.1)").Format.Font.Size = 7
        sec.AddParagraph("(da compilare solo nel caso di nuova installazione di impianti termici di climatizzazione inverale in edifici esistenti, o ristrutturazione dei medesimi impianti o sostituzione del generatore di calore)").Format.Font.Size = 7

        sec.AddParagraph()

        Par = sec.AddParagraph("7.1.1 Efficienze medie ")
        Par.Format.Font.Bold = True
        ' The heading is built piece by piece on the same paragraph: the literal text, then "h" in
        ' the Symbol font, then "|u|" with no font named, then the trailing text via AddText.
        ' Reordering these calls reorders the printed pieces.
        ScriviPedice(Par, "h", "Symbol")
        ScriviPedice(Par, "|u|", Nothing)
        Par.AddText(" dei sottosistemi di utilizzazione, dati di progetto e valore limite.")

        sec.AddParagraph()

        Par = sec.AddParagraph("Riportare i valori di progetto ed i valori limite. In Allegato riportare il progetto dell’impianto termico ed i relativi rendimenti")
        Par.Format.Font.Size = 7
        Par.Format.Font.Italic = True
        ' Four 40mm columns make a 160mm grid (label, project data, limit value, tick boxes). The
        ' same layout recurs in 7.1.2, 7.3 and 7.5.
        Tabella = sec.AddTable
        ' Table-level Format sets the default paragraph format for every cell. The 7pt size
        ' therefore applies to all rows unless a row, cell or paragraph overrides it.
        Tabella.Borders.Width = "0.1mm"
        Tabella.Format.Font.Size = 7
        ' Columns are added before any row, so each row created afterwards has one cell per
        ' column. The Cells(3) accesses below rely on these four columns existing.
        Tabella.AddColumn("40mm")
        Tabella.AddColumn("40mm")
        Tabella.AddColumn("40mm")
        Tabella.AddColumn("40mm")


        Riga = Tabella.AddRow
        ' Row Format makes every header cell bold. Later data rows are separate Row objects and
        ' stay regular.
        Riga.Format.Font.Bold = True
        ' Vertical centering keeps the short headings level with the first cell, whose label with
        ' the Greek letter may wrap to more lines.
        Riga.VerticalAlignment = VerticalAlignment.Center

        ' Cell 0 gets an empty paragraph first so that ScriviPedice can append the label and the
        ' Symbol-font letter into it in sequence.
        Par = Riga.Cells(0).AddParagraph
        ScriviPedice(Par, "Efficienza dei sottosistemi di utilizzazione ", Nothing)
        ScriviPedice(Par, "h", "Symbol")
        ' Here the font is passed as "Helvetica" instead of Nothing, unlike in the heading above.
        ScriviPedice(Par, "|u|", "Helvetica")

        Riga.Cells(1).AddParagraph("Dati di progetto")
        ' Alignment is set on the cell's Format after its paragraph was added. The paragraph
        ' inherits from the cell format when rendered, so the order of these two statements does
        ' not matter.
        Riga.Cells(1).Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(2).AddParagraph("Valore limite")
        Riga.Cells(2).Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(3).AddParagraph("Verifica (barrare)")
        Riga.Cells(3).Format.Alignment = ParagraphAlignment.Center

        ' Data rows fill only the label cell and the tick-box cell. Cells 1 and 2 stay empty for
        ' handwritten values.
        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Distribuzione idronica")
        ' The asterisk after NA refers to the "* N.A." paragraph added right after the table. Each
        ' table using this tick-box text is followed by its own footnote line.
        Riga.Cells(3).AddParagraph("[_]NA* [_]SI [_]NO")
        Riga.Cells(3).Format.Alignment = ParagraphAlignment.Center

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Distribuzione aeraulica")
        Riga.Cells(3).AddParagraph("[_]NA* [_]SI [_]NO")
        Riga.Cells(3).Format.Alignment = ParagraphAlignment.Center

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Distribuzione mista")
        Riga.Cells(3).AddParagraph("[_]NA* [_]SI [_]NO")
        Riga.Cells(3).Format.Alignment = ParagraphAlignment.Center

        ' sec.AddParagraph after the table places the footnote below it in the section flow, not
        ' inside the table.
        sec.AddParagraph("* N.A. (non applicabile)").Format.Font.Size = 7


        sec.AddParagraph()


        Par = sec.AddParagraph("7.1.2 Efficienze medie ")
        Par.Format.Font.Bold = True
        ScriviPedice(Par, "h", "Symbol")
        ScriviPedice(Par, "|gn|", Nothing)
        Par.AddText(" dei sottosistemi di generazione, dati di progetto e valore limite.")


        ' Same four-column 160mm grid as 7.1.1, but this table sets no vertical centering.
        Tabella = sec.AddTable
        Tabella.Borders.Width = "0.1mm"
        Tabella.Format.Font.Size = 7
        Tabella.AddColumn("40mm")
        Tabella.AddColumn("40mm")
        Tabella.AddColumn("40mm")
        Tabella.AddColumn("40mm")


        Riga = Tabella.AddRow
        Riga.Format.Font.Bold = True
        Riga.Cells(0).AddParagraph("Sottosistemi di generazione:")
        ' Alignment is set on each paragraph's own Format rather than on the cell. For a cell
        ' holding a single paragraph, the visible result is the same.
        Riga.Cells(1).AddParagraph("Dati di progetto").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(2).AddParagraph("Valore limite").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(3).AddParagraph("Verifica (barrare)").Format.Alignment = ParagraphAlignment.Center
        ' The row is bold through the row Format. Setting Bold False on cell 3 overrides this for
        ' that cell only, so "Verifica (barrare)" prints regular while the other header cells stay
        ' bold.
        Riga.Cells(3).Format.Font.Bold = False

        Riga = Tabella.AddRow
        ' Italic applies to the whole row, but only cell 0 gets text, so only the hint shows in
        ' italics.
        Riga.Format.Font.Italic = True
        Riga.Cells(0).AddParagraph("(Riportare il tipo di generatore)")

        ' Two identical placeholder rows leave room for two generator entries. More entries need
        ' more copies of this block.
        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("………….")
        Riga.Cells(1).AddParagraph("………….")
        Riga.Cells(2).AddParagraph("………….")
        Riga.Cells(3).AddParagraph("[_]NA* [_]SI [_]NO")

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("………….")
        Riga.Cells(1).AddParagraph("………….")
        Riga.Cells(2).AddParagraph("………….")
        Riga.Cells(3).AddParagraph("[_]NA* [_]SI [_]NO")

        sec.AddParagraph("* N.A. (non applicabile)").Format.Font.Size = 7


        sec.AddParagraph()

        sec.AddParagraph("[_] è installato un sistema di regolazione per singolo ambiente o per singola unità immobiliare, assistito da compensazione climatica")
        sec.AddParagraph("[_] (nel caso di impianti a servizio di più unità immobiliari) è installato un sistema di contabilizzazione diretta o indiretta del calore che permetta la ripartizione dei consumi per singola unità immobiliare.")

        Par = sec.AddParagraph("(Riportare in allegato la descrizione del sistema adottato)")
        Par.Format.Font.Size = 7
        Par.Format.Font.Italic = True

        ' A one-column 155mm table with a single dotted row serves as a bordered free-text box.
        Tabella = sec.AddTable
        ' A bare number converts to a MigraDoc Unit in points, so this border is 0.1pt wide. The
        ' "0.1mm" used by the other tables is about 0.28pt.
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("155mm")

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("………………………………………………………………………………………………… …………………………………………………………………………………………………")

        sec.AddParagraph()

        ' A centered, bold line of underscores separates subsections. The same block appears again
        ' before 7.4, 7.6, 7.8 and 7.9.
        Par = sec.AddParagraph("*** ________________________________________________________________________________")
        Par.Format.Font.Bold = True
        Par.Format.Alignment = ParagraphAlignment.Center

        sec.AddParagraph()

        sec.AddParagraph("7.2" & vbTab & "REQUISITI DEL GENERATORE DI CALORE PER LA CLIMATIZZAZIONE INVERNALE").Format.Font.Bold = True
        sec.AddParagraph("(da compilare solo nel caso di sostituzione del generatore di calore)").Format.Font.Size = 7

        sec.AddParagraph()

        sec.AddParagraph("7.2.1 Rendimento dei generatori di calore a combustibile liquido o gassoso").Format.Font.Bold = True
        sec.AddParagraph("(Requisito All.2 Sezione D.4.1)").Format.Font.Size = 7

        Tabella = sec.AddTable
        Tabella.Borders.Width = "0.1mm"
        Tabella.Format.Font.Size = 7
        ' Five columns sum to 11+55+25+25+40 = 156mm, so this grid is slightly narrower than the
        ' 160mm four-column tables.
        Tabella.AddColumn("11mm")
        Tabella.AddColumn("55mm")
        Tabella.AddColumn("25mm")
        Tabella.AddColumn("25mm")
        Tabella.AddColumn("40mm")

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Elenco")
        ' MergeDown = 1 extends a cell over the next row. "Elenco", "Denominazione generatore" and
        ' "Verifica (barrare)" each span both header rows.
        Riga.Cells(0).MergeDown = 1
        Riga.Cells(0).Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(1).AddParagraph("Denominazione generatore")
        Riga.Cells(1).MergeDown = 1
        Riga.Cells(1).Format.Alignment = ParagraphAlignment.Center
        Par = Riga.Cells(2).AddParagraph("Rendimento di generazione utile minimo riferito al potere calorifico inferiore (")
        ScriviPedice(Par, "h", "Symbol")
        ScriviPedice(Par, "|u|)", Nothing)
        ' MergeRight = 1 joins cells 2 and 3 (25mm + 25mm = 50mm) into one heading. The second
        ' header row then splits that span into its two sub-headings.
        Riga.Cells(2).MergeRight = 1
        Riga.Cells(2).Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(4).AddParagraph("Verifica (barrare)")
        Riga.Cells(4).MergeDown = 1
        Riga.Cells(4).Format.Alignment = ParagraphAlignment.Center


        ' Only cells 2 and 3 are filled. Cells 0, 1 and 4 lie under the vertical merges of the row
        ' above and are left empty.
        Riga = Tabella.AddRow
        Riga.Cells(2).AddParagraph("Valore di progetto")
        Riga.Cells(2).Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(3).AddParagraph("Valore limite")
        Riga.Cells(3).Format.Alignment = ParagraphAlignment.Center


        ' The first data row has "…" in the list column, while the second data row leaves cell 0
        ' blank.
        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("…")
        Riga.Cells(1).AddParagraph("………….")
        Riga.Cells(2).AddParagraph("………….")
        Riga.Cells(3).AddParagraph("………….")
        Riga.Cells(4).AddParagraph("[_]NA* [_]SI [_]NO")

        Riga = Tabella.AddRow
        Riga.Cells(1).AddParagraph("………….")
        Riga.Cells(2).AddParagraph("………….")
        Riga.Cells(3).AddParagraph("………….")
        Riga.Cells(4).AddParagraph("[_]NA* [_]SI [_]NO")

        sec.AddParagraph("* N.A. (non applicabile)").Format.Font.Size = 7


        ' Tick-box statements are plain paragraphs starting with "[_]", so the reader marks the
        ' applicable one by hand.
        sec.AddParagraph("[_] il nuovo generatore ha una potenza nominale del focolare inferiore al valore preesistente aumentato del 10%")
        sec.AddParagraph("[_] il nuovo generatore ha potenza nominale del focolare maggiore del valore preesistente di oltre il 10%, l’aumento di potenza: in allegato si riporta la verifica dimensionale dell’impianto di riscaldamento condotto secondo la norma UNI EN 12831")
        sec.AddParagraph("[_] sono presenti un sistema di regolazione per singolo ambiente o per singola unità immobiliare, assistita da compensazione climatica, e un sistema di contabilizzazione diretta o indiretta del calore che permetta la ripartizione dei consumi per singola unità immobiliare (da compilare nel caso di installazione di generatori di calore a servizio di più unità immobiliari, o di edifici adibiti a uso non residenziale")

        sec.AddParagraph()

        sec.AddParagraph("7.2.2 Rendimento delle pompe di calore e macchine frigorifere (se oggetto di intervento)").Format.Font.Bold = True
        sec.AddParagraph("(Requisito All.2 Sezione D.4.2)").Format.Font.Size = 7

        ' Nine columns sum to 8+17+17+19+17+21+19+21+21 = 160mm, the same width as the four-column
        ' tables. The 5pt font keeps the headings inside these narrow cells.
        Tabella = sec.AddTable
        Tabella.Borders.Width = "0.1mm"
        Tabella.Format.Font.Size = 5
        ' Table-wide center alignment and vertical centering apply to every cell, so this table
        ' needs no per-cell alignment.
        Tabella.Format.Alignment = ParagraphAlignment.Center
        Tabella.Rows.VerticalAlignment = VerticalAlignment.Center

        Tabella.AddColumn("8mm")
        Tabella.AddColumn("17mm")
        Tabella.AddColumn("17mm")
        Tabella.AddColumn("19mm")
        Tabella.AddColumn("17mm")
        Tabella.AddColumn("21mm")
        Tabella.AddColumn("19mm")
        Tabella.AddColumn("21mm")
        Tabella.AddColumn("21mm")

        Riga = Tabella.AddRow
        ' Cells(8) further down requires all nine columns above to be added before the first row.
        Riga.Cells(0).AddParagraph("n.")
        Riga.Cells(1).AddParagraph("Denom.")
        Riga.Cells(2).AddParagraph("Tipo")
        Riga.Cells(3).AddParagraph("Valore COP")
        ' MergeRight = 2 spans three columns. COP covers columns 3 to 5 (19+17+21 = 57mm) and EER
        ' covers columns 6 to 8 (19+21+21 = 61mm). Changing the column count means changing these
        ' spans and the indexes below.
        Riga.Cells(3).MergeRight = 2
        Riga.Cells(6).AddParagraph("Valore EER")
        Riga.Cells(6).MergeRight = 2

        ' The second header row places three sub-headings under each merged group. Cells 0 to 2
        ' have no MergeDown above them, so they remain separate empty cells.
        Riga = Tabella.AddRow
        Riga.Cells(3).AddParagraph("Valore di progetto")
        Riga.Cells(4).AddParagraph("Valore limite")
        Riga.Cells(5).AddParagraph("Verifica (barrare)")
        Riga.Cells(6).AddParagraph("Valore di progetto")
        Riga.Cells(7).AddParagraph("Valore limite")
        Riga.Cells(8).AddParagraph("Verifica (barrare)")


        ' Each data row fills all nine cells. The tick boxes go in columns 5 and 8, matching the
        ' two "Verifica" sub-headings.
        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("...")
        Riga.Cells(1).AddParagraph("........")
        Riga.Cells(2).AddParagraph("........")
        Riga.Cells(3).AddParagraph("........")
        Riga.Cells(4).AddParagraph("........")
        Riga.Cells(5).AddParagraph("[_]NA* [_]SI [_]NO")
        Riga.Cells(6).AddParagraph("........")
        Riga.Cells(7).AddParagraph("........")
        Riga.Cells(8).AddParagraph("[_]NA* [_]SI [_]NO")


        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("...")
        Riga.Cells(1).AddParagraph("........")
        Riga.Cells(2).AddParagraph("........")
        Riga.Cells(3).AddParagraph("........")
        Riga.Cells(4).AddParagraph("........")
        Riga.Cells(5).AddParagraph("[_]NA* [_]SI [_]NO")
        Riga.Cells(6).AddParagraph("........")
        Riga.Cells(7).AddParagraph("........")
        Riga.Cells(8).AddParagraph("[_]NA* [_]SI [_]NO")

        ' The footnote is shrunk to 5pt to match this table's font.
        sec.AddParagraph("* N.A. (non applicabile)").Format.Font.Size = 5

        ' Forces 7.3 to start on a new page; the same happens before 7.5 and 7.7.
        sec.AddPageBreak()

        sec.AddParagraph("7.3" & vbTab & "REQUISITI IMPIANTO TERMICO PER LA CLIMATIZZAZIONE ESTIVA").Format.Font.Bold = True
        sec.AddParagraph("(Requisito All.2 Sezione D.5.2)").Format.Font.Size = 7
        sec.AddParagraph("Da compilare solo nel caso di nuova installazione di impianti termici di climatizzazione estiva in edifici esistenti, o ristrutturazione dei medesimi impianti o sostituzione del generatore").Format.Font.Size = 7

        sec.AddParagraph()

        Par = sec.AddParagraph("Efficienze medie ")
        Par.Format.Font.Bold = True
        ScriviPedice(Par, "h", "Symbol")
        ScriviPedice(Par, "|u|", Nothing)
        Par.AddText(" dei sottosistemi di utilizzazione, dati di progetto e valore limite")

        Par = sec.AddParagraph("Riportare i valori di progetto ed i valori limite. In Allegato riportare il progetto dell’impianto termico ed i relativi rendimenti")
        Par.Format.Font.Size = 7
        Par.Format.Font.Italic = True

        Tabella = sec.AddTable
        Tabella.Borders.Width = "0.1mm"
        Tabella.Format.Font.Size = 7
        ' Every cell in this table defaults to centered, so the label cells in the data rows are
        ' reset to Left one by one.
        Tabella.Format.Alignment = ParagraphAlignment.Center
        Tabella.Rows.VerticalAlignment = VerticalAlignment.Center
        Tabella.AddColumn("40mm")
        Tabella.AddColumn("40mm")
        Tabella.AddColumn("40mm")
        Tabella.AddColumn("40mm")

        Riga = Tabella.AddRow
        Par = Riga.Cells(0).AddParagraph("Efficienza dei sottosistemi di utilizzazione ")
        ScriviPedice(Par, "h", "Symbol")
        ScriviPedice(Par, "|u|:", Nothing)
        Riga.Cells(1).AddParagraph("Dati di progetto")
        Riga.Cells(2).AddParagraph("Valore limite")
        Riga.Cells(3).AddParagraph("Verifica (barrare)")

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Distribuzione idronica")
        Riga.Cells(0).Format.Alignment = ParagraphAlignment.Left
        Riga.Cells(3).AddParagraph("[_]NA* [_]SI [_]NO")

        Riga = Tabella.AddRow
        ' Here the cell alignment is set before the paragraph is added. Because the paragraph
        ' inherits the cell format, the result matches the order used in the row above.
        Riga.Cells(0).Format.Alignment = ParagraphAlignment.Left
        Riga.Cells(0).AddParagraph("Distribuzione aeraulica")
        Riga.Cells(3).AddParagraph("[_]NA* [_]SI [_]NO")

        Riga = Tabella.AddRow
        Riga.Cells(0).Format.Alignment = ParagraphAlignment.Left
        Riga.Cells(0).AddParagraph("Distribuzione mista")
        Riga.Cells(3).AddParagraph("[_]NA* [_]SI [_]NO")

        sec.AddParagraph("* N.A. (non applicabile)").Format.Font.Size = 5

        sec.AddParagraph()
        Riga.Cells(0).Format.Alignment = ParagraphAlignment.Left
        ' This heading for the generation table of 7.3 is built the same way as the one above, but
        ' with "|gn|" after the Symbol-font letter.
        Par = sec.AddParagraph("Efficienze medie ")
        Par.Format.Font.Bold = True
        ScriviPedice(Par, "h", "Symbol")
        ScriviPedice(Par, "|gn|", Nothing)
        Par.AddText(" dei sottosistemi di utilizzazione, dati di progetto e valore limite")

        Tabella = sec.AddTable
        Tabella.Borders.Width = "0.1mm"
        Tabella.Format.Font.Size = 7
        ' This table defaults to Left, the opposite of the previous one. The header therefore
        ' overrides cells 1 to 3 to Center, while the labels keep Left.
        Tabella.Format.Alignment = ParagraphAlignment.Left
        Tabella.Rows.VerticalAlignment = VerticalAlignment.Center
        Tabella.AddColumn("40mm")
        Tabella.AddColumn("40mm")
        Tabella.AddColumn("40mm")
        Tabella.AddColumn("40mm")

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Efficienza dei sottosistemi di generazione:")
        Riga.Cells(1).AddParagraph("Dati di progetto")
        Riga.Cells(1).Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(2).AddParagraph("Valore limite")
        Riga.Cells(2).Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(3).AddParagraph("Verifica (barrare)")
        Riga.Cells(3).Format.Alignment = ParagraphAlignment.Center


        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("(Riportare il tipo di generatore)").Format.Font.Size = 7

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("........")
        Riga.Cells(1).AddParagraph("........")
        Riga.Cells(2).AddParagraph("........")
        Riga.Cells(3).AddParagraph("[_]NA* [_]SI [_]NO")

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("........")
        Riga.Cells(1).AddParagraph("........")
        Riga.Cells(2).AddParagraph("........")
        Riga.Cells(3).AddParagraph("[_]NA* [_]SI [_]NO")

        sec.AddParagraph("* N.A. (non applicabile)").Format.Font.Size = 5

        sec.AddParagraph()

        sec.AddParagraph("[_] è installato un sistema di regolazione per singolo ambiente o per singola unità immobiliare, assistito da compensazione climatica")

        sec.AddParagraph()
        sec.AddParagraph()

        Par = sec.AddParagraph("*** ________________________________________________________________________________")
        Par.Format.Font.Bold = True
        Par.Format.Alignment = ParagraphAlignment.Center

        sec.AddParagraph()

        ' 7.4 reuses the nine-column COP/EER layout of 7.2.2 unchanged. The three copies (7.2.2,
        ' 7.4 and the one after 7.6.1) must be edited together if they are to stay identical.
        sec.AddParagraph("7.4" & vbTab & "REQUISITI DEL GENERATORE PER LA CLIMATIZZAZIONE ESTIVA").Format.Font.Bold = True
        sec.AddParagraph("(Requisito All.2 Sezione D.4.2)").Format.Font.Size = 7
        sec.AddParagraph("da compilare solo nel caso di sostituzione del generatore").Format.Font.Size = 7

        sec.AddParagraph()

        sec.AddParagraph("Rendimento delle pompe di calore e macchine frigorifere (se oggetto di intervento)").Format.Font.Bold = True

        Tabella = sec.AddTable
        Tabella.Borders.Width = "0.1mm"
        Tabella.Format.Font.Size = 5
        Tabella.Format.Alignment = ParagraphAlignment.Center
        Tabella.Rows.VerticalAlignment = VerticalAlignment.Center

        Tabella.AddColumn("8mm")
        Tabella.AddColumn("17mm")
        Tabella.AddColumn("17mm")
        Tabella.AddColumn("19mm")
        Tabella.AddColumn("17mm")
        Tabella.AddColumn("21mm")
        Tabella.AddColumn("19mm")
        Tabella.AddColumn("21mm")
        Tabella.AddColumn("21mm")

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("n.")
        Riga.Cells(1).AddParagraph("Denom.")
        Riga.Cells(2).AddParagraph("Tipo")
        Riga.Cells(3).AddParagraph("Valore COP")
        Riga.Cells(3).MergeRight = 2
        Riga.Cells(6).AddParagraph("Valore EER")
        Riga.Cells(6).MergeRight = 2

        Riga = Tabella.AddRow
        Riga.Cells(3).AddParagraph("Valore di progetto")
        Riga.Cells(4).AddParagraph("Valore limite")
        Riga.Cells(5).AddParagraph("Verifica (barrare)")
        Riga.Cells(6).AddParagraph("Valore di progetto")
        Riga.Cells(7).AddParagraph("Valore limite")
        Riga.Cells(8).AddParagraph("Verifica (barrare)")


        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("...")
        Riga.Cells(1).AddParagraph("........")
        Riga.Cells(2).AddParagraph("........")
        Riga.Cells(3).AddParagraph("........")
        Riga.Cells(4).AddParagraph("........")
        Riga.Cells(5).AddParagraph("[_]NA* [_]SI [_]NO")
        Riga.Cells(6).AddParagraph("........")
        Riga.Cells(7).AddParagraph("........")
        Riga.Cells(8).AddParagraph("[_]NA* [_]SI [_]NO")


        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("...")
        Riga.Cells(1).AddParagraph("........")
        Riga.Cells(2).AddParagraph("........")
        Riga.Cells(3).AddParagraph("........")
        Riga.Cells(4).AddParagraph("........")
        Riga.Cells(5).AddParagraph("[_]NA* [_]SI [_]NO")
        Riga.Cells(6).AddParagraph("........")
        Riga.Cells(7).AddParagraph("........")
        Riga.Cells(8).AddParagraph("[_]NA* [_]SI [_]NO")

        sec.AddParagraph("* N.A. (non applicabile)").Format.Font.Size = 5

        ' This is the last tick-box statement of 7.4. The page break that follows makes 7.5 start
        ' on a new page.
        sec.AddParagraph("[_] sono presenti un sistema di regolazione per singolo ambiente o per singola unità immobiliare, assistita da compensazione climatica, e un sistema di contabilizzazione diretta o indiretta che permetta la ripartizione dei consumi per singola unità immobiliare (da compilare nel caso di installazione di macchine frigorifere a servizio di più unità immobiliari, o di edifici adibiti a uso non residenziale)")
        sec.AddPageBreak()

        sec.AddParagraph("7.5" & vbTab & "REQUISITI IMPIANTO TECNOLOGICO IDRICO-SANITARIO").Format.Font.Bold = True
        sec.AddParagraph("(Requisito All.2 Sezione D.5.3)").Format.Font.Size = 7
        ' This explanatory note is set at 8pt, while the matching notes in the other subsections
        ' use 7pt.
        sec.AddParagraph("Da compilare solo nel caso di nuova installazione di impianti tecnologico idrico-sanitario in edifici esistenti, o ristrutturazione dei medesimi impianti o sostituzione del generatore di calore").Format.Font.Size = 8

        sec.AddParagraph()

        Par = sec.AddParagraph("Efficienze medie ")
        Par.Format.Font.Bold = True
        ScriviPedice(Par, "h", "Symbol")
        ScriviPedice(Par, "|u|", Nothing)
        Par.AddText(" dei sottosistemi di utilizzazione, dati di progetto e valore limite")

        Par = sec.AddParagraph("Riportare i valori di progetto ed i valori limite. In Allegato riportare il progetto dell’impianto termico ed i relativi rendimenti")
        Par.Format.Font.Size = 7
        Par.Format.Font.Italic = True

        Tabella = sec.AddTable
        Tabella.Borders.Width = "0.1mm"
        Tabella.Format.Font.Size = 7
        Tabella.Format.Alignment = ParagraphAlignment.Center
        Tabella.Rows.VerticalAlignment = VerticalAlignment.Center
        Tabella.AddColumn("40mm")
        Tabella.AddColumn("40mm")
        Tabella.AddColumn("40mm")
        Tabella.AddColumn("40mm")

        ' Only one data row, for hydronic distribution, follows the header of this table.
        Riga = Tabella.AddRow
        Par = Riga.Cells(0).AddParagraph("Efficienza globale media stagionale del’impianto tecnologico ")
        ScriviPedice(Par, "h", "Symbol")
        ScriviPedice(Par, "|u|:", Nothing)
        Riga.Cells(1).AddParagraph("Dati di progetto")
        Riga.Cells(2).AddParagraph("Valore limite")
        Riga.Cells(3).AddParagraph("Verifica (barrare)")

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Distribuzione idronica")
        Riga.Cells(0).Format.Alignment = ParagraphAlignment.Left
        Riga.Cells(3).AddParagraph("[_]NA* [_]SI [_]NO")

        sec.AddParagraph("* N.A. (non applicabile)").Format.Font.Size = 7

        sec.AddParagraph()

        Riga.Cells(0).Format.Alignment = ParagraphAlignment.Left
        Par = sec.AddParagraph("Efficienze medie ")
        Par.Format.Font.Bold = True
        ScriviPedice(Par, "h", "Symbol")
        ScriviPedice(Par, "|gn|", Nothing)
        Par.AddText(" dei sottosistemi di utilizzazione, dati di progetto e valore limite")

        Tabella = sec.AddTable
        Tabella.Borders.Width = "0.1mm"
        Tabella.Format.Font.Size = 7
        Tabella.Format.Alignment = ParagraphAlignment.Left
        Tabella.Rows.VerticalAlignment = VerticalAlignment.Center
        Tabella.AddColumn("40mm")
        Tabella.AddColumn("40mm")
        Tabella.AddColumn("40mm")
        Tabella.AddColumn("40mm")

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Efficienza dei sottosistemi di generazione:")
        ' Two paragraphs in the same cell stack vertically. The italic hint therefore sits under
        ' the label inside the header cell, instead of in its own row as in 7.1.2.
        Riga.Cells(0).AddParagraph("(Riportare il tipo di generatore)").Format.Font.Italic = True
        Riga.Cells(1).AddParagraph("Dati di progetto")
        Riga.Cells(1).Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(2).AddParagraph("Valore limite")
        Riga.Cells(2).Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(3).AddParagraph("Verifica (barrare)")
        Riga.Cells(3).Format.Alignment = ParagraphAlignment.Center

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("........")
        Riga.Cells(1).AddParagraph("........")
        Riga.Cells(2).AddParagraph("........")
        Riga.Cells(3).AddParagraph("[_]NA* [_]SI [_]NO")

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("........")
        Riga.Cells(1).AddParagraph("........")
        Riga.Cells(2).AddParagraph("........")
        Riga.Cells(3).AddParagraph("[_]NA* [_]SI [_]NO")

        sec.AddParagraph("* N.A. (non applicabile)").Format.Font.Size = 7

        sec.AddParagraph("[_] è installato un sistema di regolazione per singolo ambiente o per singola unità immobiliare, assistito da compensazione climatica")

        sec.AddParagraph()
        sec.AddParagraph()

        Par = sec.AddParagraph("*** ________________________________________________________________________________")
        Par.Format.Font.Bold = True
        Par.Format.Alignment = ParagraphAlignment.Center
        sec.AddParagraph()
        ' 7.6 repeats the five-column efficiency table, merges and tick-box statements of 7.2.1.
        sec.AddParagraph("7.6" & vbTab & "REQUISITI DEL GENERATORE DI CALORE PER L’IMPIANTO TECNOLOGICO IDRICOSANITARIO").Format.Font.Bold = True
        sec.AddParagraph("(Requisito All.2 Sezione D.5.3)").Format.Font.Size = 7
        sec.AddParagraph("Da compilare solo nel caso di sostituzione del generatore di calore").Format.Font.Size = 7

        sec.AddParagraph()

        sec.AddParagraph("7.6.1 Rendimento dei generatori di calore a combustibile liquido o gassoso").Format.Font.Bold = True
        sec.AddParagraph("(Requisito All.2 Sezione D.4.1)").Format.Font.Size = 7

        Tabella = sec.AddTable
        Tabella.Borders.Width = "0.1mm"
        Tabella.Format.Font.Size = 7
        Tabella.AddColumn("11mm")
        Tabella.AddColumn("55mm")
        Tabella.AddColumn("25mm")
        Tabella.AddColumn("25mm")
        Tabella.AddColumn("40mm")

        ' The two-row header matches 7.2.1: cells 0, 1 and 4 span both header rows, and cell 2
        ' spans columns 2 and 3.
        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Elenco")
        Riga.Cells(0).MergeDown = 1
        Riga.Cells(0).Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(1).AddParagraph("Denominazione generatore")
        Riga.Cells(1).MergeDown = 1
        Riga.Cells(1).Format.Alignment = ParagraphAlignment.Center
        Par = Riga.Cells(2).AddParagraph("Rendimento di generazione utile minimo riferito al potere calorifico inferiore (")
        ScriviPedice(Par, "h", "Symbol")
        ScriviPedice(Par, "|u|)", Nothing)
        Riga.Cells(2).MergeRight = 1
        Riga.Cells(2).Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(4).AddParagraph("Verifica (barrare)")
        Riga.Cells(4).MergeDown = 1
        Riga.Cells(4).Format.Alignment = ParagraphAlignment.Center


        Riga = Tabella.AddRow
        Riga.Cells(2).AddParagraph("Valore di progetto")
        Riga.Cells(2).Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(3).AddParagraph("Valore limite")
        Riga.Cells(3).Format.Alignment = ParagraphAlignment.Center


        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("…")
        Riga.Cells(1).AddParagraph("………….")
        Riga.Cells(2).AddParagraph("………….")
        Riga.Cells(3).AddParagraph("………….")
        Riga.Cells(4).AddParagraph("[_]NA* [_]SI [_]NO")

        Riga = Tabella.AddRow
        Riga.Cells(1).AddParagraph("………….")
        Riga.Cells(2).AddParagraph("………….")
        Riga.Cells(3).AddParagraph("………….")
        Riga.Cells(4).AddParagraph("[_]NA* [_]SI [_]NO")

        sec.AddParagraph("* N.A. (non applicabile)").Format.Font.Size = 7

        sec.AddParagraph()

        sec.AddParagraph("[_] il nuovo generatore ha una potenza nominale del focolare inferiore al valore preesistente aumentato del 10%")
        sec.AddParagraph("[_] il nuovo generatore ha potenza nominale del focolare maggiore del valore preesistente di oltre il 10%, l’aumento di potenza: in allegato si riporta la verifica dimensionale dell’impianto di riscaldamento condotto secondo la norma UNI EN 12831")
        sec.AddParagraph("[_] generatore sono presenti un sistema di regolazione per singolo ambiente o per singola unità immobiliare, assistita da compensazione climatica, e un sistema di contabilizzazione diretta o indiretta del calore che permetta la ripartizione dei consumi per singola unità immobiliare (da compilare nel caso di installazione di generatori di calore a servizio di più unità immobiliari, o di edifici adibiti a uso non residenziale")

        sec.AddParagraph()

        ' This nine-column COP/EER table has the same widths, merges and rows as in 7.2.2 and 7.4.
        ' It is placed after the 7.6.1 tick-box statements.
        Tabella = sec.AddTable
        Tabella.Borders.Width = "0.1mm"
        Tabella.Format.Font.Size = 5
        Tabella.Format.Alignment = ParagraphAlignment.Center
        Tabella.Rows.VerticalAlignment = VerticalAlignment.Center
        Tabella.AddColumn("8mm")
        Tabella.AddColumn("17mm")
        Tabella.AddColumn("17mm")
        Tabella.AddColumn("19mm")
        Tabella.AddColumn("17mm")
        Tabella.AddColumn("21mm")
        Tabella.AddColumn("19mm")
        Tabella.AddColumn("21mm")
        Tabella.AddColumn("21mm")

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("n.")
        Riga.Cells(1).AddParagraph("Denom.")
        Riga.Cells(2).AddParagraph("Tipo")
        Riga.Cells(3).AddParagraph("Valore COP")
        Riga.Cells(3).MergeRight = 2
        Riga.Cells(6).AddParagraph("Valore EER")
        Riga.Cells(6).MergeRight = 2

        Riga = Tabella.AddRow
        Riga.Cells(3).AddParagraph("Valore di progetto")
        Riga.Cells(4).AddParagraph("Valore limite")
        Riga.Cells(5).AddParagraph("Verifica (barrare)")
        Riga.Cells(6).AddParagraph("Valore di progetto")
        Riga.Cells(7).AddParagraph("Valore limite")
        Riga.Cells(8).AddParagraph("Verifica (barrare)")


        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("...")
        Riga.Cells(1).AddParagraph("........")
        Riga.Cells(2).AddParagraph("........")
        Riga.Cells(3).AddParagraph("........")
        Riga.Cells(4).AddParagraph("........")
        Riga.Cells(5).AddParagraph("[_]NA* [_]SI [_]NO")
        Riga.Cells(6).AddParagraph("........")
        Riga.Cells(7).AddParagraph("........")
        Riga.Cells(8).AddParagraph("[_]NA* [_]SI [_]NO")


        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("...")
        Riga.Cells(1).AddParagraph("........")
        Riga.Cells(2).AddParagraph("........")
        Riga.Cells(3).AddParagraph("........")
        Riga.Cells(4).AddParagraph("........")
        Riga.Cells(5).AddParagraph("[_]NA* [_]SI [_]NO")
        Riga.Cells(6).AddParagraph("........")
        Riga.Cells(7).AddParagraph("........")
        Riga.Cells(8).AddParagraph("[_]NA* [_]SI [_]NO")

        sec.AddParagraph("* N.A. (non applicabile)").Format.Font.Size = 5

        sec.AddPageBreak()

        ' Unlike most regulation references in this method, this one is both 7pt and italic.
        sec.AddParagraph("7.7" & vbTab & "REQUISITI IMPIANTO DI ILLUMINAZIONE").Format.Font.Bold = True
        Par = sec.AddParagraph("(Requisito All.2 Sezione D.5.4)")
        Par.Format.Font.Size = 7
        Par.Format.Font.Italic = True

        sec.AddParagraph()

        sec.AddParagraph("Da compilare, nelle more della emanazione di specifiche prescrizioni in merito, per tutte le categorie di edifici, con l’esclusione della categoria E.1, fatta eccezione dei collegi, conventi case di pena caserme, nonché della categoria E.1 (3) in caso di sostituzione di singoli apparecchi di illuminazione").Format.Font.Size = 7

        sec.AddParagraph()

        sec.AddParagraph("[_] i nuovi apparecchi devono avere i requisiti minimi definiti dai regolamento comunitari emanati ai sensi delle direttiva 2009/125/CE e 2010/30/UE. I nuovi apparecchi hanno le stesse caratteristiche tecnico funzionali di quelli sostituiti e permettere il rispetto dei requisiti normativi d’impianto previsti dalle norme UNI e CEI vigenti.")

        sec.AddParagraph()

        Par = sec.AddParagraph("(in allegato riportare la descrizione dei dispositivi)")
        Par.Format.Font.Size = 7
        Par.Format.Font.Italic = True

        sec.AddParagraph()
        sec.AddParagraph()

        Par = sec.AddParagraph("*** ________________________________________________________________________________")
        Par.Format.Font.Bold = True
        Par.Format.Alignment = ParagraphAlignment.Center

        sec.AddParagraph()

        sec.AddParagraph("7.8" & vbTab & "REQUISITI IMPIANTO DI VENTILAZIONE").Format.Font.Bold = True

        ' This reference is italic but keeps the default font size.
        Par = sec.AddParagraph("(Requisito All.2 Sezione D.5.5)")
        Par.Format.Font.Italic = True

        sec.AddParagraph("Da compilare in caso di sostituzione o riqualificazione di impianti di ventilazione")

        sec.AddParagraph()

        sec.AddParagraph("[_] i nuovi apparecchi rispettano i requisiti minimi definiti dai regolamenti comunitari emanati ai sensi della direttiva 2009/125/Ce e 2010/30/UE. I nuovi apparecchi hanno le caratteristiche tecnico funzionali di quelli sostituiti e permettere il rispetto dei requisiti normativi d’impianto previsti dalle norme UNI e CEI vigenti.")

        sec.AddParagraph()

        Par = sec.AddParagraph("(in allegato riportare la descrizione dei dispositivi)")
        Par.Format.Font.Size = 7
        Par.Format.Font.Italic = True

        sec.AddParagraph()
        sec.AddParagraph()

        Par = sec.AddParagraph("*** ________________________________________________________________________________")
        Par.Format.Font.Bold = True
        Par.Format.Alignment = ParagraphAlignment.Center

        sec.AddParagraph()

        sec.AddParagraph("7.9" & vbTab & "ADOZIONE DI SISTEMI DI TERMOREGOLAZIONE E CONTABILIZZAZIONE").Format.Font.Bold = True

        Par = sec.AddParagraph("(Requisito All.2 Sezione D.6)")
        Par.Format.Font.Size = 8
        Par.Format.Font.Italic = True

        sec.AddParagraph()

        sec.AddParagraph("Da compilare in caso di ristrutturazione dell’impianto termico o di installazione dell’impianto termico o di sostituzione del generatore dei calore e comunque entro il 31 dicembre 2016.")

        sec.AddParagraph()

        sec.AddParagraph("(da compilare nel caso di rete di teleriscaldamento o di un sistema di fornitura centralizzato che alimenta una pluralità di edifici)").Format.Font.Italic = True

        sec.AddParagraph()

        sec.AddParagraph("[_] in corrispondenza dello scambiatore di calore collegato alla rete (o al punto di fornitura) è installato un servizio di contatore di fornitura di calore")
        sec.AddParagraph("[_] è installato un sistema per la contabilizzazione diretta del calore e la termoregolazione per singola unità immobiliare")
        ' AddParagraph returns the new paragraph, and AddFormattedText appends an italic run to
        ' it. The parenthetical therefore prints in italics in the same paragraph as the regular
        ' text.
        sec.AddParagraph("[_] non è tecnicamente possibile installare i sistemi di contabilizzazione diretta").AddFormattedText(" (descrivere gli eventuali impedimenti di natura tecnica)", TextFormat.Italic)
        sec.AddParagraph("[_] è installato un sistema per la contabilizzazione indiretta del calore tramite dispositivi (ripartitori) applicati a ciascun radiatore posto all’intero di ciascuna unità immobiliare, secondo quanto previsto dalla UNI EN 834;")
        sec.AddParagraph("[_] la suddivisione delle spese connesse al consumo di calore per la climatizzazione invernale e la produzione di acqua calda sanitaria si basa sugli effettivi prelievi volontari, secondo quanto previsto dalla UNI 10200 e successivi aggiornamenti")

        sec.AddParagraph()
        sec.AddParagraph("[_] è installato un contatore del volume di acqua calda sanitaria prodotta e un contatore del volume di acqua di reintegro per l’impianto di riscaldamento (Nel caso di impianto termico di nuova installazione con potenza termica nominale del generatore maggiore di 35 kW)")
        sec.AddParagraph()

        ' Another one-column free-text box, again with its border width given as a bare number in
        ' points.
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("155mm")

        Riga = Tabella.AddRow
        ' The single cell holds two paragraphs: a 7pt label followed by 7pt dotted lines. This box
        ' is the last content the method appends to the section.
        Par = Riga.Cells(0).AddParagraph("Descrizione del sistema di termoregolazione o eventuali impedimenti")
        Par.Format.Font.Size = 7
        Par = Riga.Cells(0).AddParagraph("………………………………………….………………………………………………………………………………… ………………………………………….………………………………………………………………………………… ………………………………………….…………………………………………………………………………………")
        Par.Format.Font.Size = 7

    End Sub
End Module
