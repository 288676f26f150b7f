' Builds the closing parts of an energy performance certificate (APE) as MigraDoc content: a
' legend of fixed explanatory text, a signature and issue-date block, a software declaration and
' an inspection declaration. Each routine appends tables and paragraphs to the Section it
' receives, so they appear on the page in the order the caller invokes them. The legend is one
' green-framed box built from several stacked tables, with the borders on their shared edges set
' to zero width. ScriviFirma and ScriviSopralluoghi pick a certificate from Prog.edif by IDcert
' and read its datiCert. The other two routines read no project data.
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Tables

Imports torvemex.base

Partial Module ModAPE


    ''' <summary>
    ''' Writes only fixed text, so the legend is the same for every certificate. Each table it adds
    ''' totals 18.4cm, so the stacked tables line up into one frame (for example
    ''' 3+1+3.1+1+3.2+1+3.1+3 = 18.4 for the quality row). The routine only appends to sec and never
    ''' reassigns it.
    ''' </summary>
    Private Sub ScriviLegenda(ByRef sec As Section)
        Dim tab As Table, riga As Row, cella As Cell, par As Paragraph

        'Legenda
        tab = sec.AddTable
        tab.AddColumn("9.4cm")
        tab.AddColumn("9.0cm")
        tab.Borders.Width = 0
        tab.Borders.Color = verde

        riga = tab.AddRow
        riga.Borders.Top.Width = 3

        cella = riga(0)
        cella.Shading.Color = verde
        cella.AddParagraph("LEGENDA E NOTE PER LA COMPILAZIONE")
        cella.Style = "Heading1"
        cella.Format.Alignment = ParagraphAlignment.Center

        ' This empty paragraph separates the heading band from the framed box below it.
        sec.AddParagraph()

        ' First table of the framed box. Its single 18.4cm column matches the combined widths of
        ' the tables stacked under it.
        tab = sec.AddTable
        tab.AddColumn("18.4cm")
        tab.Borders.Width = 1
        tab.Borders.Color = verde
        tab.BottomPadding = "0.2cm"
        tab.Format.Alignment = ParagraphAlignment.Justify

        riga = tab.AddRow
        ' A zero bottom border here and a zero top border on the next row keep the box open
        ' between the introduction and the first-page notes.
        riga.Borders.Bottom.Width = 0
        par = riga(0).AddParagraph("Il presente documento attesta la ")
        par.AddFormattedText("prestazione", TextFormat.Bold)
        par.AddText(" e la ")
        par.AddFormattedText("classe energetica ", TextFormat.Bold)
        ' The doubled quotes inside the literal print real quotation marks around the bold word
        ' that follows.
        par.AddText("dell'edificio o dell’unità immobiliare, ovvero la quantità di ener-gia necessaria ad assicurare il comfort attraverso i diversi servizi erogati dai sistemi tecnici presenti, in condizioni convenzionali d’uso. Al fine di individuare le potenzialità di miglioramento della prestazione energetica, l’attestato riporta informazioni specifiche sulle prestazioni energetiche del fabbricato e degli impianti. Viene altresì indicata la classe energetica più elevata raggiungibile in caso di realizzazione delle misure migliorative consigliate, così come descritte nella sezione """)
        par.AddFormattedText("raccomandazioni", TextFormat.Bold)
        par.AddText(""" (pag.2).")

        riga = tab.AddRow
        riga.Borders.Top.Width = 0
        riga.Borders.Bottom.Width = 0
        cella = riga(0)
        ' Sub-heading in 9pt bold verde. It is set on this paragraph only, so the notes after it
        ' keep the table font.
        par = cella.AddParagraph("PRIMA PAGINA")
        par.Format.Font.Size = 9
        par.Format.Font.Bold = True
        par.Format.Font.Color = verde
        par = cella.AddParagraph()
        par.AddFormattedText("Informazioni generali: ", TextFormat.Bold)
        par.AddText(" tra le informazioni generali è riportata la motivazione alla base della redazione dell’APE. Nell’ambito del periodo di validità, ciò non preclude l’uso dell’APE stesso per i fini di legge, anche se differenti da quelli ivi indicati.")
        par = cella.AddParagraph()
        par.AddFormattedText("Prestazione energetica globale (EPgl,nren): ", TextFormat.Bold)
        par.AddText("fabbisogno annuale di energia primaria non rinnovabile relativa a tutti i servizi ero-gati dai sistemi tecnici presenti, in base al quale è identificata la classe di prestazione dell’edificio in una scala da A4 (edificio più efficiente) a G (edificio meno efficiente).")
        par = cella.AddParagraph()
        par.AddFormattedText("Prestazione energetica del fabbricato: ", TextFormat.Bold)
        par.AddText("indice qualitativo del fabbisogno di energia necessario per il soddisfacimento del confort interno, indipendente dalla tipologia e dal rendimento degli impianti presenti. Tale indice da un’indicazione di come l’edificio, d’estate e d’inverno, isola termicamente gli ambienti interni rispetto all’ambiente esterno. La scala di valutazione qualitativa utilizza-ta osserva il seguente criterio:")

        ' Quality-scale row. Columns 0 and 7 are empty spacers with their top and bottom borders
        ' removed, so only their outer sides carry on the frame from the table above to the one
        ' below.
        tab = sec.AddTable
        tab.AddColumn("3cm")
        tab.AddColumn("1cm")
        tab.AddColumn("3.1cm")
        tab.AddColumn("1cm")
        tab.AddColumn("3.2cm")
        tab.AddColumn("1cm")
        tab.AddColumn("3.1cm")
        tab.AddColumn("3cm")
        tab.Borders.Width = 1
        tab.Borders.Color = verde
        tab.Format.Alignment = ParagraphAlignment.Center

        riga = tab.AddRow
        riga.VerticalAlignment = VerticalAlignment.Center
        riga(0).Borders.Top.Width = 0
        riga(0).Borders.Bottom.Width = 0
        ' Each icon cell drops its right border and the label cell after it drops its left border,
        ' so each image and its caption look like one bordered cell.
        cella = riga(1)
        cella.Borders.Right.Width = 0
        ' The icon files are loaded from a fixed relative folder under the path held in
        ' ZenvozoIO.percorsoAppl.
        cella.AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\faccAlta.png")
        cella = riga(2)
        cella.Borders.Left.Width = 0
        cella.Format.Font.Bold = True
        cella.Format.Alignment = ParagraphAlignment.Center
        cella.AddParagraph("QUALITA' ALTA")
        cella = riga(3)
        cella.Borders.Right.Width = 0
        cella.AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\faccMedia.png")
        cella = riga(4)
        cella.Borders.Left.Width = 0
        cella.Format.Font.Bold = True
        cella.Format.Alignment = ParagraphAlignment.Center
        cella.AddParagraph("QUALITA' MEDIA")
        cella = riga(5)
        cella.Borders.Right.Width = 0
        cella.AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\faccBassa.png")
        cella = riga(6)
        cella.Borders.Left.Width = 0
        cella.Format.Font.Bold = True
        cella.Format.Alignment = ParagraphAlignment.Center
        cella.AddParagraph("QUALITA' BASSA")
        riga(7).Borders.Top.Width = 0
        riga(7).Borders.Bottom.Width = 0

        ' Continues the frame below the quality row with the same width, colour and justification.
        ' Each row starts with a zero top border so it joins the row above without a line.
        tab = sec.AddTable
        tab.AddColumn("18.4cm")
        tab.Borders.Width = 1
        tab.Borders.Color = verde
        tab.BottomPadding = "0.2cm"
        tab.TopPadding = "0.2cm"
        tab.Format.Alignment = ParagraphAlignment.Justify

        riga = tab.AddRow
        riga.Borders.Top.Width = 0
        riga.Borders.Bottom.Width = 0
        cella = riga(0)
        cella.AddParagraph("I valori di soglia per la definizione del livello di qualità, suddivisi per tipo di indicatore, sono riportati nelle Linee guida per l’attestazione energetica degli edifici di cui al decreto previsto dall’articolo 6, comma 12 del d.lgs. 192/2005.")
        par = cella.AddParagraph()
        par.AddFormattedText("Edificio a energia quasi zero:", TextFormat.Bold)
        par.AddText(" edificio ad altissima prestazione energetica, calcolata conformemente alle disposizioni del decreto legislativo 19 agosto 2005, n. 192 e del decreto ministeriale sui requisiti minimi previsto dall’articolo 4, comma 1 del d.lgs. 192/2005. Il fabbisogno energetico molto basso o quasi nullo è coperto in misura significativa da energia da fonti rinnovabili, pro-dotta all’interno del confine del sistema (in situ). Una spunta sull’apposito spazio adiacente alla scala di classificazione indica l’appartenenza dell’edificio oggetto dell’APE a questa categoria.")
        par = cella.AddParagraph()
        par.AddFormattedText("Riferimenti:", TextFormat.Bold)
        par.AddText(" raffronto con l’indice di prestazione globale non rinnovabile di un edificio simile ma dotato dei requisiti minimi degli edifici nuovi, nonché con la media degli indici di prestazione degli edifici esistenti simili, ovvero contraddistinti da stessa tipologia d’uso, tipologia costruttiva, zona climatica, dimensioni ed esposizione di quello oggetto dell’attestato.")

        ' The second-page notes follow the first-page remainder in the same table. Both borders
        ' between them are zeroed, so no horizontal line divides them.
        riga = tab.AddRow
        riga.Borders.Top.Width = 0
        riga.Borders.Bottom.Width = 0
        cella = riga(0)
        par = cella.AddParagraph("SECONDA PAGINA")
        par.Format.Font.Size = 9
        par.Format.Font.Bold = True
        par.Format.Font.Color = verde
        par = cella.AddParagraph()
        par.AddFormattedText("Prestazioni energetiche degli impianti e consumi stimati:", TextFormat.Bold)
        par.AddText(" la sezione riporta l’indice di prestazione energetica rinnovabile e non rinnovabile dell’immobile oggetto di attestazione. Tali indici informano sulla percentuale di energia rinnovabile utilizzata dall’immobile rispetto al totale. La sezione riporta infine una stima del quantitativo di energia consumata annualmente dall’immobile secondo un uso standard, suddivisi per tipologia di fonte energetica utilizzata.")
        par = cella.AddParagraph()
        par.AddFormattedText("Raccomandazioni:", TextFormat.Bold)
        par.AddText(" di seguito si riporta la tabella che classifica le tipologie di intervento raccomandate per la riqualificazione e-nergetica e la ristrutturazione importante.")

        'Tabella Intervento Codici
        Dim tabAPE As Table = sec.AddTable
        ' Codes table: 2.5+2.0+11.4+2.5 = 18.4cm. The outer two columns act as margins that carry
        ' the verde frame, while the inner grid uses verdino1. Column 1 is bold for the code
        ' labels, and the table font is 7pt so the 9pt parts of each code stand out.
        tabAPE.AddColumn("2.5cm")
        tabAPE.AddColumn("2.0cm")
        tabAPE.AddColumn("11.4cm")
        tabAPE.AddColumn("2.5cm")
        tabAPE.Borders.Width = 1
        tabAPE.Borders.Color = verdino1
        tabAPE.TopPadding = "0.1cm"
        tabAPE.BottomPadding = "0.1cm"
        tabAPE.Format.Font.Size = 7
        tabAPE.Columns(1).Format.Font.Bold = True

        ' Title row: its top and bottom borders are removed so it joins the frame above, and its
        ' border colour is set to verde to match the frame.
        riga = tabAPE.AddRow
        riga.Borders.Top.Width = 0
        riga.Borders.Bottom.Width = 0
        riga.Borders.Color = verde
        cella = riga(0)
        ' MergeRight = 3 spans the title across all four columns, 0 through 3.
        cella.MergeRight = 3
        cella.Format.Alignment = ParagraphAlignment.Center
        cella.Format.Font.Bold = True
        cella.AddParagraph("RIQUALIFICAZIONE ENERGETICA E RISTRUTTURAZIONE IMPORTANTE EDIFICIO/UNITA’ IMMOBILIARE - Tabella dei Codici")

        riga = tabAPE.AddRow
        riga.Format.Alignment = ParagraphAlignment.Center
        riga.Format.Font.Bold = True
        cella = riga(0)
        ' MergeDown = 6 makes this margin cell cover its own row plus the six code rows below it,
        ' 1+6 = 7 rows, matching REN1 to REN6. Cell 3 does the same on the right.
        cella.MergeDown = 6
        cella.Borders.Top.Width = 0
        cella.Borders.Bottom.Width = 0
        ' Only the outer edge is coloured verde, so the frame colour continues while the inner
        ' edges keep the table's verdino1.
        cella.Borders.Left.Color = verde
        riga(1).AddParagraph("Codice")
        riga(2).AddParagraph("TIPO DI INTERVENTO")
        cella = riga(3)
        cella.MergeDown = 6
        cella.Borders.Top.Width = 0
        cella.Borders.Bottom.Width = 0
        cella.Borders.Right.Color = verde

        riga = tabAPE.AddRow
        ' Bottom alignment anchors the code and its description to the bottom of the row, even
        ' though the code uses a larger 9pt font.
        riga.VerticalAlignment = VerticalAlignment.Bottom
        par = riga(1).AddParagraph()
        ' Each code is built from a 9pt R, then EN at the table's 7pt, then a 9pt digit. A new
        ' FormattedText is made for every run so each run carries its own font size.
        Dim fT As New FormattedText()
        fT.AddText("R")
        fT.Font.Size = 9
        par.Add(fT)
        par.AddText("EN")
        fT = New FormattedText()
        fT.AddText("1")
        fT.Font.Size = 9
        par.Add(fT)
        riga(2).AddParagraph("FABBRICATO - INVOLUCRO OPACO")
        ' The remaining code rows repeat the same pattern; only the digit and the description
        ' change.
        riga = tabAPE.AddRow
        riga.VerticalAlignment = VerticalAlignment.Bottom
        par = riga(1).AddParagraph()
        fT = New FormattedText()
        fT.AddText("R")
        fT.Font.Size = 9
        par.Add(fT)
        par.AddText("EN")
        fT = New FormattedText()
        fT.AddText("2")
        fT.Font.Size = 9
        par.Add(fT)
        riga(2).AddParagraph("FABBRICATO - INVOLUCRO TRASPARENTE")
        riga = tabAPE.AddRow
        riga.VerticalAlignment = VerticalAlignment.Bottom
        par = riga(1).AddParagraph()
        fT = New FormattedText()
        fT.AddText("R")
        fT.Font.Size = 9
        par.Add(fT)
        par.AddText("EN")
        fT = New FormattedText()
        fT.AddText("3")
        fT.Font.Size = 9
        par.Add(fT)
        riga(2).AddParagraph("IMPIANTO CLIMATIZZAZIONE - INVERNO")
        riga = tabAPE.AddRow
        riga.VerticalAlignment = VerticalAlignment.Bottom
        par = riga(1).AddParagraph()
        fT = New FormattedText()
        fT.AddText("R")
        fT.Font.Size = 9
        par.Add(fT)
        par.AddText("EN")
        fT = New FormattedText()
        fT.AddText("4")
        fT.Font.Size = 9
        par.Add(fT)
        riga(2).AddParagraph("IMPIANTO CLIMATIZZAZIONE - ESTATE")
        riga = tabAPE.AddRow
        riga.VerticalAlignment = VerticalAlignment.Bottom
        par = riga(1).AddParagraph()
        fT = New FormattedText()
        fT.AddText("R")
        fT.Font.Size = 9
        par.Add(fT)
        par.AddText("EN")
        fT = New FormattedText()
        fT.AddText("5")
        fT.Font.Size = 9
        par.Add(fT)
        riga(2).AddParagraph("ALTRI IMPIANTI")
        riga = tabAPE.AddRow
        riga.VerticalAlignment = VerticalAlignment.Bottom
        ' On the last code row the bottom borders of both margin columns are cleared, so the frame
        ' runs on into the next table without a horizontal line.
        riga(0).Borders.Bottom.Width = 0
        par = riga(1).AddParagraph()
        fT = New FormattedText()
        fT.AddText("R")
        fT.Font.Size = 9
        par.Add(fT)
        par.AddText("EN")
        fT = New FormattedText()
        fT.AddText("6")
        fT.Font.Size = 9
        par.Add(fT)
        riga(2).AddParagraph("FONTI RINNOVABILI")
        riga(3).Borders.Bottom.Width = 0

        ' Final table of the box. Its row clears only the top border, so the default 1-point
        ' bottom border closes the frame.
        tab = sec.AddTable
        tab.AddColumn("18.4cm")
        tab.Borders.Width = 1
        tab.Borders.Color = verde
        tab.BottomPadding = "0.2cm"
        tab.TopPadding = "0.2cm"
        tab.Format.Alignment = ParagraphAlignment.Justify

        riga = tab.AddRow
        riga.Borders.Top.Width = 0
        cella = riga(0)
        par = cella.AddParagraph("TERZA PAGINA")
        par.Format.Font.Size = 9
        par.Format.Font.Bold = True
        par.Format.Font.Color = verde
        cella.AddParagraph("La terza pagina riporta la quantità di energia prodotta in situ ed esportata annualmente, nonché la sua tipologia.")
        cella.AddParagraph("Riporta infine, suddivise in due sezioni relative rispettivamente al fabbricato e agli impianti, i dati di maggior dettaglio alla base del calcolo.")

    End Sub

    ''' <summary>
    ''' Adds the legal declaration, a blank space for signing, and a row with the issue date and a
    ''' signature line.
    ''' </summary>
    Private Sub ScriviFirma(ByRef sec As Section, ByVal IDcert As Integer)
        Dim tab As Table, riga As Row, cella As Cell
        Dim datiCert As ClsDatiCert
        Dim _cert As ClsCertificato = New ClsCertificato
        ' IDcert chooses the certificate: -1 gives certConv, 0 gives certEdif, and any other value
        ' n gives UnitImm(n - 1). For example, IDcert 3 reads UnitImm(2).
        If IDcert = -1 Then
            _cert = Prog.edif.certConv
        ElseIf IDcert = 0 Then
            _cert = Prog.edif.certEdif
        Else
            _cert = Prog.edif.UnitImm(IDcert - 1)
        End If
        ' Only datiCert is used below, and from it only the issue date.
        datiCert = _cert.datiCert

        'Firma e Data:
        tab = sec.AddTable
        ' 6.6cm + 11.8cm = 18.4cm, matching the legend width. Borders are hidden except where a
        ' cell sets its own.
        tab.AddColumn("6.6cm")
        tab.AddColumn("11.8cm")
        tab.Borders.Width = 0
        tab.Borders.Color = verde
        tab.Format.Font.Bold = True

        riga = tab.AddRow
        riga.BottomPadding = "0.2cm"
        ' For IDcert -1 the declaration is left out, but the row is still added and stays empty
        ' with 0.2cm padding. Otherwise a bordered cell spans both columns through MergeRight = 1.
        If IDcert <> -1 Then
            cella = riga(0)
            cella.Borders.Width = 1
            cella.MergeRight = 1
            cella.AddParagraph("Il presente attestato è reso, dal sottoscritto, in forma di dichiarazione sostitutiva di atto notorio ai sensi dell’articolo 47 del D.P.R. 445/2000 e dell’articolo 15, comma 1 del D.Lgs 192/2005 così come modificato dall’articolo 12 del D.L 63/2013.")
        End If
        ' This empty row has 1cm of bottom padding, which leaves vertical room above the date and
        ' signature line.
        riga = tab.AddRow
        riga.BottomPadding = "1cm"
        riga = tab.AddRow
        ' ToShortDateString formats DataEmiss with the current culture's short date pattern, so
        ' the printed date layout follows the machine's settings.
        riga(0).AddParagraph("Data di emissione: " & datiCert.DataEmiss.ToShortDateString)
        riga(1).AddParagraph("Firma e timbro del tecnico o firma digitale ______________________________")

    End Sub

    ''' <summary>
    ''' Adds the software section: two fixed questions whose answers, Sì and No, are literal text
    ''' and never depend on project data.
    ''' </summary>
    Private Sub ScriviSoftware(ByRef sec As Section)
        Dim tab As Table, riga As Row, cella As Cell

        'Software:
        tab = sec.AddTable
        tab.AddColumn("7.6cm")
        tab.AddColumn("10.8cm")
        tab.Borders.Width = 0
        tab.Borders.Color = verde

        riga = tab.AddRow
        ' Same heading band layout as the legend, here split 7.6cm + 10.8cm.
        riga.Borders.Top.Width = 3

        cella = riga(0)
        cella.Shading.Color = verde
        cella.AddParagraph("SOFTWARE UTILIZZATO")
        cella.Style = "Heading1"
        cella.Format.Alignment = ParagraphAlignment.Center

        ' A 2pt empty paragraph gives a thin gap between the heading and the table, smaller than
        ' the default-size gap used in the legend.
        sec.AddParagraph().Format.Font.Size = 2

        tab = sec.AddTable
        tab.AddColumn("14.5cm")
        tab.AddColumn("3.9cm")
        tab.Borders.Width = 1
        tab.Borders.Color = verde
        tab.Format.Font.Bold = True
        ' Centring is set on column 1 for the whole table, so both answer cells are centred
        ' without formatting each cell.
        tab.Columns(1).Format.Alignment = ParagraphAlignment.Center

        riga = tab.AddRow
        riga.VerticalAlignment = VerticalAlignment.Center
        riga(0).AddParagraph("Il software utilizzato risponde ai requisiti di rispondenza e garanzia di scostamento massimo dei risultati conseguiti rispetto ai valori ottenuti per mezzo dello strumento di riferimento nazionale?")
        riga(1).AddParagraph("Sì")
        riga = tab.AddRow
        riga.VerticalAlignment = VerticalAlignment.Center
        riga(0).AddParagraph("Ai fini della redazione del presente attestato è stato utilizzato un software che impieghi un metodo di calcolo semplificato?")
        riga(1).AddParagraph("No")

    End Sub

    ''' <summary>
    ''' Adds the inspection section. The certificate is chosen by IDcert with the same -1, 0 or n
    ''' rule as ScriviFirma.
    ''' </summary>
    Private Sub ScriviSopralluoghi(ByRef sec As Section, ByVal IDcert As Integer)
        Dim tab As Table, riga As Row, cella As Cell
        Dim datiCert As ClsDatiCert
        Dim _cert As ClsCertificato = New ClsCertificato
        If IDcert = -1 Then
            _cert = Prog.edif.certConv
        ElseIf IDcert = 0 Then
            _cert = Prog.edif.certEdif
        Else
            _cert = Prog.edif.UnitImm(IDcert - 1)
        End If
        datiCert = _cert.datiCert

        'Sopralluoghi e dati:
        tab = sec.AddTable
        tab.AddColumn("7.6cm")
        tab.AddColumn("10.8cm")
        tab.Borders.Width = 0
        tab.Borders.Color = verde

        riga = tab.AddRow
        riga.Borders.Top.Width = 3

        cella = riga(0)
        cella.Shading.Color = verde
        cella.AddParagraph("SOPRALLUOGHI E DATI IN INGRESSO")
        cella.Style = "Heading1"
        cella.Format.Alignment = ParagraphAlignment.Center

        sec.AddParagraph().Format.Font.Size = 2

        tab = sec.AddTable
        tab.AddColumn("14.5cm")
        tab.AddColumn("3.9cm")
        tab.Borders.Width = 1
        tab.Borders.Color = verde
        tab.Format.Font.Bold = True

        riga = tab.AddRow
        riga.VerticalAlignment = VerticalAlignment.Center
        riga(0).AddParagraph("E’ stato eseguito almeno un sopralluogo/rilievo sull’edificio obbligatorio per la redazione del presente APE?")
        ' This table has no column-wide alignment, so centring is set on the answer cell before
        ' its paragraph is added.
        riga(1).Format.Alignment = ParagraphAlignment.Center

        ' Only the value 1 prints Sì; 0 or any other value of bSoprall prints No.
        If datiCert.bSoprall = 1 Then
            riga(1).AddParagraph("Sì")
        Else
            riga(1).AddParagraph("No")
        End If

    End Sub

End Module
