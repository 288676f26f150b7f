' Appends a blank, hand-filled form to a MigraDoc section: numbered items 8 to 8.12 about heating,
' cooling, hot water, lifting and other building systems, then a declaration section to be signed.
' No values are read from data. Every answer space is printed as a "[_]" checkbox, a dotted line
' or an empty bordered box. One procedure builds everything from top to bottom, so the order of
' calls is the order on paper, and explicit page breaks fix where some items start. The
' module-wide Par, Tabella and Riga references are reused as scratch handles, and each assignment
' points them at the newest paragraph, table or row.
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Tables

Partial Module modPDFemilia

    ''' <summary>
    ''' Everything is appended to sec and sec itself is never reassigned, so the caller's reference
    ''' is unchanged despite ByRef. The procedure takes no input values, so every call produces the
    ''' same pages, and calling it twice duplicates the whole block. On return Par, Tabella and Riga
    ''' still point at the last objects created here, so later code must reassign them before
    ''' relying on them.
    ''' </summary>
    Public Sub Scrivi8Emilia2(ByRef sec As Section)
        ' Centered 10.5 pt bold title that opens the second section. The font is set through With
        ' on Par's format, so any text later added to this paragraph inherits it.
        Par = sec.AddParagraph("SEZIONE SECONDA – ALLEGATO INFORMATIVO")
        With Par.Format.Font
            .Bold = True
            .Size = 10.5
        End With
        Par.Format.Alignment = ParagraphAlignment.Center

        ' Setting Format.Font on the value returned by AddParagraph styles a paragraph that is not
        ' kept in Par. This one-statement form is used throughout for lines that need a single
        ' attribute.
        sec.AddParagraph("8. DATI RELATIVI AGLI IMPIANTI TERMICI").Format.Font.Bold = True
        sec.AddParagraph("Compilare solo le sezioni oggetto di intervento").Format.Font.Bold = True
        sec.AddParagraph()

        ' Chr(9) is a tab character, so the item number and the title are separated by a jump to
        ' the next tab stop in effect for the paragraph, not by a fixed run of spaces. Items
        ' 8.1.1, 8.3, 8.9 and others use the same pattern.
        Par = sec.AddParagraph("8.1" & Chr(9) & "DESCRIZIONE IMPIANTO ")
        Par.Format.Font.Bold = True
        ' Formatted text inherits the bold set on the paragraph above, so NotBold is needed to
        ' print the parenthetical in normal weight. The two flags are combined with Or because
        ' TextFormat is a flag set.
        Par.AddFormattedText("(compilare per ogni impianto termico)", TextFormat.NotBold Or TextFormat.Italic)
        sec.AddParagraph("Impianto tecnologico destinato ai servizi di:")
        ' Each "[_]" is a printed empty checkbox to be ticked by hand. One paragraph per option
        ' keeps each choice on its own line.
        sec.AddParagraph("[_] climatizzazione invernale")
        sec.AddParagraph("[_] climatizzazione invernale e produzione di acqua calda sanitaria")
        sec.AddParagraph("[_] sola produzione di acqua calda sanitaria")
        sec.AddParagraph("[_] climatizzazione estiva")
        sec.AddParagraph("[_] ventilazione meccanica")
        sec.AddParagraph()

        Par = sec.AddParagraph("8.1.1" & Chr(9) & "Configurazione impianto termico ")
        Par.Format.Font.Bold = True
        Par.AddFormattedText("(tipologia)", TextFormat.NotBold)
        sec.AddParagraph("[_] Impianto centralizzato" & Chr(9) & "[_] Impianto autonomo")
        sec.AddParagraph()

        Par = sec.AddParagraph("8.1.2" & Chr(9) & "Descrizione dell’impianto:")
        Par.Format.Font.Bold = True

        ' Single-column boxed answer area: one row holding a small caption and dotted lines.
        ' Columns must be added before AddRow, because a row gets one cell per column already
        ' defined; with one 160 mm column, Cells(0) is the only valid index. A plain number for
        ' Borders.Width is taken as points, so 0.1 gives a 0.1 pt hairline. Tables that write
        ' "0.1mm" instead get about 0.28 pt.
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("160mm")
        Riga = Tabella.AddRow
        ' This table sets no table-wide font size, so each paragraph in the cell sets 7 pt itself.
        ' A paragraph added here without that line would print at the default size.
        Par = Riga.Cells(0).AddParagraph("Descrizione impianto (compresi i diversi sottosistemi)")
        Par.Format.Font.Size = 7

        ' The dotted filler is one string made of three runs joined by spaces. The spaces give the
        ' renderer break points, so the text wraps inside the 160 mm cell into several writing
        ' lines.
        Par = Riga.Cells(0).AddParagraph("………………………………………….………………………………………………………………………………… " &
                                         "………………………………………….………………………………………………………………………………… " &
                                         "………………………………………….…………………………………………………………………………………")
        Par.Format.Font.Size = 7

        Par = sec.AddParagraph("(Riportare la descrizione, caratteristiche tecniche e schemi funzionali, anche in allegato)")
        Par.Format.Font.Italic = True
        Par.Format.Font.Size = 7
        sec.AddParagraph()

        ' Headings that carry a normative reference put it in a separate 7 pt paragraph directly
        ' below, keeping it out of the bold heading.
        Par = sec.AddParagraph("8.1.3" & Chr(9) & "Trattamento dei fluidi termovettori negli impianti idronici")
        Par.Format.Font.Bold = True
        sec.AddParagraph("(Allegato 2 sezione A.4.1 e sezione A.5.1)").Format.Font.Size = 7

        sec.AddParagraph("Da compilarsi nel caso di nuova installazione e ristrutturazione di impianti termici o sostituzione di generatori di calore.").Format.Font.Size = 7
        sec.AddParagraph("[_] in relazione alla qualità dell’acqua utilizzata negli impianti termici per la climatizzazione è applicato quanto previsto dalla norma UNI 8065, ed in ogni caso è previsto un trattamento di condizionamento chimico")
        ' AddFormattedText is called directly on the new paragraph. The italic condition is
        ' therefore appended after the checkbox text on the same line, without keeping a reference
        ' to the paragraph.
        sec.AddParagraph("[_] è presente un trattamento di addolcimento").AddFormattedText(" (da compilare nel caso di impianto con potenza termica maggiore di 100 kW e con acqua di alimentazione con durezza totale maggiore di 15 gradi francesi)", TextFormat.Italic)
        sec.AddParagraph()

        ' Generator specifications come next: two SI/NO meter questions, then one grid per
        ' generator type (fuel, heat pump, biomass, micro-cogeneration). Each grid has a single
        ' blank value column for one generator.
        Par = sec.AddParagraph("8.2" & Chr(9) & "SPECIFICHE DEI GENERATORI DI ENERGIA TERMICA")
        Par.Format.Font.Bold = True
        sec.AddParagraph("(Da compilare per ogni generatore di energia termica anche nel caso di sola sostituzione del generatore di calore)").Format.Font.Italic = True
        sec.AddParagraph()

        ' Tabs place the SI/NO boxes at tab stops to the right of the label. This shorter label
        ' uses two tabs where the next one uses one, so both pairs of boxes can land on the same
        ' stop. Editing either label can shift them and may require a different tab count.
        sec.AddParagraph("Installazione di un contatore del volume di acqua calda sanitaria" & Chr(9) & Chr(9) & "[_] SI" & Chr(9) & "[_] NO").Format.Font.Size = 8
        sec.AddParagraph("Installazione di un contatore del volume di acqua di reintegro dell’impianto" & Chr(9) & "[_] SI" & Chr(9) & "[_] NO").Format.Font.Size = 8
        sec.AddParagraph()

        sec.AddParagraph("8.2.1 Generatori alimentati a combustibile liquido o gassoso (Caldaia/Generatore di aria calda)").Format.Font.Bold = True

        ' Three-column specification grid, 100 + 40 + 20 = 160 mm, the same total width as the
        ' single-column boxes, so all tables share one text width; keep the sum at 160 mm when
        ' resizing. The table-level 7 pt size and centered vertical alignment apply to every cell
        ' unless a cell or paragraph overrides them.
        Tabella = sec.AddTable
        Tabella.Borders.Width = "0.1mm"
        Tabella.Format.Font.Size = 7
        Tabella.Rows.VerticalAlignment = VerticalAlignment.Center
        Tabella.AddColumn("100mm")
        Tabella.AddColumn("40mm")
        Tabella.AddColumn("20mm")
        ' The first row is the header, and italics set on the row format reach all of its cells.
        ' Data rows below fill only the label column and, where given, the unit column. The middle
        ' column is left blank for handwritten values.
        Riga = Tabella.AddRow
        Riga.Format.Font.Italic = True
        Riga.Cells(0).AddParagraph("Specifiche")
        Riga.Cells(1).AddParagraph("Descrizione / Valore").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(2).AddParagraph("u.m.").Format.Alignment = ParagraphAlignment.Center
        Riga = Tabella.AddRow
        ' The asterisk points to the footnote paragraph added after the table.
        Riga.Cells(0).AddParagraph("Combustibile utilizzato*")
        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Fluido termovettore")
        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Valore nominale della potenza termica utile")
        Riga.Cells(2).AddParagraph("kW").Format.Alignment = ParagraphAlignment.Center
        Riga = Tabella.AddRow
        ' AddParagraph with no text creates an empty paragraph in the label cell. The three
        ' ScriviPedice calls then fill it in order, each with its own text and a font argument
        ' (Nothing for the first).
        Par = Riga.Cells(0).AddParagraph
        ScriviPedice(Par, "Rendimento termico utile al 100% Pn del generatore di calore (", Nothing)
        ' Passing "Symbol" sets this single letter in the Symbol font, which maps Latin letters to
        ' Greek glyphs. The letter and the font name must be changed together.
        ScriviPedice(Par, "h", "Symbol")
        ScriviPedice(Par, "|u|)", "Helvetica")
        Riga.Cells(2).AddParagraph("%").Format.Alignment = ParagraphAlignment.Center
        Riga = Tabella.AddRow
        Par = Riga.Cells(0).AddParagraph
        ' Same three-call construction as the row above; only the load percentage in the text
        ' differs.
        ScriviPedice(Par, "Rendimento termico utile al 30% Pn del generatore di calore (", Nothing)
        ScriviPedice(Par, "h", "Symbol")
        ScriviPedice(Par, "|u|)", "Helvetica")
        Riga.Cells(2).AddParagraph("%").Format.Alignment = ParagraphAlignment.Center
        ' The footnote is added to sec, not to the table, so it prints just under the grid as an
        ' ordinary 7 pt paragraph.
        sec.AddParagraph("* Nel caso di generatori che utilizzino più di un combustibile indicare i tipi e le percentuali di utilizzo dei singoli combustibili").Format.Font.Size = 7

        sec.AddParagraph()

        sec.AddParagraph("8.2.2 Pompe di calore").Format.Font.Bold = True
        sec.AddParagraph()

        ' Same 160 mm three-column layout and header as the fuel generator grid, so the two grids
        ' line up. Resizing one without the other makes their widths differ.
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
        ' A cell can hold several paragraphs. Each option box goes into the middle cell as its own
        ' paragraph, so this row grows to two lines, and the table's row alignment centers the
        ' label vertically beside them.
        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Alimentazione")
        Riga.Cells(1).AddParagraph("[_] elettrica")
        Riga.Cells(1).AddParagraph("[_] a gas")
        Riga = Tabella.AddRow
        ' Six options stacked in one cell make this the tallest row. With
        ' VerticalAlignment.Center, the label and the empty unit cell sit at its middle.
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

        ' Starts a new page before item 8.2.3. Removing or moving it changes the layout of
        ' everything after it, up to the next page break.
        sec.AddPageBreak()

        sec.AddParagraph("8.2.3 Generatori alimentati a biomasse combustibili").Format.Font.Bold = True
        sec.AddParagraph("(Allegato 2 sezione A.4.1)").Format.Font.Size = 7
        ' Four columns, 60 + 40 + 20 + 40 = 160 mm, with a 6 pt table font (smaller than the
        ' three-column grids). The fourth column holds the verification choice.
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
        ' The header's last cell carries the label and the SI/NO boxes in one paragraph, joined by
        ' vbCrLf.
        Riga.Cells(3).AddParagraph("Verifica (barrare)" & vbCrLf & "[_] SI [_] NO").Format.Alignment = ParagraphAlignment.Center
        ' MergeDown = 4 makes this cell span its own row plus the next four, five rows in all,
        ' which is exactly the header plus the four data rows added below. Adding or removing a
        ' data row requires changing this count so the verification cell still covers the whole
        ' table.
        Riga.Cells(3).MergeDown = 4
        ' The row format made the header italic. Setting this cell's own font back to non-italic
        ' overrides that for the merged cell only, since the more specific format wins.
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
        Riga.Cells(0).AddParagraph("Norma di riferimento Allegato 2 sezione A.4.1 lett.a")
        ' Footnote for the asterisked row. It is added to the section after the last row, so it
        ' falls below the table, and it uses 6 pt to match the table font.
        Par = sec.AddParagraph("* è possibile riportare in allegato le Certificazioni e/o Dichiarazioni del produttore")
        Par.Format.Font.Italic = True
        Par.Format.Font.Size = 6
        sec.AddParagraph()

        ' Legal declarations are printed as checkbox paragraphs, with an empty paragraph between
        ' them for spacing.
        sec.AddParagraph("[_] i limiti di emissione sono conformi all’Allegato IX della Parte Quinta del Decreto legislativo 3 aprile 2006 n.152, e s.m.i., ovvero i limiti prefissati dai piani di qualità dell’aria (se previsti)")
        sec.AddParagraph()
        sec.AddParagraph("[_] il generatore utilizza biomasse combustibili rientranti tra quelli previsti dall’Allegato IX della Parte Quinta del Decreto legislativo 3 aprile 2006 n.152, e s.m.i.")
        sec.AddParagraph()

        sec.AddParagraph("8.2.4 Impianti di micro - cogenerazione").Format.Font.Bold = True
        sec.AddParagraph("(Allegato 2 sezione A.4.2)").Format.Font.Size = 7
        sec.AddParagraph("Descrivere le caratteristiche principale dell’impianto di microcogenerazione").Format.Font.Size = 7
        ' Free-text box for the micro-cogeneration description, using the same 160 mm
        ' single-column, 0.1 pt border pattern as the other description boxes.
        ' AddRow.Cells(0).AddParagraph chains the row creation, so Riga keeps pointing at the last
        ' row of the previous grid.
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("160mm")
        Par = Tabella.AddRow.Cells(0).AddParagraph("…………………………………………………………………………………………………………… " &
                                                  "……………………………………………………………………………………………………………")
        Par.Format.Alignment = ParagraphAlignment.Left
        sec.AddParagraph()

        ' Same four-column, 6 pt layout and header as the biomass grid. The MergeDown below relies
        ' on this table also having exactly four data rows.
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
        Riga.Cells(3).AddParagraph("Verifica (barrare)" & vbCrLf & "[_] SI [_] NO").Format.Alignment = ParagraphAlignment.Center
        ' Covers five rows again: the header, Denominazione, the two PES rows and the normative
        ' reference row.
        Riga.Cells(3).MergeDown = 4
        Riga.Cells(3).Format.Font.Italic = False
        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Denominazione unità di micro-cogenerazione")
        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Indice di risparmio di energia primaria PES*")
        Riga.Cells(2).AddParagraph("-")
        Riga = Tabella.AddRow
        ' AddFormattedText on the returned paragraph appends the italic "Valore limite" after the
        ' plain label. That suffix is the only thing separating this row's text from the row
        ' above.
        Riga.Cells(0).AddParagraph("Indice di risparmio di energia primaria PES* ").AddFormattedText("Valore limite", TextFormat.Italic)
        Riga.Cells(2).AddParagraph("-")
        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Riportare il riferimento normativo per il calcolo dell’Indice PES")
        ' The footnote lines follow the table in the section at 7 pt, one paragraph per cited
        ' rule.
        sec.AddParagraph("* i valore dell’indice PES deve essere calcolato conformemente:").Format.Font.Size = 7
        sec.AddParagraph("- all’Allegato III del Decreto legislativo 8 febbraio 2007, n.20;").Format.Font.Size = 7
        sec.AddParagraph("- all’Allegato 7 del presente Atto in condizioni di esercizio (dal 1° gennaio 2015 il valore deve essere inferiore a 0);").Format.Font.Size = 7
        sec.AddParagraph("- all’Allegato 2 Requisito B.7.4 del presente Atto.").Format.Font.Size = 7
        sec.AddParagraph("(Riportare nella tabella il criterio di calcolo adottato)").Format.Font.Size = 7
        sec.AddParagraph()
        ' The italic instruction is appended to the same paragraph, so it prints at the end of the
        ' sentence.
        sec.AddParagraph("Inoltre si assevera che per il calcolo dell’indice PES ").AddFormattedText("(riportare in allegato i calcoli):", TextFormat.Italic)
        sec.AddParagraph("[_] tiene conto ed esplicita le condizioni di esercizio, ovvero le temperature medie di ritorno di progetto, in funzione della tipologia di impianto;").Format.Alignment = ParagraphAlignment.Left
        sec.AddParagraph("[_] è stato svolto secondo la norma UNITS 11300 parte 4 e relativi allegati")
        sec.AddParagraph("[_] i dati relativi alle curve prestazionali sono rilevati secondo norma UNI ISO 3046")

        ' Item 8.3 on regulation systems starts on a new page.
        sec.AddPageBreak()

        sec.AddParagraph("8.3" & Chr(9) & "SPECIFICHE RELATIVE AI SISTEMI DI REGOLAZIONE DELL'IMPIANTO TERMICO").Format.Font.Bold = True
        sec.AddParagraph()

        Par = sec.AddParagraph("8.3.1 Tipo di conduzione prevista:")
        Par.Format.Font.Bold = True
        ' AddFormattedText returns the FormattedText it created, so the second call nests "
        ' prevista:" inside the underlined span. NoUnderline cancels the underline inherited from
        ' it; without it the rest of the line would be underlined as well.
        sec.AddParagraph("Tipo di conduzione ").AddFormattedText("invernale", TextFormat.Underline).AddFormattedText(" prevista:", TextFormat.NoUnderline)
        ' A leading tab indents each option to the first tab stop, setting the options apart from
        ' the heading line.
        sec.AddParagraph(Chr(9) & "[_] continua 24 ore")
        sec.AddParagraph(Chr(9) & "[_] continua con attenuazione notturna")
        sec.AddParagraph(Chr(9) & "[_] intermittente")

        ' Same nested underline construction as the winter line above.
        sec.AddParagraph("Tipo di conduzione ").AddFormattedText("estiva", TextFormat.Underline).AddFormattedText(" prevista:", TextFormat.NoUnderline)
        sec.AddParagraph(Chr(9) & "[_] continua 24 ore")
        sec.AddParagraph(Chr(9) & "[_] continua con attenuazione notturna")
        sec.AddParagraph(Chr(9) & "[_] intermittente")
        sec.AddParagraph()


        sec.AddParagraph("8.3.2 Sistema di telegestione dell'impianto termico, se esistente").Format.Font.Bold = True
        Par = sec.AddParagraph("Descrizione sintetica delle funzioni")
        With Par.Format.Font
            .Size = 7
            .Italic = True
        End With
        ' Each description box creates a new table object and assigns it to Tabella. Earlier
        ' tables stay in the section untouched, because only the reference moves.
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("160mm")
        Par = Tabella.AddRow.Cells(0).AddParagraph("…………………………………………………………………………………………………………… " &
                                           "……………………………………………………………………………………………………………")
        Par.Format.Alignment = ParagraphAlignment.Left
        sec.AddParagraph()

        sec.AddParagraph("8.3.3 Sistema di gestione dell'impianto termico:").Format.Font.Bold = True
        sec.AddParagraph("Sistema di regolazione climatica in centrale termica (solo per impianti centralizzati)")
        ' Options are indented with a leading tab, and the "Altro" line prints its own dotted
        ' blank.
        sec.AddParagraph(Chr(9) & "[_] Centralina climatica, Numero dei livelli di programmazione della temperatura nelle 24 ore")
        sec.AddParagraph(Chr(9) & "[_] Altro: ……………………")
        Par = sec.AddParagraph("Descrizione sintetica delle funzioni")
        With Par.Format.Font
            .Size = 7
            .Italic = True
        End With
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("160mm")
        Par = Tabella.AddRow.Cells(0).AddParagraph("…………………………………………………………………………………………………………… " &
                                           "……………………………………………………………………………………………………………")
        Par.Format.Alignment = ParagraphAlignment.Left
        sec.AddParagraph()


        sec.AddParagraph("8.3.4 Dispositivi per la contabilizzazione del calore/freddo nelle singole unità immobiliari (solo per impianti centralizzati)").Format.Font.Bold = True
        sec.AddParagraph("Numero di apparecchi, Descrizione sintetica del dispositivo").Format.Font.Size = 7
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("160mm")
        Par = Tabella.AddRow.Cells(0).AddParagraph("…………………………………………………………………………………………………………… " &
                                  "……………………………………………………………………………………………………………")
        Par.Format.Alignment = ParagraphAlignment.Left
        sec.AddParagraph()


        ' Item 8.3.5 asks for two separate answers. The caption-plus-box pattern therefore appears
        ' twice in a row below, once for each answer.
        sec.AddParagraph("8.3.5 Sistema di regolazione automatica della temperatura delle singole zone, o nei singoli locali, con caratteristiche di uso ed esposizione uniformi").Format.Font.Bold = True
        sec.AddParagraph("- Numero di apparecchi")
        Par = sec.AddParagraph("Descrizione sintetica delle funzioni")
        With Par.Format.Font
            .Size = 7
            .Italic = True
        End With
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("160mm")
        Par = Tabella.AddRow.Cells(0).AddParagraph("…………………………………………………………………………………………………………… " &
                                  "……………………………………………………………………………………………………………")
        Par.Format.Alignment = ParagraphAlignment.Left
        sec.AddParagraph()
        sec.AddParagraph("- Numero dei livelli di programmazione della temperatura nelle 24 ore")
        Par = sec.AddParagraph("Descrizione sintetica delle funzioni")
        With Par.Format.Font
            .Size = 7
            .Italic = True
        End With
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("160mm")
        Par = Tabella.AddRow.Cells(0).AddParagraph("…………………………………………………………………………………………………………… " &
                                  "……………………………………………………………………………………………………………")
        Par.Format.Alignment = ParagraphAlignment.Left
        sec.AddParagraph()

        Par = sec.AddParagraph("8.3.6 Dotazione sistemi BACS")
        Par.Format.Font.Bold = True
        Par.AddFormattedText(" (se presenti)", TextFormat.NotBold)
        Par = sec.AddParagraph("Descrizione sintetica dei dispositivi")
        With Par.Format.Font
            .Size = 7
            .Italic = True
        End With
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("160mm")
        Par = Tabella.AddRow.Cells(0).AddParagraph("…………………………………………………………………………………………………………… " &
                                  "……………………………………………………………………………………………………………")
        Par.Format.Alignment = ParagraphAlignment.Left
        sec.AddParagraph()

        sec.AddParagraph()

        sec.AddParagraph("8.4 SISTEMA DI EMISSIONE").Format.Font.Bold = True
        ' Emission system table with five columns, 15 + 55 + 30 + 30 + 30 = 160 mm.
        ' RowAlignment.Left places the table's rows at the left of the page; it does not align the
        ' text inside cells.
        Tabella = sec.AddTable
        Tabella.Borders.Width = "0.1mm"
        Tabella.Format.Font.Size = 7
        Tabella.Rows.Alignment = RowAlignment.Left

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
        ' Two identical blank rows follow the header. The first column is left empty and the other
        ' four get dotted fillers. To offer more entries, repeat this block; each row already has
        ' all five cells because the columns were defined first.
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

        ' The asterisk in the Descrizione* header refers to this italic note listing the accepted
        ' terminal types.
        Par = sec.AddParagraph("Specificare bocchette/pannelli radianti/radiatori/strisce radianti/termoconverttori/travi fredde/ventilconvettori/altro")
        Par.Format.Font.Italic = True
        Par.Format.Font.Size = 7
        sec.AddParagraph()

        Par = sec.AddParagraph("Descrizione sintetica dei dispositivi")
        With Par.Format.Font
            .Size = 7
            .Italic = True
        End With

        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("160mm")
        Par = Tabella.AddRow.Cells(0).AddParagraph("…………………………………………………………………………………………………………… " &
                                  "……………………………………………………………………………………………………………")
        Par.Format.Alignment = ParagraphAlignment.Left

        ' Item 8.5 starts on a new page.
        sec.AddPageBreak()

        sec.AddParagraph("8.5 CONDOTTI DI EVACUAZIONE DEI PRODOTTI DELLA COMBUSTIONE").Format.Font.Bold = True
        sec.AddParagraph("Descrizione e caratteristiche principali")
        Par = sec.AddParagraph("(indicare con quale norma è stato eseguito il dimensionamento)")
        With Par.Format.Font
            .Size = 7
            .Italic = True
        End With

        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("160mm")
        Par = Tabella.AddRow.Cells(0).AddParagraph("…………………………………………………………………………………………………………… " &
                                  "……………………………………………………………………………………………………………")
        Par.Format.Alignment = ParagraphAlignment.Left

        sec.AddParagraph()

        sec.AddParagraph("8.6 SISTEMI DI TRATTAMENTO DELL'ACQUA").Format.Font.Bold = True
        Par = sec.AddParagraph("(tipo di trattamento)")
        With Par.Format.Font
            .Size = 7
            .Italic = True
        End With

        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("160mm")
        Par = Tabella.AddRow.Cells(0).AddParagraph("…………………………………………………………………………………………………………… " &
                                  "……………………………………………………………………………………………………………")
        Par.Format.Alignment = ParagraphAlignment.Left

        sec.AddParagraph()

        sec.AddParagraph("8.7 SPECIFICHE DELL’ISOLAMENTO TERMICO DELLA RETE DI DISTRIBUZIONE").Format.Font.Bold = True
        Par = sec.AddParagraph("(tipologia, conduttività termica, spessore)")
        With Par.Format.Font
            .Size = 7
            .Italic = True
        End With
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("160mm")
        Par = Tabella.AddRow.Cells(0).AddParagraph("…………………………………………………………………………………………………………… " &
                                  "……………………………………………………………………………………………………………")
        Par.Format.Alignment = ParagraphAlignment.Left

        sec.AddParagraph()

        sec.AddParagraph("8.8 SCHEMI FUNZIONALI DEGLI IMPIANTI TERMICI").Format.Font.Bold = True
        sec.AddParagraph("In allegato inserire schema unifilare degli impianti termici con specificato:")
        ' The second argument names a paragraph style, so these lines depend on a style called
        ' BulletList existing in the document the section belongs to. Any bullet appearance comes
        ' from that style, not from this code.
        sec.AddParagraph("il posizionamento e la potenze dei terminali di erogazione;", "BulletList")
        sec.AddParagraph("il posizionamento e tipo dei generatori;", "BulletList")
        sec.AddParagraph("il posizionamento e tipo degli elementi di distribuzione,", "BulletList")
        sec.AddParagraph("il posizionamento e tipo degli elementi di controllo;", "BulletList")
        sec.AddParagraph("il posizionamento e tipo degli elementi di sicurezza.", "BulletList")

        sec.AddParagraph()

        Par = sec.AddParagraph("Descrizione sintetica")
        With Par.Format.Font
            .Size = 7
            .Italic = True
        End With

        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("160mm")
        Par = Tabella.AddRow.Cells(0).AddParagraph("…………………………………………………………………………………………………………… " &
                                                  "……………………………………………………………………………………………………………")
        Par.Format.Alignment = ParagraphAlignment.Left

        sec.AddParagraph("8.9" & Chr(9) & "IMPIANTO SOLARI TERMICI").Format.Font.Bold = True

        Par = sec.AddParagraph("Descrizione con caratteristiche tecniche e schemi funzionali in allegato")
        With Par.Format.Font
            .Size = 7
            .Italic = True
        End With
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("160mm")
        Par = Tabella.AddRow.Cells(0).AddParagraph("…………………………………………………………………………………………………………… " &
                                                  "……………………………………………………………………………………………………………")
        Par.Format.Alignment = ParagraphAlignment.Left
        sec.AddParagraph()

        ' Two-column form, 110 + 50 = 160 mm: a question on the left and a dotted answer on the
        ' right, one row per solar collector attribute. Long questions wrap inside the 110 mm
        ' column and the row grows to fit.
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("110mm")
        Tabella.AddColumn("50mm")
        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("tipo collettore (specificare non vetrato/ vetrato/ sottovuoto/ altro):")
        Riga.Cells(1).AddParagraph(".......")
        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("tipo installazione (specificare integrati/ parzialmente integrati/ altro):")
        Riga.Cells(1).AddParagraph(".......")
        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("tipo supporto (specificare su supporto metallico/su pensilina/parete esterna verticale/ altro):")
        Riga.Cells(1).AddParagraph(".......")
        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("inclinazione (°) e orientamento:")
        Riga.Cells(1).AddParagraph(".......")
        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("capacità accumulo/scambiatore:")
        Riga.Cells(1).AddParagraph(".......")
        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Impianto integrazione (specificare tipo e alimentazione):")
        Riga.Cells(1).AddParagraph(".......")
        Riga = Tabella.AddRow
        Riga.Cells(0).AddParagraph("Potenza installata e percentuale di copertura del fabbisogno annuo:")
        Riga.Cells(1).AddParagraph(".......")
        sec.AddParagraph()

        Par = sec.AddParagraph("8.10 IMPIANTI DI SOLLEVAMENTO")
        Par.Format.Font.Bold = True
        Par.AddFormattedText(" (compilare se presente)", TextFormat.NotBold)
        sec.AddParagraph("(Allegato 2 sezione A.4.3)").Format.Font.Size = 7
        sec.AddParagraph()
        Par = sec.AddParagraph("Descrivere le caratteristiche principale degli impianti di sollevamento")
        Par.Format.Font.Size = 7
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("160mm")
        Par = Tabella.AddRow.Cells(0).AddParagraph("…………………………………………………………………………………………………………… " &
                                                   "……………………………………………………………………………………………………………")
        Par.Format.Alignment = ParagraphAlignment.Left
        sec.AddParagraph()

        sec.AddParagraph("[_] gli ascensori e le scale mobili sono dotate di motori elettrici con livello di efficienza IE3, come definiti dell’Allegato I, punto 1, del Regolamento (CE) n.640/2009 della Commissione europea del 22 luglio 2009 e s.m.i.")
        sec.AddParagraph("[_] i motori sono muniti di variatore di velocità")
        sec.AddParagraph("(riportare in allegato le certificazioni)").Format.Font.Size = 7
        sec.AddParagraph()
        sec.AddParagraph()

        sec.AddParagraph("8.11" & Chr(9) & "ALTRI IMPIANTI").Format.Font.Bold = True
        sec.AddParagraph()
        sec.AddParagraph("Descrizione e caratteristiche tecniche di apparecchiature, sistemi e impianti di rilevante importanza funzionali e schemi funzionali in allegato").Format.Font.Size = 7

        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("160mm")
        Par = Tabella.AddRow.Cells(0).AddParagraph("…………………………………………………………………………………………………………… " &
                                                  "……………………………………………………………………………………………………………")
        Par.Format.Alignment = ParagraphAlignment.Left

        ' The energy summary starts on a new page. Section three follows on that same page after
        ' the spacer paragraphs below.
        sec.AddPageBreak()

        sec.AddParagraph("8.12" & Chr(9) & "CONSUNTIVO ENERGIA").Format.Font.Bold = True
        ' Three columns, 90 + 50 + 20 = 160 mm: quantity name, dotted space for the value, and the
        ' unit, which is kWh/anno on every row. No table font size is set, so these cells use the
        ' default size, unlike the 7 pt grids.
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

        ' Eight empty paragraphs add vertical space before section three. Since this page started
        ' at 8.12, the count decides how far down the declaration title sits. Adding more can push
        ' the declaration onto the following page.
        sec.AddParagraph()
        sec.AddParagraph()
        sec.AddParagraph()
        sec.AddParagraph()
        sec.AddParagraph()
        sec.AddParagraph()
        sec.AddParagraph()
        sec.AddParagraph()

        ' Title of section three, formatted like the section two title: 10.5 pt, bold, centered.
        Par = sec.AddParagraph("SEZIONE TERZA – DICHIARAZIONE DI RISPONDENZA")
        Par.Format.Font.Size = 10.5
        Par.Format.Font.Bold = True
        Par.Format.Alignment = ParagraphAlignment.Center

        sec.AddParagraph()
        ' The dotted gaps inside the running text are blanks for the signer's name, registration
        ' number, professional body and province. The paragraph wraps as normal text.
        sec.AddParagraph("Il sottoscritto …………………………………., iscritto al numero ……………. del ………………………… " &
                         "(albo, ordine o collegio professionale) della Provincia di ……………………… essendo a conoscenza delle " &
                         "sanzioni previste dichiara sotto la propria personale responsabilità che:")
        ' Points e) to h) put a tab after the letter so the text starts at a tab stop. SpaceBefore
        ' = 5 is a plain number, converted to points, so it adds a 5 pt gap above each point.
        Par = sec.AddParagraph("e)" & Chr(9) & "il progetto relativo alle opere di cui sopra è rispondente alle vigenti disposizioni in materia di" & Chr(9) & "prestazione energetica")
        Par.Format.SpaceBefore = 5
        Par = sec.AddParagraph("f)" & Chr(9) & "i dati e le informazioni contenuti nella relazione tecnica sono conformi a quanto contenuto o" & Chr(9) & "desumibile dagli elaborati progettuali.")
        Par.Format.SpaceBefore = 5
        Par = sec.AddParagraph("g)" & Chr(9) & "il/i Direttore/i dei lavori per l’edificio e/o gli impianti termici (ove applicabile) è/sono:" & Chr(9) & "...............")
        Par.Format.SpaceBefore = 5
        ' Item h) is built in three steps on one paragraph: the letter and tab, an italic
        ' qualifier, then plain text. As a result only "(ove applicabile)" is italic.
        Par = sec.AddParagraph("h)" & Chr(9))
        Par.AddFormattedText("(ove applicabile)", TextFormat.Italic)
        Par.AddText(" il Soggetto Certificatore incaricato è: …………………. " &
                    "n. accreditamento:" & Chr(9) & ".............")
        Par.Format.SpaceBefore = 5

        ' Five empty paragraphs leave room above the date and signature line.
        sec.AddParagraph()
        sec.AddParagraph()
        sec.AddParagraph()
        sec.AddParagraph()
        sec.AddParagraph()
        ' Six tabs push the signature label to the right, away from "Data". Its exact position
        ' follows the tab stops in effect, so it moves if those stops change.
        sec.AddParagraph("Data" & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & "Timbro e Firma (del progettista)")

    End Sub

End Module
