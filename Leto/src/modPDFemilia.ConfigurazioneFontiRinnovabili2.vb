' Builds sections 5 and 6 of a blank technical report form as MigraDoc content. The content covers
' heating-system configuration obligations, the minimum renewable share for domestic hot water,
' and biomass and heat-pump requirements. Both subs only append headings, "[_]" tick-box lines,
' dotted fill-in areas and bordered tables to the Section passed in, so the order the caller
' invokes them decides where these sections land. No data is read or computed: every value is left
' for hand completion. They share the module-level variables Par, Tabella and Riga, which each
' step overwrites with the object it is about to format.
Imports PdfSharp
Imports MigraDoc.DocumentObjectModel, MigraDoc.DocumentObjectModel.Tables, MigraDoc.Rendering, MigraDoc.RtfRendering
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing

Partial Module modPDFemilia
#Region "Variabili"
#End Region
#Region "Relazione Tecnica - Emilia"

    ''' <summary>
    ''' Writes section 5 (subsections 5.1 to 5.3), each as a bold title, a small italic requirement
    ''' reference, a bold scope heading, then tick-box options. Sections 5.2 and 5.3 also have a "Si
    ''' assevera che" declaration.
    ''' </summary>
    Public Sub Scrivi5Emilia2(ByRef sec As Section)
        ' AddParagraph returns the new paragraph, so its bold style can be set in the same
        ' statement without keeping a reference.
        sec.AddParagraph("5. CONFIGURAZIONE DELL’IMPIANTO TERMICO").Format.Font.Bold = True
        ' Par is kept here because the reference line needs two format changes: italic and 7pt
        ' size.
        Par = sec.AddParagraph("(Requisito All.2 Sezione D.2)")
        Par.Format.Font.Italic = True
        Par.Format.Font.Size = 7
        ' Empty paragraphs act as vertical spacing between blocks throughout both subs.
        sec.AddParagraph()
        sec.AddParagraph("5.1" & vbTab & "OBBLIGO DIAGNOSI ENERGETICA").Format.Font.Bold = True
        Par = sec.AddParagraph("(Requisito All.2 Sezione D.2 punto 1)")
        Par.Format.Font.Italic = True
        Par.Format.Font.Size = 7
        sec.AddParagraph()
        sec.AddParagraph("Ambito di applicazione dell’intervento:").Format.Font.Bold = True
        sec.AddParagraph("[_] NUOVA INSTALLAZIONE impianti termici, in edifici esistenti, con potenza termica nominale del generatore maggiore o uguale a 100 kW")
        sec.AddParagraph("[_] RISTRUTTURAZIONE impianti termici, in edifici esistenti, con potenza termica nominale del generatore maggiore o uguale a 100 kW")
        sec.AddParagraph("[_] SOSTITUZIONE DEL GENERATORE DI CALORE, in edifici esistenti, con potenza termica nominale del generatore maggiore o uguale a 100 kW")
        sec.AddParagraph("[_] l’intervento NON RIENTRA tra gli ambiti sopra individuati, pertanto è escluso dal rispetto del presente requisito")
        sec.AddParagraph()
        sec.AddParagraph("[_] Si allega la diagnosi energetica conforme a quanto previsto nell’Allegato 2 Sezione D.2 del presente atto")
        sec.AddParagraph()
        sec.AddParagraph("5.2" & vbTab & "OBBLIGO IMPIANTI TERMICI CENTRALIZZATI PER EDIFICI PUBBLICI O A USO PUBBLICO").Format.Font.Bold = True
        Par = sec.AddParagraph("(Requisito All.2 Sezione D.2 punto 2)")
        Par.Format.Font.Italic = True
        Par.Format.Font.Size = 7
        sec.AddParagraph()
        sec.AddParagraph("Ambito di applicazione dell’intervento:").Format.Font.Bold = True
        sec.AddParagraph("[_] NUOVA INSTALLAZIONE impianti termici in edifici pubblici o ad uso pubblico")
        sec.AddParagraph("[_] RISTRUTTURAZIONE impianti termici in edifici pubblici o ad uso pubblico")
        sec.AddParagraph("[_] l’intervento NON RIENTRA tra gli ambiti sopra individuati, pertanto è escluso dal rispetto del presente requisito")
        sec.AddParagraph()
        sec.AddParagraph("Si assevera che")
        sec.AddParagraph("[_] L’edificio è dotato di un impianto termico centralizzato per la climatizzazione invernale e per la climatizzazione estiva (se prevista)")
        sec.AddParagraph()
        sec.AddParagraph("5.3" & vbTab & "OBBLIGO DI COLLEGAMENTO A SISTEMI DI EVACUAZIONE DEI PRODOTTI DA COMBUSTIONE PER IMPIANTI INSTALLATI SUCCESSIVAMENTE AL 31 AGOSTO 2013").Format.Font.Bold = True
        Par = sec.AddParagraph("(Requisito All.2 Sezione D.2 punto 3, 4 e 5)")
        Par.Format.Font.Italic = True
        Par.Format.Font.Size = 7
        sec.AddParagraph()
        sec.AddParagraph("Ambito di applicazione dell’intervento:").Format.Font.Bold = True
        sec.AddParagraph("[_] NUOVA INSTALLAZIONE di impianto termico in edifici esistenti")
        sec.AddParagraph("[_] RISTRUTTURAZIONE di impianto termico in edifici esistenti")
        sec.AddParagraph("[_] SOSTITUZIONE DEL GENERATORE DI CALORE in edifici esistenti")
        sec.AddParagraph("[_] l’intervento NON RIENTRA tra gli ambiti sopra individuati, pertanto è escluso dal rispetto del presente requisito")
        sec.AddParagraph()
        sec.AddParagraph("Si assevera che")
        sec.AddParagraph("[_] Il collegamento ad appositi camini, canne fumarie o sistemi di evacuazione dei prodotti della combustione prevede lo sbocco sopra il tetto dell’edificio alla quota prescritta dalla regolamentazione tecnica vigente.")
    End Sub

    ''' <summary>
    ''' Writes section 6: scope options, a description box, the renewable-coverage table (6.1), and
    ''' the biomass (6.2) and heat-pump (6.3) requirement blocks. It ends with the two closing tick
    ''' boxes.
    ''' </summary>
    Public Sub Scrivi6Emilia2(ByRef sec As Section)
        sec.AddParagraph("6. DOTAZIONE MINIMA DI ENERGIA TERMICA PRODOTTA DA FONTI ENERGETICHE RINNOVABILI PER LA PRODUZIONE DI ACQUA CALDA SANITARIA").Format.Font.Bold = True
        Par = sec.AddParagraph("(Requisito All.2 Sezione D.3)")
        Par.Format.Font.Italic = True
        Par.Format.Font.Size = 7
        sec.AddParagraph()
        sec.AddParagraph("Ambito di applicazione dell’intervento:").Format.Font.Bold = True
        sec.AddParagraph("[_] nuova installazione di impianti termici in edifici esistenti")
        sec.AddParagraph("[_] ristrutturazione di impianti termici in edifici esistenti")
        sec.AddParagraph("[_] IL REQUISITO NON SI APPLICA in quanto consumo standard di acqua calda sanitaria dell’edificio esistente è minore di 40 litri/giorno")
        sec.AddParagraph()
        sec.AddParagraph("6.1 Dotazione minima di energia termica da FER per produzione ACS").Format.Font.Bold = True
        sec.AddParagraph()
        ' A one-column, 155mm table used only to draw a bordered box around the free-text
        ' description area.
        Tabella = sec.AddTable
        ' A plain number converts to a MigraDoc Unit in points, giving a hairline border.
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("155mm")

        Riga = Tabella.AddRow
        Riga.Height = "30mm"
        Riga(0).AddParagraph("Descrizione impianto:").Format.Font.Bold = True
        ' The dotted runs give the reader room to write by hand inside the 30mm row.
        Riga(0).AddParagraph("………………………………………………………………………………………………… " &
                             "………………………………………………………………………………………………… " &
                             "………………………………………………………………………………………………… " &
                             "…………………………………………………………………………………………………")
        Par = sec.AddParagraph("(Riportare la descrizione, caratteristiche tecniche e schemi funzionali, anche in allegato)")
        Par.Format.Font.Size = 7
        Par.Format.Font.Italic = True
        sec.AddParagraph()

        ' Table-level font and alignment apply to every cell. Column 0 overrides the alignment to
        ' Left row by row. The four widths sum to 165mm.
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.Format.Font.Size = 7
        Tabella.Format.Alignment = ParagraphAlignment.Center
        Tabella.Rows.VerticalAlignment = VerticalAlignment.Center
        Tabella.AddColumn("90mm")
        Tabella.AddColumn("30mm")
        Tabella.AddColumn("10mm")
        Tabella.AddColumn("35mm")

        Riga = Tabella.AddRow
        Riga(0).AddParagraph("Specifiche")
        Riga(0).Format.Alignment = ParagraphAlignment.Left
        Riga(0).Format.Font.Italic = True
        ' This and the zero left-border widths on the following rows hide the table's left edge
        ' along the text column.
        Riga(0).Borders.Left.Color = Colors.White
        Riga(1).AddParagraph("valore")
        Riga(2).AddParagraph("u.m.")
        ' MergeDown = 3 joins this cell with the three rows added below: A, B and the percentage
        ' row. The verification box therefore spans all four rows of the table.
        Riga(3).MergeDown = 3
        ' The asterisk on NA refers to the footnote written after the table.
        Riga(3).AddParagraph("(verifica, barrare)" & vbCrLf & vbCrLf & "[_]NA* [_]SI [_]NO")

        Riga = Tabella.AddRow
        Riga(0).AddParagraph("A - Fabbisogno di energia primaria annuo da fonti rinnovabili per la produzione di ACS, il riscaldamento e il raffrescamento")
        Riga(0).Format.Alignment = ParagraphAlignment.Left
        Riga(0).Borders.Left.Width = 0
        ' Only the unit column is filled. The value column (index 1) is left empty for hand entry.
        Riga(2).AddParagraph("kWh")

        Riga = Tabella.AddRow
        Riga(0).AddParagraph("B - Fabbisogno totale annuo di energia primaria, da fonti rinnovabili e non rinnovabili, per la produzione di ACS, il riscaldamento e il raffrescamento")
        Riga(0).Format.Alignment = ParagraphAlignment.Left
        Riga(0).Borders.Left.Width = 0
        Riga(2).AddParagraph("kWh")

        Riga = Tabella.AddRow
        ' The percentage is a label only. The form leaves it for the reader to compute from rows A
        ' and B.
        Riga(0).AddParagraph("Percentuale di copertura del fabbisogno annuo (A / B)")
        Riga(0).Format.Alignment = ParagraphAlignment.Left
        Riga(0).Borders.Left.Width = 0
        Riga(2).AddParagraph("%")
        ' Footnote explaining the "NA*" option in the merged verification cell.
        sec.AddParagraph("* N.A. (non applicabile)").Format.Font.Size = 7
        sec.AddParagraph()
        sec.AddParagraph()
        ' Paragraph-level bold applies to the whole title.
        Par = sec.AddParagraph("6.2 Requisiti dei generatori di calore ai fini del riconoscimento della quota FER, nel caso di generatori ALIMENTATI A BIOMASSE COMBUSTIBILI")
        Par.Format.Font.Bold = True
        ' The appended note overrides the bold with its own flags, combined with Or, so it prints
        ' plain italic after the bold title.
        Par.AddFormattedText(" (compilare solo se presente)", TextFormat.NotBold Or TextFormat.Italic)
        sec.AddParagraph("(Allegato 2 sezione A.5.1)").Format.Font.Size = 7
        ' The leading tab indents the sub-item under the numbered title.
        Par = sec.AddParagraph(vbTab & "a) Requisiti degli impianti alimentati da biomasse combustibili")
        Par.Format.Font.Bold = True
        Par.Format.Font.Italic = True
        sec.AddParagraph()
        ' The cross-reference to section 12 is fixed text. If section numbering changes, this
        ' string must be edited by hand.
        sec.AddParagraph("[_] i valori del rendimento termico utile nominale, i limiti di emissione e le tipologie di biomasse combustibili, rispettano i valori limiti previsti nel caso di utilizzo di generatori a biomassa, come riportato nella successiva sezione 12 della presente relazione tecnica")
        sec.AddParagraph()
        sec.AddParagraph()
        Par = sec.AddParagraph(vbTab & "b) Rispetto del valore di trasmittanza termica U delle strutture edilizie")
        Par.Format.Font.Bold = True
        Par.Format.Font.Italic = True
        sec.AddParagraph()
        ' The "4.1" reference is likewise literal text and is not tied to the actual numbering.
        sec.AddParagraph("[_] i valori di trasmittanza termica delle strutture edilizie opache e trasparenti rispettano i limiti previsti nel caso di utilizzo di generatori a biomassa, come riportato alla precedente sezione 4.1 della presente relazione tecnica.")
        sec.AddParagraph()
        sec.AddParagraph()
        Par = sec.AddParagraph("6.3 Requisiti dei generatori di calore ai fini del riconoscimento della quota FER, nel caso di POMPE DI CALORE")
        Par.Format.Font.Bold = True
        Par.AddFormattedText(" (compilare se presente)", TextFormat.NotBold Or TextFormat.Italic)
        sec.AddParagraph("(Allegato 2 sezione A.5.2)").Format.Font.Size = 7
        ' Seven columns: six at 24mm and one at 21mm, summing to 165mm, the same width as the 6.1
        ' table.
        Tabella = sec.AddTable
        Tabella.Borders.Width = 0.1
        Tabella.Format.Font.Size = 7
        Tabella.Rows.VerticalAlignment = VerticalAlignment.Center
        Tabella.AddColumn("24mm")
        Tabella.AddColumn("24mm")
        Tabella.AddColumn("24mm")
        Tabella.AddColumn("24mm")
        Tabella.AddColumn("21mm")
        Tabella.AddColumn("24mm")
        Tabella.AddColumn("24mm")

        Riga = Tabella.AddRow
        ' Alignment set on the row centers only this header row. The data rows below keep the
        ' default alignment.
        Riga.Format.Alignment = ParagraphAlignment.Center
        Riga(0).AddParagraph("Pompa di calore (denominazione)")
        Riga(1).AddParagraph("Tipologia di alimentazione (gas/elettrica)")
        Riga(2).AddParagraph("Valore SCOP")
        Riga(3).AddParagraph("Valore SPF")
        Riga(4).AddParagraph("Valore SPF, limite per FER")
        Riga(5).AddParagraph("Verifica (barrare)")
        Riga(6).AddParagraph("ERES* (kWh/anno)")

        ' One of two identical placeholder rows. Cells 0 to 4 get dots and cell 5 a tick pair,
        ' while the ERES column (index 6) is left blank.
        Riga = Tabella.AddRow
        Riga(0).AddParagraph("........")
        Riga(1).AddParagraph("........")
        Riga(2).AddParagraph("........")
        Riga(3).AddParagraph("........")
        Riga(4).AddParagraph("........")
        Riga(5).AddParagraph("[_]SI [_]NO")

        Riga = Tabella.AddRow
        Riga(0).AddParagraph("........")
        Riga(1).AddParagraph("........")
        Riga(2).AddParagraph("........")
        Riga(3).AddParagraph("........")
        Riga(4).AddParagraph("........")
        Riga(5).AddParagraph("[_]SI [_]NO")
        ' Footnote explaining the "ERES*" header in column 6.
        sec.AddParagraph("* ERES = Quantità di energia rinnovabile attribuibile alla pompa di calore, espresso in kWh/anno").Format.Font.Size = 7
        sec.AddParagraph()
        ' These two options are opposites. The reader ticks the one that matches the verification
        ' result in the table above.
        sec.AddParagraph("[_] l’energia da pompa di calore E’ da considerarsi energia da fonti rinnovabili")
        sec.AddParagraph("[_] l’energia da pompa di calore NON E’ da considerarsi energia da fonti rinnovabili")
    End Sub
#End Region

End Module
