' Appends section 11 of a blank technical report form to the MigraDoc section the caller passes
' in: the thermal system, generators, controls, emitters, renewables and energy totals, then the
' signed declaration of conformity. Everything written is fixed template text with empty cells,
' dotted lines and "[_]" tick boxes; no project data is read. Content comes out in exactly the
' order of the calls, and hard page breaks split it into pages. Par, Tabella and Riga are not
' declared in this method, so they are state shared outside it. Each is overwritten as the next
' paragraph, table or row is built, so it holds only the latest one.
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Tables

Partial Module modPDFemilia
    ''' <summary>
    ''' sec is only appended to and never reassigned, so passing it ByRef changes nothing for the
    ''' caller here. Each call adds the whole section again, so a caller that calls twice gets the
    ''' form twice. The page breaks inside assume this content starts at the top of a page.
    ''' </summary>
    Public Sub Scrivi11Emilia(ByRef sec As MigraDoc.DocumentObjectModel.Section)

        ' The "11." prefix holds a literal tab character that separates the number from the title,
        ' the same role vbTab plays in later headings. Bold is set on the whole paragraph, and the
        ' trailing run then clears it.
        Par = sec.AddParagraph("11.	" & "DATI RELATIVI AGLI IMPIANTI TERMICI")
        Par.Format.Font.Bold = True
        ' NotBold and Italic are flags combined with Or, so the appended run drops the paragraph's
        ' bold and turns italic. The heading itself stays bold.
        Par.AddFormattedText(" (Allegato informativo)", MigraDoc.DocumentObjectModel.TextFormat.NotBold Or MigraDoc.DocumentObjectModel.TextFormat.Italic)

        ' An empty paragraph is the only vertical spacer this method uses between blocks; removing
        ' one closes up the layout.
        sec.AddParagraph()
        Par = sec.AddParagraph("11.1	" & "DESCRIZIONE IMPIANTO")
        Par.Format.Font.Bold = True
        Par.AddFormattedText(" (compilare per ogni impianto termico)", MigraDoc.DocumentObjectModel.TextFormat.NotBold Or MigraDoc.DocumentObjectModel.TextFormat.Italic)
        sec.AddParagraph("Impianto tecnologico destinato ai servizi di:")
        sec.AddParagraph("[_] climatizzazione invernale")
        sec.AddParagraph("[_] climatizzazione invernale e produzione di acqua calda sanitaria")
        sec.AddParagraph("[_] sola produzione di acqua calda sanitaria")
        sec.AddParagraph("[_] climatizzazione estiva")
        sec.AddParagraph("[_] ventilazione meccanica")
        sec.AddParagraph()
        Par = sec.AddParagraph("11.1.1	" & "Configurazione impianto termico")
        Par.Format.Font.Bold = True
        ' Only the NotBold flag is passed, so " (tipologia)" is upright and not bold, unlike the
        ' italic notes on the other headings.
        Par.AddFormattedText(" (tipologia)", MigraDoc.DocumentObjectModel.TextFormat.NotBold)
        sec.AddParagraph("[_] Impianto centralizzato	[_] Impianto autonomo")
        sec.AddParagraph()
        ' The chained form sets bold on the new paragraph without storing it. Par still points at
        ' the previous paragraph, so a later edit through Par would hit the wrong text.
        sec.AddParagraph("11.1.2	" & "Descrizione dell’impianto:").Format.Font.Bold = True
        ' A one-column table, 160mm wide, gives the bordered free-text box. Every table in this
        ' method adds up to 160mm, so boxes and grids line up on the same width.
        Tabella = sec.AddTable()
        ' A bare number converts to a MigraDoc Unit in points, so this border is 0.1pt. Tables set
        ' with "0.1mm" get about 0.28pt, nearly three times as thick.
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("160mm")
        ' The long dotted string is the writing space inside the box. Par now refers to the cell's
        ' paragraph, which is why the next two lines format text inside the table.
        Par = Tabella.AddRow.Cells(0).AddParagraph("Descrizione impianto (compresi i diversi sottosistemi) ………………………………………………………………………………………………………………………………………………… ………………………………………………………………………………………………………………………………………………… …………………………………………………………………………………………………………………………………………………")
        Par.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left
        Par.Format.Font.Size = 7
        ' Par is moved back to a section paragraph, so this italic note sits under the box, not
        ' inside it.
        Par = sec.AddParagraph("(Riportare la descrizione, caratteristiche tecniche e schemi funzionali, anche in allegato)")
        Par.Format.Font.Size = 7
        Par.Format.Font.Italic = True
        sec.AddParagraph()
        ' + binds tighter than &, so vbTab + "..." is joined first. Both operands are strings, so
        ' + joins text here and the heading reads the same as with &.
        sec.AddParagraph("11.1.3" & vbTab + "Trattamento dei fluidi termovettori negli impianti idronici").Format.Font.Bold = True
        sec.AddParagraph("(Allegato 2 sezione A.3)").Format.Font.Size = 7
        sec.AddParagraph("Da compilarsi nel caso di nuova installazione e ristrutturazione di impianti termici o sostituzione di generatori di calore.").Format.Font.Size = 7
        sec.AddParagraph("[_] in relazione alla qualità dell’acqua utilizzata negli impianti termici per la climatizzazione è applicato quanto previsto dalla norma UNI 8065, ed in ogni caso è previsto un trattamento di condizionamento chimico")
        Par = sec.AddParagraph("[_] è presente un trattamento di addolcimento")
        Par.AddFormattedText(" (da compilare nel caso di impianto con potenza termica maggiore di 100 kW e con acqua di alimentazione con durezza totale maggiore di 15 gradi francesi)", MigraDoc.DocumentObjectModel.TextFormat.Italic)
        sec.AddParagraph()

        Par = sec.AddParagraph("11.2	" & "SPECIFICHE DEI GENERATORI DI ENERGIA TERMICA ")
        Par.Format.Font.Bold = True
        Par.AddFormattedText("(compilare per ogni generatore di energia termica)", MigraDoc.DocumentObjectModel.TextFormat.NotBold Or MigraDoc.DocumentObjectModel.TextFormat.Italic)

        sec.AddParagraph()

        ' This label is shorter than the next one and gets two tabs where the next gets one. That
        ' pairing keeps both lines' SI/NO boxes at matching tab positions; changing either label
        ' may need a different tab count.
        sec.AddParagraph("Installazione di un contatore del volume di acqua calda sanitaria" & vbTab & vbTab & "[_] SI" & vbTab & "[_] NO").Format.Font.Size = 8
        sec.AddParagraph("Installazione di un contatore del volume di acqua di reintegro dell’impianto" & vbTab & "[_] SI" & vbTab & "[_] NO").Format.Font.Size = 8
        sec.AddParagraph()
        sec.AddParagraph("11.2.1" & vbTab + "Generatori alimentati a combustibile liquido o gassoso (Caldaia/Generatore di aria calda)").Format.Font.Bold = True
        sec.AddParagraph()
        ' Each spec grid uses three columns: label 100mm, value 40mm, unit 20mm, for 160mm in all.
        ' The value column is left empty on data rows for the form filler.
        Tabella = sec.AddTable
        Tabella.Borders.Width = "0.1mm"
        ' A font size set on the table applies to all its cells unless a row, cell or paragraph
        ' sets its own.
        Tabella.Format.Font.Size = 7
        ' Centering the rows vertically keeps a one-line label level with a taller neighbouring
        ' cell, such as the tick lists in the heat pump table.
        Tabella.Rows.VerticalAlignment = VerticalAlignment.Center
        Tabella.AddColumn("100mm")
        Tabella.AddColumn("40mm")
        Tabella.AddColumn("20mm")
        Riga = Tabella.AddRow
        ' Italic is set on the whole header row, so all three header cells are italic without
        ' formatting each paragraph.
        Riga.Format.Font.Italic = True
        Riga.Cells(0).AddParagraph("Specifiche")
        Riga.Cells(1).AddParagraph("Descrizione / Valore").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(2).AddParagraph("u.m.").Format.Alignment = ParagraphAlignment.Center

        ' Rows with only a label leave both the value and unit cells blank. Rows that need a unit
        ' fill cell 2, as the next rows do.
        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Combustibile utilizzato*")

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Fluido termovettore")

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Valore nominale della potenza termica utile")
        Riga.Cells(2).AddParagraph("kW").Format.Alignment = ParagraphAlignment.Center

        Riga = Tabella.AddRow
        ' The paragraph is created empty and then filled in three pieces by ScriviPedice. Each
        ' piece is passed with a font name: Nothing for the text, "Symbol" for "h" and "Helvetica"
        ' for "|u|)". How the fragments and pipes are rendered is decided inside ScriviPedice.
        Par = Riga.Cells(0).AddParagraph()
        ScriviPedice(Par, "Rendimento termico utile al 100% Pn del generatore di calore (", Nothing)
        ScriviPedice(Par, "h", "Symbol")
        ScriviPedice(Par, "|u|)", "Helvetica")
        Riga.Cells(2).AddParagraph("%").Format.Alignment = ParagraphAlignment.Center

        Riga = Tabella.AddRow
        Par = Riga.Cells(0).AddParagraph()
        ' This is the same three-part build as the 100% row, differing only in the load percentage
        ' in the first fragment.
        ScriviPedice(Par, "Rendimento termico utile al 30% Pn del generatore di calore (", Nothing)
        ScriviPedice(Par, "h", "Symbol")
        ScriviPedice(Par, "|u|)", "Helvetica")
        Riga.Cells(2).AddParagraph("%").Format.Alignment = ParagraphAlignment.Center

        ' The note is added to the section after the table, so it prints below the grid. Its
        ' asterisk matches the one on "Combustibile utilizzato".
        sec.AddParagraph("* Nel caso di generatori che utilizzino più di un combustibile indicare i tipi e le percentuali di utilizzo dei singoli combustibili").Format.Font.Size = 7
        sec.AddParagraph()
        sec.AddParagraph("11.2.2" & vbTab + "Pompe di calore").Format.Font.Bold = True
        sec.AddParagraph()

        Tabella = sec.AddTable
        Tabella.Borders.Width = "0.1mm"
        Tabella.Format.Font.Size = 7
        Tabella.Rows.VerticalAlignment = VerticalAlignment.Center
        Tabella.AddColumn("100mm")
        Tabella.AddColumn("40mm")
        Tabella.AddColumn("20mm")
        Riga = Tabella.AddRow
        Riga.Format.Font.Italic = True
        Riga.Cells(0).AddParagraph("Specifiche")
        Riga.Cells(1).AddParagraph("Descrizione / Valore").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(2).AddParagraph("u.m.").Format.Alignment = ParagraphAlignment.Center

        ' Several AddParagraph calls on one cell stack the options as separate lines in the same
        ' cell. The row grows to fit them.
        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Alimentazione")
        Riga.Cells(1).AddParagraph("[_] elettrica")
        Riga.Cells(1).AddParagraph("[_] a gas")

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Tipo di pompa di calore (ambiente esterno/interno)")
        Riga.Cells(1).AddParagraph("[_] aria/aria")
        Riga.Cells(1).AddParagraph("[_] aria/acqua")
        Riga.Cells(1).AddParagraph("[_] salamoia/aria")
        Riga.Cells(1).AddParagraph("[_] salamoia/acqua")
        Riga.Cells(1).AddParagraph("[_] acqua/aria")
        Riga.Cells(1).AddParagraph("[_] acqua/acqua")

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Potenza termica utile riscaldamento")
        Riga.Cells(2).AddParagraph("kW").Format.Alignment = ParagraphAlignment.Center

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Potenza elettrica assorbita")
        Riga.Cells(2).AddParagraph("kW").Format.Alignment = ParagraphAlignment.Center

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Coefficiente di prestazione (COP)")
        Riga.Cells(2).AddParagraph("-").Format.Alignment = ParagraphAlignment.Center

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Indice di efficienza energetica (EER)")
        Riga.Cells(2).AddParagraph("-").Format.Alignment = ParagraphAlignment.Center

        ' A hard page break: the biomass table always starts a new page, whatever space is left
        ' above.
        sec.AddPageBreak()
        sec.AddParagraph("11.2.3" & vbTab + "Generatori alimentati a biomasse combustibili").Format.Font.Bold = True
        sec.AddParagraph("(Allegato 2 sezione A.4.1)").Format.Font.Size = 7
        sec.AddParagraph()
        Tabella = sec.AddTable
        Tabella.Borders.Width = "0.1mm"
        Tabella.Format.Font.Size = 6
        Tabella.Rows.VerticalAlignment = VerticalAlignment.Center
        ' The biomass grid adds a fourth 40mm column for the yes/no check, and the label column
        ' shrinks to 60mm, so the total stays 160mm.
        Tabella.AddColumn("60mm")
        Tabella.AddColumn("40mm")
        Tabella.AddColumn("20mm")
        Tabella.AddColumn("40mm")
        Riga = Tabella.AddRow
        Riga.Format.Font.Italic = True
        Riga.Cells(0).AddParagraph("Specifiche")
        Riga.Cells(1).AddParagraph("Descrizione / Valore").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(2).AddParagraph("u.m.").Format.Alignment = ParagraphAlignment.Center
        ' The header text and the SI/NO choice share one paragraph, joined by vbNewLine. This cell
        ' becomes the single check box for the whole table.
        Riga.Cells(3).AddParagraph("Verifica (barrare)" & vbNewLine & "[_] SI [_] NO").Format.Alignment = ParagraphAlignment.Center
        ' MergeDown = 4 stretches cell 3 over the header and the next four rows. Exactly four rows
        ' follow in this table, so adding or removing a row means changing this number to match.
        Riga.Cells(3).MergeDown = 4
        ' A format set on the cell overrides the row's italic for this cell only, so the check box
        ' prints upright while the other header cells stay italic.
        Riga.Cells(3).Format.Font.Italic = False

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Tipologia di generatore di calore alimentato a biomasse")

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Valore del rendimento termico utile nominale*")
        Riga.Cells(2).AddParagraph("%").Format.Alignment = ParagraphAlignment.Center

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Valore limite del rendimento termico utile nominale (%)")
        Riga.Cells(2).AddParagraph("%").Format.Alignment = ParagraphAlignment.Center

        Riga = Tabella.AddRow
        ' This is the fourth and last row covered by the merged check column. A fifth data row
        ' here would fall outside the merge.
        Riga.Cells(0).AddParagraph("Norma di riferimento Allegato 2 sezione A.4.1 lett.a")

        ' The note's asterisk ties it to the "rendimento termico utile nominale*" row above.
        Par = sec.AddParagraph("* è possibile riportare in allegato le Certificazioni e/o Dichiarazioni del produttore")
        Par.Format.Font.Italic = True
        Par.Format.Font.Size = 6

        sec.AddParagraph()

        sec.AddParagraph("[_] i limiti di emissione sono conformi all’Allegato IX della Parte Quinta del Decreto legislativo 3 aprile 2006 n.152, e s.m.i., ovvero i limiti prefissati dai piani di qualità dell’aria (se previsti)")
        sec.AddParagraph()

        sec.AddParagraph("[_] il generatore utilizza biomasse combustibili rientranti tra quelli previsti dall’Allegato IX della Parte Quinta del Decreto legislativo 3 aprile 2006 n.152, e s.m.i.")
        sec.AddParagraph()

        ' VB string literals have no escape sequences, so the backslash prints as written between
        ' the two service names.
        sec.AddParagraph("11.2.4" + vbTab + "Teleriscaldamento \ Teleraffrescamento").Format.Font.Bold = True

        sec.AddParagraph("[_] I dati dell’impianto di teleriscaldamento sono riportati al precedente punto 9 della presente relazione tecnica.")
        sec.AddParagraph()

        sec.AddParagraph("11.2.5" & vbTab + "Impianti di micro - cogenerazione").Format.Font.Bold = True
        sec.AddParagraph("(Allegato 2 sezione A.4.2 e B.7.4)").Format.Font.Size = 7


        sec.AddParagraph("Descrivere le caratteristiche principale dell’impianto di microcogenerazione").Format.Font.Size = 7
        ' The description box comes before the PES grid, so the filler writes the narrative first
        ' and the figures below it.
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("160mm")
        Par = Tabella.AddRow.Cells(0).AddParagraph("…………………………………………………………………………………………………………… ……………………………………………………………………………………………………………")
        Par.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left
        sec.AddParagraph()

        ' The PES grid copies the biomass grid's layout, including the merged check column. Its
        ' own MergeDown below depends on this table's four data rows in the same way.
        Tabella = sec.AddTable
        Tabella.Borders.Width = "0.1mm"
        Tabella.Format.Font.Size = 6
        Tabella.Rows.VerticalAlignment = VerticalAlignment.Center
        Tabella.AddColumn("60mm")
        Tabella.AddColumn("40mm")
        Tabella.AddColumn("20mm")
        Tabella.AddColumn("40mm")
        Riga = Tabella.AddRow
        Riga.Format.Font.Italic = True
        Riga.Cells(0).AddParagraph("Specifiche")
        Riga.Cells(1).AddParagraph("Descrizione / Valore").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(2).AddParagraph("u.m.").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(3).AddParagraph("Verifica (barrare)" & vbNewLine & "[_] SI [_] NO").Format.Alignment = ParagraphAlignment.Center
        ' This spans the header plus the four rows added next: denomination, PES, PES limit value
        ' and the normative reference.
        Riga.Cells(3).MergeDown = 4
        Riga.Cells(3).Format.Font.Italic = False

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Denominazione unità di micro-cogenerazione")

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Indice di risparmio di energia primaria PES*")
        Riga.Cells(2).AddParagraph("-")

        Riga = Tabella.AddRow
        ' AddFormattedText is called on the returned paragraph, so "Valore limite" is an italic
        ' run after the plain label. The label's trailing space separates the two.
        Riga.Cells(0).AddParagraph("Indice di risparmio di energia primaria PES* ").AddFormattedText("Valore limite", MigraDoc.DocumentObjectModel.TextFormat.Italic)
        Riga.Cells(2).AddParagraph("-")

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Riportare il riferimento normativo per il calcolo dell’Indice PES")

        sec.AddParagraph("* i valore dell’indice PES deve essere calcolato conformemente:").Format.Font.Size = 7
        sec.AddParagraph("- all’Allegato III del Decreto legislativo 8 febbraio 2007, n.20;").Format.Font.Size = 7
        sec.AddParagraph("- all’Allegato 7 del presente Atto in condizioni di esercizio (dal 1° gennaio 2015 il valore deve essere inferiore a 0);").Format.Font.Size = 7
        sec.AddParagraph("- all’Allegato 2 Requisito B.7.4 del presente Atto.").Format.Font.Size = 7
        sec.AddParagraph("(Riportare nella tabella il criterio di calcolo adottato)").Format.Font.Size = 7
        sec.AddParagraph()

        ' The italic run is chained onto the new paragraph, so the paragraph needs no variable.
        ' The same pattern appears in 11.3.1.
        sec.AddParagraph("Inoltre si assevera che per il calcolo dell’indice PES ").AddFormattedText("(riportare in allegato i calcoli):", MigraDoc.DocumentObjectModel.TextFormat.Italic)
        sec.AddParagraph("[_] tiene conto ed esplicita le condizioni di esercizio, ovvero le temperature medie di ritorno di progetto, in funzione della tipologia di impianto;").Format.Alignment = ParagraphAlignment.Left
        sec.AddParagraph("[_] è stato svolto secondo la norma UNITS 11300 parte 4 e relativi allegati")
        sec.AddParagraph("[_] i dati relativi alle curve prestazionali sono rilevati secondo norma UNI ISO 3046")
        ' A page break puts the control-system section on a fresh page.
        sec.AddPageBreak()

        sec.AddParagraph("11.3" & vbTab & "SPECIFICHE RELATIVE AI SISTEMI DI REGOLAZIONE DELL'IMPIANTO TERMICO").Format.Font.Bold = True
        sec.AddParagraph()

        sec.AddParagraph("11.3.1" & vbTab & "Tipo di conduzione prevista:").Format.Font.Bold = True
        ' The second AddFormattedText is called on the underlined run, not the paragraph, so "
        ' prevista:" is nested inside it. NoUnderline is needed to cancel the inherited underline;
        ' otherwise " prevista:" would be underlined too.
        sec.AddParagraph("Tipo di conduzione ").AddFormattedText("invernale", MigraDoc.DocumentObjectModel.TextFormat.Underline).AddFormattedText(" prevista:", MigraDoc.DocumentObjectModel.TextFormat.NoUnderline)
        ' The leading vbTab indents each tick option under its label. The summer block below
        ' repeats the same three options.
        sec.AddParagraph(vbTab + "[_] continua 24 ore")
        sec.AddParagraph(vbTab + "[_] continua con attenuazione notturna")
        sec.AddParagraph(vbTab + "[_] intermittente")
        sec.AddParagraph("Tipo di conduzione ").AddFormattedText("estiva", MigraDoc.DocumentObjectModel.TextFormat.Underline).AddFormattedText(" prevista:", MigraDoc.DocumentObjectModel.TextFormat.NoUnderline)
        sec.AddParagraph(vbTab + "[_] continua 24 ore")
        sec.AddParagraph(vbTab + "[_] continua con attenuazione notturna")
        sec.AddParagraph(vbTab + "[_] intermittente")
        sec.AddParagraph()

        sec.AddParagraph("11.3.2" & vbTab + "Sistema di telegestione dell'impianto termico, se esistente").Format.Font.Bold = True
        Par = sec.AddParagraph("Descrizione sintetica delle funzioni")
        Par.Format.Font.Size = 7
        Par.Format.Font.Italic = True
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("160mm")
        Par = Tabella.AddRow.Cells(0).AddParagraph("…………………………………………………………………………………………………………… ……………………………………………………………………………………………………………")
        Par.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left
        sec.AddParagraph()

        sec.AddParagraph("11.3.3" & vbTab + "Sistema di gestione dell'impianto termico:").Format.Font.Bold = True

        ' These are plain unnumbered paragraphs, followed by a shared dotted box for the details.
        sec.AddParagraph("Sistema di regolazione climatica in centrale termica (solo per impianti centralizzati)")
        sec.AddParagraph(vbTab + "[_] Centralina climatica, Numero dei livelli di programmazione della temperatura nelle 24 ore")
        sec.AddParagraph(vbTab + "[_] Altro: ……………………")
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("160mm")
        Par = Tabella.AddRow.Cells(0).AddParagraph("…………………………………………………………………………………………………………… ……………………………………………………………………………………………………………")
        Par.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left
        sec.AddParagraph()

        sec.AddParagraph("11.3.4" & vbTab & "Dispositivi per la contabilizzazione del calore/freddo nelle singole unità immobiliari (solo per impianti centralizzati)").Format.Font.Bold = True
        Par = sec.AddParagraph("Numero di apparecchi, Descrizione sintetica del dispositivo")
        Par.Format.Font.Size = 7
        Par.Format.Font.Italic = True
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("160mm")
        Par = Tabella.AddRow.Cells(0).AddParagraph("…………………………………………………………………………………………………………… ……………………………………………………………………………………………………………")
        Par.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left
        sec.AddParagraph()

        sec.AddParagraph("11.3.5" & vbTab + "Sistema di regolazione automatica della temperatura delle singole zone, o nei singoli locali, con caratteristiche di uso ed esposizione uniformi").Format.Font.Bold = True
        sec.AddParagraph("- Numero di apparecchi")
        Par = sec.AddParagraph("Descrizione sintetica delle funzioni")
        Par.Format.Font.Size = 7
        Par.Format.Font.Italic = True
        ' Item 11.3.5 has two sub-points, each with its own italic caption and dotted box. The
        ' second pair below repeats the same build.
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("160mm")
        Par = Tabella.AddRow.Cells(0).AddParagraph("…………………………………………………………………………………………………………… ……………………………………………………………………………………………………………")
        Par.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left
        sec.AddParagraph()

        sec.AddParagraph("- Numero dei livelli di programmazione della temperatura nelle 24 ore")
        Par = sec.AddParagraph("Descrizione sintetica delle funzioni")
        Par.Format.Font.Size = 7
        Par.Format.Font.Italic = True
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("160mm")
        Par = Tabella.AddRow.Cells(0).AddParagraph("…………………………………………………………………………………………………………… ……………………………………………………………………………………………………………")
        Par.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left
        sec.AddParagraph()

        Par = sec.AddParagraph("11.3.6" & vbTab & "Dotazione sistemi BACS ")
        Par.Format.Font.Bold = True
        ' NotBold clears only the inherited bold, so "(se presenti)" stays upright, unlike the
        ' italic notes.
        Par.AddFormattedText("(se presenti)", MigraDoc.DocumentObjectModel.TextFormat.NotBold)
        Par = sec.AddParagraph("Descrizione sintetica dei dispositivi")
        Par.Format.Font.Size = 7
        Par.Format.Font.Italic = True
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("160mm")
        Par = Tabella.AddRow.Cells(0).AddParagraph("…………………………………………………………………………………………………………… ……………………………………………………………………………………………………………")
        Par.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left
        sec.AddParagraph()


        sec.AddParagraph("11.4" & vbTab & "SISTEMA DI EMISSIONE").Format.Font.Bold = True
        ' The emitter list has five columns: 15+55+30+30+30 = 160mm. The header row uses the
        ' table's 7pt font with no italic row format, unlike the spec grids.
        Tabella = sec.AddTable
        Tabella.Borders.Width = "0.1mm"
        Tabella.Format.Font.Size = 7
        Tabella.AddColumn("15mm")
        Tabella.AddColumn("55mm")
        Tabella.AddColumn("30mm")
        Tabella.AddColumn("30mm")
        Tabella.AddColumn("30mm")
        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Elenco")
        Riga.Cells(1).AddParagraph("Descrizione*")
        Riga.Cells(2).AddParagraph("Tipo")
        Riga.Cells(3).AddParagraph("Potenza termica nominale (W)")
        Riga.Cells(4).AddParagraph("Potenza elettrica nominale (W)")

        ' Each blank data row leaves column 0 ("Elenco") empty and puts dots in the other four.
        ' Adding rows means copying this block; nothing loops.
        Riga = Tabella.AddRow
        Riga.Cells(1).AddParagraph(".........")
        Riga.Cells(2).AddParagraph(".........")
        Riga.Cells(3).AddParagraph(".........")
        Riga.Cells(4).AddParagraph(".........")

        Riga = Tabella.AddRow
        Riga.Cells(1).AddParagraph(".........")
        Riga.Cells(2).AddParagraph(".........")
        Riga.Cells(3).AddParagraph(".........")
        Riga.Cells(4).AddParagraph(".........")

        ' The asterisk note is placed after the table so it prints below the emitter list.
        Par = sec.AddParagraph("Specificare bocchette/pannelli radianti/radiatori/strisce radianti/termoconverttori/travi fredde/ventilconvettori/altro")
        Par.Format.Font.Italic = True
        Par.Format.Font.Size = 7
        sec.AddParagraph()

        Par = sec.AddParagraph("Descrizione sintetica dei dispositivi")
        Par.Format.Font.Size = 7
        Par.Format.Font.Italic = True
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("160mm")
        Par = Tabella.AddRow.Cells(0).AddParagraph("…………………………………………………………………………………………………………… ……………………………………………………………………………………………………………")
        Par.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left
        ' This page break ends the emission part; the flue section starts a new page.
        sec.AddPageBreak()

        sec.AddParagraph("11.5" & vbTab + "CONDOTTI DI EVACUAZIONE DEI PRODOTTI DELLA COMBUSTIONE").Format.Font.Bold = True
        sec.AddParagraph("Descrizione e caratteristiche principali")
        Par = sec.AddParagraph("(indicare con quale norma è stato eseguito il dimensionamento)")
        Par.Format.Font.Size = 7
        Par.Format.Font.Italic = True
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("160mm")
        Par = Tabella.AddRow.Cells(0).AddParagraph("…………………………………………………………………………………………………………… ……………………………………………………………………………………………………………")
        Par.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left
        sec.AddParagraph()

        sec.AddParagraph("11.6" & vbTab + "SISTEMI DI TRATTAMENTO DELL'ACQUA").Format.Font.Bold = True
        Par = sec.AddParagraph("(tipo di trattamento)")
        Par.Format.Font.Size = 7
        Par.Format.Font.Italic = True
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("160mm")
        Par = Tabella.AddRow.Cells(0).AddParagraph("…………………………………………………………………………………………………………… ……………………………………………………………………………………………………………")
        Par.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left
        sec.AddParagraph()

        sec.AddParagraph("11.7" & vbTab + "SPECIFICHE DELL’ISOLAMENTO TERMICO DELLA RETE DI DISTRIBUZIONE").Format.Font.Bold = True
        Par = sec.AddParagraph("(tipologia, conduttività termica, spessore)")
        Par.Format.Font.Size = 7
        Par.Format.Font.Italic = True
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("160mm")
        Par = Tabella.AddRow.Cells(0).AddParagraph("…………………………………………………………………………………………………………… ……………………………………………………………………………………………………………")
        Par.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left
        sec.AddParagraph()

        sec.AddParagraph("11.8" & vbTab + "SCHEMI FUNZIONALI DEGLI IMPIANTI TERMICI").Format.Font.Bold = True
        sec.AddParagraph("In allegato inserire schema unifilare degli impianti termici con specificato:")
        ' The second argument names a paragraph style. The bullet look comes from whatever the
        ' document defines for "BulletList", not from this method.
        sec.AddParagraph("il posizionamento e la potenze dei terminali di erogazione;", "BulletList")
        sec.AddParagraph("il posizionamento e tipo dei generatori;", "BulletList")
        sec.AddParagraph("il posizionamento e tipo degli elementi di distribuzione,", "BulletList")
        sec.AddParagraph("il posizionamento e tipo degli elementi di controllo;", "BulletList")
        sec.AddParagraph("il posizionamento e tipo degli elementi di sicurezza.", "BulletList")

        sec.AddParagraph()
        Par = sec.AddParagraph("(descrizione sintetica)")
        Par.Format.Font.Size = 7
        Par.Format.Font.Italic = True
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("160mm")
        Par = Tabella.AddRow.Cells(0).AddParagraph("…………………………………………………………………………………………………………… ……………………………………………………………………………………………………………")
        Par.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left
        sec.AddParagraph()

        sec.AddParagraph("11.9" & vbTab + "IMPIANTI FOTOVOLTAICI").Format.Font.Bold = True
        Par = sec.AddParagraph("Descrizione con caratteristiche tecniche e schemi funzionali in allegato")
        Par.Format.Font.Size = 7
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("160mm")
        Par = Tabella.AddRow.Cells(0).AddParagraph("…………………………………………………………………………………………………………… ……………………………………………………………………………………………………………")
        Par.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left
        sec.AddParagraph()

        ' A two-column grid, 110mm label plus 50mm value, makes 160mm.
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("110mm")
        Tabella.AddColumn("50mm")
        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("connessione impianto (specificare grid connected/ stand alone):")
        ' The formatting is set on the returned paragraph, so only the dots are red. The label
        ' cell keeps the default colour.
        Riga.Cells(1).AddParagraph(".......").Format.Font.Color = MigraDoc.DocumentObjectModel.Colors.Red

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("tipo moduli (specificare silicio monocristallino/ silicio policristallino/ film sottile/ altro):")
        Riga.Cells(1).AddParagraph(".......").Format.Font.Color = MigraDoc.DocumentObjectModel.Colors.Red

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("tipo installazione (specificare integrati/ parzialmente integrati/ altro):")
        Riga.Cells(1).AddParagraph(".......").Format.Font.Color = MigraDoc.DocumentObjectModel.Colors.Red

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("tipo supporto (specificare supporto metallico/su pensilina/parete esterna verticale/altro):")
        Riga.Cells(1).AddParagraph(".......").Format.Font.Color = MigraDoc.DocumentObjectModel.Colors.Red

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("inclinazione (°) e orientamento:")
        Riga.Cells(1).AddParagraph(".......").Format.Font.Color = MigraDoc.DocumentObjectModel.Colors.Red
        sec.AddParagraph()


        sec.AddParagraph("11.10" & vbTab + "IMPIANTI SOLARI TERMICI").Format.Font.Bold = True
        Par = sec.AddParagraph("Descrizione con caratteristiche tecniche e schemi funzionali in allegato")
        Par.Format.Font.Size = 7
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("160mm")
        Par = Tabella.AddRow.Cells(0).AddParagraph("…………………………………………………………………………………………………………… ……………………………………………………………………………………………………………")
        Par.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left
        sec.AddParagraph()

        ' The solar-thermal grid reuses the 110/50mm layout with red value dots, with seven rows
        ' against the photovoltaic grid's five.
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("110mm")
        Tabella.AddColumn("50mm")
        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("tipo collettore (specificare non vetrato/ vetrato/ sottovuoto/ altro):")
        Riga.Cells(1).AddParagraph(".......").Format.Font.Color = MigraDoc.DocumentObjectModel.Colors.Red

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("tipo installazione (specificare integrati/ parzialmente integrati/ altro):")
        Riga.Cells(1).AddParagraph(".......").Format.Font.Color = MigraDoc.DocumentObjectModel.Colors.Red

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("tipo supporto (specificare su supporto metallico/su pensilina/parete esterna verticale/ altro):")
        Riga.Cells(1).AddParagraph(".......").Format.Font.Color = MigraDoc.DocumentObjectModel.Colors.Red

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("inclinazione (°) e orientamento:")
        Riga.Cells(1).AddParagraph(".......").Format.Font.Color = MigraDoc.DocumentObjectModel.Colors.Red

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("capacità accumulo/scambiatore:")
        Riga.Cells(1).AddParagraph(".......").Format.Font.Color = MigraDoc.DocumentObjectModel.Colors.Red

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Impianto integrazione (specificare tipo e alimentazione):")
        Riga.Cells(1).AddParagraph(".......").Format.Font.Color = MigraDoc.DocumentObjectModel.Colors.Red

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Potenza installata e percentuale di copertura del fabbisogno annuo:")
        Riga.Cells(1).AddParagraph(".......").Format.Font.Color = MigraDoc.DocumentObjectModel.Colors.Red
        sec.AddParagraph()


        sec.AddParagraph("11.11" & vbTab + "IMPIANTI DI ILLUMINAZIONE").Format.Font.Bold = True
        Par = sec.AddParagraph("Descrizione con caratteristiche tecniche e schemi funzionali in allegato")
        Par.Format.Font.Size = 7
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("160mm")
        Par = Tabella.AddRow.Cells(0).AddParagraph("…………………………………………………………………………………………………………… ……………………………………………………………………………………………………………")
        Par.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left
        sec.AddParagraph()

        ' A page break puts the lifting-systems section on a new page.
        sec.AddPageBreak()

        Par = sec.AddParagraph("11.12" & vbTab & "IMPIANTI DI SOLLEVAMENTO")
        Par.Format.Font.Bold = True
        Par.AddFormattedText(" (compilare se presente)", MigraDoc.DocumentObjectModel.TextFormat.NotBold)
        sec.AddParagraph("(Allegato 2 sezione A.4.3)").Format.Font.Size = 7
        sec.AddParagraph()
        Par = sec.AddParagraph("Descrivere le caratteristiche principale degli impianti di sollevamento")
        Par.Format.Font.Size = 7
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("160mm")
        Par = Tabella.AddRow.Cells(0).AddParagraph("…………………………………………………………………………………………………………… ……………………………………………………………………………………………………………")
        Par.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left
        sec.AddParagraph()

        sec.AddParagraph("[_] gli ascensori e le scale mobili sono dotate di motori elettrici con livello di efficienza IE3, come definiti dell’Allegato I, punto 1, del Regolamento (CE) n.640/2009 della Commissione europea del 22 luglio 2009 e s.m.i.")
        sec.AddParagraph("[_] i motori sono muniti di variatore di velocità (riportare in allegato le certificazioni)")
        sec.AddParagraph()
        sec.AddParagraph("11.13" & vbTab + "ALTRI IMPIANTI").Format.Font.Bold = True
        Par = sec.AddParagraph("Descrizione e caratteristiche tecniche di apparecchiature, sistemi e impianti di rilevante importanza funzionali e schemi funzionali in allegato")
        Par.Format.Font.Size = 7
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("160mm")
        Par = Tabella.AddRow.Cells(0).AddParagraph("…………………………………………………………………………………………………………… ……………………………………………………………………………………………………………")
        Par.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left
        sec.AddParagraph()

        sec.AddParagraph("11.14" & vbTab + "CONSUNTIVO ENERGIA").Format.Font.Bold = True
        ' The energy table splits 90+50+20 = 160mm into label, dotted value and the kWh/anno unit.
        ' Its font size is not set on the table, unlike the spec grids.
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("90mm")
        Tabella.AddColumn("50mm")
        Tabella.AddColumn("20mm")
        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Energia consegnata o fornita (E,del):")
        Riga.Cells(1).AddParagraph("..............")
        Riga.Cells(2).AddParagraph("kWh/anno")

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Energia rinnovabile (EPgl,ren):")
        Riga.Cells(1).AddParagraph("..............")
        Riga.Cells(2).AddParagraph("kWh/anno")

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Energia esportata (Eexp):")
        Riga.Cells(1).AddParagraph("..............")
        Riga.Cells(2).AddParagraph("kWh/anno")

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Energia rinnovabile in situ:")
        Riga.Cells(1).AddParagraph("..............")
        Riga.Cells(2).AddParagraph("kWh/anno")

        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Fabbisogno annuale globale di energia primaria (EPgl,tot):")
        Riga.Cells(1).AddParagraph("..............")
        Riga.Cells(2).AddParagraph("kWh/anno")


        ' Four empty paragraphs, not a page break, separate the energy table from the declaration.
        ' The declaration therefore follows on the same page when it fits.
        sec.AddParagraph()
        sec.AddParagraph()
        sec.AddParagraph()
        sec.AddParagraph()
        Par = sec.AddParagraph("SEZIONE TERZA – DICHIARAZIONE DI RISPONDENZA")
        ' 10.5 is a Unit in points. The value is set on this paragraph only, so the body text
        ' keeps its default size.
        Par.Format.Font.Size = 10.5
        Par.Format.Font.Bold = True
        Par.Format.Alignment = ParagraphAlignment.Center
        sec.AddParagraph()
        sec.AddParagraph("Il sottoscritto …………………………………., iscritto al numero ……………. del ………………………… (albo, ordine o collegio professionale) della Provincia di ……………………… essendo a conoscenza delle sanzioni previste dichiara sotto la propria personale responsabilità che:")

        ' Each declaration item puts its letter, a tab and then the text, with a further tab
        ' inside the sentence. SpaceBefore = 5 adds 5pt above each item.
        Par = sec.AddParagraph("a)" & vbTab & "il progetto relativo alle opere di cui sopra è rispondente alle vigenti disposizioni in materia di" & vbTab & "prestazione energetica")
        Par.Format.SpaceBefore = 5
        Par = sec.AddParagraph("b)" & vbTab & "i dati e le informazioni contenuti nella relazione tecnica sono conformi a quanto contenuto o" & vbTab & "desumibile dagli elaborati progettuali.")
        Par.Format.SpaceBefore = 5
        Par = sec.AddParagraph("c)" & vbTab & "il/i Direttore/i dei lavori per l’edificio e/o gli impianti termici (ove applicabile) è/sono:" & vbTab & "...............")
        Par.Format.SpaceBefore = 5
        ' Item d) is built in three parts: letter and tab, an italic "(ove applicabile)" run, then
        ' plain text through AddText. AddText adds no formatting, so that text uses the
        ' paragraph's defaults.
        Par = sec.AddParagraph("d)" & vbTab)
        Par.AddFormattedText("(ove applicabile)", MigraDoc.DocumentObjectModel.TextFormat.Italic)
        Par.AddText(" il Soggetto Certificatore incaricato è: …………………. n. accreditamento:" & vbTab & ".............")
        Par.Format.SpaceBefore = 5
        ' Five empty paragraphs leave space before the signature line.
        sec.AddParagraph()
        sec.AddParagraph()
        sec.AddParagraph()
        sec.AddParagraph()
        sec.AddParagraph()
        ' The run of six tabs pushes the signature caption toward the right of the line, leaving
        ' "Data" on the left. The exact position depends on the tab stops in the paragraph's
        ' style.
        sec.AddParagraph("Data" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "Timbro e Firma (del progettista)")

    End Sub

End Module
