' Appends to a MigraDoc section a blank, fillable form for Section 10 of an energy-compliance
' annex. It first writes building-envelope transmittance tables, then tables for technical-plant
' efficiency, lighting, ventilation and other parameters. One routine, Scrivi10Emilia, writes the
' headings, notes and bordered tables in page order. It leaves value cells empty or fills them
' with dotted leaders and "[_]NA* [_]SI [_]NO" tick boxes to be completed by hand. It works
' through the module-level variables Par, Tabella and Riga, rebinding them to each paragraph,
' table and row it creates. It calls ScriviPedice for text that carries pipe-marked segments or
' needs a specific font; all content is literal, so every call produces the same output.
Partial Module modPDFemilia

    ''' <summary>
    ''' Appends the whole of Section 10 to the end of sec in reading order. sec is only appended to
    ''' and never reassigned, so passing it ByRef has the same effect on the caller as ByVal would.
    ''' On return Par, Tabella and Riga point at the last paragraph, table and row created here.
    ''' </summary>
    Public Sub Scrivi10Emilia(ByRef sec As MigraDoc.DocumentObjectModel.Section)
        ' Par is bound to the title before formatting, so the With block that follows styles this
        ' paragraph: bold, 10.5 pt, centered.
        Par = sec.AddParagraph("SEZIONE SECONDA – ALLEGATO INFORMATIVO")
        With Par.Format.Font
            .Bold = True
            .Size = 10.5
        End With
        Par.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        ' Headings that need only one style set it inline on the returned paragraph's Format
        ' instead of going through Par.
        sec.AddParagraph("10.	PARAMETRI RELATIVI AL FABBRICATO: EDIFICIO DI PROGETTO E DI RIFERIMENTO").Format.Font.Bold = True
        sec.AddParagraph("(Allegato informativo)").Format.Font.Italic = True
        ' Guidance notes throughout the form use 7 pt italics, as set on the next two lines.
        Par = sec.AddParagraph("Riportare l’elenco delle chiusure opache e trasparenti oggetto di intervento, il valore di trasmittanza di progetto ed il rispetto del valore limite. Riportare in allegato la stratigrafia ed il calcolo delle trasmittanza e dei valori termofisici")
        Par.Format.Font.Italic = True
        Par.Format.Font.Size = 7
        ' Empty paragraphs act as vertical spacers between blocks.
        sec.AddParagraph()
        Par = sec.AddParagraph("10.1	DATI TERMOFISICI DEL FABBRICATO ")
        Par.Format.Font.Bold = True
        ' The requirement reference is appended to the same paragraph. NotBold Or Italic combines
        ' two TextFormat flags, so the reference overrides the paragraph's bold and prints as a
        ' plain italic aside.
        Par.AddFormattedText("(Requisiti All.2 Sez.A.1)", MigraDoc.DocumentObjectModel.TextFormat.NotBold Or MigraDoc.DocumentObjectModel.TextFormat.Italic)
        sec.AddParagraph()
        sec.AddParagraph("10.1.1	Chiusure opache verticali").Format.Font.Bold = True
        ' Each envelope table uses five columns of 9+43+35+35+37 = 159 mm: number, structure name,
        ' design U, reference-building U and condensation check. This setup block is repeated for
        ' 10.1.2, 10.1.3 and both 10.1.4 tables, so a change to columns or borders must be made in
        ' every copy.
        Tabella = sec.AddTable
        Tabella.Borders.Width = "0.1mm"
        Tabella.Format.Font.Size = 7
        Tabella.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left
        Tabella.AddColumn("9mm")
        Tabella.AddColumn("43mm")
        Tabella.AddColumn("35mm")
        Tabella.AddColumn("35mm")
        Tabella.AddColumn("37mm")
        ' A padding of 2 is a bare number, which converts to a MigraDoc Unit in points; it keeps
        ' the 7 pt text off the cell borders.
        Tabella.BottomPadding = 2
        Tabella.TopPadding = 2
        Tabella.LeftPadding = 2
        Tabella.RightPadding = 2
        ' Centered paragraph alignment here replaces the Left alignment just set on the table, and
        ' Rows.VerticalAlignment centers every row vertically.
        With Tabella
            .Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
            .Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        End With
        ' Header row: cells 2 to 4 each receive two paragraphs, an italic requirement reference
        ' above the column title.
        Riga = Tabella.AddRow
        Riga.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        Riga.Cells(0).AddParagraph("n.")
        Riga.Cells(1).AddParagraph("Denominazione struttura")
        Riga.Cells(2).AddParagraph("(Requisiti All.2 Sez. B.2.a)").Format.Font.Italic = True
        Riga.Cells(2).AddParagraph("Trasmittanza termica U" & vbCrLf & "(W/m²K) di progetto")
        Riga.Cells(3).AddParagraph("(Requisiti All.2 Sez. B.2.b.1)").Format.Font.Italic = True
        Riga.Cells(3).AddParagraph("Trasmittanza termica U" & vbCrLf & "(W/m²K) edif.di riferimento")
        Riga.Cells(4).AddParagraph("(Requisiti All.2 Sez. A.1)").Format.Font.Italic = True
        Riga.Cells(4).AddParagraph("Controllo della condensazione" & vbCrLf & "(UNI EN ISO 13788)")
        ' Of each pair of AddRow calls, the first row receives no content and prints as an empty
        ' bordered row. Riga is rebound to the second row, which holds the sample line.
        Riga = Tabella.AddRow
        Riga = Tabella.AddRow
        Riga.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        Riga.Cells(0).AddParagraph("1")
        Riga.Cells(1).AddParagraph(".....................")
        Riga.Cells(2).AddParagraph(".....................")
        Riga.Cells(3).AddParagraph(".....................")
        ' The condensation column is a tick box for NA, yes or no; the footnote paragraph after
        ' the table explains the asterisk.
        Riga.Cells(4).AddParagraph("[_]NA* [_]SI [_]NO")
        Riga = Tabella.AddRow
        Riga = Tabella.AddRow
        Riga.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        Riga.Cells(0).AddParagraph("...")
        Riga.Cells(1).AddParagraph(".....................")
        Riga.Cells(2).AddParagraph(".....................")
        Riga.Cells(3).AddParagraph(".....................")
        Riga.Cells(4).AddParagraph("[_]NA* [_]SI [_]NO")
        sec.AddParagraph("* N.A. (non applicabile)").Format.Font.Size = 7
        sec.AddParagraph()

        ' 10.1.2 repeats the 10.1.1 table exactly; only the heading text differs.
        sec.AddParagraph("10.1.2	Chiusure opache orizzontali o inclinate superiori").Format.Font.Bold = True
        Tabella = sec.AddTable
        Tabella.Borders.Width = "0.1mm"
        Tabella.Format.Font.Size = 7
        Tabella.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left
        Tabella.AddColumn("9mm")
        Tabella.AddColumn("43mm")
        Tabella.AddColumn("35mm")
        Tabella.AddColumn("35mm")
        Tabella.AddColumn("37mm")
        Tabella.BottomPadding = 2
        Tabella.TopPadding = 2
        Tabella.LeftPadding = 2
        Tabella.RightPadding = 2
        With Tabella
            .Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
            .Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        End With
        Riga = Tabella.AddRow
        Riga.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        Riga.Cells(0).AddParagraph("n.")
        Riga.Cells(1).AddParagraph("Denominazione struttura")
        Riga.Cells(2).AddParagraph("(Requisiti All.2 Sez. B.2.a)").Format.Font.Italic = True
        Riga.Cells(2).AddParagraph("Trasmittanza termica U" & vbCrLf & "(W/m²K) di progetto")
        Riga.Cells(3).AddParagraph("(Requisiti All.2 Sez. B.2.b.1)").Format.Font.Italic = True
        Riga.Cells(3).AddParagraph("Trasmittanza termica U" & vbCrLf & "(W/m²K) edif.di riferimento")
        Riga.Cells(4).AddParagraph("(Requisiti All.2 Sez. A.1)").Format.Font.Italic = True
        Riga.Cells(4).AddParagraph("Controllo della condensazione" & vbCrLf & "(UNI EN ISO 13788)")
        Riga = Tabella.AddRow
        Riga = Tabella.AddRow
        Riga.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        Riga.Cells(0).AddParagraph("1")
        Riga.Cells(1).AddParagraph(".....................")
        Riga.Cells(2).AddParagraph(".....................")
        Riga.Cells(3).AddParagraph(".....................")
        Riga.Cells(4).AddParagraph("[_]NA* [_]SI [_]NO")
        Riga = Tabella.AddRow
        Riga = Tabella.AddRow
        Riga.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        Riga.Cells(0).AddParagraph("...")
        Riga.Cells(1).AddParagraph(".....................")
        Riga.Cells(2).AddParagraph(".....................")
        Riga.Cells(3).AddParagraph(".....................")
        Riga.Cells(4).AddParagraph("[_]NA* [_]SI [_]NO")
        sec.AddParagraph("* N.A. (non applicabile)").Format.Font.Size = 7
        sec.AddParagraph()

        ' 10.1.3 again uses the same five-column layout and the same spacer-row pattern.
        sec.AddParagraph("10.1.3	Chiusure opache orizzontali inferiori").Format.Font.Bold = True
        Tabella = sec.AddTable
        Tabella.Borders.Width = "0.1mm"
        Tabella.Format.Font.Size = 7
        Tabella.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left
        Tabella.AddColumn("9mm")
        Tabella.AddColumn("43mm")
        Tabella.AddColumn("35mm")
        Tabella.AddColumn("35mm")
        Tabella.AddColumn("37mm")
        Tabella.BottomPadding = 2
        Tabella.TopPadding = 2
        Tabella.LeftPadding = 2
        Tabella.RightPadding = 2
        With Tabella
            .Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
            .Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        End With
        Riga = Tabella.AddRow
        Riga.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        Riga.Cells(0).AddParagraph("n.")
        Riga.Cells(1).AddParagraph("Denominazione struttura")
        Riga.Cells(2).AddParagraph("(Requisiti All.2 Sez. B.2.a)").Format.Font.Italic = True
        Riga.Cells(2).AddParagraph("Trasmittanza termica U" & vbCrLf & "(W/m²K) di progetto")
        Riga.Cells(3).AddParagraph("(Requisiti All.2 Sez. B.2.b.1)").Format.Font.Italic = True
        Riga.Cells(3).AddParagraph("Trasmittanza termica U" & vbCrLf & "(W/m²K) edif.di riferimento")
        Riga.Cells(4).AddParagraph("(Requisiti All.2 Sez. A.1)").Format.Font.Italic = True
        Riga.Cells(4).AddParagraph("Controllo della condensazione" & vbCrLf & "(UNI EN ISO 13788)")
        Riga = Tabella.AddRow
        Riga = Tabella.AddRow
        Riga.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        Riga.Cells(0).AddParagraph("1")
        Riga.Cells(1).AddParagraph(".....................")
        Riga.Cells(2).AddParagraph(".....................")
        Riga.Cells(3).AddParagraph(".....................")
        Riga.Cells(4).AddParagraph("[_]NA* [_]SI [_]NO")
        Riga = Tabella.AddRow
        Riga = Tabella.AddRow
        Riga.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        Riga.Cells(0).AddParagraph("...")
        Riga.Cells(1).AddParagraph(".....................")
        Riga.Cells(2).AddParagraph(".....................")
        Riga.Cells(3).AddParagraph(".....................")
        Riga.Cells(4).AddParagraph("[_]NA* [_]SI [_]NO")
        sec.AddParagraph("* N.A. (non applicabile)").Format.Font.Size = 7
        sec.AddParagraph()

        ' Transparent closures get two sub-tables: a) U values in the same layout as above, and b)
        ' total solar transmittance.
        sec.AddParagraph("10.1.4	Chiusure trasparenti")

        sec.AddParagraph()
        sec.AddParagraph("a) Valore di trasmittanza termica")

        ' Table a) has no With block, so its rows keep MigraDoc's default vertical alignment and
        ' its table-level alignment stays Left. Centering comes only through each Riga.Format.
        Tabella = sec.AddTable
        Tabella.Borders.Width = "0.1mm"
        Tabella.Format.Font.Size = 7
        Tabella.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left
        Tabella.AddColumn("9mm")
        Tabella.AddColumn("43mm")
        Tabella.AddColumn("35mm")
        Tabella.AddColumn("35mm")
        Tabella.AddColumn("37mm")
        Tabella.BottomPadding = 2
        Tabella.TopPadding = 2
        Tabella.LeftPadding = 2
        Tabella.RightPadding = 2
        Riga = Tabella.AddRow
        Riga.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        Riga.Cells(0).AddParagraph("n.")
        Riga.Cells(1).AddParagraph("Denominazione struttura")
        Riga.Cells(2).AddParagraph("(Requisiti All.2 Sez. B.2.a)").Format.Font.Italic = True
        Riga.Cells(2).AddParagraph("Trasmittanza termica U" & vbCrLf & "(W/m²K) di progetto")
        Riga.Cells(3).AddParagraph("(Requisiti All.2 Sez. B.2.b.1)").Format.Font.Italic = True
        Riga.Cells(3).AddParagraph("Trasmittanza termica U" & vbCrLf & "(W/m²K) edif.di riferimento")
        Riga.Cells(4).AddParagraph("(Requisiti All.2 Sez. A.1)").Format.Font.Italic = True
        Riga.Cells(4).AddParagraph("Controllo della condensazione" & vbCrLf & "(UNI EN ISO 13788)")
        Riga = Tabella.AddRow
        Riga = Tabella.AddRow
        Riga.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        Riga.Cells(0).AddParagraph("1")
        Riga.Cells(1).AddParagraph(".....................")
        Riga.Cells(2).AddParagraph(".....................")
        Riga.Cells(3).AddParagraph(".....................")
        Riga.Cells(4).AddParagraph("[_]NA* [_]SI [_]NO")
        ' Here a single AddRow precedes the "..." row, so no empty row separates it from row 1.
        Riga = Tabella.AddRow
        Riga.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        Riga.Cells(0).AddParagraph("...")
        Riga.Cells(1).AddParagraph(".....................")
        Riga.Cells(2).AddParagraph(".....................")
        Riga.Cells(3).AddParagraph(".....................")
        Riga.Cells(4).AddParagraph("[_]NA* [_]SI [_]NO")
        sec.AddParagraph("* N.A. (non applicabile)").Format.Font.Size = 7
        sec.AddParagraph()
        ' ScriviPedice receives a fresh paragraph from sec.AddParagraph and text containing a
        ' pipe-delimited segment. Nothing is passed as the font argument, whereas the 10.2
        ' headings pass "Symbol" or "Helvetica".
        ScriviPedice(sec.AddParagraph, "b) Valore del fattore di trasmissione solare totale |ggl.sh| per componenti finestrati con orientamento da Est a Ovest passando per Sud", Nothing)
        ' Table b) keeps the five-column setup but fills only columns 0 to 3, so column 4 stays
        ' empty in every row.
        Tabella = sec.AddTable
        Tabella.Borders.Width = "0.1mm"
        Tabella.Format.Font.Size = 7
        Tabella.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left
        Tabella.AddColumn("9mm")
        Tabella.AddColumn("43mm")
        Tabella.AddColumn("35mm")
        Tabella.AddColumn("35mm")
        Tabella.AddColumn("37mm")
        Tabella.BottomPadding = 2
        Tabella.TopPadding = 2
        Tabella.LeftPadding = 2
        Tabella.RightPadding = 2
        With Tabella
            .Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
            .Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        End With
        ' The header spans two rows: this one holds the italic requirement references, and the
        ' next holds the g-value titles written through ScriviPedice.
        Riga = Tabella.AddRow
        Riga.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        Riga.Cells(0).AddParagraph("n.")
        Riga.Cells(1).AddParagraph("Denominazione struttura")
        Riga.Cells(2).AddParagraph("(Requisiti All.2 Sez. B.2.a)").Format.Font.Italic = True
        Riga.Cells(3).AddParagraph("(Requisiti All.2 Sez. B.2.b.1)").Format.Font.Italic = True
        Riga = Tabella.AddRow
        Riga.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        ' Riga.Cells(n).AddParagraph is evaluated first, and the new paragraph is passed to
        ' ScriviPedice to receive the pipe-marked title.
        ScriviPedice(Riga.Cells(2).AddParagraph, "fattore di trasmissione solare totale g|gl.sh| (-)" & vbCrLf & "edif. di progetto", Nothing)
        ScriviPedice(Riga.Cells(3).AddParagraph, "fattore di trasmissione solare totale g|gl.sh| (-)" & vbCrLf & "edif. di riferimento", Nothing)
        Riga = Tabella.AddRow
        Riga.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        Riga.Cells(0).AddParagraph("1")
        Riga.Cells(1).AddParagraph(".....................")
        Riga.Cells(2).AddParagraph(".....................")
        Riga.Cells(3).AddParagraph(".....................")
        ' This table has no empty spacer rows: two header rows, row 1, then the "..." row.
        Riga = Tabella.AddRow
        Riga.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        Riga.Cells(0).AddParagraph("...")
        Riga.Cells(1).AddParagraph(".....................")
        Riga.Cells(2).AddParagraph(".....................")
        Riga.Cells(3).AddParagraph(".....................")
        sec.AddParagraph("* N.A. (non applicabile)").Format.Font.Size = 7
        sec.AddParagraph()

        ' The page break makes the plant section 10.2 start on a new page.
        sec.AddPageBreak
        sec.AddParagraph("10.2	PARAMETRI RELATIVI AGLI IMPIANTI TECNICI").Format.Font.Bold = True
        sec.AddParagraph("(Requisito All.2 Sezione B.2.b.2)").Format.Font.Size = 7
        Par = sec.AddParagraph("Riportare i valori di progetto ed i dati dell’edificio di riferimento. In Allegato riportare il progetto dell’impianto termico ed i relativi rendimento")
        Par.Format.Font.Size = 7
        Par.Format.Font.Italic = True
        sec.AddParagraph()

        'SEZIONE 10.2.1
        Par = sec.AddParagraph

        ' Bold is set on the paragraph before any text is added, so the text ScriviPedice appends
        ' afterwards picks up bold from the paragraph format.
        Par.Format.Font.Bold = True
        ScriviPedice(Par, "10.2.1	EFFICIENZE MEDIE ", Nothing)
        ' The Symbol font draws the letter h as the Greek eta. These four calls append in sequence
        ' to one paragraph, so their order gives text, eta, the pipe-marked "u" segment in
        ' Helvetica, then the rest of the title.
        ScriviPedice(Par, "h", "Symbol")
        ScriviPedice(Par, "|u|", "Helvetica")
        ScriviPedice(Par, " DEI SOTTOSISTEMI DI UTILIZZAZIONE", "Helvetica")

        ' Utilization table: a 48 mm label column, six 16 mm value columns (H, C and W for design
        ' and for reference) and a 26 mm verification column, 48+6×16+26 = 170 mm in all.
        Tabella = sec.AddTable
        Tabella.Borders.Width = "0.1mm"
        Tabella.Format.Font.Size = 7
        Tabella.AddColumn("48mm")
        Tabella.AddColumn("16mm")
        Tabella.AddColumn("16mm")
        Tabella.AddColumn("16mm")
        Tabella.AddColumn("16mm")
        Tabella.AddColumn("16mm")
        Tabella.AddColumn("16mm")
        Tabella.AddColumn("26mm")
        Riga = Tabella.AddRow()
        Riga.Format.Font.Bold = True
        Riga.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
        ' The first header cell is built like the section heading: text, then the Symbol-font h,
        ' then the pipe-marked "u" segment.
        Par = Riga.Cells(0).AddParagraph
        ScriviPedice(Par, "Efficienza dei sottosistemi di utilizzazione ", Nothing)
        ScriviPedice(Par, "h", "Symbol")
        ScriviPedice(Par, "|u|", "Helvetica")
        Riga.Cells(1).AddParagraph("Dati di progetto")
        ' MergeRight = 2 makes cell 1 span columns 1 to 3, so the reference group starts at cell 4
        ' and also spans three columns (4 to 6). That leaves cell 7 unmerged. If the column count
        ' changes, both start indexes and merge widths must change with it.
        Riga.Cells(1).MergeRight = 2
        Riga.Cells(1).Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        Riga.Cells(4).AddParagraph("Edificio di riferimento")
        Riga.Cells(4).MergeRight = 2
        Riga.Cells(4).Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        ' The second header row labels each merged group's three columns H, C and W; cell 0 stays
        ' empty beneath the label above.
        Riga = Tabella.AddRow()
        Riga.Format.Font.Bold = True
        Riga.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        Riga.Cells(1).AddParagraph("H") : Riga.Cells(2).AddParagraph("C") : Riga.Cells(3).AddParagraph("W")
        Riga.Cells(4).AddParagraph("H") : Riga.Cells(5).AddParagraph("C") : Riga.Cells(6).AddParagraph("W")
        ' The row is bold, but the returned paragraph turns bold off, so only the verification
        ' caption prints plain.
        Riga.Cells(7).AddParagraph("Verifica (barrare)").Format.Font.Bold = False

        ' Data rows fill only the label and the tick box; the six value cells stay empty for
        ' handwriting.
        Riga = Tabella.AddRow()
        Riga.Cells(0).AddParagraph("Distribuzione idronica")
        Riga.Cells(7).AddParagraph("[_]NA* [_]SI [_]NO")
        Riga = Tabella.AddRow()
        Riga.Cells(0).AddParagraph("Distribuzione aeraulica")
        Riga.Cells(7).AddParagraph("[_]NA* [_]SI [_]NO")
        Riga = Tabella.AddRow()
        Riga.Cells(0).AddParagraph("Distribuzione mista")
        Riga.Cells(7).AddParagraph("[_]NA* [_]SI [_]NO")
        sec.AddParagraph("* N.A. (non applicabile)").Format.Font.Size = 7

        sec.AddParagraph()
        'SEZIONE 10.2.2
        Par = sec.AddParagraph

        ' Same heading pattern as 10.2.1: bold paragraph, Symbol-font h, then the pipe-marked "gn"
        ' segment in Helvetica.
        Par.Format.Font.Bold = True
        ScriviPedice(Par, "10.2.2	EFFICIENZE MEDIE ", Nothing)
        ScriviPedice(Par, "h", "Symbol")
        ScriviPedice(Par, "|gn|", "Helvetica")
        ScriviPedice(Par, " DEI SOTTOSISTEMI DI GENERAZIONE", "Helvetica")

        ' Generation table: a 48 mm label column, eight 12 mm columns (H, C, W and on-site
        ' electricity, once for design and once for reference) and a 26 mm verification column,
        ' again 170 mm.
        Tabella = sec.AddTable
        Tabella.Borders.Width = "0.1mm"
        Tabella.Format.Font.Size = 7
        Tabella.AddColumn("48mm")
        Tabella.AddColumn("12mm")
        Tabella.AddColumn("12mm")
        Tabella.AddColumn("12mm")
        Tabella.AddColumn("12mm")
        Tabella.AddColumn("12mm")
        Tabella.AddColumn("12mm")
        Tabella.AddColumn("12mm")
        Tabella.AddColumn("12mm")
        Tabella.AddColumn("26mm")
        Riga = Tabella.AddRow()
        Riga.Format.Font.Bold = True
        Riga.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
        Riga.Cells(1).AddParagraph("Dati di progetto")
        ' MergeRight = 3 spans columns 1 to 4, the four design value columns. The reference group
        ' therefore starts at cell 5 and spans to cell 8, leaving cell 9 for verification.
        Riga.Cells(1).MergeRight = 3
        Riga.Cells(1).Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        Riga.Cells(5).AddParagraph("Edificio di riferimento")
        Riga.Cells(5).MergeRight = 3
        Riga.Cells(5).Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        Riga = Tabella.AddRow()
        Riga.Format.Font.Bold = True
        Riga.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        Riga.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
        Riga.Cells(0).AddParagraph("Sottosistemi di generazione:")
        Riga.Cells(1).AddParagraph("H") : Riga.Cells(2).AddParagraph("C") : Riga.Cells(3).AddParagraph("W")
        ' The on-site electricity caption is unbolded on its paragraph. The 6 pt size is set on
        ' the cell, and it applies because the paragraph sets no size of its own.
        Riga.Cells(4).AddParagraph("En.elettrica in situ").Format.Font.Bold = False
        Riga.Cells(4).Format.Font.Size = 6
        Riga.Cells(5).AddParagraph("H") : Riga.Cells(6).AddParagraph("C") : Riga.Cells(7).AddParagraph("W")
        Riga.Cells(8).AddParagraph("En.elettrica in situ").Format.Font.Bold = False
        Riga.Cells(8).Format.Font.Size = 6
        Riga.Cells(9).AddParagraph("Verifica (barrare)").Format.Font.Bold = False
        ' Top alignment set on this cell overrides the row's Center for the verification caption
        ' only.
        Riga.Cells(9).VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Top

        ' The first data row holds an italic hint in the label cell; the rows after it give dotted
        ' leaders for the generator types.
        Riga = Tabella.AddRow()
        Riga.Cells(0).AddParagraph("(Riportare il tipo di generatore)").Format.Font.Italic = True
        Riga.Cells(9).AddParagraph("[_]NA* [_]SI [_]NO")
        Riga = Tabella.AddRow()
        Riga.Cells(0).AddParagraph("....................")
        Riga.Cells(9).AddParagraph("[_]NA* [_]SI [_]NO")
        Riga = Tabella.AddRow()
        Riga.Cells(0).AddParagraph("....................")
        Riga.Cells(9).AddParagraph("[_]NA* [_]SI [_]NO")
        sec.AddParagraph("* N.A. (non applicabile)").Format.Font.Size = 7

        sec.AddParagraph()
        sec.AddParagraph("10.2.3	FABBISOGNI ENERGETICI DI ILLUMINAZIONE").Format.Font.Bold = True

        ' The requirement reference and the instruction are joined into one paragraph, so both
        ' take the 7 pt italic format set below.
        Par = sec.AddParagraph("(Requisito All.2 Sezione B.2.b.3)" & vbCrLf & "Riportare il rispetto dei requisiti minimi di illuminazione, ove pertinente")
        Par.Format.Font.Size = 7
        Par.Format.Font.Italic = True
        Par.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left

        ' Free-text boxes are one-column tables 170 mm wide, matching the full-width tables of
        ' 10.2. The single cell holds runs of ellipsis characters that serve as writing lines.
        Tabella = sec.AddTable
        ' A bare number converts to a MigraDoc Unit in points, so this border is 0.1 pt, while the
        ' tables above use "0.1mm".
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("170mm")
        Par = Tabella.AddRow.Cells(0).AddParagraph("………………………………………………………………………………………………………………………………………………………………… " & _
                                              "………………………………………………………………………………………………………………………………………………………………… " & _
                                              "………………………………………………………………………………………………………………………………………………………………… " & _
                                              "…………………………………………………………………………………………………………………………………………………………………")
        Par.Format.Font.Size = 7
        Par.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left
        ' No spacer paragraph precedes this heading, so it directly follows the lighting box.
        sec.AddParagraph("10.2.4	FABBISOGNI ENERGETICI DI VENTILAZIONE").Format.Font.Bold = True
        sec.AddParagraph("(Requisito All.2 Sezione B.2.b.4)").Format.Font.Size = 7

        sec.AddParagraph()
        sec.AddParagraph("Fabbisogno energetico dei ventilatori installati per m³ di aria movimentata").Format.Font.Size = 7

        ' Ventilation table: six columns of 46+30+18+20+16+40 = 170 mm, for label, design value,
        ' design unit, reference value, reference unit and verification.
        Tabella = sec.AddTable
        Tabella.Borders.Width = "0.1mm"
        Tabella.Format.Font.Size = 7
        Tabella.AddColumn("46mm")
        Tabella.AddColumn("30mm")
        Tabella.AddColumn("18mm")
        Tabella.AddColumn("20mm")
        Tabella.AddColumn("16mm")
        Tabella.AddColumn("40mm")
        Riga = Tabella.AddRow()
        Riga.Cells(0).AddParagraph("Fabbisogno energetico dei ventilatori installati per m³ di aria movimentata:")
        ' MergeDown = 1 lets the label cell cover both header rows.
        Riga.Cells(0).MergeDown = 1
        ' ScriviPedice's return value exposes Format, so bold is applied to what it returns after
        ' it writes the pipe-marked E ve text.
        ScriviPedice(Riga.Cells(1).AddParagraph, "Dati di progetto (E|ve|)", Nothing).Format.Font.Bold = True
        Riga.Cells(1).Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        ' MergeRight = 1 spans cells 1 and 2 for design, and cell 3's merge spans 3 and 4 for
        ' reference. These spans sit above the unit cells 2 and 4 in the next row.
        Riga.Cells(1).MergeRight = 1
        ScriviPedice(Riga.Cells(3).AddParagraph, "Edificio di riferimento (E|ve|)", Nothing).Format.Font.Bold = True
        Riga.Cells(3).Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        Riga.Cells(3).MergeRight = 1
        ' In the second header row, cell 0 is covered by the merge above, cells 1 and 3 stay
        ' blank, and cells 2 and 4 give the unit.
        Riga = Tabella.AddRow()
        Riga.Cells(2).AddParagraph("Wh/m³")
        Riga.Cells(4).AddParagraph("Wh/m³")
        Riga.Cells(5).AddParagraph("Verifica (barrare)").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        ' Unlike the efficiency tables, the data rows put dotted leaders in every value cell.
        Riga = Tabella.AddRow()
        Riga.Cells(0).AddParagraph(".......")
        Riga.Cells(1).AddParagraph(".......")
        Riga.Cells(2).AddParagraph(".......")
        Riga.Cells(3).AddParagraph(".......")
        Riga.Cells(4).AddParagraph(".......")
        Riga.Cells(5).AddParagraph("[_]NA* [_]SI [_]NO").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        Riga = Tabella.AddRow()
        Riga.Cells(0).AddParagraph(".......")
        Riga.Cells(1).AddParagraph(".......")
        Riga.Cells(2).AddParagraph(".......")
        Riga.Cells(3).AddParagraph(".......")
        Riga.Cells(4).AddParagraph(".......")
        Riga.Cells(5).AddParagraph("[_]NA* [_]SI [_]NO").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        sec.AddParagraph("* N.A. (non applicabile)").Format.Font.Size = 7

        sec.AddParagraph()
        Par = sec.AddParagraph("Se sono presenti impianti di ventilazione meccanica, riportare in allegato la descrizione dei dispositivi")
        Par.Format.Font.Size = 7
        Par.Format.Font.Italic = True

        ' This box, for describing mechanical ventilation devices, is built like the lighting box
        ' but with three leader lines.
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("170mm")
        Par = Tabella.AddRow.Cells(0).AddParagraph("………………………………………………………………………………………………………………………………………………………………… " & _
                                              "………………………………………………………………………………………………………………………………………………………………… " & _
                                              "…………………………………………………………………………………………………………………………………………………………………")
        Par.Format.Font.Size = 7
        Par.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left

        sec.AddParagraph()
        sec.AddParagraph("10.2.5	ALTRI PARAMETRI").Format.Font.Bold = True
        sec.AddParagraph("(Requisito All.2 Sezione B.2.b.5)").Format.Font.Size = 7
        sec.AddParagraph("Riportare i dati di input e parametri relativi ai valori dell’edificio reale (se pertinenti)").Format.Font.Size = 7
        ' The box for other input parameters is built the same way, with four leader lines and the
        ' same 0.1 pt border.
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("170mm")
        Par = Tabella.AddRow.Cells(0).AddParagraph("………………………………………………………………………………………………………………………………………………………………… " & _
                                              "………………………………………………………………………………………………………………………………………………………………… " & _
                                              "………………………………………………………………………………………………………………………………………………………………… " & _
                                              "…………………………………………………………………………………………………………………………………………………………………")
        Par.Format.Font.Size = 7
        Par.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left

        ' The sub ends with an empty spacer paragraph and no page break, so whatever the caller
        ' adds next follows on the same page.
        sec.AddParagraph()
    End Sub

End Module
