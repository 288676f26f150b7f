' Writes sections 5, 6 and 7 of a blank report form into a MigraDoc Section, using only literal
' text: headings, requirement references, tables with dotted placeholders, and "[_]" boxes to be
' ticked by hand. The three Scrivi subs append to whatever section they receive, in call order,
' and add no page breaks, so the caller's order sets the layout. They all reassign the shared Par,
' Tabella and Riga variables, so each step must finish with the current table or row before the
' next AddTable or AddRow replaces it. ScriviPedice turns "|"-delimited text into alternating
' normal and subscript runs, and Scrivi6Emilia uses it for its symbols.
Imports torvemex.gas
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Tables
Imports MigraDoc.Rendering
Imports MigraDoc.RtfRendering
Imports PdfSharp
Partial Module modPDFemilia


    ''' <summary>
    ''' Appends section 5, the summer heat-gain checks, as subsections 5.1 to 5.4. Each check is a
    ''' header row plus two placeholder rows, followed by a small-print footnote that explains the
    ''' asterisks in the "Verifica" boxes.
    ''' </summary>
    Public Sub Scrivi5Emilia(ByRef sec As Section)
        sec.AddParagraph("5.	CONTROLLO DEGLI APPORTI DI ENERGIA TERMICA IN REGIME ESTIVO").Format.Font.Bold = True
        sec.AddParagraph()
        sec.AddParagraph("5.1	ELEMENTI TECNICI DELL’INVOLUCRO STRUTTURE DI COPERTURA DEGLI EDIFICI").Format.Font.Bold = True
        Par = sec.AddParagraph("(Requisito All.2 Sezione A.2)")
        Par.Format.Font.Italic = True
        Par.Format.Font.Size = 7
        sec.AddParagraph()
        ' Column widths total 7+33+39+39+39 = 157mm, the same width as the single 157mm boxes
        ' below, so the tables line up. The columns are added before the first AddRow so that each
        ' row has one cell per column and Riga(0) to Riga(4) are valid.
        Tabella = sec.AddTable()
        ' The table border is zero, so lines appear only on rows that set their own Borders.Width
        ' of 0.1.
        Tabella.Borders.Width = 0
        Tabella.AddColumn("7mm")
        Tabella.AddColumn("33mm")
        Tabella.AddColumn("39mm")
        Tabella.AddColumn("39mm")
        Tabella.AddColumn("39mm")
        Riga = Tabella.AddRow()
        Riga.Borders.Width = 0.1
        Riga(0).AddParagraph("n.")
        Riga(1).AddParagraph("Denominazione struttura")
        Riga(2).AddParagraph("Valore riflettanza per le coperture")
        Riga(3).AddParagraph("Valore limite riflettanza per le coperture")
        Riga(4).AddParagraph("Verifica (barrare)")
        Riga = Tabella.AddRow()
        Riga.Borders.Width = 0.1
        Riga(0).AddParagraph("1")
        Riga(1).AddParagraph("............")
        Riga(2).AddParagraph("............")
        Riga(3).AddParagraph("............")
        ' The single asterisk on NA refers to the footnote added after the table, and the double
        ' asterisk on NO refers to the second footnote.
        Riga(4).AddParagraph("[_]NA* [_]SI [_]NO**")
        Riga = Tabella.AddRow()
        Riga.Borders.Width = 0.1
        Riga(0).AddParagraph("...")
        Riga(1).AddParagraph("............")
        Riga(2).AddParagraph("............")
        Riga(3).AddParagraph("............")
        Riga(4).AddParagraph("[_]NA* [_]SI [_]NO**")
        sec.AddParagraph("* N.A. (non applicabile)").Format.Font.Size = 7
        sec.AddParagraph("** Se ""NO"" riportare le ragioni tecnico-economiche che hanno portato al non utilizzo dei materiali riflettenti").Format.Font.Size = 7
        sec.AddParagraph()
        Tabella = sec.AddTable()
        Tabella.Borders.Width = 0.1
        ' A single 157mm column makes a full-width framed box that matches the total width of the
        ' table above.
        Tabella.AddColumn("157mm")
        Riga = Tabella.AddRow()
        Riga(0).AddParagraph("Tecnologie di climatizzazione passiva per le coperture (se previste) [_] SI [_] NO*")
        Riga = Tabella.AddRow()
        ' vbNewLine breaks lines inside one paragraph, so the label and both dotted lines share
        ' one cell and the size-7 font.
        Riga(0).AddParagraph("Descrizione:" & vbNewLine & "……………………………………………………………………………………………………………………………………………………" & vbNewLine & "……………………………………………………………………………………………………………………………………………………").Format.Font.Size = 7
        Par = sec.AddParagraph("Se ""NO"" riportare le ragioni tecnico-economiche che hanno portato al non utilizzo dei materiali riflettenti")
        Par.Format.Font.Italic = True
        Par.Format.Font.Size = 7
        sec.AddParagraph()
        sec.AddParagraph("5.2	PROTEZIONE DELLE CHIUSURE MAGGIORMENTE ESPOSTE ALL’IRRAGGIAMENTO SOLARE").Format.Font.Bold = True
        sec.AddParagraph("(Requisito All.2 Sezione B.3.1)").Format.Font.Size = 7
        sec.AddParagraph()
        sec.AddParagraph("5.2.1	Adozione di schermi per le chiusure trasparenti (serramenti)").Format.Font.Bold = True
        sec.AddParagraph("(Requisito All.2 Sezione B.3.1.a)").Format.Font.Size = 7
        sec.AddParagraph()
        sec.AddParagraph("Riportare la descrizione dei sistemi di schermatura per le chiusure trasparenti adottate").Format.Font.Size = 7
        Tabella = sec.AddTable()
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("157mm")
        Tabella.AddRow()(0).AddParagraph("………………………………………………………………………………………………………………… …………………………………………………………………………………………………………………")
        sec.AddParagraph()
        sec.AddParagraph("5.2.2	Fattore solare (g) del vetro").Format.Font.Bold = True
        sec.AddParagraph("(Requisito All.2 Sezione B.3.1.b nel caso di chiusure trasparenti non protette da sistemi di ombreggiamento)").Format.Font.Size = 7
        sec.AddParagraph()
        Par = sec.AddParagraph("Valore del fattore di solare g")
        ' The symbol is built from three runs: plain "g", subscript "gl.sh", then plain text.
        Par.AddFormattedText("gl.sh").Subscript = True
        Par.AddText(" per componenti finestrati")
        sec.AddParagraph()
        ' Widths are 7+32+32+32+32+22 = 157mm. The table-level font size of 6 is the default for
        ' every cell paragraph that does not set its own size.
        Tabella = sec.AddTable()
        Tabella.Borders.Width = 0
        Tabella.Format.Font.Size = 6
        Tabella.AddColumn("7mm")
        Tabella.AddColumn("32mm")
        Tabella.AddColumn("32mm")
        Tabella.AddColumn("32mm")
        Tabella.AddColumn("32mm")
        Tabella.AddColumn("22mm")
        Riga = Tabella.AddRow()
        Riga.Borders.Width = 0.1
        Riga(0).AddParagraph("n.")
        Riga(1).AddParagraph("Denominazione struttura").Format.Alignment = ParagraphAlignment.Center
        ' Alignment set on the returned paragraph affects only that paragraph, while
        ' Riga(2).Format on the next line sets italics for the whole cell.
        Riga(2).AddParagraph("Tipo di chiusura" & vbNewLine & vbNewLine & "(Orizzontale o inclinata superiore/verticale)").Format.Alignment = ParagraphAlignment.Left
        Riga(2).Format.Font.Italic = True
        ' The two trailing newlines leave blank space between the requirement reference and the
        ' symbol paragraph that follows in the same cell.
        Par = Riga(3).AddParagraph("(Requisiti All.2 Sez.3.1.b.1)" & vbNewLine & vbNewLine)
        Par.Format.Font.Italic = True
        Par = Riga(3).AddParagraph("fattore solare g")
        Par.AddFormattedText("gl").Subscript = True
        Par.AddText(" (-) edif. di progetto")
        Riga(3).Format.Alignment = ParagraphAlignment.Center
        Par = Riga(4).AddParagraph("(Requisiti All.2 Sez.3.1.b.1)" & vbNewLine & vbNewLine)
        Par.Format.Font.Italic = True
        Par = Riga(4).AddParagraph("fattore solare g")
        Par.AddFormattedText("gl").Subscript = True
        Par.AddText(" (-) relativo al solo vetro")
        Riga(4).Format.Alignment = ParagraphAlignment.Center
        Riga(5).AddParagraph("Verifica (barrare)")
        ' Column 0 is left empty in these placeholder rows, so the number column prints blank.
        Riga = Tabella.AddRow()
        Riga.Borders.Width = 0.1
        Riga(1).AddParagraph("............")
        Riga(2).AddParagraph("............")
        Riga(3).AddParagraph("............")
        Riga(4).AddParagraph("............")
        Riga(5).AddParagraph("[_]NA* [_]SI* [_]NO")
        Riga = Tabella.AddRow()
        Riga.Borders.Width = 0.1
        Riga(1).AddParagraph("............")
        Riga(2).AddParagraph("............")
        Riga(3).AddParagraph("............")
        Riga(4).AddParagraph("............")
        Riga(5).AddParagraph("[_]NA* [_]SI* [_]NO")
        sec.AddParagraph("* N.A. (non applicabile)").Format.Font.Size = 7
        sec.AddParagraph()
        sec.AddParagraph("5.3	CONTROLLO DELL’AREA SOLARE EQUIVALENTE ESTIVA").Format.Font.Bold = True
        Par = sec.AddParagraph("(Requisito All.2 Sezione B.3.2)")
        Par.Format.Font.Size = 7
        ' Widths are 46+43+33+33 = 155mm. The table-level alignment, font and size apply to all
        ' cells unless a cell overrides them.
        Tabella = sec.AddTable()
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("46mm")
        Tabella.AddColumn("43mm")
        Tabella.AddColumn("33mm")
        Tabella.AddColumn("33mm")
        Tabella.Rows.VerticalAlignment = VerticalAlignment.Center
        Tabella.Format.Alignment = ParagraphAlignment.Center
        Tabella.Format.Font.Name = "Helvetica"
        Tabella.Format.Font.Size = 7
        Riga = Tabella.AddRow
        Riga(0).AddParagraph("Descrizione")
        ' MergeDown = 1 joins this cell with the one below it. The same is done for column 3, and
        ' column 1 is merged right across column 2. The second row therefore fills only cells 1
        ' and 2, because cells 0 and 3 are covered by the merges.
        Riga(0).MergeDown = 1
        ' The header is assembled as "(A", subscript "sol,est", "/ A", subscript "sup utile", ")"
        ' so that both area symbols carry subscripts.
        Par = Riga(1).AddParagraph("area solare equivalente estiva per unità di superficie utile" & vbNewLine & "(A")
        Par.AddFormattedText("sol,est").Subscript = True
        Par.AddText("/ A")
        Par.AddFormattedText("sup utile").Subscript = True
        Par.AddText(")")
        Riga(1).MergeRight = 1
        Riga(3).AddParagraph("Verifica (barrare)")
        Riga(3).MergeDown = 1
        Riga = Tabella.AddRow
        Riga(1).AddParagraph("Valore di progetto (-)")
        Riga(2).AddParagraph("Valore limite (-)")
        Riga = Tabella.AddRow
        Riga(0).AddParagraph("…………………………………………")
        Riga(1).AddParagraph("……………")
        Riga(2).AddParagraph("……………")
        Riga(3).AddParagraph("[_]NA* [_]SI [_]NO")
        Par = sec.AddParagraph("* N.A. (non applicabile)")
        Par.Format.Font.Size = 7
        sec.AddParagraph()
        sec.AddParagraph("5.4	PROTEZIONE DELLE CHIUSURE OPACHE").Format.Font.Bold = True
        Par = sec.AddParagraph("(Requisito All.2 Sezione B.3.3)")
        Par.Format.Font.Size = 7
        Par = sec.AddParagraph("Riportare la descrizione dei sistemi di schermatura per le chiusure opache adottate")
        Par.Format.Font.Size = 7
        ' Widths are 12+32+37+37+37 = 155mm. Column 0 ("Elenco") is left empty in the data rows.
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
        Riga(0).AddParagraph("Elenco")
        ' The cell-level vertical alignment overrides the table's Center setting, so only the two
        ' label cells sit at the top.
        Riga(0).VerticalAlignment = VerticalAlignment.Top
        Riga(1).AddParagraph("Denominazione struttura")
        Riga(1).VerticalAlignment = VerticalAlignment.Top
        Riga(2).AddParagraph("Massa superficiale (kg/m²)")
        Riga(3).AddParagraph("Massa superficiale valore limite (kg/m²)")
        Riga(4).AddParagraph("Verifica (barrare)")
        Riga = Tabella.AddRow
        ' Left alignment on each placeholder overrides the table-wide Center alignment. The
        ' check-box cell is not overridden, so it stays centred.
        Riga(1).AddParagraph("……………").Format.Alignment = ParagraphAlignment.Left
        Riga(2).AddParagraph("……………").Format.Alignment = ParagraphAlignment.Left
        Riga(3).AddParagraph("……………").Format.Alignment = ParagraphAlignment.Left
        Riga(4).AddParagraph("[_]NA* [_]SI [_]NO")
        Riga = Tabella.AddRow
        Riga(1).AddParagraph("……………").Format.Alignment = ParagraphAlignment.Left
        Riga(2).AddParagraph("……………").Format.Alignment = ParagraphAlignment.Left
        Riga(3).AddParagraph("……………").Format.Alignment = ParagraphAlignment.Left
        Riga(4).AddParagraph("[_]NA* [_]SI [_]NO")
        Par = sec.AddParagraph("* N.A. (non applicabile)")
        Par.Format.Font.Size = 7
        sec.AddParagraph()
        ' The following table has the same layout as the surface-mass table above but asks for
        ' periodic thermal transmittance instead, as the alternative way to fill in section 5.4.
        Par = sec.AddParagraph("(in alternativa, compilare la seguente tabella)")
        Par.Format.Font.Italic = True
        Par.Format.Font.Size = 7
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
        Riga(0).AddParagraph("Elenco")
        Riga(0).VerticalAlignment = VerticalAlignment.Top
        Riga(1).AddParagraph("Denominazione struttura")
        Riga(1).VerticalAlignment = VerticalAlignment.Top
        Riga(2).AddParagraph("Trasmittanza termica periodica YIE (W/m²K)")
        Riga(3).AddParagraph("Trasmittanza termica periodica YIE valore limite (W/m²K)")
        Riga(4).AddParagraph("Verifica (barrare)")
        Riga = Tabella.AddRow
        Riga(1).AddParagraph("……………").Format.Alignment = ParagraphAlignment.Left
        Riga(2).AddParagraph("……………").Format.Alignment = ParagraphAlignment.Left
        Riga(3).AddParagraph("……………").Format.Alignment = ParagraphAlignment.Left
        Riga(4).AddParagraph("[_]NA* [_]SI [_]NO")
        Riga = Tabella.AddRow
        Riga(1).AddParagraph("……………").Format.Alignment = ParagraphAlignment.Left
        Riga(2).AddParagraph("……………").Format.Alignment = ParagraphAlignment.Left
        Riga(3).AddParagraph("……………").Format.Alignment = ParagraphAlignment.Left
        Riga(4).AddParagraph("[_]NA* [_]SI [_]NO")
        Par = sec.AddParagraph("* N.A. (non applicabile)")
        Par.Format.Font.Size = 7

        sec.AddParagraph()
    End Sub

    ''' <summary>
    ''' Appends section 6, the table of global energy-performance indices. Each data row fills only
    ''' the description, symbol, unit and check-box columns (0, 1, 2 and 5), and leaves columns 3
    ''' and 4 empty for the actual-building and reference-building values.
    ''' </summary>
    Public Sub Scrivi6Emilia(ByRef sec As Section)
        '6.	VALORI LIMITE DELL’INDICE DI PRESTAZIONE ENERGETICA GLOBALE
        '		(Requisito All.2 Sezione B.2.c)
        sec.AddParagraph("6.	VALORI LIMITE DELL’INDICE DI PRESTAZIONE ENERGETICA GLOBALE").Format.Font.Bold = True
        Par = sec.AddParagraph("(Requisito All.2 Sezione B.2.c)")
        Par.Format.Font.Italic = True
        Par.Format.Font.Size = 7
        sec.AddParagraph()
        Tabella = sec.AddTable()
        Tabella.Borders.Width = 0.1
        Tabella.Format.Alignment = ParagraphAlignment.Center
        Tabella.Format.Font.Size = 7
        Tabella.Rows.VerticalAlignment = VerticalAlignment.Center
        ' Widths are 50+24+17+19+20+25 = 155mm. The table-wide centring is overridden to left only
        ' in the description cells.
        Tabella.AddColumn("50mm")
        Tabella.AddColumn("24mm")
        Tabella.AddColumn("17mm")
        Tabella.AddColumn("19mm")
        Tabella.AddColumn("20mm")
        Tabella.AddColumn("25mm")
        Riga = Tabella.AddRow
        Riga(0).AddParagraph("Definizione").Format.Font.Bold = True
        Riga(1).AddParagraph("Simbolo").Format.Font.Bold = True
        Riga(2).AddParagraph("Unità di misura").Format.Font.Bold = True
        ' Two AddParagraph calls on one cell stack the bold title above its requirement reference.
        Riga(3).AddParagraph("Indici e parametri di prestazione energetica dell’edificio REALE").Format.Font.Bold = True
        Riga(3).AddParagraph("(Requisito All.2 Sezione B.2.a)")
        Riga(4).AddParagraph("Indici e parametri di prestazione energetica dell’edificio DI RIFERIMENTO").Format.Font.Bold = True
        Riga(4).AddParagraph("(Requisito All.2 Sezione B.2.b)")
        Riga(5).AddParagraph("Verifica (barrare)")
        Riga = Tabella.AddRow()
        Riga(0).AddParagraph("indice di prestazione termica utile per riscaldamento per unità di superficie utile;").Format.Alignment = ParagraphAlignment.Left
        ' Splitting "EP|H,nd|" on "|" gives "EP", "H,nd" and "", so "EP" is normal, "H,nd" is
        ' subscript, and an empty run is added at the end.
        ScriviPedice(Riga(1).AddParagraph, "EP|H,nd|")
        Riga(2).AddParagraph("[kWh/m²]")
        Riga(5).AddParagraph("[_]NA* [_]SI [_]NO")
        Riga = Tabella.AddRow()
        Riga(0).AddParagraph("efficienza media stagionale dell’impianto di climatizzazione invernale;").Format.Alignment = ParagraphAlignment.Left
        ' In the Symbol font the letter "h" prints as the Greek eta. Helvetica is passed to
        ' ScriviPedice so that the subscript letter prints as a Latin letter instead of inheriting
        ' Symbol.
        Par = Riga(1).AddParagraph("h")
        Par.Format.Font.Name = "Symbol"
        ScriviPedice(Par, "|H|", "Helvetica")
        Riga(2).AddParagraph("[-]")
        Riga(5).AddParagraph("[_]NA* [_]SI [_]NO")
        Riga = Tabella.AddRow()
        Riga(0).AddParagraph("efficienza media stagionale dell’impianto di produzione dell’acqua calda sanitaria;").Format.Alignment = ParagraphAlignment.Left
        Par = Riga(1).AddParagraph("h")
        Par.Format.Font.Name = "Symbol"
        ScriviPedice(Par, "|W|", "Helvetica")
        Riga(2).AddParagraph("[-]")
        Riga(5).AddParagraph("[_]NA* [_]SI [_]NO")
        Riga = Tabella.AddRow()
        Riga(0).AddParagraph("indice di prestazione termica utile per il raffrescamento;").Format.Alignment = ParagraphAlignment.Left
        ' The same split as above yields "EP" followed by the subscript "C,nd".
        ScriviPedice(Riga(1).AddParagraph, "EP|C,nd|")
        Riga(2).AddParagraph("[kWh/m²]")
        Riga(5).AddParagraph("[_]NA* [_]SI [_]NO")
        Riga = Tabella.AddRow()
        Riga(0).AddParagraph("efficienza media stagionale dell’impianto di climatizzazione estiva (compreso l’eventuale controllo dell’umidità)").Format.Alignment = ParagraphAlignment.Left
        Par = Riga(1).AddParagraph("h")
        Par.Format.Font.Name = "Symbol"
        ScriviPedice(Par, "|C|", "Helvetica")
        Riga(2).AddParagraph("[-]")
        Riga(5).AddParagraph("[_]NA* [_]SI [_]NO")
        Riga = Tabella.AddRow()
        ' ScriviPedice returns the paragraph it was given, which lets the alignment be set in the
        ' same statement.
        ScriviPedice(Riga(0).AddParagraph, "indice di prestazione energetica globale dell’edificio, espresso in energia primaria totale (EP|gl,tot|)").Format.Alignment = ParagraphAlignment.Left
        ' The pieces alternate normal and subscript: "EP", "gl", " = EP", "H", " + EP", "W" and so
        ' on, so every index after EP is subscripted.
        ScriviPedice(Riga(1).AddParagraph, "EP|gl| = EP|H| + EP|W| + EP|V| + EP|C| + EP|L|")
        Riga(2).AddParagraph("[kWh/m²]")
        Riga(5).AddParagraph("[_]NA* [_]SI [_]NO")
        Par = sec.AddParagraph("* N.A. (non applicabile)")
        Par.Format.Font.Size = 7
    End Sub

    ''' <summary>
    ''' Splits Testo on "|" and adds one formatted run per piece: even indexes are normal and odd
    ''' indexes are subscript. Text with no "|" becomes a single normal run, and "a|b" leaves "b"
    ''' subscript without a closing pipe. When Font is Nothing the runs keep the paragraph's font,
    ''' so a Symbol paragraph would render its subscripts in Symbol. A Testo of Nothing fails at
    ''' Split.
    ''' </summary>
    Public Function ScriviPedice(ByRef Par As Paragraph, Testo As String, Optional ByVal Font As String = Nothing) As Paragraph
        Dim fa As FormattedText, I As Integer
        Dim Pezzi() As String = Testo.Split("|".ToCharArray())
        ' UBound gives the last index, so every piece is visited, including empty ones produced by
        ' leading, trailing or doubled pipes.
        For I = 0 To UBound(Pezzi)
            If I Mod 2 = 0 Then
                fa = Par.AddFormattedText(Pezzi(I))
                fa.Subscript = False
            Else
                fa = Par.AddFormattedText(Pezzi(I))
                fa.Subscript = True
            End If
            ' The font is applied to each run separately and does not change the paragraph's own
            ' font.
            If Font IsNot Nothing Then
                fa.Font.Name = Font
            End If
        Next
        Return Par
    End Function

    ''' <summary>
    ''' Appends section 7, the district heating and cooling checklist: mutually exclusive presence
    ''' boxes, indented follow-up boxes, certification and exchanger-power lines with dotted blanks,
    ''' and a framed box for describing the works.
    ''' </summary>
    Public Sub Scrivi7Emilia(ByRef sec As Section)
        sec.AddParagraph("7.	TELERISCALDAMENTO E TELERAFFRESCAMENTO").Format.Font.Bold = True
        Par = sec.AddParagraph("(Requisito All.2 Sezione B.4)")
        Par.Format.Font.Italic = True
        Par.Format.Font.Size = 7

        sec.AddParagraph()
        sec.AddParagraph("[_] NON E’ presente un impianto di teleriscaldamento a distanza inferiore a metri 1.000 dall’edificio").Format.Font.Bold = True
        sec.AddParagraph()
        sec.AddParagraph("[_] E’ presente un impianto di teleriscaldamento a distanza inferiore a metri 1.000 dall’edificio").Format.Font.Bold = True
        Par = sec.AddParagraph("Se E’ PRESENTE descrivere le opere edili ed impiantistiche previste necessarie al collegamento alle reti." & vbNewLine & "Se non sono state predisposte opere, riportare la motivazione della soluzione prescelta")
        Par.Format.Font.Italic = True
        ' A plain number converts to a MigraDoc Unit in points, so these lines are indented by 30
        ' points under the presence boxes they depend on.
        Par.Format.LeftIndent = 30
        Par.Format.Alignment = ParagraphAlignment.Left
        Par = sec.AddParagraph("[_] (se pertinente) sono state predisposte le opere murarie impiantistiche necessaria al collegamento alle reti di teleriscaldamento e/o teleraffrescamenti presenti")
        Par.Format.LeftIndent = 30
        Par = sec.AddParagraph("[_] è allegata alla presente relazione la certificazione di conformità UNI EN 15316 dell’impianto di teleriscaldamento")
        Par.Format.LeftIndent = 30
        sec.AddParagraph()
        sec.AddParagraph("Certificazione atta a comprovare i fattori di conversione in energia primaria in energia termica fornita al punto di consegna dell’edificio:")
        ' The tab characters inside the literals provide the horizontal spacing, since no tab
        ' stops are defined here.
        sec.AddParagraph("	[_] SI	[_] NO")
        sec.AddParagraph("	Se sì indicare il protocollo …………………………… e i fattori di conversione ………………………")
        sec.AddParagraph("Valore nominale della potenza termica utile dello scambiatore di calore: ………….. kW ……")
        Par = sec.AddParagraph("[_] (nel caso di impianti alimentati da cogenerazione) il fattore di conversione di energia termica prodotta da cogenerazione è pari a: …………………..")
        Par.Format.LeftIndent = 30
        sec.AddParagraph()
        sec.AddParagraph("Descrizione opere edili ed impiantistiche")
        Tabella = sec.AddTable()
        Tabella.Borders.Width = 0.1
        ' The 157mm single-column box matches the full-width boxes in section 5. Its dotted text
        ' is separated by spaces so that it wraps across several lines.
        Tabella.AddColumn("157mm")
        Tabella.AddRow()(0).AddParagraph("………………………………………………………………………………………………………………… ………………………………………………………………………………………………………………… …………………………………………………………………………………………………………………")
        ' The closing note uses size 6, smaller than the size-7 footnotes elsewhere, and no blank
        ' paragraph follows it.
        sec.AddParagraph("Per gli impianti termici con o senza produzione di acqua calda sanitaria, che utilizzano, in tutto o in parte, macchine diverse da quelle sopra descritte, le prestazioni di dette macchine sono fornite utilizzando le caratteristiche fisiche della specifica apparecchiatura, e applicando, ove esistenti, le vigenti norme tecniche").Format.Font.Size = 6
    End Sub

End Module
