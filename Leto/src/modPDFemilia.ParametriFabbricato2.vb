' Builds section 4 of a form as a blank fill-in template: headings, small-print instructions and
' bordered tables for envelope transmittance, the condensation check, the solar factor, roof
' reflectance and passive roof cooling. The single procedure appends paragraphs and tables to the
' given MigraDoc Section in reading order, so moving a block of statements moves that part of the
' printed form. No values are read or computed; every data cell is a dotted placeholder or a
' "[_]NA* [_]SI [_]NO" tick box. Par, Tabella and Riga are not declared in the procedure, and each
' block reassigns them before use.
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Tables
Imports MigraDoc.Rendering
Imports MigraDoc.DocumentObjectModel.Styles
Imports MigraDoc.RtfRendering
Imports MigraDoc.DocumentObjectModel.Shapes
Imports PdfSharp
Imports PdfSharp.Drawing

Partial Module modPDFemilia

    ''' <summary>
    ''' Appends everything to sec in order, with no return value, and leaves the section ending with
    ''' the passive-cooling footnote, so any caller that adds more content continues after it.
    ''' </summary>
    Public Sub Scrivi4Emilia2(ByRef sec As Section)
        Par = sec.AddParagraph("4. PARAMETRI RELATIVI AL FABBRICATO: CHIUSURE OPACHE E TRASPARENTI DELL’EDIFICIO OGGETTO DELL’INTERVENTO DI RIQUALIFICAZIONE ENERGETICA (SE PREVISTI) E VALORI LIMITE")
        Par.Format.Font.Bold = True
        ' Par now points to this second paragraph, so the italic, 7pt and left alignment set below
        ' apply only to this instruction text and not to the bold title above.
        Par = sec.AddParagraph("Riportare l’elenco delle chiusure opache e trasparenti oggetto di intervento, il valore di trasmittanza di progetto ed il rispetto del valore limite" & vbCrLf &
                               "                                Riportare in allegato la stratigrafia ed il calcolo delle trasmittanza e dei valori termofisici" & vbCrLf &
                               "                                Compilare solo le parti oggetto di intervento, in caso di interventi parziali i limiti sono riferiti alle sole parti oggetto di intervento")
        Par.Format.Font.Italic = True
        Par.Format.Font.Size = 7
        Par.Format.Alignment = ParagraphAlignment.Left

        ' An empty paragraph is the only vertical spacer used in this procedure; removing one
        ' closes the gap between blocks.
        sec.AddParagraph()
        Par = sec.AddParagraph("4.1" & vbTab & "CONTROLLO DELLE PERDITE PER TRASMISSIONE (COMPILARE SOLO SE OGGETTO DI INTERVENTO)")
        Par.Format.Font.Bold = True
        Par = sec.AddParagraph("(Requisiti All.2 Sezione C.1 e Sezione D.1)")
        Par.Format.Font.Italic = True
        Par.Format.Font.Size = 7
        sec.AddParagraph()
        Par = sec.AddParagraph("4.1.1 Coefficiente globale di scambio termico")
        Par.Format.Font.Bold = True
        Par = sec.AddParagraph("(compilare solo per interventi di RISTRUTTURAZIONE IMPORTANTE DI SECONDO LIVELLO - Requisito All.2 Sezione C.1.1)")
        Par.Format.Font.Size = 7
        ' The 4.1.1 table uses four columns whose widths add up to 46+43+33+33 = 155mm, the same
        ' total as the five-column tables (12+32+37+37+37) and the single-column boxes, so their
        ' borders line up on the page.
        Tabella = sec.AddTable()
        ' A bare number converts to a MigraDoc Unit in points, whereas the roof table further down
        ' gives its border as "0.1mm".
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("46mm")
        Tabella.AddColumn("43mm")
        Tabella.AddColumn("33mm")
        Tabella.AddColumn("33mm")
        ' These table-level settings are the defaults that every cell inherits unless a row or
        ' cell overrides them.
        Tabella.Rows.VerticalAlignment = VerticalAlignment.Center
        Tabella.Format.Alignment = ParagraphAlignment.Center
        Tabella.Format.Font.Name = "Helvetica"
        Tabella.Format.Font.Size = 7
        ' The first two rows form a single header. Cells 0 and 3 use MergeDown = 1 to span both
        ' rows, and cell 1 uses MergeRight = 1 to span columns 1–2, so in the second row only
        ' cells 1 and 2 get text, as sub-headers under the merged title.
        Riga = Tabella.AddRow
        Riga(0).AddParagraph("Descrizione")
        Riga(0).MergeDown = 1
        ' The H'T symbol is built from three runs: the text up to H', then "T" as a subscript
        ' formatted text, then the closing parenthesis.
        Par = Riga(1).AddParagraph("Coefficiente medio globale di scambio termico per trasmissione per unità di superficie disperdente (H’")
        Par.AddFormattedText("T").Subscript = True
        Par.AddText(")")
        Riga(1).MergeRight = 1
        Riga(3).AddParagraph("Verifica (barrare)")
        Riga(3).MergeDown = 1
        Riga = Tabella.AddRow
        Riga(1).AddParagraph("Valore di progetto (W/m²K)")
        Riga(2).AddParagraph("Valore limite (W/m²K)")
        ' Two blank data rows follow, with dotted lines for handwriting; the form supplies no more
        ' rows than these.
        Riga = Tabella.AddRow
        Riga(0).AddParagraph("…………………………………………")
        Riga(1).AddParagraph("……………")
        Riga(2).AddParagraph("……………")
        Riga(3).AddParagraph("[_]NA* [_]SI [_]NO")
        Riga = Tabella.AddRow
        Riga(0).AddParagraph("…………………………………………")
        Riga(1).AddParagraph("……………")
        Riga(2).AddParagraph("……………")
        Riga(3).AddParagraph("[_]NA* [_]SI [_]NO")
        ' This footnote explains the NA* in the tick boxes. It is repeated after each table so
        ' every table carries its own note.
        Par = sec.AddParagraph("* N.A. (non applicabile)")
        Par.Format.Font.Size = 7

        sec.AddParagraph()
        Par = sec.AddParagraph("4.1.2 Trasmittanza termica dei componenti edilizi: pareti di separazione")
        Par.Format.Font.Bold = True
        Par = sec.AddParagraph("(")
        Par.Format.Font.Size = 7
        Par.AddFormattedText("compilare SIA per interventi di RISTRUTTURAZIONEIMPORTANTE DI SECONDO LIVELLO", TextFormat.Italic)
        Par.AddText(" - Requisito All.2 Sezione C.1.2 SIA nel caso di interventi di RIQUALIFICAZIONE ENERGETICA – Requisito All.2 Sezione D.1.5)")
        ' The 4.1.2 table has a single header row and no merges. Data rows leave column 0 empty so
        ' the row number can be written by hand.
        Tabella = sec.AddTable()
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("12mm")
        Tabella.AddColumn("32mm")
        Tabella.AddColumn("37mm")
        Tabella.AddColumn("37mm")
        Tabella.AddColumn("37mm")
        Tabella.Rows.VerticalAlignment = VerticalAlignment.Center
        Tabella.Format.Alignment = ParagraphAlignment.Center
        Tabella.Format.Font.Name = "Helvetica"
        Tabella.Format.Font.Size = 7
        Riga = Tabella.AddRow
        Riga(0).AddParagraph("n.")
        ' Only the first two header cells are aligned to the top. The others keep the table's
        ' centred vertical alignment, so short labels sit against the top of the row beside taller
        ' wrapped titles.
        Riga(0).VerticalAlignment = VerticalAlignment.Top
        Riga(1).AddParagraph("Denominazione struttura")
        Riga(1).VerticalAlignment = VerticalAlignment.Top
        Riga(2).AddParagraph("Trasmittanza termica U (W/m²K) di progetto")
        Riga(3).AddParagraph("Trasmittanza termica U (W/m²K) valore limite")
        Riga(4).AddParagraph("Verifica (barrare)")
        Riga = Tabella.AddRow
        Riga(1).AddParagraph("……………")
        Riga(2).AddParagraph("……………")
        Riga(3).AddParagraph("……………")
        Riga(4).AddParagraph("[_]NA* [_]SI [_]NO")
        Riga = Tabella.AddRow
        Riga(1).AddParagraph("……………")
        Riga(2).AddParagraph("……………")
        Riga(3).AddParagraph("……………")
        Riga(4).AddParagraph("[_]NA* [_]SI [_]NO")
        Par = sec.AddParagraph("* N.A. (non applicabile)")
        Par.Format.Font.Size = 7

        sec.AddParagraph()
        Par = sec.AddParagraph("4.1.3 Chiusure opache verticali")
        Par.Format.Font.Bold = True
        Tabella = sec.AddTable()
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("12mm")
        Tabella.AddColumn("32mm")
        Tabella.AddColumn("37mm")
        Tabella.AddColumn("37mm")
        Tabella.AddColumn("37mm")
        Tabella.Rows.VerticalAlignment = VerticalAlignment.Center
        Tabella.Format.Alignment = ParagraphAlignment.Center
        Tabella.Format.Font.Name = "Helvetica"
        Tabella.Format.Font.Size = 7
        ' This is a two-row header. Cells 0 and 1 span both rows through MergeDown, cell 2 of the
        ' first row stays empty, and cells 3 and 4 carry the requirement references above the
        ' column titles placed in the second row.
        Riga = Tabella.AddRow
        Riga(0).AddParagraph("n.")
        Riga(0).VerticalAlignment = VerticalAlignment.Top
        Riga(0).MergeDown = 1
        Riga(1).AddParagraph("Denominazione struttura")
        Riga(1).VerticalAlignment = VerticalAlignment.Top
        Riga(1).MergeDown = 1
        Riga(3).AddParagraph("(Requisiti All.2 Sez.C.1.2 o Sez.D.1.1")
        ' Formatting set on the cell applies to the paragraphs inside it, so the reference text is
        ' bold, italic and centred without touching the paragraph itself.
        Riga(3).Format.Font.Bold = True
        Riga(3).Format.Font.Italic = True
        Riga(3).Format.Alignment = ParagraphAlignment.Center
        Riga(4).AddParagraph("(Requisiti All.2 Sez.A.1)")
        Riga(4).Format.Font.Bold = True
        Riga(4).Format.Font.Italic = True
        Riga(4).Format.Alignment = ParagraphAlignment.Center
        Riga = Tabella.AddRow
        Riga(2).AddParagraph("Trasmittanza termica U (W/m²K) di progetto")
        Riga(3).AddParagraph("Trasmittanza termica U (W/m²K) valore limite")
        Riga(4).AddParagraph("Controllo della condensazione (UNI EN ISO 13788)")
        Riga = Tabella.AddRow
        Riga(1).AddParagraph("……………")
        Riga(2).AddParagraph("……………")
        Riga(3).AddParagraph("……………")
        Riga(4).AddParagraph("[_]NA* [_]SI [_]NO")
        Riga = Tabella.AddRow
        Riga(1).AddParagraph("……………")
        Riga(2).AddParagraph("……………")
        Riga(3).AddParagraph("……………")
        Riga(4).AddParagraph("[_]NA* [_]SI [_]NO")
        Par = sec.AddParagraph("* N.A. (non applicabile)")
        Par.Format.Font.Size = 7

        sec.AddParagraph()
        ' The layout is identical to 4.1.3 except for the heading and the reference in cell 3. A
        ' change to the column structure has to be copied into each of these tables by hand.
        Par = sec.AddParagraph("4.1.4 Chiusure opache orizzontali o inclinate superiori")
        Par.Format.Font.Bold = True
        Tabella = sec.AddTable()
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("12mm")
        Tabella.AddColumn("32mm")
        Tabella.AddColumn("37mm")
        Tabella.AddColumn("37mm")
        Tabella.AddColumn("37mm")
        Tabella.Rows.VerticalAlignment = VerticalAlignment.Center
        Tabella.Format.Alignment = ParagraphAlignment.Center
        Tabella.Format.Font.Name = "Helvetica"
        Tabella.Format.Font.Size = 7
        Riga = Tabella.AddRow
        Riga(0).AddParagraph("n.")
        Riga(0).VerticalAlignment = VerticalAlignment.Top
        Riga(0).MergeDown = 1
        Riga(1).AddParagraph("Denominazione struttura")
        Riga(1).VerticalAlignment = VerticalAlignment.Top
        Riga(1).MergeDown = 1
        Riga(3).AddParagraph("(Requisiti All.2 Sez.C.1.2 o Sez.D.1.2")
        Riga(3).Format.Font.Bold = True
        Riga(3).Format.Font.Italic = True
        Riga(3).Format.Alignment = ParagraphAlignment.Center
        Riga(4).AddParagraph("(Requisiti All.2 Sez.A.1)")
        Riga(4).Format.Font.Bold = True
        Riga(4).Format.Font.Italic = True
        Riga(4).Format.Alignment = ParagraphAlignment.Center
        Riga = Tabella.AddRow
        Riga(2).AddParagraph("Trasmittanza termica U (W/m²K) di progetto")
        Riga(3).AddParagraph("Trasmittanza termica U (W/m²K) valore limite")
        Riga(4).AddParagraph("Controllo della condensazione (UNI EN ISO 13788)")
        Riga = Tabella.AddRow
        Riga(1).AddParagraph("……………")
        Riga(2).AddParagraph("……………")
        Riga(3).AddParagraph("……………")
        Riga(4).AddParagraph("[_]NA* [_]SI [_]NO")
        Riga = Tabella.AddRow
        Riga(1).AddParagraph("……………")
        Riga(2).AddParagraph("……………")
        Riga(3).AddParagraph("……………")
        Riga(4).AddParagraph("[_]NA* [_]SI [_]NO")
        Par = sec.AddParagraph("* N.A. (non applicabile)")
        Par.Format.Font.Size = 7

        sec.AddParagraph()
        ' This is the same five-column, two-header-row layout again, with only the heading and the
        ' cell-3 reference changed.
        Par = sec.AddParagraph("4.1.5 Chiusure opache orizzontali inferiori")
        Par.Format.Font.Bold = True
        Tabella = sec.AddTable()
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("12mm")
        Tabella.AddColumn("32mm")
        Tabella.AddColumn("37mm")
        Tabella.AddColumn("37mm")
        Tabella.AddColumn("37mm")
        Tabella.Rows.VerticalAlignment = VerticalAlignment.Center
        Tabella.Format.Alignment = ParagraphAlignment.Center
        Tabella.Format.Font.Name = "Helvetica"
        Tabella.Format.Font.Size = 7
        Riga = Tabella.AddRow
        Riga(0).AddParagraph("n.")
        Riga(0).VerticalAlignment = VerticalAlignment.Top
        Riga(0).MergeDown = 1
        Riga(1).AddParagraph("Denominazione struttura")
        Riga(1).VerticalAlignment = VerticalAlignment.Top
        Riga(1).MergeDown = 1
        Riga(3).AddParagraph("(Requisiti All.2 Sez.C.1.2 o Sez.D.1.3")
        Riga(3).Format.Font.Bold = True
        Riga(3).Format.Font.Italic = True
        Riga(3).Format.Alignment = ParagraphAlignment.Center
        Riga(4).AddParagraph("(Requisiti All.2 Sez.A.1)")
        Riga(4).Format.Font.Bold = True
        Riga(4).Format.Font.Italic = True
        Riga(4).Format.Alignment = ParagraphAlignment.Center
        Riga = Tabella.AddRow
        Riga(2).AddParagraph("Trasmittanza termica U (W/m²K) di progetto")
        Riga(3).AddParagraph("Trasmittanza termica U (W/m²K) valore limite")
        Riga(4).AddParagraph("Controllo della condensazione (UNI EN ISO 13788)")
        Riga = Tabella.AddRow
        Riga(1).AddParagraph("……………")
        Riga(2).AddParagraph("……………")
        Riga(3).AddParagraph("……………")
        Riga(4).AddParagraph("[_]NA* [_]SI [_]NO")
        Riga = Tabella.AddRow
        Riga(1).AddParagraph("……………")
        Riga(2).AddParagraph("……………")
        Riga(3).AddParagraph("……………")
        Riga(4).AddParagraph("[_]NA* [_]SI [_]NO")
        Par = sec.AddParagraph("* N.A. (non applicabile)")
        Par.Format.Font.Size = 7
        ' The page break makes 4.1.6 and its two sub-tables start on a fresh page.
        sec.AddPageBreak()


        Par = sec.AddParagraph("4.1.6 Chiusure trasparenti")
        Par.Format.Font.Bold = True
        ' The leading tab indents the sub-heading relative to the numbered heading above it.
        Par = sec.AddParagraph(vbTab & "a) Valori di Trasmittanza termica")
        Par.Format.Font.Bold = True
        Par.Format.Font.Italic = True
        ' This table repeats the 4.1.3 layout for transparent closures, with a different reference
        ' in cell 3.
        Tabella = sec.AddTable()
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("12mm")
        Tabella.AddColumn("32mm")
        Tabella.AddColumn("37mm")
        Tabella.AddColumn("37mm")
        Tabella.AddColumn("37mm")
        Tabella.Rows.VerticalAlignment = VerticalAlignment.Center
        Tabella.Format.Alignment = ParagraphAlignment.Center
        Tabella.Format.Font.Name = "Helvetica"
        Tabella.Format.Font.Size = 7
        Riga = Tabella.AddRow
        Riga(0).AddParagraph("n.")
        Riga(0).VerticalAlignment = VerticalAlignment.Top
        Riga(0).MergeDown = 1
        Riga(1).AddParagraph("Denominazione struttura")
        Riga(1).VerticalAlignment = VerticalAlignment.Top
        Riga(1).MergeDown = 1
        Riga(3).AddParagraph("(Requisiti All.2 Sez.C.1.2 o Sez.D.1.4")
        Riga(3).Format.Font.Bold = True
        Riga(3).Format.Font.Italic = True
        Riga(3).Format.Alignment = ParagraphAlignment.Center
        Riga(4).AddParagraph("(Requisiti All.2 Sez.A.1)")
        Riga(4).Format.Font.Bold = True
        Riga(4).Format.Font.Italic = True
        Riga(4).Format.Alignment = ParagraphAlignment.Center
        Riga = Tabella.AddRow
        Riga(2).AddParagraph("Trasmittanza termica U (W/m²K) di progetto")
        Riga(3).AddParagraph("Trasmittanza termica U (W/m²K) valore limite")
        Riga(4).AddParagraph("Controllo della condensazione (UNI EN ISO 13788)")
        Riga = Tabella.AddRow
        Riga(1).AddParagraph("……………")
        Riga(2).AddParagraph("……………")
        Riga(3).AddParagraph("……………")
        Riga(4).AddParagraph("[_]NA* [_]SI [_]NO")
        Riga = Tabella.AddRow
        Riga(1).AddParagraph("……………")
        Riga(2).AddParagraph("……………")
        Riga(3).AddParagraph("……………")
        Riga(4).AddParagraph("[_]NA* [_]SI [_]NO")
        Par = sec.AddParagraph("* N.A. (non applicabile)")
        Par.Format.Font.Size = 7
        sec.AddParagraph()
        Par = sec.AddParagraph(vbTab & "b) Fattore solare")
        Par.Format.Font.Bold = True
        Par.Format.Font.Italic = True
        Tabella = sec.AddTable()
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("12mm")
        Tabella.AddColumn("32mm")
        Tabella.AddColumn("37mm")
        Tabella.AddColumn("37mm")
        Tabella.AddColumn("37mm")
        Tabella.Rows.VerticalAlignment = VerticalAlignment.Center
        Tabella.Format.Alignment = ParagraphAlignment.Center
        Tabella.Format.Font.Name = "Helvetica"
        Tabella.Format.Font.Size = 7
        ' The first row puts references over columns 2 and 3 only. Because there are no merges
        ' here, cells 0, 1 and 4 of that row stay as empty bordered boxes.
        Riga = Tabella.AddRow
        Riga(2).AddParagraph("(Requisiti All.2 Sez.D.1.4)")
        Riga(2).Format.Font.Bold = True
        Riga(2).Format.Font.Italic = True
        Riga(3).AddParagraph("(Requisiti All.2 Sez.A.1)")
        Riga(3).Format.Font.Bold = True
        Riga(3).Format.Font.Italic = True
        Riga = Tabella.AddRow
        Riga(0).AddParagraph("Elenco")
        Riga(0).VerticalAlignment = VerticalAlignment.Top
        Riga(1).AddParagraph("Denominazione struttura")
        Riga(1).Format.Alignment = ParagraphAlignment.Left
        Riga(1).VerticalAlignment = VerticalAlignment.Top
        ' The paragraph is created empty and justified before ScriviPedice writes the label into
        ' it. Nothing is passed as the third argument.
        Par = Riga(2).AddParagraph
        Par.Format.Alignment = ParagraphAlignment.Justify
        ScriviPedice(Par, "trasmissione solare totale g|gl.sh| di progetto", Nothing)
        Par = Riga(3).AddParagraph
        Par.Format.Alignment = ParagraphAlignment.Justify
        ScriviPedice(Par, "trasmissione solare totale g|gl.sh| valore limite", Nothing)
        Riga(4).AddParagraph("Verifica (barrare)")
        ' Unlike the other tables, this one has a single data row, and only its tick-box cell is
        ' filled; the other cells are left blank for handwriting.
        Riga = Tabella.AddRow
        Riga(4).AddParagraph("[_]NA* [_]SI [_]NO")
        Par = sec.AddParagraph("* N.A. (non applicabile)")
        Par.Format.Font.Size = 7
        sec.AddParagraph()
        Par = sec.AddParagraph("4.1.7 Condizioni particolari (compilare solo se necessario) ")
        Par.Format.Font.Bold = True
        ' The NotBold run overrides the paragraph's bold, so only the heading text before it stays
        ' bold.
        Par.AddFormattedText("(Requisiti All.2 Sezione D.1.6)", TextFormat.NotBold)
        ' A single 155mm column with one row fixed at 62mm gives a free-text box of set size,
        ' whatever its content.
        Tabella = sec.AddTable()
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("155mm")
        Riga = Tabella.AddRow
        Riga.Height = "62mm"
        Par = Riga(0).AddParagraph("DESCRIZIONE:")
        Par.Format.Font.Italic = True
        Par.Format.Font.Size = 7
        sec.AddParagraph()

        ' This bold, centred line of underscores separates 4.1 from 4.2.
        Par = sec.AddParagraph("*** ________________________________________________________________________________")
        Par.Format.Font.Bold = True
        Par.Format.Alignment = ParagraphAlignment.Center
        sec.AddParagraph()
        Par = sec.AddParagraph("4.2" & vbTab & "CONTROLLO DEGLI APPORTI DI ENERGIA TERMICA IN REGIME ESTIVO")
        Par.Format.Font.Bold = True
        Par = sec.AddParagraph("(Requisito All.2 Sezione A.2)")
        Par.Format.Font.Italic = True
        Par.Format.Font.Size = 7
        sec.AddParagraph()
        Par = sec.AddParagraph("Elementi tecnici dell’involucro: strutture di copertura degli edifici")
        ' The roof table sets its alignment to left and later to centre. The later assignment
        ' wins, so its cells are centred. Its columns add up to 9+43+35+35+37 = 159mm, 4mm wider
        ' than the tables above.
        Tabella = sec.AddTable()
        Tabella.Borders.Width = "0.1mm"
        Tabella.Format.Font.Size = 7
        Tabella.Format.Alignment = ParagraphAlignment.Left
        Tabella.AddColumn("9mm")
        Tabella.AddColumn("43mm")
        Tabella.AddColumn("35mm")
        Tabella.AddColumn("35mm")
        Tabella.AddColumn("37mm")
        ' Padding values are bare numbers and so are in points. They add 2pt of inner space on
        ' every side of each cell, which the earlier tables do not set.
        Tabella.BottomPadding = 2
        Tabella.TopPadding = 2
        Tabella.LeftPadding = 2
        Tabella.RightPadding = 2
        Tabella.Rows.VerticalAlignment = VerticalAlignment.Center
        Tabella.Format.Alignment = ParagraphAlignment.Center
        Riga = Tabella.AddRow
        ' Row-level centring repeats the table default, so each row keeps centred text even if the
        ' table default later changes.
        Riga.Format.Alignment = ParagraphAlignment.Center
        Riga(0).AddParagraph("n.")
        Riga(1).AddParagraph("Denominazione struttura")
        Riga(2).AddParagraph("Valore riflettenza solare per le coperture")
        Riga(3).AddParagraph("Valore limite solare per le coperture")
        ' AddParagraph returns the new paragraph, so the italic applies only to this reference
        ' line. The following AddParagraph puts the label in a second paragraph within the same
        ' cell.
        Riga(4).AddParagraph("(Requisiti All.2 Sez. A.1)").Format.Font.Italic = True
        Riga(4).AddParagraph("Verifica (barrare)")
        Riga = Tabella.AddRow
        Riga.Format.Alignment = ParagraphAlignment.Center
        ' The first data row is numbered "1" and the second uses "...", which shows that further
        ' rows may follow.
        Riga(0).AddParagraph("1")
        Riga(1).AddParagraph(".....................")
        Riga(2).AddParagraph(".....................")
        Riga(3).AddParagraph(".....................")
        ' The double asterisk points to the second footnote below, which asks for reasons when NO
        ' is ticked.
        Riga(4).AddParagraph("[_]NA* [_]SI [_]NO**")
        Riga = Tabella.AddRow
        Riga.Format.Alignment = ParagraphAlignment.Center
        Riga(0).AddParagraph("...")
        Riga(1).AddParagraph(".....................")
        Riga(2).AddParagraph(".....................")
        Riga(3).AddParagraph(".....................")
        Riga(4).AddParagraph("[_]NA* [_]SI [_]NO**")
        sec.AddParagraph("* N.A. (non applicabile)").Format.Font.Size = 7
        ' Doubled quotes inside a VB string literal print as a single quote mark, so the output
        ' reads "NO" in quotes.
        sec.AddParagraph("** Se ""NO"" riportare le ragioni tecnico-economiche che hanno portato al non utilizzo dei materiali riflettenti").Format.Font.Size = 7
        sec.AddParagraph()


        ' The passive-cooling box has one row for the yes/no question and a second 62mm row for
        ' the description.
        Tabella = sec.AddTable()
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("155mm")
        Riga = Tabella.AddRow
        Riga(0).AddParagraph("Tecnologie di climatizzazione passiva per le coperture (se previste) [_] SI [_] NO*")
        Riga = Tabella.AddRow
        Riga.Height = "62mm"
        Par = Riga(0).AddParagraph("Descrizione:")
        Par.Format.Font.Italic = True
        Par.Format.Font.Size = 7
        ' The dotted line is a single paragraph split by one space, so the renderer can wrap it at
        ' that point inside the cell.
        Riga(0).AddParagraph("………………………………………………………………………………………………… …………………………………………………………………………………………………")
        ' This footnote has the same text as the one under the roof table but is marked with a
        ' single asterisk and set in italic, and it belongs to the NO* in the box above.
        Par = sec.AddParagraph("* Se ""NO"" riportare le ragioni tecnico-economiche che hanno portato al non utilizzo dei materiali riflettenti")
        Par.Format.Font.Italic = True
        Par.Format.Font.Size = 7
    End Sub
End Module
