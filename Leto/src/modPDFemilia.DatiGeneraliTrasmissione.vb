' Builds the blank, printable sections 2, 3 and 4 of an Italian building energy report form. Each
' section is made of headings, dotted fill-in lines, "[_]" tick boxes and bordered MigraDoc
' tables, all appended to a Section the caller supplies. Each sub only appends, so the order of
' the finished document follows the order in which the subs are called on the same Section.
' Scrivi2Emilia and Scrivi3Emilia take nrAll and test it against 1 and against 2 to add, drop or
' reword lines and cross-references, while Scrivi4Emilia always writes one fixed layout. Par,
' Tabella and Riga are working references that are reassigned before every use, so nothing in them
' carries from one call to the next.
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Tables

Partial Module modPDFemilia


    ''' <summary>
    ''' Writes section 2: general data, permit, parties involved, attached documents and the NZEB
    ''' question. nrAll is compared with both 1 and 2, so any other value passes neither kind of
    ''' test. For example, nrAll = 3 gets neither the extra cadastral line, nor the two extra
    ''' attachment lines, nor the 2.4 block. sec is ByRef but is never reassigned here, so the
    ''' caller's Section just receives the new paragraphs.
    ''' </summary>
    Public Sub Scrivi2Emilia(ByRef sec As Section, ByVal nrAll As Byte)

        ' AddParagraph returns the new paragraph, so the bold format can be chained onto it
        ' without keeping a reference.
        sec.AddParagraph("2. INFORMAZIONI GENERALI").Format.Font.Bold = True

        sec.AddParagraph("Comune di …………………………………………………………………………… Provincia ………….")

        sec.AddParagraph("Edificio pubblico o a uso pubblico: [_] SI [_] NO")

        sec.AddParagraph("[_] L'edificio (o il complesso di edifici) rientra tra quelli di proprietà pubblica o adibiti ad uso pubblico ai sensi dell’Allegato 1 ed ai fini dell'articolo 5, comma 15, del DPR n. 412/93 e dell’articolo 5, comma 4, lettera c) della L.R n.26/04")

        sec.AddParagraph("Ubicazione: via …………………………….n.° ……… Comune …………………… Provincia ……")

        ' Par keeps the paragraph because two format properties are set on it. Italic 7-point is
        ' the style used throughout for the explanatory notes in parentheses.
        Par = sec.AddParagraph("(specificare l'ubicazione o, in alternativa, indicare che è da edificare nel terreno di cui si riportano gli estremi del censimento al Nuovo Catasto Territoriale)")
        Par.Format.Font.Italic = True
        Par.Format.Font.Size = 7

        sec.AddParagraph("Sezione …. Foglio … Particella/Mappale … Subalterni ….")

        sec.AddParagraph()

        ' IIf returns Object, so ToString turns the chosen branch into a String before
        ' concatenation. With nrAll = 2 the heading ends in " PREVISTO / NON PREVISTO"; otherwise
        ' nothing is appended. vbTab separates the section number from the title.
        sec.AddParagraph("2.1" & vbTab & "TITOLO ABILITATIVO (PERMESSO DI COSTRUIRE, SCIA, CILA)" & IIf(nrAll = 2, " PREVISTO / NON PREVISTO", "").ToString()).Format.Font.Bold = True
        sec.AddParagraph("n. ………………………… del …………………… (data GG/MM/AAAA)")

        sec.AddParagraph("Classificazione dell'edificio (o del complesso di edifici) in base alla categoria di cui all'articolo 3 del DPR 26 agosto 1993, n. 412 ed alla definizione di ""edificio"" del presente provvedimento.")

        sec.AddParagraph("Numero delle unità immobiliari: ………………. Categoria …………………")

        Par = sec.AddParagraph("(per edifici costituiti da parti appartenenti a categorie differenti, specificare le diverse categorie)")
        Par.Format.Font.Italic = True
        Par.Format.Font.Size = 7

        ' Only when nrAll = 2 is the cadastral reference line repeated here, after the building
        ' category note.
        If nrAll = 2 Then
            sec.AddParagraph("Sezione …. Foglio … Particella/Mappale … Subalterni ….")
        End If
        sec.AddParagraph()

        sec.AddParagraph("2.2" & vbTab & "SOGGETTI COINVOLTI").Format.Font.Bold = True
        ' Each tick box is followed by six non-breaking spaces (ChrW(160)), a gap that cannot be
        ' split across lines, so the box stays attached to its label.
        sec.AddParagraph("[_]" & StrDup(6, ChrW(160)) & "Committente/i : ……………….")
        sec.AddParagraph("[_]" & StrDup(6, ChrW(160)) & "Progettista/i dell’intervento e dell'isolamento termico dell’edificio ………………………..")
        sec.AddParagraph("[_]" & StrDup(6, ChrW(160)) & "Progettista/i degli impianti energetici: ……………………………………….")

        sec.AddParagraph("[_]" & StrDup(6, ChrW(160)) & "Direttore/i dei lavori dell’intervento e dell'isolamento termico dell’edificio ………………………..")
        sec.AddParagraph("[_]" & StrDup(6, ChrW(160)) & "Direttore/i degli impianti energetici: ……………………………………….")

        sec.AddParagraph()
        sec.AddParagraph("2.3" & vbTab & "FATTORI TIPOLOGICI DELL’EDIFICIO O DEL COMPLESSO DI EDIFICI").Format.Font.Bold = True
        sec.AddParagraph("Le caratteristiche del sistema edificio/impianti sono descritte nei seguenti documenti, allegati alla presente relazione:")

        ' The nine non-breaking spaces inside the text form a fixed gap that a line break cannot
        ' fall inside.
        sec.AddParagraph("[_]" & StrDup(6, ChrW(160)) & "Piante di ciascun piano degli edifici con orientamento e indicazione d'uso prevalente dei singoli " & StrDup(9, ChrW(160)) & " locali e individuazione dell’intervento")
        sec.AddParagraph("[_]" & StrDup(6, ChrW(160)) & "Prospetti e sezioni degli edifici con evidenziazione dei sistemi fissi e mobili di protezione solare")
        ' When nrAll = 1, two extra attachments are listed: project and reference building
        ' parameters, and heating system data.
        If nrAll = 1 Then
            sec.AddParagraph("[_]" & StrDup(6, ChrW(160)) & "Parametri relativi all’edificio di progetto e di riferimento")
            sec.AddParagraph("[_]" & StrDup(6, ChrW(160)) & "Dati relativi agli impianti termici")
        End If
        sec.AddParagraph("[_]" & StrDup(6, ChrW(160)) & "Elaborati grafici relativi ad eventuali sistemi solari passivi specificamente progettati per favorire " & StrDup(9, ChrW(160)) & " lo sfruttamento degli apporti solari")

        sec.AddParagraph("[_]" & StrDup(6, ChrW(160)) & "Elaborati grafici relativi all’abaco delle strutture oggetto di intervento con indicazione del rispetto " & StrDup(9, ChrW(160)) & " dei requisiti minimi richiesti")

        sec.AddParagraph("[_]" & StrDup(6, ChrW(160)) & "Progetto dell’impianto termico di climatizzazione invernale")
        sec.AddParagraph("[_]" & StrDup(6, ChrW(160)) & "Progetto dell’impianto termico di climatizzazione estiva (se previsto)")
        sec.AddParagraph("[_]" & StrDup(6, ChrW(160)) & "Altro: ……………………………………….")
        sec.AddParagraph()
        ' Section 2.4 on nearly-zero-energy classification appears only when nrAll = 1. The blank
        ' paragraph just before it is written for every value.
        If nrAll = 1 Then
            sec.AddParagraph("2.4" & vbTab & "EDIFICIO A ENERGIA QUASI ZERO (NZEB)").Format.Font.Bold = True
            sec.AddParagraph("Le caratteristiche del sistema edificio/impianti sono tali da poter classificare l’edificio come edificio ad energia quasi zero:")
            sec.AddParagraph("[_]" & StrDup(6, ChrW(160)) & "SI’")
            sec.AddParagraph("[_]" & StrDup(6, ChrW(160)) & "NO")
        End If
    End Sub

    ''' <summary>
    ''' Writes section 3: climatic parameters, geometric data and interior temperatures, volume
    ''' criteria, and the 3.4 yes/no checklist. Every table here is built the same way: AddTable,
    ''' borders, fixed-width columns, table-wide defaults, then rows filled cell by cell through
    ''' Riga.
    ''' </summary>
    Public Sub Scrivi3Emilia(ByRef sec As Section, ByVal nrAll As Byte)

        sec.AddParagraph("3. DATI GEOMETRICI E CLIMATICI DI PROGETTO").Format.Font.Bold = True

        sec.AddParagraph()

        sec.AddParagraph("3.1 PARAMETRI CLIMATICI DELLA LOCALITA’").Format.Font.Bold = True

        Tabella = sec.AddTable()
        ' A plain number converts to a MigraDoc Unit in points, so 0.1 gives hairline borders on
        ' every cell.
        Tabella.Borders.Width = 0.1
        ' 115 + 38 + 8 = 161 mm, the same total as the other three tables in this section, so
        ' their left and right edges line up on the page.
        Tabella.AddColumn("115mm")
        Tabella.AddColumn("38mm")
        Tabella.AddColumn("8mm")

        ' These are table-level defaults. Cell paragraphs that set their own alignment, such as
        ' the centred unit column, override them.
        Tabella.Rows.VerticalAlignment = VerticalAlignment.Center
        Tabella.Format.Alignment = ParagraphAlignment.Left
        Tabella.Format.Font.Name = "Helvetica"
        Tabella.Format.Font.Size = 9

        Riga = Tabella.AddRow()
        Riga.Height = "7mm"
        Riga.Cells(0).AddParagraph("Gradi giorno (della zona d'insediamento, determinati in base al DPR 412/93)")
        ' Column 1 holds a dotted placeholder for the value and column 2 holds the unit.
        Riga.Cells(1).AddParagraph("………")
        Riga.Cells(2).AddParagraph("GG").Format.Alignment = ParagraphAlignment.Center

        Riga = Tabella.AddRow()
        Riga.Height = "7mm"
        Riga.Cells(0).AddParagraph("Temperatura minima di progetto (dell'aria esterna secondo norma UNI 5364 e successivi aggiornamenti)")
        Riga.Cells(1).AddParagraph("………")
        Riga.Cells(2).AddParagraph("K").Format.Alignment = ParagraphAlignment.Center

        Riga = Tabella.AddRow()
        Riga.Height = "7mm"
        Riga.Cells(0).AddParagraph("Temperatura massima estiva di progetto dell'aria esterna secondo norma")
        Riga.Cells(1).AddParagraph("………")
        Riga.Cells(2).AddParagraph("K").Format.Alignment = ParagraphAlignment.Center

        sec.AddParagraph()
        sec.AddParagraph("3.2 DATI GEOMETRICI E TEMPERATURE INTERNE DEL PROGETTO DELL’EDIFICIO (o del complesso di edifici e delle relative strutture)").Format.Font.Bold = True

        Tabella = sec.AddTable()
        Tabella.Borders.Width = 0.1
        ' 115 + 21 + 19 + 6 = 161 mm: a label column, one value column each for winter and summer
        ' conditioning, and a narrow unit column.
        Tabella.AddColumn("115mm")
        Tabella.AddColumn("21mm")
        Tabella.AddColumn("19mm")
        Tabella.AddColumn("6mm")

        Tabella.Rows.VerticalAlignment = VerticalAlignment.Center
        Tabella.Format.Alignment = ParagraphAlignment.Left
        Tabella.Format.Font.Name = "Helvetica"
        Tabella.Format.Font.Size = 9

        Riga = Tabella.AddRow()
        Riga.Height = "7mm"
        ' Only this header row drops to 7 point, overriding the table's 9-point default.
        Riga.Format.Font.Size = 7
        Riga.Cells(0).AddParagraph("Climatizzazione").Format.Alignment = ParagraphAlignment.Right
        Riga.Cells(1).AddParagraph("invernale").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(2).AddParagraph("estiva").Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(3).AddParagraph("u.m.").Format.Alignment = ParagraphAlignment.Center

        Riga = Tabella.AddRow()
        Riga.Height = "7mm"
        ' Data rows fill only the label and unit cells; the winter and summer cells stay empty for
        ' hand-written values.
        Riga.Cells(0).AddParagraph("Volume lordo climatizzato dell’edificio, al lordo delle strutture (V)")
        Riga.Cells(3).AddParagraph("m³").Format.Alignment = ParagraphAlignment.Center

        Riga = Tabella.AddRow()
        Riga.Height = "7mm"
        Riga.Cells(0).AddParagraph("Superficie esterna che delimita il volume climatizzato (S)")
        Riga.Cells(3).AddParagraph("m²").Format.Alignment = ParagraphAlignment.Center

        Riga = Tabella.AddRow()
        Riga.Height = "7mm"
        Riga.Cells(0).AddParagraph("Rapporto S/V")
        ' The S/V row has no unit text. Its summer and unit cells are shaded light grey instead,
        ' leaving only the winter cell open.
        Riga.Cells(2).Shading.Color = Colors.LightGray
        Riga.Cells(3).Shading.Color = Colors.LightGray

        Riga = Tabella.AddRow()
        Riga.Height = "7mm"
        Riga.Cells(0).AddParagraph("Superficie utile energetica dell’edificio")
        Riga.Cells(3).AddParagraph("m²").Format.Alignment = ParagraphAlignment.Center

        Riga = Tabella.AddRow()
        Riga.Height = "7mm"
        Riga.Cells(0).AddParagraph("Valore di progetto della temperatura interna")
        Riga.Cells(3).AddParagraph("°C").Format.Alignment = ParagraphAlignment.Center

        Riga = Tabella.AddRow()
        Riga.Height = "7mm"
        Riga.Cells(0).AddParagraph("Valore di progetto dell'umidità relativa interna")
        Riga.Cells(3).AddParagraph("%").Format.Alignment = ParagraphAlignment.Center

        Par = sec.AddParagraph("(*) se presente")
        Par.Format.Font.Italic = True
        Par.Format.Font.Size = 7
        sec.AddParagraph()
        sec.AddParagraph("3.3 DETERMINAZIONE DEI VOLUMI EDILIZI").Format.Font.Bold = True
        ' Both branches print a criteria sentence, worded differently; any nrAll other than 1
        ' takes the second wording.
        If nrAll = 1 Then
            sec.AddParagraph("Descrizione dei criteri adottati per la determinazione dei volumi edilizi (cfr. art. 5 dell’Atto di coordinamento)")
        Else
            sec.AddParagraph("Descrizione dei criteri adottati per la determinazione dei volumi edilizi in relazione a quanto previsto all’art.5 dell’Atto")
        End If
        Tabella = sec.AddTable()
        Tabella.Borders.Width = 0.1
        ' A single 161 mm column gives a bordered box across the full table width for the
        ' free-text description.
        Tabella.AddColumn("161mm")
        Riga = Tabella.AddRow()
        Riga.Cells(0).AddParagraph("………………………………………………………………………………………………………………… …………………………………………………………………………………………………………………")

        sec.AddParagraph()
        sec.AddParagraph("3.4 INFORMAZIONI GENERALI E PRESCRIZIONI").Format.Font.Bold = True
        Tabella = sec.AddTable()
        Tabella.Borders.Width = 0.1
        ' 91 + 25 + 45 = 161 mm: the question, the SI/NO tick boxes, and a small note column.
        Tabella.AddColumn("91mm")
        Tabella.AddColumn("25mm")
        Tabella.AddColumn("45mm")

        Tabella.Rows.VerticalAlignment = VerticalAlignment.Center
        Tabella.Format.Font.Name = "Helvetica"
        Tabella.Format.Font.Size = 8

        Riga = Tabella.AddRow()
        Riga.Height = "8mm"
        Riga.Cells(0).AddParagraph("Presenza di reti di teleriscaldamento/raffreddamento a meno di 1000 m")
        Riga.Cells(1).AddParagraph("[_] SI " & StrDup(5, ChrW(160)) & " [_] NO")
        ' The note points to section 9 when nrAll = 1 and to 10.2 for any other value.
        Riga.Cells(2).AddParagraph("se SI compilare la sezione " & IIf(nrAll = 1, "9", "10.2").ToString()).Format.Font.Size = 7

        Riga = Tabella.AddRow()
        Riga.Height = "8mm"
        Riga.Cells(0).AddParagraph("Livello di automazione per il controllo la regolazione e la gestione delle tecnologie dell’edificio e degli impianti termici BACS")
        Riga.Cells(1).AddParagraph("[_] SI " & StrDup(5, ChrW(160)) & " [_] NO")
        ' The cross-reference is to sections 10 and 12.3.6 when nrAll = 1, and to 9.2 and 11.3.5
        ' for every other value.
        If nrAll = 1 Then
            Riga.Cells(2).AddParagraph("se SI compilare le sezioni 10 e 12.3.6").Format.Font.Size = 7
        Else
            Riga.Cells(2).AddParagraph("se SI compilare le sezioni 9.2 e 11.3.5").Format.Font.Size = 7
        End If

        Riga = Tabella.AddRow()
        ' This row and the next are 4 mm each, so together they match the 8 mm of the other rows
        ' while sharing one note cell.
        Riga.Height = "4mm"
        Riga.Cells(0).AddParagraph("Adozione di materiali ad elevata riflettenza" & IIf(nrAll = 2, " solare", "").ToString() & " per le coperture")
        Riga.Cells(1).AddParagraph("[_] SI " & StrDup(5, ChrW(160)) & " [_] NO")
        Riga.Cells(2).AddParagraph("se SI compilare la sezione 4.2").Format.Font.Size = 7
        ' MergeDown = 1 extends this note cell over the next row, which is why that row writes
        ' nothing in its cell 2.
        Riga.Cells(2).MergeDown = 1

        Riga = Tabella.AddRow()
        Riga.Height = "4mm"
        Riga.Cells(0).AddParagraph("Adozione di tecnologie di climatizzazione passiva per le coperture")
        Riga.Cells(1).AddParagraph("[_] SI " & StrDup(5, ChrW(160)) & " [_] NO")

        Riga = Tabella.AddRow()
        Riga.Height = "8mm"
        Riga.Cells(0).AddParagraph("Adozione di misuratori d’energia (Energy Meter)")
        Riga.Cells(1).AddParagraph("[_] SI " & StrDup(5, ChrW(160)) & " [_] NO")
        Riga.Cells(2).AddParagraph("se SI descrizione e caratteristiche principali").Format.Font.Size = 7

        Riga = Tabella.AddRow()
        Riga.Height = "8mm"
        Riga.Cells(0).AddParagraph("Adozione di sistemi di contabilizzazione diretta del calore")
        Riga.Cells(1).AddParagraph("[_] SI " & StrDup(5, ChrW(160)) & " [_] NO")
        Riga.Cells(2).AddParagraph("se NO riportare le ragioni tecnicoeconomiche che hanno portato al non utilizzo e definire quale sistema di contabilizzazione è stato utilizzato").Format.Font.Size = 7
        ' MergeDown = 2 spans this note over three rows (heat, cold and hot-water metering), so
        ' the two rows below leave cell 2 empty.
        Riga.Cells(2).MergeDown = 2
        Riga.Cells(2).Format.Alignment = ParagraphAlignment.Left

        Riga = Tabella.AddRow()
        Riga.Height = "8mm"
        Riga.Cells(0).AddParagraph("Adozione di sistemi di contabilizzazione diretta del freddo")
        Riga.Cells(1).AddParagraph("[_] SI " & StrDup(5, ChrW(160)) & " [_] NO")

        Riga = Tabella.AddRow()
        Riga.Height = "8mm"
        Riga.Cells(0).AddParagraph("Adozione di sistemi di contabilizzazione diretta dell’A.C.S.")
        Riga.Cells(1).AddParagraph("[_] SI " & StrDup(5, ChrW(160)) & " [_] NO")

        Riga = Tabella.AddRow()
        Riga.Height = "8mm"
        Riga.Cells(0).AddParagraph("Adozione sistemi di compensazione climatica nella regolazione automatica della temperatura ambiente singoli locali o nelle zone termiche servite da impianti di climatizzazione")
        Riga.Cells(1).AddParagraph("[_] SI " & StrDup(5, ChrW(160)) & " [_] NO")
        If nrAll = 1 Then
            ' vbCrLf splits the note into two lines within one paragraph. When nrAll = 1 it refers
            ' to section 9; otherwise it refers to 9.1 and 9.2.
            Riga.Cells(2).AddParagraph("se SI compilare la sezione 9" & vbCrLf & "se NO documentare le ragioni tecniche che hanno portato alla non utilizzazione").Format.Font.Size = 7
        Else
            Riga.Cells(2).AddParagraph("se SI compilare la sezione 9.1 e 9.2" & vbCrLf & "Se NO documentare le ragioni tecniche che hanno portato alla non utilizzazione").Format.Font.Size = 7
        End If
        Riga.Cells(2).Format.Alignment = ParagraphAlignment.Left

    End Sub

    ''' <summary>
    ''' Writes section 4 on transmission losses: the global heat exchange coefficient table (4.1)
    ''' and the separating-wall transmittance table (4.2). It takes no nrAll, so the content is the
    ''' same whichever variant the caller is building.
    ''' </summary>
    Public Sub Scrivi4Emilia(ByRef sec As Section)

        sec.AddParagraph("4" & vbTab & "CONTROLLO DELLE PERDITE PER TRASMISSIONE").Format.Font.Bold = True
        ' Each heading in this section is followed by an italic 7-point reference to the
        ' requirement it checks.
        Par = sec.AddParagraph("(Requisito All.2 Sezione B.1)")
        Par.Format.Font.Italic = True
        Par.Format.Font.Size = 7

        sec.AddParagraph()
        sec.AddParagraph("4.1" & vbTab & "COEFFICIENTE GLOBALE DI SCAMBIO TERMICO").Format.Font.Bold = True
        Par = sec.AddParagraph("(Requisito All.2 Sezione B.1.1)")
        Par.Format.Font.Italic = True
        Par.Format.Font.Size = 7

        Tabella = sec.AddTable()
        Tabella.Borders.Width = 0.1
        ' 46 + 43 + 33 + 33 = 155 mm, as is the 4.2 table (12 + 32 + 37 × 3), so the two tables in
        ' this section share one width.
        Tabella.AddColumn("46mm")
        Tabella.AddColumn("43mm")
        Tabella.AddColumn("33mm")
        Tabella.AddColumn("33mm")

        Tabella.Rows.VerticalAlignment = VerticalAlignment.Center
        ' Unlike section 3, cell text here defaults to centred; the 4.2 table realigns its dotted
        ' placeholders to the left cell by cell.
        Tabella.Format.Alignment = ParagraphAlignment.Center
        Tabella.Format.Font.Name = "Helvetica"
        Tabella.Format.Font.Size = 7

        Riga = Tabella.AddRow()
        Riga.Cells(0).AddParagraph("Descrizione")
        ' The header spans two rows. Cells 0 and 3 merge down into the second row, and cell 1
        ' merges right over cell 2 for the H'T title. The second row therefore fills only cells 1
        ' and 2, with the design-value and limit-value captions.
        Riga.Cells(0).MergeDown = 1
        Par = Riga.Cells(1).AddParagraph("Coefficiente medio globale di scambio termico per trasmissione per unità di superficie disperdente (H’")
        ' The T is added as a separate subscripted run, followed by the closing bracket as plain
        ' text, so the heading reads H' with a subscript T.
        Par.AddFormattedText("T").Subscript = True
        Par.AddText(")")
        Riga.Cells(1).MergeRight = 1
        Riga.Cells(3).AddParagraph("Verifica (barrare)")
        Riga.Cells(3).MergeDown = 1

        Riga = Tabella.AddRow()
        Riga.Cells(1).AddParagraph("Valore di progetto (W/m²K)")
        Riga.Cells(2).AddParagraph("Valore limite (W/m²K)")

        Riga = Tabella.AddRow()
        Riga.Cells(0).AddParagraph("…………………………………………")
        Riga.Cells(1).AddParagraph("……………")
        Riga.Cells(2).AddParagraph("……………")
        ' The NA option in this row is explained by the footnote paragraph added right after the
        ' table.
        Riga.Cells(3).AddParagraph("[_]NA* [_]SI [_]NO")
        Par = sec.AddParagraph("* N.A. (non applicabile)")
        Par.Format.Font.Size = 7


        sec.AddParagraph()
        sec.AddParagraph("4.2" & vbTab & "TRASMITTANZA TERMICA DEI COMPONENTI EDILIZI: PARETI DI SEPARAZIONE").Format.Font.Bold = True
        Par = sec.AddParagraph("(Requisito All.2 Sezione B.1.2)")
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

        Riga = Tabella.AddRow()
        Riga.Cells(0).AddParagraph("Elenco")
        ' The first two header cells are top-aligned, overriding the table-wide vertical centring
        ' set on the rows.
        Riga.Cells(0).VerticalAlignment = VerticalAlignment.Top
        Riga.Cells(1).AddParagraph("Denominazione struttura")
        Riga.Cells(1).VerticalAlignment = VerticalAlignment.Top
        Riga.Cells(2).AddParagraph("Trasmittanza termica U (W/m²K) di progetto")
        Riga.Cells(3).AddParagraph("Trasmittanza termica U (W/m²K) valore limite")
        Riga.Cells(4).AddParagraph("Verifica (barrare)")

        Riga = Tabella.AddRow()
        ' Both data rows leave the Elenco cell empty and left-align their placeholders. To offer
        ' more rows, repeat this block before the footnote.
        Riga.Cells(1).AddParagraph("……………").Format.Alignment = ParagraphAlignment.Left
        Riga.Cells(2).AddParagraph("……………").Format.Alignment = ParagraphAlignment.Left
        Riga.Cells(3).AddParagraph("……………").Format.Alignment = ParagraphAlignment.Left
        Riga.Cells(4).AddParagraph("[_]NA* [_]SI [_]NO")

        Riga = Tabella.AddRow()
        Riga.Cells(1).AddParagraph("……………").Format.Alignment = ParagraphAlignment.Left
        Riga.Cells(2).AddParagraph("……………").Format.Alignment = ParagraphAlignment.Left
        Riga.Cells(3).AddParagraph("……………").Format.Alignment = ParagraphAlignment.Left
        Riga.Cells(4).AddParagraph("[_]NA* [_]SI [_]NO")

        Par = sec.AddParagraph("* N.A. (non applicabile)")
        Par.Format.Font.Size = 7
        sec.AddParagraph()


    End Sub

End Module
