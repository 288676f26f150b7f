' Builds two printed summary grids inside a MigraDoc section supplied by the caller, each mapping
' requirement codes to paragraph references of a technical report. The first grid covers sections
' A, C and D. It has one report-scheme column and a blank yes/no applicability column, and is
' followed by a closing note and a page break. The second grid covers sections A, B, C and D, with
' one reference column per report scheme. Both grids share the same seven-column skeleton and use
' vertical cell merges: the first row of each group opens a merge, and the rows after it fill only
' the columns the merge leaves uncovered.
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.RtfRendering
Imports MigraDoc.DocumentObjectModel.Tables
Imports MigraDoc.Rendering

Partial Module modPDFemilia
    ''' <summary>
    ''' Appends everything to sec in a fixed order: title, intro, first grid, note, page break,
    ''' second title, intro, second grid. sec itself is never reassigned, and nothing is removed
    ''' from it, so calling this twice adds both grids twice after whatever the caller had already
    ''' placed in the section.
    ''' </summary>
    Public Sub ScriviSintesiEmilia2(ByRef sec As Section)
        ' Par, Tabella and Riga are reused throughout. Each holds the most recently added heading,
        ' table or row, so formatting set through Riga affects only the row just created.
        Dim Par As Paragraph
        Dim Tabella As Table
        Dim Riga As Row
        '
        Par = sec.AddParagraph("QUADRO DI SINTESI – CORRISPONDENZA REQUISITI/RELAZIONE TECNICA")
        ' Size, weight and alignment are set on this paragraph only, so the heading differs from
        ' the section's default text without changing any style shared with other paragraphs.
        Par.Format.Font.Size = 10.5
        Par.Format.Font.Bold = True
        Par.Format.Alignment = ParagraphAlignment.Center
        '
        sec.AddParagraph("Al fine di semplificare l’applicazione del presente decreto, nella seguente tabella è riportato l’abaco dei requisiti e il corrispondente riferimento della relazione tecnica").Format.Font.Italic = True
        ' An empty paragraph leaves one blank line between the intro and the grid.
        sec.AddParagraph()
        '
        Tabella = sec.AddTable()
        ' Table-level settings become the defaults for every cell. The 0.1 mm borders draw the
        ' full grid lines, and 6-point text lets the long descriptions wrap inside the narrow
        ' columns. Vertical centring keeps short codes aligned with multi-line text in merged
        ' blocks.
        Tabella.Borders.Width = "0.1mm"
        Tabella.Format.Font.Size = 6
        Tabella.Rows.VerticalAlignment = VerticalAlignment.Center
        ' Left alignment is only the default. Codes and references are centred cell by cell below,
        ' so only the descriptive columns and the sub-code column remain left-aligned.
        Tabella.Format.Alignment = ParagraphAlignment.Left
        '
        Tabella.AddColumn("8mm")
        ' The seven columns are: section letter, requirement code, requirement text, sub-code,
        ' specification text, scheme reference and applicability. Widths add to
        ' 8+10+26+10+63+17+26 = 160 mm, so widening one column enlarges the table unless another
        ' shrinks. Rows may address only Cells(0) to Cells(6).
        Tabella.AddColumn("10mm")
        Tabella.AddColumn("26mm")
        Tabella.AddColumn("10mm")
        Tabella.AddColumn("63mm")
        Tabella.AddColumn("17mm")
        Tabella.AddColumn("26mm")
        '
        Riga = Tabella.AddRow()
        ' Bold and centring are set at row level, so all seven header labels inherit them without
        ' formatting each cell.
        Riga.Format.Font.Bold = True
        Riga.Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(0).AddParagraph("SEZ")
        Riga.Cells(1).AddParagraph("COD")
        Riga.Cells(2).AddParagraph("REQUISITO")
        Riga.Cells(3).AddParagraph("COD")
        Riga.Cells(4).AddParagraph("SPECIFICHE")
        Riga.Cells(5).AddParagraph("SCHEMA RELAZIONE TECNICA 2")
        Riga.Cells(6).AddParagraph("APPLICABILE")
        '
        Riga = Tabella.AddRow()
        ' Opens section A. MergeDown = 7 joins this cell with the seven rows below it, so the
        ' letter spans 8 rows: A.1, A.2, A.3, A.4.1 to A.4.3, and A.5.1 to A.5.2. Adding or
        ' removing a row in section A means changing this count. Otherwise the merge either
        ' reaches into section C or stops before A ends.
        Riga.Cells(0).AddParagraph("A").Format.Font.Bold = True
        Riga.Cells(0).MergeDown = 7
        ' Cell-level alignment centres the letter inside the whole merged block. The bold was set
        ' on the letter's paragraph just above.
        Riga.Cells(0).Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(1).AddParagraph("A.1").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(2).AddParagraph("Controllo della condensazione")
        ' A requirement without sub-items has its sub-code and specification cells shaded grey and
        ' left empty, rather than merging its text across them.
        Riga.Cells(3).Shading.Color = Colors.LightGray
        Riga.Cells(4).Shading.Color = Colors.LightGray
        Riga.Cells(5).AddParagraph("4.1").Format.Alignment = ParagraphAlignment.Center
        ' Applicability is printed as two empty boxes for the reader to tick by hand. This same
        ' text is written on every body row of this grid, and the code supplies no answer.
        Riga.Cells(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        ' Cells(0) is not touched here because it lies inside the section merge opened on the
        ' previous row. Each row that follows a group opener leaves its covered cells empty in the
        ' same way.
        Riga.Cells(1).AddParagraph("A.2").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(2).AddParagraph("Controllo degli apporti di energia termica in regime estivo")
        Riga.Cells(3).Shading.Color = Colors.LightGray
        Riga.Cells(4).Shading.Color = Colors.LightGray
        Riga.Cells(5).AddParagraph("4.2").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(1).AddParagraph("A.3").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(2).AddParagraph("Trattamento dei fluidi termovettori negli impianti idronici")
        Riga.Cells(3).Shading.Color = Colors.LightGray
        Riga.Cells(4).Shading.Color = Colors.LightGray
        Riga.Cells(5).AddParagraph("8.1.3").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(1).AddParagraph("A.4").Format.Alignment = ParagraphAlignment.Center
        ' A.4 has three sub-items. MergeDown = 2 on both the code cell and the requirement cell
        ' makes each span three rows (A.4.1 to A.4.3), while columns 3 to 6 stay separate for each
        ' sub-item.
        Riga.Cells(1).MergeDown = 2
        Riga.Cells(2).AddParagraph("Requisiti degli impianti")
        Riga.Cells(2).MergeDown = 2
        ' Sub-codes in column 3 keep the table's left alignment. Only the column 1 codes and the
        ' references are centred.
        Riga.Cells(3).AddParagraph("A.4.1")
        Riga.Cells(4).AddParagraph("Requisiti degli impianti alimentati da biomasse combustibili")
        Riga.Cells(5).AddParagraph("8.2.3").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        ' Continuation row: only columns 3 to 6 are filled, because the merges started in the A.4
        ' row and the section row cover columns 0 to 2.
        Riga.Cells(3).AddParagraph("A.4.2")
        Riga.Cells(4).AddParagraph("Requisiti delle unità di microgenerazione")
        Riga.Cells(5).AddParagraph("8.2.4").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(3).AddParagraph("A.4.3")
        Riga.Cells(4).AddParagraph("Requisiti per gli impianti di sollevamento")
        Riga.Cells(5).AddParagraph("8.10").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(1).AddParagraph("A.5").Format.Alignment = ParagraphAlignment.Center
        ' A.5 has two sub-items, so MergeDown = 1 spans the code and requirement text over two
        ' rows.
        Riga.Cells(1).MergeDown = 1
        Riga.Cells(2).AddParagraph("Requisiti degli impianti per il riconoscimento quota FER")
        Riga.Cells(2).MergeDown = 1
        Riga.Cells(3).AddParagraph("A.5.1")
        Riga.Cells(4).AddParagraph("Impianti alimentati da biomasse combustibili")
        Riga.Cells(5).AddParagraph("6.2").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(3).AddParagraph("A.5.2")
        Riga.Cells(4).AddParagraph("Pompe di calore")
        Riga.Cells(5).AddParagraph("6.3").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        ' Opens section C. MergeDown = 2 spans its three rows: C.1.1, C.1.2 and C.2. Section B has
        ' no rows in this grid, so the letters go straight from A to C.
        Riga.Cells(0).AddParagraph("C").Format.Font.Bold = True
        Riga.Cells(0).MergeDown = 2
        Riga.Cells(0).Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(1).AddParagraph("C.1").Format.Alignment = ParagraphAlignment.Center
        ' MergeDown = 1 groups C.1.1 and C.1.2 under the single C.1 code and text.
        Riga.Cells(1).MergeDown = 1
        Riga.Cells(2).AddParagraph("Controllo delle perdite per trasmissione")
        Riga.Cells(2).MergeDown = 1
        Riga.Cells(3).AddParagraph("C.1.1")
        Riga.Cells(4).AddParagraph("Coefficente globale di scambio termico")
        Riga.Cells(5).AddParagraph("4.1.1").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(3).AddParagraph("C.1.2")
        Riga.Cells(4).AddParagraph("Trasmittanta termica dei componenti edilizi")
        ' A range of report paragraphs is written as one literal string. References are plain text
        ' and are never parsed or checked.
        Riga.Cells(5).AddParagraph("da 4.1.2 a 4.1.6").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(1).AddParagraph("C.2").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(2).AddParagraph("Requisiti degli impianti")
        Riga.Cells(3).Shading.Color = Colors.LightGray
        Riga.Cells(4).Shading.Color = Colors.LightGray
        ' C.2 has no scheme reference. Its reference cell is left blank and unshaded, but the
        ' applicability boxes are still printed.
        Riga.Cells(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(0).AddParagraph("D").Format.Font.Bold = True
        ' Section D spans 16 rows (MergeDown = 15): six D.1 items, D.2, D.3, two D.4 items, five
        ' D.5 items and D.6, counted as 6+1+1+2+5+1 = 16.
        Riga.Cells(0).MergeDown = 15
        Riga.Cells(0).Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(1).AddParagraph("D.1").Format.Alignment = ParagraphAlignment.Center
        ' MergeDown = 5 gathers the six sub-items D.1.1 to D.1.6 under one code and requirement
        ' text.
        Riga.Cells(1).MergeDown = 5
        Riga.Cells(2).AddParagraph("Controllo delle perdite per trasmissione")
        Riga.Cells(2).MergeDown = 5
        Riga.Cells(3).AddParagraph("D.1.1")
        Riga.Cells(4).AddParagraph("Trasmittanza termica dei componenti edilizi: chiusure opache verticali")
        Riga.Cells(5).AddParagraph("4.1.3").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(3).AddParagraph("D.1.2")
        Riga.Cells(4).AddParagraph("Trasmittanza termica dei componenti edilizi: chiusure opache orizzontali o inclinate superiori")
        Riga.Cells(5).AddParagraph("4.1.4").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(3).AddParagraph("D.1.3")
        Riga.Cells(4).AddParagraph("Trasmittanza termica dei componenti edilizi: chiusure opache orizzontali inferiori")
        Riga.Cells(5).AddParagraph("4.1.5").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(3).AddParagraph("D.1.4")
        Riga.Cells(4).AddParagraph("Trasmittanza termica e fattore di trasmissione solare delle chiusure trasparenti")
        Riga.Cells(5).AddParagraph("4.1.6").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(3).AddParagraph("D.1.5")
        Riga.Cells(4).AddParagraph("Trasmittanza termica dei componenti edilizi: pareti di separazione")
        ' Rows follow the sub-code order, not the reference order, which is why 4.1.2 appears
        ' after 4.1.6 here.
        Riga.Cells(5).AddParagraph("4.1.2").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(3).AddParagraph("D.1.6")
        Riga.Cells(4).AddParagraph("Condizioni particolari")
        Riga.Cells(5).AddParagraph("4.1.7").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(1).AddParagraph("D.2").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(2).AddParagraph("Configurazione impianti termici")
        Riga.Cells(3).Shading.Color = Colors.LightGray
        Riga.Cells(4).Shading.Color = Colors.LightGray
        ' A single report chapter number is printed as-is; the reference column holds free text of
        ' any granularity.
        Riga.Cells(5).AddParagraph("5").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(1).AddParagraph("D.3").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(2).AddParagraph("Integrazione FER")
        Riga.Cells(3).Shading.Color = Colors.LightGray
        Riga.Cells(4).Shading.Color = Colors.LightGray
        Riga.Cells(5).AddParagraph("6").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(1).AddParagraph("D.4").Format.Alignment = ParagraphAlignment.Center
        ' D.4 groups two sub-items, so MergeDown = 1.
        Riga.Cells(1).MergeDown = 1
        Riga.Cells(2).AddParagraph("Requisiti di efficienza energetica dei sistemi di generazione")
        Riga.Cells(2).MergeDown = 1
        Riga.Cells(3).AddParagraph("D.4.1")
        Riga.Cells(4).AddParagraph("Riferimento dei generatori di calore a combustibile liquido e gassoso")
        ' Several references share one cell as a single string joined by semicolons.
        Riga.Cells(5).AddParagraph("7.2.1 ; 7.6.1").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(3).AddParagraph("D.4.2")
        Riga.Cells(4).AddParagraph("Riferimento delle pompe di calore e macchine frigorifere")
        Riga.Cells(5).AddParagraph("7.2.2 ; 7.4; 7.6.2").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(1).AddParagraph("D.5").Format.Alignment = ParagraphAlignment.Center
        ' D.5 groups five sub-items (D.5.1 to D.5.5), so MergeDown = 4.
        Riga.Cells(1).MergeDown = 4
        Riga.Cells(2).AddParagraph("Requisiti degli impianti")
        Riga.Cells(2).MergeDown = 4
        Riga.Cells(3).AddParagraph("D.5.1")
        Riga.Cells(4).AddParagraph("Requisiti degli impiati termici id climatizzazione invernale")
        Riga.Cells(5).AddParagraph("7.1").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(3).AddParagraph("D.5.2")
        Riga.Cells(4).AddParagraph("Requisiti degli impiati termici di climatizzazione estiva")
        Riga.Cells(5).AddParagraph("7.2").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(3).AddParagraph("D.5.3")
        Riga.Cells(4).AddParagraph("Requisiti degli impiati tecnologici idrico-sanitari")
        Riga.Cells(5).AddParagraph("7.5 ; 7.6").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(3).AddParagraph("D.5.4")
        Riga.Cells(4).AddParagraph("Requisiti degli impiati di illuminazione")
        Riga.Cells(5).AddParagraph("7.7").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(3).AddParagraph("D.5.5")
        Riga.Cells(4).AddParagraph("Requisiti degli impiati di ventilazione")
        Riga.Cells(5).AddParagraph("7.8").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(1).AddParagraph("D.6").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(2).AddParagraph("Adozione di sistemi di termoregolazione e contabilizzazione")
        Riga.Cells(3).Shading.Color = Colors.LightGray
        Riga.Cells(4).Shading.Color = Colors.LightGray
        Riga.Cells(5).AddParagraph("7.9").Format.Alignment = ParagraphAlignment.Center
        ' Last row of the first grid. Together with the rows above, it completes the sixteen-row
        ' span opened by the section D merge.
        Riga.Cells(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        '
        sec.AddParagraph()
        sec.AddParagraph("Mediante l’utilizzo della colonna riportante l’applicabilità dei singoli requisiti in relazione alla tipologia di intervento prevista (vedi Allegato 2 dell’Atto), la tabella sopra riportata può essere efficacemente utilizzata come lista di controllo.")
        ' The page break puts the second grid on its own page, directly after the note.
        sec.AddPageBreak()
        '
        Par = sec.AddParagraph("QUADRO DI SINTESI COMPLESSIVO")
        ' This heading is split into two bold centred paragraphs. Because Par is reassigned, each
        ' one must be formatted separately.
        Par.Format.Font.Size = 10.5
        Par.Format.Font.Bold = True
        Par.Format.Alignment = ParagraphAlignment.Center
        Par = sec.AddParagraph("CORRISPONDENZA REQUISITI / RELAZIONE TECNICA")
        Par.Format.Font.Size = 10.5
        Par.Format.Font.Bold = True
        Par.Format.Alignment = ParagraphAlignment.Center
        '
        sec.AddParagraph("Al fine di semplificare l’applicazione del presente decreto, nella seguente tabella è riportato l’abaco dei requisiti e il corrispondente riferimento della relazione tecnica").Format.Font.Italic = True
        sec.AddParagraph()
        '
        Tabella = sec.AddTable()
        ' Same table defaults as the first grid, so both grids render with identical borders, text
        ' size and vertical alignment.
        Tabella.Borders.Width = "0.1mm"
        Tabella.Format.Font.Size = 6
        Tabella.Rows.VerticalAlignment = VerticalAlignment.Center
        Tabella.Format.Alignment = ParagraphAlignment.Left
        '
        Tabella.AddColumn("8mm")
        Tabella.AddColumn("10mm")
        Tabella.AddColumn("26mm")
        Tabella.AddColumn("10mm")
        Tabella.AddColumn("63mm")
        Tabella.AddColumn("20mm")
        ' The first five columns match the first grid. The last two are 20 mm reference columns,
        ' one per report scheme, giving a total width of 157 mm instead of 160 mm.
        Tabella.AddColumn("20mm")
        '
        Riga = Tabella.AddRow()
        Riga.Format.Font.Bold = True
        Riga.Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(0).AddParagraph("SEZ")
        Riga.Cells(1).AddParagraph("COD")
        Riga.Cells(2).AddParagraph("REQUISITO")
        Riga.Cells(3).AddParagraph("COD")
        Riga.Cells(4).AddParagraph("SPECIFICHE")
        ' Column 5 now holds scheme 1 references and column 6 holds scheme 2 references. This grid
        ' has no applicability column.
        Riga.Cells(5).AddParagraph("SCHEMA RELAZIONE TECNICA 1")
        Riga.Cells(6).AddParagraph("SCHEMA RELAZIONE TECNICA 2")
        '
        Riga = Tabella.AddRow()
        Riga.Cells(0).AddParagraph("A").Format.Font.Bold = True
        ' Section A again spans 8 rows, but here both reference columns are filled. The scheme 2
        ' values repeat the reference column of the first grid, so changing one of them means
        ' editing both tables.
        Riga.Cells(0).MergeDown = 7
        Riga.Cells(0).Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(1).AddParagraph("A.1").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(2).AddParagraph("Controllo della condensazione")
        Riga.Cells(3).Shading.Color = Colors.LightGray
        Riga.Cells(4).Shading.Color = Colors.LightGray
        Riga.Cells(5).AddParagraph("10.1").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(6).AddParagraph("4.1").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(1).AddParagraph("A.2").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(2).AddParagraph("Controllo degli apporti di energia termica in regime estivo")
        Riga.Cells(3).Shading.Color = Colors.LightGray
        Riga.Cells(4).Shading.Color = Colors.LightGray
        Riga.Cells(5).AddParagraph("5.1").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(6).AddParagraph("4.2").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(1).AddParagraph("A.3").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(2).AddParagraph("Trattamento dei fluidi termovettori negli impianti idronici")
        Riga.Cells(3).Shading.Color = Colors.LightGray
        Riga.Cells(4).Shading.Color = Colors.LightGray
        Riga.Cells(5).AddParagraph("11.1.3").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(6).AddParagraph("8.1.3").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(1).AddParagraph("A.4").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(1).MergeDown = 2
        Riga.Cells(2).AddParagraph("Requisiti degli impianti")
        Riga.Cells(2).MergeDown = 2
        Riga.Cells(3).AddParagraph("A.4.1")
        Riga.Cells(4).AddParagraph("Requisiti degli impianti alimentati da biomasse combustibili")
        Riga.Cells(5).AddParagraph("11.2.3").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(6).AddParagraph("8.2.3").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(3).AddParagraph("A.4.2")
        Riga.Cells(4).AddParagraph("Requisiti delle unità di microgenerazione")
        Riga.Cells(5).AddParagraph("11.2.5").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(6).AddParagraph("8.2.4").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(3).AddParagraph("A.4.3")
        Riga.Cells(4).AddParagraph("Requisiti per gli impianti di sollevamento")
        Riga.Cells(5).AddParagraph("11.1.2").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(6).AddParagraph("8.10").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(1).AddParagraph("A.5").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(1).MergeDown = 1
        Riga.Cells(2).AddParagraph("Requisiti degli impianti per il riconoscimento quota FER")
        Riga.Cells(2).MergeDown = 1
        Riga.Cells(3).AddParagraph("A.5.1")
        Riga.Cells(4).AddParagraph("Impianti alimentati da biomasse combustibili")
        Riga.Cells(5).AddParagraph("9.1.4").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(6).AddParagraph("6.2").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(3).AddParagraph("A.5.2")
        Riga.Cells(4).AddParagraph("Pompe di calore")
        Riga.Cells(5).AddParagraph("9.1.5").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(6).AddParagraph("6.3").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        ' Section B appears only in this grid. MergeDown = 13 spans its 14 rows: B.1.1, B.1.2,
        ' B.2, B.3.1 to B.3.3, B.4, B.5, B.6, B.7.1 to B.7.4 and B.8, counted as 2+1+3+3+4+1 = 14.
        Riga.Cells(0).AddParagraph("B").Format.Font.Bold = True
        Riga.Cells(0).MergeDown = 13
        Riga.Cells(0).Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(1).AddParagraph("B.1").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(1).MergeDown = 1
        Riga.Cells(2).AddParagraph("Controllo delle perdite per trasmissione")
        Riga.Cells(2).MergeDown = 1
        Riga.Cells(3).AddParagraph("B.1.1")
        Riga.Cells(4).AddParagraph("Coefficente globale di scambio termico")
        Riga.Cells(5).AddParagraph("4.1").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(6).Shading.Color = Colors.LightGray
        ' The scheme 2 cell is merged down 13 rows, the same count as the section letter. One grey
        ' block therefore fills column 6 for all of section B. Every later B row fills only column
        ' 5, since its Cells(6) lies inside this merge.
        Riga.Cells(6).MergeDown = 13
        '
        Riga = Tabella.AddRow()
        ' Within B.1, columns 0, 1, 2 and 6 are all covered by merges from the row above, leaving
        ' only the sub-code, specification and scheme 1 reference to fill.
        Riga.Cells(3).AddParagraph("B.1.2")
        Riga.Cells(4).AddParagraph("Trasmittanza termica dei componenti edilizi: pareti di separazione")
        Riga.Cells(5).AddParagraph("4.2").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        ' B.2 has no sub-items, so its sub-code and specification cells are shaded, as in the
        ' first grid.
        Riga.Cells(1).AddParagraph("B.2").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(2).AddParagraph("Prestazione energetica globale e parziale")
        Riga.Cells(3).Shading.Color = Colors.LightGray
        Riga.Cells(4).Shading.Color = Colors.LightGray
        Riga.Cells(5).AddParagraph("6").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(1).AddParagraph("B.3").Format.Alignment = ParagraphAlignment.Center
        ' B.3 groups three sub-items, so MergeDown = 2.
        Riga.Cells(1).MergeDown = 2
        Riga.Cells(2).AddParagraph("Controllo degli apporti di energia termica in regime estivo")
        Riga.Cells(2).MergeDown = 2
        Riga.Cells(3).AddParagraph("B.3.1")
        Riga.Cells(4).AddParagraph("Protezione delle chiusure esposte all'irraggiamento solare")
        Riga.Cells(5).AddParagraph("5.2").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(3).AddParagraph("B.3.2")
        Riga.Cells(4).AddParagraph("Controllo dell'area solare equivalente estiva")
        Riga.Cells(5).AddParagraph("5.3").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(3).AddParagraph("B.3.3")
        Riga.Cells(4).AddParagraph("Protezione delle chiusure opache")
        Riga.Cells(5).AddParagraph("5.4").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(1).AddParagraph("B.4").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(2).AddParagraph("Allacciamento a reti di teleriscaldamento / teleraffrescamento")
        Riga.Cells(3).Shading.Color = Colors.LightGray
        Riga.Cells(4).Shading.Color = Colors.LightGray
        Riga.Cells(5).AddParagraph("7").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(1).AddParagraph("B.5").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(2).AddParagraph("Adozione di sistemi di regolazione e controllo")
        Riga.Cells(3).Shading.Color = Colors.LightGray
        Riga.Cells(4).Shading.Color = Colors.LightGray
        Riga.Cells(5).AddParagraph("8.1 e 8.2").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(1).AddParagraph("B.6").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(2).AddParagraph("Configurazione impianti termici")
        Riga.Cells(3).Shading.Color = Colors.LightGray
        Riga.Cells(4).Shading.Color = Colors.LightGray
        Riga.Cells(5).AddParagraph("8.3").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(1).AddParagraph("B.7").Format.Alignment = ParagraphAlignment.Center
        ' B.7 groups four sub-items (B.7.1 to B.7.4), so MergeDown = 3.
        Riga.Cells(1).MergeDown = 3
        Riga.Cells(2).AddParagraph("Produzione e utilizzo di fonti energetiche rinnovabili (FER)")
        Riga.Cells(2).MergeDown = 3
        Riga.Cells(3).AddParagraph("B.7.1")
        Riga.Cells(4).AddParagraph("Apporto di energia termica da fonti energetiche rinnovabili")
        Riga.Cells(5).AddParagraph("9.1").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(3).AddParagraph("B.7.2")
        Riga.Cells(4).AddParagraph("Produzione di energia elettrica da fonti energetiche rinnovabili")
        Riga.Cells(5).AddParagraph("9.2").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(3).AddParagraph("B.7.3")
        Riga.Cells(4).AddParagraph("Condizioni applicative")
        Riga.Cells(5).AddParagraph("9.3").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(3).AddParagraph("B.7.4")
        Riga.Cells(4).AddParagraph("Caratteristiche minime delle unità di microcogenerazione")
        ' The same scheme 1 reference can serve more than one requirement: B.7.4 points to the
        ' same paragraph as A.4.2 above.
        Riga.Cells(5).AddParagraph("11.2.5").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        ' B.8 is the fourteenth and last row of section B, closing both the letter merge and the
        ' grey scheme 2 block.
        Riga.Cells(1).AddParagraph("B.8").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(2).AddParagraph("Requisiti degli Edifici ad energia quasi zero")
        Riga.Cells(3).Shading.Color = Colors.LightGray
        Riga.Cells(4).Shading.Color = Colors.LightGray
        Riga.Cells(5).AddParagraph("2.4").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(0).AddParagraph("C").Format.Font.Bold = True
        ' Section C spans 3 rows, as in the first grid.
        Riga.Cells(0).MergeDown = 2
        Riga.Cells(0).Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(1).AddParagraph("C.1").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(1).MergeDown = 1
        Riga.Cells(2).AddParagraph("Controllo delle perdite per trasmissione")
        Riga.Cells(2).MergeDown = 1
        Riga.Cells(3).AddParagraph("C.1.1")
        Riga.Cells(4).AddParagraph("Coefficente globale di scambio termico")
        Riga.Cells(5).Shading.Color = Colors.LightGray
        ' This mirrors section B. The scheme 1 column is shaded and merged down 18 rows, so the
        ' block covers 19 rows: C's 3 plus D's 16, reaching the last row of the table. From here
        ' on, each row writes its reference only into column 6. Adding a row to C or D means
        ' raising this count along with that section's own merge.
        Riga.Cells(5).MergeDown = 18
        Riga.Cells(6).AddParagraph("4.1.1").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(3).AddParagraph("C.1.2")
        Riga.Cells(4).AddParagraph("Trasmittanta termica dei componenti edilizi")
        Riga.Cells(6).AddParagraph("da 4.1.2 a 4.1.6").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        ' C.2 has no reference in either column: column 5 lies under the grey block and column 6
        ' is left empty.
        Riga.Cells(1).AddParagraph("C.2").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(2).AddParagraph("Requisiti degli impianti")
        Riga.Cells(3).Shading.Color = Colors.LightGray
        Riga.Cells(4).Shading.Color = Colors.LightGray
        '
        Riga = Tabella.AddRow()
        Riga.Cells(0).AddParagraph("D").Format.Font.Bold = True
        ' Section D repeats the first grid's 16-row layout, with the same groupings (six D.1 rows,
        ' two D.4 rows, five D.5 rows), but each row carries only its scheme 2 reference.
        Riga.Cells(0).MergeDown = 15
        Riga.Cells(0).Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(1).AddParagraph("D.1").Format.Alignment = ParagraphAlignment.Center
        ' MergeDown = 5 again gathers D.1.1 to D.1.6 under one code and text.
        Riga.Cells(1).MergeDown = 5
        Riga.Cells(2).AddParagraph("Controllo delle perdite per trasmissione")
        Riga.Cells(2).MergeDown = 5
        Riga.Cells(3).AddParagraph("D.1.1")
        Riga.Cells(4).AddParagraph("Trasmittanza termica dei componenti edilizi: chiusure opache verticali")
        Riga.Cells(6).AddParagraph("4.1.3").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(3).AddParagraph("D.1.2")
        Riga.Cells(4).AddParagraph("Trasmittanza termica dei componenti edilizi: chiusure opache orizzontali o inclinate superiori")
        Riga.Cells(6).AddParagraph("4.1.4").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(3).AddParagraph("D.1.3")
        Riga.Cells(4).AddParagraph("Trasmittanza termica dei componenti edilizi: chiusure opache orizzontali inferiori")
        Riga.Cells(6).AddParagraph("4.1.5").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(3).AddParagraph("D.1.4")
        Riga.Cells(4).AddParagraph("Trasmittanza termica e fattore di trasmissione solare delle chiusure trasparenti")
        Riga.Cells(6).AddParagraph("4.1.6").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(3).AddParagraph("D.1.5")
        Riga.Cells(4).AddParagraph("Trasmittanza termica dei componenti edilizi: pareti di separazione")
        Riga.Cells(6).AddParagraph("4.1.2").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(3).AddParagraph("D.1.6")
        Riga.Cells(4).AddParagraph("Condizioni particolari")
        Riga.Cells(6).AddParagraph("4.1.7").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(1).AddParagraph("D.2").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(2).AddParagraph("Configurazione impianti termici")
        Riga.Cells(3).Shading.Color = Colors.LightGray
        Riga.Cells(4).Shading.Color = Colors.LightGray
        Riga.Cells(6).AddParagraph("5").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(1).AddParagraph("D.3").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(2).AddParagraph("Integrazione FER")
        Riga.Cells(3).Shading.Color = Colors.LightGray
        Riga.Cells(4).Shading.Color = Colors.LightGray
        Riga.Cells(6).AddParagraph("6").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(1).AddParagraph("D.4").Format.Alignment = ParagraphAlignment.Center
        ' D.4 spans two rows with MergeDown = 1, matching its two sub-items.
        Riga.Cells(1).MergeDown = 1
        Riga.Cells(2).AddParagraph("Requisiti di efficienza energetica dei sistemi di generazione")
        Riga.Cells(2).MergeDown = 1
        Riga.Cells(3).AddParagraph("D.4.1")
        Riga.Cells(4).AddParagraph("Riferimento dei generatori di calore a combustibile liquido e gassoso")
        Riga.Cells(6).AddParagraph("7.2.1 ; 7.6.1").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(3).AddParagraph("D.4.2")
        Riga.Cells(4).AddParagraph("Riferimento delle pompe di calore e macchine frigorifere")
        Riga.Cells(6).AddParagraph("7.2.2 ; 7.4; 7.6.2").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(1).AddParagraph("D.5").Format.Alignment = ParagraphAlignment.Center
        ' D.5 spans five rows with MergeDown = 4, matching D.5.1 to D.5.5.
        Riga.Cells(1).MergeDown = 4
        Riga.Cells(2).AddParagraph("Requisiti degli impianti")
        Riga.Cells(2).MergeDown = 4
        Riga.Cells(3).AddParagraph("D.5.1")
        Riga.Cells(4).AddParagraph("Requisiti degli impiati termici id climatizzazione invernale")
        Riga.Cells(6).AddParagraph("7.1").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(3).AddParagraph("D.5.2")
        Riga.Cells(4).AddParagraph("Requisiti degli impiati termici di climatizzazione estiva")
        Riga.Cells(6).AddParagraph("7.2").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(3).AddParagraph("D.5.3")
        Riga.Cells(4).AddParagraph("Requisiti degli impiati tecnologici idrico-sanitari")
        Riga.Cells(6).AddParagraph("7.5 ; 7.6").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(3).AddParagraph("D.5.4")
        Riga.Cells(4).AddParagraph("Requisiti degli impiati di illuminazione")
        Riga.Cells(6).AddParagraph("7.7").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(3).AddParagraph("D.5.5")
        Riga.Cells(4).AddParagraph("Requisiti degli impiati di ventilazione")
        Riga.Cells(6).AddParagraph("7.8").Format.Alignment = ParagraphAlignment.Center
        '
        Riga = Tabella.AddRow()
        Riga.Cells(1).AddParagraph("D.6").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(2).AddParagraph("Adozione di sistemi di termoregolazione e contabilizzazione")
        Riga.Cells(3).Shading.Color = Colors.LightGray
        Riga.Cells(4).Shading.Color = Colors.LightGray
        ' Final row of the second grid. It closes the section D letter merge and the grey scheme 1
        ' block opened in section C, and nothing more is added to the section afterwards.
        Riga.Cells(6).AddParagraph("7.9").Format.Alignment = ParagraphAlignment.Center
        '
    End Sub
End Module
