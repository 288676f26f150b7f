' Writes a summary table into a MigraDoc section. The table pairs each requirement code in
' sections A and B with the chapter of technical report scheme 1 that covers it, and sits between
' a centred title, an italic introduction and a closing note. All text is fixed, and nothing is
' read from the imported database or table helpers here. The work goes through the variables Par,
' Tabella and Riga instead of locals, so each AddRow must be followed by filling that row before
' the next AddRow replaces Riga. Vertical grouping is done entirely with MergeDown counts, so
' adding or removing a row means changing the counts of both the enclosing group and the section
' letter.
Imports Leto.Database
Imports Leto.DataGridView
Imports Leto.Tabelle
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Styles
Imports MigraDoc.DocumentObjectModel.Tables
Partial Module modPDFemilia

#Region "Scrittura pezzi delle tabelle 1 e 2 Emilia Romagna"

    ''' <summary>
    ''' Appends title, introduction, spacer, table, spacer and closing note to sec, in that order.
    ''' The section is only added to and never replaced.
    ''' </summary>
    Public Sub ScriviSintesiEmilia(ByRef sec As Section)
        'QUADRO DI SINTESI – CORRISPONDENZA REQUISITI/RELAZIONE TECNICA
        Par = sec.AddParagraph("QUADRO DI SINTESI – CORRISPONDENZA REQUISITI/RELAZIONE TECNICA")
        ' Only the title takes these settings, because Par still holds the title paragraph at this
        ' point.
        Par.Format.Font.Size = 10.5
        Par.Format.Font.Bold = True
        Par.Format.Alignment = ParagraphAlignment.Center

        ' The italic flag is set on the paragraph returned by AddParagraph, so Par keeps pointing
        ' at the title.
        sec.AddParagraph("Al fine di semplificare l’applicazione del presente decreto, nella seguente tabella è riportato l’abaco dei requisiti e il corrispondente riferimento della relazione tecnica").Format.Font.Italic = True

        ' An empty paragraph works as vertical space between the introduction and the table.
        sec.AddParagraph()
        Tabella = sec.AddTable
        ' MigraDoc converts the string "0.1mm" to a Unit, so the border width can be given as
        ' text.
        Tabella.Borders.Width = "0.1mm"
        ' The 6 pt font and left alignment are table-wide defaults; the header row and single
        ' cells override alignment below.
        Tabella.Format.Font.Size = 6
        Tabella.Rows.VerticalAlignment = VerticalAlignment.Center
        Tabella.Format.Alignment = ParagraphAlignment.Left
        ' There are seven columns, addressed below as cell indexes 0 to 6: section, code,
        ' requirement, sub-code, specification, report reference, applicability. Widths add up to
        ' 8+10+26+10+63+17+26 = 160 mm.
        Tabella.AddColumn("8mm")
        Tabella.AddColumn("10mm")
        Tabella.AddColumn("26mm")
        Tabella.AddColumn("10mm")
        Tabella.AddColumn("63mm")
        Tabella.AddColumn("17mm")
        Tabella.AddColumn("26mm")
        ' Formatting set on the row applies to all seven header cells, so bold and centring need
        ' not be repeated per cell.
        Riga = Tabella.AddRow
        Riga.Format.Font.Bold = True
        Riga.Format.Alignment = ParagraphAlignment.Center
        Riga(0).AddParagraph("SEZ")
        Riga(1).AddParagraph("COD")
        Riga(2).AddParagraph("REQUISITO")
        Riga(3).AddParagraph("COD")
        Riga(4).AddParagraph("SPECIFICHE")
        Riga(5).AddParagraph("SCHEMA RELAZIONE TECNICA 1")
        Riga(6).AddParagraph("APPLICABILE")

        ' MergeDown = 7 stretches the "A" cell over this row and 7 more, which gives 8 rows. That
        ' matches A.1, A.2, A.3, three A.4 rows and two A.5 rows (1+1+1+3+2 = 8).
        Riga = Tabella.AddRow
        Riga(0).AddParagraph("A").Format.Font.Bold = True
        Riga(0).MergeDown = 7
        Riga(0).Format.Alignment = ParagraphAlignment.Center
        Riga(1).AddParagraph("A.1").Format.Alignment = ParagraphAlignment.Center
        Riga(2).AddParagraph("Controllo della condensazione")
        ' When a requirement has no sub-code, the sub-code and specification cells stay empty and
        ' are shaded grey instead.
        Riga(3).Shading.Color = Colors.LightGray
        Riga(4).Shading.Color = Colors.LightGray
        Riga(5).AddParagraph("10.1").Format.Alignment = ParagraphAlignment.Center
        ' The applicability cell holds printed tick boxes only; the choice is left to whoever
        ' fills in the document.
        Riga(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        Riga = Tabella.AddRow
        Riga(1).AddParagraph("A.2").Format.Alignment = ParagraphAlignment.Center
        Riga(2).AddParagraph("Controllo degli apporti di energia termica in regime estivo")
        Riga(3).Shading.Color = Colors.LightGray
        Riga(4).Shading.Color = Colors.LightGray
        Riga(5).AddParagraph("5.1").Format.Alignment = ParagraphAlignment.Center
        Riga(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        Riga = Tabella.AddRow
        Riga(1).AddParagraph("A.3").Format.Alignment = ParagraphAlignment.Center
        Riga(2).AddParagraph("Trattamento dei fluidi termovettori negli impianti idronici")
        Riga(3).Shading.Color = Colors.LightGray
        Riga(4).Shading.Color = Colors.LightGray
        Riga(5).AddParagraph("11.1.3").Format.Alignment = ParagraphAlignment.Center
        Riga(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        ' A.4 has three sub-requirements, so code and requirement merge down 2, covering this row
        ' and the next two. Those rows then fill only cells 3 to 6, because cells 0 to 2 are
        ' covered by merges.
        Riga = Tabella.AddRow
        Riga(1).AddParagraph("A.4").Format.Alignment = ParagraphAlignment.Center
        Riga(1).MergeDown = 2
        Riga(2).AddParagraph("Requisiti degli impianti")
        Riga(2).MergeDown = 2
        Riga(3).AddParagraph("A.4.1")
        Riga(4).AddParagraph("Requisiti degli impianti alimentati da biomasse combustibili")
        Riga(5).AddParagraph("11.2.3").Format.Alignment = ParagraphAlignment.Center
        Riga(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        Riga = Tabella.AddRow
        Riga(3).AddParagraph("A.4.2")
        Riga(4).AddParagraph("Requisiti delle unità di microgenerazione")
        Riga(5).AddParagraph("11.2.5").Format.Alignment = ParagraphAlignment.Center
        Riga(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        Riga = Tabella.AddRow
        Riga(3).AddParagraph("A.4.3")
        Riga(4).AddParagraph("Requisiti per gli impianti di sollevamento")
        Riga(5).AddParagraph("11.1.2").Format.Alignment = ParagraphAlignment.Center
        Riga(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center

        ' A.5 has two sub-requirements, so code and requirement merge down 1 and the next row
        ' fills only cells 3 to 6.
        Riga = Tabella.AddRow
        Riga(1).AddParagraph("A.5").Format.Alignment = ParagraphAlignment.Center
        Riga(1).MergeDown = 1
        Riga(2).AddParagraph("Requisiti degli impianti per il riconoscimento quota FER")
        Riga(2).MergeDown = 1
        Riga(3).AddParagraph("A.5.1")
        Riga(4).AddParagraph("Impianti alimentati da biomasse combustibili")
        Riga(5).AddParagraph("9.1.4").Format.Alignment = ParagraphAlignment.Center
        Riga(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        Riga = Tabella.AddRow
        Riga(3).AddParagraph("A.5.2")
        Riga(4).AddParagraph("Pompe di calore")
        Riga(5).AddParagraph("9.1.5").Format.Alignment = ParagraphAlignment.Center
        Riga(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center

        ' MergeDown = 13 stretches the "B" cell over 14 rows: B.1 (2), B.2 (1), B.3 (3), B.4 (1),
        ' B.5 (1), B.6 (1), B.7 (4) and B.8 (1), which add up to 14. This count must be changed
        ' whenever a B row is added or removed.
        Riga = Tabella.AddRow
        Riga(0).AddParagraph("B").Format.Font.Bold = True
        Riga(0).MergeDown = 13
        Riga(0).Format.Alignment = ParagraphAlignment.Center
        Riga(1).AddParagraph("B.1").Format.Alignment = ParagraphAlignment.Center
        ' B.1 spans two rows (B.1.1 and B.1.2), matching MergeDown = 1 on both the code and the
        ' requirement cell.
        Riga(1).MergeDown = 1
        Riga(2).AddParagraph("Controllo delle perdite per trasmissione")
        Riga(2).MergeDown = 1
        Riga(3).AddParagraph("B.1.1")
        Riga(4).AddParagraph("Coefficente globale di scambio termico")
        Riga(5).AddParagraph("4.1").Format.Alignment = ParagraphAlignment.Center
        Riga(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        Riga = Tabella.AddRow
        Riga(3).AddParagraph("B.1.2")
        Riga(4).AddParagraph("Trasmittanza termica dei componenti edilizi: pareti di separazione")
        Riga(5).AddParagraph("4.2").Format.Alignment = ParagraphAlignment.Center
        Riga(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        ' B.2 is a single row without sub-codes, so it is shaded like A.1 and needs no merge.
        Riga = Tabella.AddRow
        Riga(1).AddParagraph("B.2").Format.Alignment = ParagraphAlignment.Center
        Riga(2).AddParagraph("Prestazione energetica globale e parziale")
        Riga(3).Shading.Color = Colors.LightGray
        Riga(4).Shading.Color = Colors.LightGray
        Riga(5).AddParagraph("6").Format.Alignment = ParagraphAlignment.Center
        Riga(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        ' B.3 spans three rows, B.3.1 to B.3.3, through MergeDown = 2 on cells 1 and 2.
        Riga = Tabella.AddRow
        Riga(1).AddParagraph("B.3").Format.Alignment = ParagraphAlignment.Center
        Riga(1).MergeDown = 2
        Riga(2).AddParagraph("Controllo degli apporti di energia termica in regime estivo")
        Riga(2).MergeDown = 2
        Riga(3).AddParagraph("B.3.1")
        Riga(4).AddParagraph("Protezione delle chiusure esposte all'irraggiamento solare")
        Riga(5).AddParagraph("5.2").Format.Alignment = ParagraphAlignment.Center
        Riga(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        Riga = Tabella.AddRow
        Riga(3).AddParagraph("B.3.2")
        Riga(4).AddParagraph("Controllo dell'area solare equivalente estiva")
        Riga(5).AddParagraph("5.3").Format.Alignment = ParagraphAlignment.Center
        Riga(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        Riga = Tabella.AddRow
        Riga(3).AddParagraph("B.3.3")
        Riga(4).AddParagraph("Protezione delle chiusure opache")
        Riga(5).AddParagraph("5.4").Format.Alignment = ParagraphAlignment.Center
        Riga(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        ' B.4, B.5 and B.6 are each a single shaded row, each counted once in the MergeDown of the
        ' "B" cell.
        Riga = Tabella.AddRow
        Riga(1).AddParagraph("B.4").Format.Alignment = ParagraphAlignment.Center
        Riga(2).AddParagraph("Allacciamento a reti di teleriscaldamento / teleraffrescamento")
        Riga(3).Shading.Color = Colors.LightGray
        Riga(4).Shading.Color = Colors.LightGray
        Riga(5).AddParagraph("7").Format.Alignment = ParagraphAlignment.Center
        Riga(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        Riga = Tabella.AddRow
        Riga(1).AddParagraph("B.5").Format.Alignment = ParagraphAlignment.Center
        Riga(2).AddParagraph("Adozione di sistemi di regolazione e controllo")
        Riga(3).Shading.Color = Colors.LightGray
        Riga(4).Shading.Color = Colors.LightGray
        ' One reference cell can hold two chapters; here it is plain text, "8.1 e 8.2".
        Riga(5).AddParagraph("8.1 e 8.2").Format.Alignment = ParagraphAlignment.Center
        Riga(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        Riga = Tabella.AddRow
        Riga(1).AddParagraph("B.6").Format.Alignment = ParagraphAlignment.Center
        Riga(2).AddParagraph("Configurazione impianti termici")
        Riga(3).Shading.Color = Colors.LightGray
        Riga(4).Shading.Color = Colors.LightGray
        Riga(5).AddParagraph("8.3").Format.Alignment = ParagraphAlignment.Center
        Riga(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        ' B.7 spans four rows, B.7.1 to B.7.4, through MergeDown = 3. This is the last multi-row
        ' group inside section B.
        Riga = Tabella.AddRow
        Riga(1).AddParagraph("B.7").Format.Alignment = ParagraphAlignment.Center
        Riga(1).MergeDown = 3
        Riga(2).AddParagraph("Produzione e utilizzo di fonti energetiche rinnovabili (FER)")
        Riga(2).MergeDown = 3
        Riga(3).AddParagraph("B.7.1")
        Riga(4).AddParagraph("Apporto di energia termica da fonti energetiche rinnovabili")
        Riga(5).AddParagraph("9.1").Format.Alignment = ParagraphAlignment.Center
        Riga(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        Riga = Tabella.AddRow
        Riga(3).AddParagraph("B.7.2")
        Riga(4).AddParagraph("Produzione di energia elettrica da fonti energetiche rinnovabili")
        Riga(5).AddParagraph("9.2").Format.Alignment = ParagraphAlignment.Center
        Riga(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        Riga = Tabella.AddRow
        Riga(3).AddParagraph("B.7.3")
        Riga(4).AddParagraph("Condizioni applicative")
        Riga(5).AddParagraph("9.3").Format.Alignment = ParagraphAlignment.Center
        Riga(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        Riga = Tabella.AddRow
        Riga(3).AddParagraph("B.7.4")
        Riga(4).AddParagraph("Caratteristiche minime delle unità di microcogenerazione")
        ' B.7.4 points to the same chapter, 11.2.5, as A.4.2, so both rows refer to one part of
        ' the report.
        Riga(5).AddParagraph("11.2.5").Format.Alignment = ParagraphAlignment.Center
        Riga(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center
        ' B.8 is the last row under the "B" merge, which makes it the 14th row counted from the
        ' row that set MergeDown = 13.
        Riga = Tabella.AddRow
        Riga(1).AddParagraph("B.8").Format.Alignment = ParagraphAlignment.Center
        Riga(2).AddParagraph("Requisiti degli Edifici ad energia quasi zero")
        Riga(3).Shading.Color = Colors.LightGray
        Riga(4).Shading.Color = Colors.LightGray
        Riga(5).AddParagraph("2.4").Format.Alignment = ParagraphAlignment.Center
        Riga(6).AddParagraph("[_] SI’ [_] NO").Format.Alignment = ParagraphAlignment.Center

        ' Another empty paragraph separates the table from the closing note, just as before the
        ' table.
        sec.AddParagraph()
        ' The closing note uses the section's default style with no italic or bold override. It
        ' explains that the applicability column turns the table into a checklist.
        sec.AddParagraph("Mediante l’utilizzo della colonna riportante l’applicabilità dei singoli requisiti in relazione alla tipologia di intervento prevista (vedi Allegato 2 dell’Atto), la tabella sopra riportata può essere efficacemente utilizzata come lista di controllo.")

    End Sub

#End Region


End Module
