' Builds the opening part of an energy technical report in a MigraDoc document. One routine sets
' the side margins and base styles, one adds a framed title box, and one adds the first section:
' checkbox tables of intervention types and blank description boxes. The nrAll argument picks the
' wording and layout throughout. With 1 the text covers new construction and first-level works;
' with 2 it covers second-level works and adds a page for energy requalification. All routines
' write through the module fields Par, Tabella and Riga, which every call overwrites, and content
' is appended to the given section in the order the calls are made.
Imports Leto.modPDF
Imports MigraDoc.DocumentObjectModel

Partial Module modPDFemilia
    ''' <summary>
    ''' Scratch reference to the paragraph being formatted. Each use assigns it from AddParagraph
    ''' and reads it only in the lines that follow, so nothing carries over between calls.
    ''' </summary>
    Dim Par As Paragraph
    ''' <summary>
    ''' Current table. Every new block reassigns it before adding columns, so rows added afterwards
    ''' always go into the most recently created table.
    ''' </summary>
    Dim Tabella As MigraDoc.DocumentObjectModel.Tables.Table
    ''' <summary>
    ''' Current row. Cell settings always apply to the row most recently returned by Tabella.AddRow,
    ''' so a setting placed after the next AddRow lands on the wrong row.
    ''' </summary>
    Dim Riga As MigraDoc.DocumentObjectModel.Tables.Row
    Public Documento As Document

    ''' <summary>
    ''' Only the left and right margins change; top, bottom and page size keep the document
    ''' defaults. BulletList is derived from Normal, so the font, size, colour and justified
    ''' alignment set here are inherited by it as well.
    ''' </summary>
    Public Sub DefinisciStiliRelEmilia(ByVal doc As Document)
        'custom page format testo
        doc.DefaultPageSetup.LeftMargin = "2.5cm"
        doc.DefaultPageSetup.RightMargin = "2.5cm"

        'Stile di base
        Dim sNormal As Style = doc.Styles("Normal")
        sNormal.Font.Name = "Helvetica"
        sNormal.Font.Size = 10
        sNormal.Font.Color = Colors.Black
        sNormal.ParagraphFormat.Alignment = ParagraphAlignment.Justify

        '-------------BULLET LIST
        Dim sBullet As Style = doc.AddStyle("BulletList", "Normal")
        sBullet.ParagraphFormat.LeftIndent = "0.5cm"
        sBullet.ParagraphFormat.ListInfo = New ListInfo With {.ListType = ListType.BulletList1}

    End Sub

    ''' <summary>
    ''' Adds a one-column framed box holding a bold 9 pt title. nrAll = 1 selects the
    ''' new-construction title; any other value, not only 2, selects the existing-building title.
    ''' sec is passed ByRef but only receives content and is never reassigned.
    ''' </summary>
    Public Sub ScriviIntroEmilia(ByRef sec As Section, ByVal nrAll As Byte)
        Tabella = sec.AddTable()
        Tabella.Borders.Width = "0.1mm"
        Tabella.AddColumn("155mm")

        Riga = Tabella.AddRow()
        ' Bold and size are set on the row format, so the paragraph added to its only cell
        ' inherits them.
        Riga.Format.Font.Bold = True
        Riga.Format.Font.Size = 9
        If nrAll = 1 Then
            Riga.Cells(0).AddParagraph("EDIFICI DI NUOVA COSTRUZIONE ED EDIFICI AD ENERGIA QUASI ZERO INTERVENTI DI RISTRUTTURAZIONE IMPORTANTE O AMPLIAMENTO DI EDIFICI ESISTENTI")
        Else
            Riga.Cells(0).AddParagraph("INTERVENTI SU EDIFICI ESISTENTI:" & ControlChars.NewLine & "RISTRUTTURAZIONE IMPORTANTE DI SECONDO LIVELLO – AMPLIAMENTO - RIQUALIFICAZIONE ENERGETICA")
        End If

        ' The alignment is set on the cell after the paragraph was added. It still applies,
        ' because the paragraph has no alignment of its own and takes the cell's.
        Riga.Cells(0).Format.Alignment = ParagraphAlignment.Center
    End Sub
    ''' <summary>
    ''' Appends section one: a heading, a six-column grid of checkboxes for the intervention type,
    ''' and a framed DESCRIZIONE box. With nrAll = 2 it also adds the 1.1 sub-heading and a note
    ''' above the box. It then breaks the page and adds a 1.2 page with a sixteen-row grid and a
    ''' second box. Wording differences are chosen inline with IIf or If. The main grid has the same
    ''' shape in both variants, apart from an extra first row when nrAll = 1. A value such as 3 gets
    ''' the second-level wording but skips every nrAll = 2 block.
    ''' </summary>
    Public Sub Scrivi1Emilia(ByRef sec As Section, ByVal nrAll As Byte)
        ' An empty paragraph serves as vertical spacing after whatever the section already holds.
        sec.AddParagraph()

        Par = sec.AddParagraph("SEZIONE PRIMA – VERIFICA DEI REQUISITI")
        Par.Format.Font.Size = 10.5
        Par.Format.Font.Bold = True
        Par.Format.Alignment = ParagraphAlignment.Center

        sec.AddParagraph()

        Par = sec.AddParagraph("1. RELAZIONE TECNICA DI PROGETTO PER LA REALIZZAZIONE DI:")
        Par.Format.Font.Size = 9
        Par.Format.Font.Bold = True

        ' Only the second variant numbers this sub-heading; with 1 the grid follows the main
        ' heading directly.
        If nrAll = 2 Then
            Par = sec.AddParagraph("1.1" & ControlChars.Tab & "Progetto per la realizzazione di intervento di RISTRUTTURAZIONE IMPORTANTE DI SECONDO LIVELLO E ASSIMILATI")
            Par.Format.Font.Size = 9
            Par.Format.Font.Bold = True
        End If

        ' The columns pair a 9 mm checkbox column with a text column three times. Columns 0 and 1
        ' hold the category, 2 and 3 the first sub-option, and 4 and 5 the second. The widths
        ' total 174 mm.
        Tabella = sec.AddTable()
        Tabella.Borders.Width = "0.1mm"
        Tabella.AddColumn("9mm")
        Tabella.AddColumn("59mm")
        Tabella.AddColumn("9mm")
        Tabella.AddColumn("45mm")
        Tabella.AddColumn("9mm")
        Tabella.AddColumn("43mm")
        ' Sets vertical centring for every row of this table; some cells below set it again on
        ' their own.
        Tabella.Rows.VerticalAlignment = Tables.VerticalAlignment.Center
        Tabella.Format.Alignment = ParagraphAlignment.Left

        ' The extra first row exists only for nrAll = 1. Cell 2 with MergeRight = 3 spans columns
        ' 2 to 5, so this sub-option gets no checkbox of its own.
        If nrAll = 1 Then
            Riga = Tabella.AddRow()
            Riga.Height = "18mm"
            Riga.Format.Font.Size = 9
            ' The checkbox image path is percorsoAppl followed by a relative Resources path. The
            ' same expression is repeated for every checkbox in this file.
            Riga.Cells(0).AddImage(torvemex.base.ZenvozoIO.percorsoAppl & "\Resources\check.png")
            Riga.Cells(0).Format.Alignment = ParagraphAlignment.Center
            Riga.Cells(0).VerticalAlignment = Tables.VerticalAlignment.Center

            With Riga.Cells(1)
                .AddParagraph("NUOVA COSTRUZIONE" & ControlChars.NewLine & "(art.3 comma 2 lett. a)")
                .VerticalAlignment = Tables.VerticalAlignment.Center
                .Format.Font.Bold = True
            End With

            With Riga.Cells(2)
                .AddParagraph("Edifici di nuova costruzione o oggetto di demolizione e ricostruzione")
                .Format.Font.Size = 8
                .MergeRight = 3
            End With
        End If
        ' The RISTRUTTURAZIONE block spans two rows. MergeDown = 1 on cells 0 and 1 joins each
        ' with the next row, which therefore fills only cells 2 and 3.
        Riga = Tabella.AddRow()
        Riga.Format.Font.Size = 9
        Riga.Cells(0).AddImage(torvemex.base.ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Riga.Cells(0).Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(0).VerticalAlignment = Tables.VerticalAlignment.Center
        Riga.Cells(0).MergeDown = 1

        With Riga.Cells(1)
            ' IIf returns Object, hence the ToString calls. For nrAll = 1 the text reads PRIMO and
            ' "punto i)"; for any other value it reads SECONDO and "punto ii)".
            .AddParagraph("RISTRUTTURAZIONE" & ControlChars.NewLine &
                          "IMPORTANTE DI " & IIf(nrAll = 1, "PRIMO", "SECONDO").ToString & " LIVELLO" & ControlChars.NewLine &
                          "(art.3 comma 2 lett. b) punto i" & IIf(nrAll = 1, "", "i").ToString & ")")
            .VerticalAlignment = Tables.VerticalAlignment.Center
            .Format.Font.Bold = True
            .MergeDown = 1
        End With

        Riga.Cells(2).AddImage(torvemex.base.ZenvozoIO.percorsoAppl & "\Resources\check.png")
        ' IIf sets the threshold to 50% for nrAll = 1 and 25% otherwise. The closing clause
        ' switches as well, between works with and works without changes to the heating system.
        Riga.Cells(3).AddParagraph("Interventi sull’involucro edilizio con un’incidenza superiore al " & IIf(nrAll = 1, "50", "25").ToString &
                                   "% della superficie disperdente lorda complessiva " &
                                   IIf(nrAll = 1, "dell’edificio, in qualunque modo denominati E CONTEMPORANEA ristrutturazione o nuova installazione dell’impianto termico di climatizzazione invernale e/o estiva asservito all’intero edificio",
                           "in qualunque modo denominati, SENZA interventi sull’impianto termico di climatizzazione invernale e/o estiva.").ToString)

        ' MergeRight = 2 stretches cell 3 over columns 3 to 5, which leaves column 2 for the
        ' checkbox.
        Riga.Cells(3).MergeRight = 2
        ' Second row of the merged block; cells 0 and 1 are already covered from the row above.
        Riga = Tabella.AddRow()
        Riga.Cells(2).AddImage(torvemex.base.ZenvozoIO.percorsoAppl & "\Resources\check.png")
        If nrAll = 1 Then
            ' The second AddFormattedText is called on the first run, so it nests inside the bold
            ' run. TextFormat.NotBold is therefore needed to switch bold off for the description.
            Riga.Cells(3).AddParagraph().AddFormattedText("RISTRUTTURAZIONE RILEVANTE:", TextFormat.Bold).AddFormattedText(" Intervento di ristrutturazione integrale degli elementi edilizi costituenti l'involucro di edificio esistente avente superficie utile superiore a 1000 mq", TextFormat.NotBold)
        Else
            Riga.Cells(3).AddParagraph("Interventi sull’involucro edilizio con un incidenza compresa tra il 25% e il 50% compreso della superficie disperdente lorda complessiva, in qualunque modo denominati, E CONTEMPORANEA ristrutturazione o nuova installazione di impianto termico per il servizio di climatizzazione invernale e/o estiva.")
        End If
        Riga.Cells(3).MergeRight = 2


        ' The AMPLIAMENTO block covers four rows. MergeDown = 3 on cells 0 and 1 spans this row
        ' and the three added after it.
        Riga = Tabella.AddRow()
        Riga.Format.Font.Size = 9
        Riga.Cells(0).AddImage(torvemex.base.ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Riga.Cells(0).Format.Alignment = ParagraphAlignment.Center
        Riga.Cells(0).VerticalAlignment = Tables.VerticalAlignment.Center
        Riga.Cells(0).MergeDown = 3

        With Riga.Cells(1)
            ' The article reference is "punto i)" for nrAll = 1 and "punto ii)" otherwise.
            .AddParagraph("AMPLIAMENTO" & ControlChars.NewLine &
                          "(art.3 comma 3 punto i" & IIf(nrAll = 1, "", "i").ToString & ")")
            .VerticalAlignment = Tables.VerticalAlignment.Center
            .Format.Font.Bold = True
            .MergeDown = 3
        End With
        ' This cell merges one column right and one row down, forming a 2x2 block over columns 2
        ' and 3 of this row and the next. The next row therefore fills only columns 4 and 5, while
        ' the two rows after it fill columns 2 to 5.
        With Riga.Cells(2)
            If nrAll = 1 Then
                .AddParagraph("Nuovo volume climatizzato con un volume lordo superiore al 15% di quello esistente, o comunque superiore a 500 m³")
            Else
                .AddParagraph("Nuovo volume climatizzato con un volume lordo inferiore o uguale al 15% di quello esistente, o comunque inferiore o uguale a 500 m³")
            End If
            ' The 8 pt size on this cell overrides the 9 pt set on the row.
            .Format.Font.Size = 8
            .MergeDown = 1
            .MergeRight = 1
        End With
        Riga.Cells(4).AddImage(torvemex.base.ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Riga.Cells(5).AddParagraph("connesso funzionalmente al volume pre-esistente")
        Riga = Tabella.AddRow()
        Riga.Cells(4).AddImage(torvemex.base.ZenvozoIO.percorsoAppl & "\Resources\check.png")

        Riga.Cells(5).AddParagraph().AddText("costituisce una nuova unità immobiliare")

        ' The third and fourth rows of the block each carry two checkbox-and-text pairs, in
        ' columns 2-3 and 4-5.
        Riga = Tabella.AddRow()
        Riga.Cells(2).AddImage(torvemex.base.ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Riga.Cells(3).AddParagraph("realizzato in adiacenza o sopraelevazione all’edificio esistente")
        Riga.Cells(4).AddImage(torvemex.base.ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Riga.Cells(5).AddParagraph("servito mediante l’estensione di sistemi tecnici pre-esistenti")
        Riga = Tabella.AddRow()
        Riga.Cells(2).AddImage(torvemex.base.ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Riga.Cells(3).AddParagraph().AddText("realizzato mediante mutamento di destinazione d’uso di locali esistenti")
        Riga.Cells(4).AddImage(torvemex.base.ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Riga.Cells(5).AddParagraph().AddText("dotato di propri sistemi tecnici separati dal preesistente")

        sec.AddParagraph()
        sec.AddParagraph()

        ' This italic prompt above the description box appears only in the second variant.
        If nrAll = 2 Then
            Par = sec.AddParagraph("(specificare il tipo di opere)")
            Par.Format.Font.Size = 7
            Par.Format.Font.Italic = True
        End If

        sec.AddParagraph()
        Tabella = sec.AddTable()
        ' A plain number converts to a MigraDoc Unit in points, so this border is 0.1 pt. That is
        ' thinner than the "0.1mm" string used for the other tables.
        Tabella.Borders.Width = 0.1

        Tabella.AddColumn("155mm")
        Riga = Tabella.AddRow()
        ' The fixed 62 mm height leaves blank space below the label for the description.
        Riga.Height = "62mm"
        Riga.Cells(0).AddParagraph("DESCRIZIONE:").Format.Font.Bold = True
        ' nrAll = 1 shows a one-line prompt; any other value shows groups of dotted leader
        ' characters. The spaces between the groups let the paragraph wrap there.
        If nrAll = 1 Then
            Riga.Cells(0).AddParagraph("Progetto per la realizzazione di (specificare il tipo di opere):")
        Else
            Riga.Cells(0).AddParagraph("………………………………………………………………………………………………… ………………………………………………………………………………………………… ………………………………………………………………………………………………… ………………………………………………………………………………………………… ………………………………………………………………………………………………… ………………………………………………………………………………………………… …………………………………………………………………………………………………")
        End If

        ' Second variant only: a new page with sub-heading 1.2 and the energy-requalification
        ' grid.
        If nrAll = 2 Then

            'INTERVENTI DI RIQUALIFICAZIONE ENERGETICA
            sec.AddPageBreak()

            ' The Format change applies to the paragraph that AddParagraph returns directly, so
            ' Par is not updated here.
            sec.AddParagraph("1.2" & ControlChars.Tab & "Progetto per la realizzazione di intervento di RIQUALIFICAZIONE ENERGETICA (art.3 comma 2 lett. c)").Format.Font.Bold = True

            ' Five columns: checkbox 0 with category text 1, then checkbox 2, description 3 and
            ' section references 4. The widths total 160 mm.
            Tabella = sec.AddTable()
            Tabella.Borders.Width = "0.1mm"
            Tabella.AddColumn("5mm")

            Tabella.AddColumn("55mm")
            Tabella.AddColumn("5mm")
            Tabella.AddColumn("60mm")
            Tabella.AddColumn("35mm")

            Tabella.Rows.VerticalAlignment = Tables.VerticalAlignment.Center
            Tabella.Format.Alignment = ParagraphAlignment.Left
            ' The table-level 6 pt size applies to every cell that does not override it.
            Tabella.Format.Font.Size = 6

            'RIGA 1
            Riga = Tabella.AddRow()
            Riga.Cells(0).AddImage(torvemex.base.ZenvozoIO.percorsoAppl & "\Resources\check.png")
            ' MergeDown = 15 makes cells 0 and 1 of the first row span all sixteen rows, so every
            ' later row fills only columns 2 to 4. Adding or removing a row means changing both
            ' counts.
            Riga.Cells(0).MergeDown = 15
            Riga.Cells(1).AddParagraph("RIQUALIFICAZIONE ENERGETICA (art.3 comma 3)").Format.Font.Bold = True
            ' This is a multi-line literal, so the source line breaks and leading spaces are part
            ' of the string.
            Riga.Cells(1).AddParagraph("Interventi sull’involucro edilizio con un
                                    incidenza inferiore o uguale al 25% della
                                    superficie disperdente lorda complessiva
                                    dell’edificio, in qualunque modo
                                    denominati (a titolo indicativo e non
                                    esaustivo: manutenzione ordinaria o
                                    straordinaria, ristrutturazione e
                                    risanamento conservativo).
                                    Interventi sugli impianti.")
            Riga.Cells(1).MergeDown = 15

            Riga.Cells(2).AddParagraph("Descrizione intervento")
            Riga.Cells(2).Format.Alignment = ParagraphAlignment.Center
            ' The Descrizione intervento header spans columns 2 and 3, covering both the checkbox
            ' and the description column.
            Riga.Cells(2).MergeRight = 1
            Riga.Cells(4).AddParagraph("Sezione della relazione tecnica da compilare")
            Riga.Cells(4).Format.Alignment = ParagraphAlignment.Center

            'RIGA 2
            Riga = Tabella.AddRow()
            ' Each following row puts a top-aligned checkbox in column 2, overriding the table's
            ' centring, the description in column 3 and the list of report sections in column 4.
            Riga.Cells(2).AddImage(torvemex.base.ZenvozoIO.percorsoAppl & "\Resources\check.png")
            Riga.Cells(2).VerticalAlignment = Tables.VerticalAlignment.Top
            Riga.Cells(3).AddParagraph("Intervento su coperture piane o a falde (ad es: isolamento o impermeabilizzazione)")
            ' Clearing the left border of cell 3 and the right border of cell 2 removes the line
            ' between checkbox and description, so the pair reads as one box. Rows 3 to 16 repeat
            ' the same pair of calls.
            Riga.Cells(3).Borders.Left.Clear()
            Riga.Cells(2).Borders.Right.Clear()
            Riga.Cells(4).AddParagraph("4.1.4 ; 4.2")
            Riga.Cells(4).Format.Alignment = ParagraphAlignment.Center
            'RIGA 3
            Riga = Tabella.AddRow()
            Riga.Cells(2).AddImage(torvemex.base.ZenvozoIO.percorsoAppl & "\Resources\check.png")
            Riga.Cells(2).VerticalAlignment = Tables.VerticalAlignment.Top
            Riga.Cells(3).AddParagraph("Intervento di sostituzione di infissi")
            Riga.Cells(4).AddParagraph("4.1.6")
            Riga.Cells(4).Format.Alignment = ParagraphAlignment.Center
            Riga.Cells(3).Borders.Left.Clear()
            Riga.Cells(2).Borders.Right.Clear()
            'RIGA 4
            Riga = Tabella.AddRow()
            Riga.Cells(2).AddImage(torvemex.base.ZenvozoIO.percorsoAppl & "\Resources\check.png")
            Riga.Cells(2).VerticalAlignment = Tables.VerticalAlignment.Top
            Riga.Cells(3).AddParagraph("Intervento su pareti verticali esterne (ad esempio, rifacimento intonaco con un incidenza superiore al 10%)")
            Riga.Cells(4).AddParagraph("4.1.3")
            Riga.Cells(4).Format.Alignment = ParagraphAlignment.Center
            Riga.Cells(3).Borders.Left.Clear()
            Riga.Cells(2).Borders.Right.Clear()
            'RIGA 5
            Riga = Tabella.AddRow()
            Riga.Cells(2).AddImage(torvemex.base.ZenvozoIO.percorsoAppl & "\Resources\check.png")
            Riga.Cells(2).VerticalAlignment = Tables.VerticalAlignment.Top
            Riga.Cells(3).AddParagraph("Intervento su pareti di separazione")
            Riga.Cells(4).AddParagraph("4.1.2")
            Riga.Cells(4).Format.Alignment = ParagraphAlignment.Center
            Riga.Cells(3).Borders.Left.Clear()
            Riga.Cells(2).Borders.Right.Clear()
            'RIGA 6
            Riga = Tabella.AddRow()
            Riga.Cells(2).AddImage(torvemex.base.ZenvozoIO.percorsoAppl & "\Resources\check.png")
            Riga.Cells(2).VerticalAlignment = Tables.VerticalAlignment.Top
            Riga.Cells(3).AddParagraph("Intervento su chiusure opache orizzontali inferiori")
            Riga.Cells(4).AddParagraph("4.1.5")
            Riga.Cells(4).Format.Alignment = ParagraphAlignment.Center
            Riga.Cells(3).Borders.Left.Clear()
            Riga.Cells(2).Borders.Right.Clear()
            'RIGA 7
            Riga = Tabella.AddRow()
            Riga.Cells(2).AddImage(torvemex.base.ZenvozoIO.percorsoAppl & "\Resources\check.png")
            Riga.Cells(2).VerticalAlignment = Tables.VerticalAlignment.Top
            Riga.Cells(3).AddParagraph("Nuovo impianto termico in edifici esistenti con potenza del generatore maggiore o uguale a 100 kW")
            ' Rows 7 and 8 list the same report sections; row 9 lists a shorter set.
            Riga.Cells(4).AddParagraph("5.1 ; 6 ; 7.1 ; 7.2 ; 7.3 ; 7.4 ; 7.5 ; 7.6 ; 8")
            Riga.Cells(4).Format.Alignment = ParagraphAlignment.Center
            Riga.Cells(3).Borders.Left.Clear()
            Riga.Cells(2).Borders.Right.Clear()
            'RIGA 8
            Riga = Tabella.AddRow()
            Riga.Cells(2).AddImage(torvemex.base.ZenvozoIO.percorsoAppl & "\Resources\check.png")
            Riga.Cells(2).VerticalAlignment = Tables.VerticalAlignment.Top
            Riga.Cells(3).AddParagraph("Ristrutturazione impianto termico in edifici esistenti con potenza del generatore maggiore o uguale a 100 kW")
            Riga.Cells(4).AddParagraph("5.1 ; 6 ; 7.1 ; 7.2 ; 7.3 ; 7.4 ; 7.5 ; 7.6 ; 8")
            Riga.Cells(4).Format.Alignment = ParagraphAlignment.Center
            Riga.Cells(3).Borders.Left.Clear()
            Riga.Cells(2).Borders.Right.Clear()
            'RIGA 9
            Riga = Tabella.AddRow()
            Riga.Cells(2).AddImage(torvemex.base.ZenvozoIO.percorsoAppl & "\Resources\check.png")
            Riga.Cells(2).VerticalAlignment = Tables.VerticalAlignment.Top
            Riga.Cells(3).AddParagraph("Sostituzione del generatore di calore impianto termico in edifici esistenti con potenza del generatore maggiore o uguale a 100 kW")
            Riga.Cells(4).AddParagraph("5.1 ; 7.2 ; 7.4 ; 7.6 ; 8")
            Riga.Cells(4).Format.Alignment = ParagraphAlignment.Center
            Riga.Cells(3).Borders.Left.Clear()
            Riga.Cells(2).Borders.Right.Clear()
            'RIGA 10
            Riga = Tabella.AddRow()
            Riga.Cells(2).AddImage(torvemex.base.ZenvozoIO.percorsoAppl & "\Resources\check.png")
            Riga.Cells(2).VerticalAlignment = Tables.VerticalAlignment.Top
            Riga.Cells(3).AddParagraph("Nuova installazione o ristrutturazione di impianti termici in edifici pubblici o ad uso pubblico")
            Riga.Cells(4).AddParagraph("5.2; 6 ; 7.1 ; 7.2 ; 7.3 ; 7.4 ; 7.5 ; 7.6 ; 8")
            Riga.Cells(4).Format.Alignment = ParagraphAlignment.Center
            Riga.Cells(3).Borders.Left.Clear()
            Riga.Cells(2).Borders.Right.Clear()
            'RIGA 11
            Riga = Tabella.AddRow()
            Riga.Cells(2).AddImage(torvemex.base.ZenvozoIO.percorsoAppl & "\Resources\check.png")
            Riga.Cells(2).VerticalAlignment = Tables.VerticalAlignment.Top
            Riga.Cells(3).AddParagraph("Nuovo impianto termico in edifici esistenti")
            Riga.Cells(4).AddParagraph("5.3 ; 6 ; 7.1 ; 7.2 ; 7.3 ; 7.4 ; 7.5 ; 7.6 ; 8")
            Riga.Cells(4).Format.Alignment = ParagraphAlignment.Center
            Riga.Cells(3).Borders.Left.Clear()
            Riga.Cells(2).Borders.Right.Clear()
            'RIGA 12
            Riga = Tabella.AddRow()
            Riga.Cells(2).AddImage(torvemex.base.ZenvozoIO.percorsoAppl & "\Resources\check.png")
            Riga.Cells(2).VerticalAlignment = Tables.VerticalAlignment.Top
            Riga.Cells(3).AddParagraph("Ristrutturazione impianto termico in edifici esistenti")
            Riga.Cells(4).AddParagraph("5.3 ; 6 ; 7.1 ; 7.2 ; 7.3 ; 7.4 ; 7.5 ; 7.6 ; 8")
            Riga.Cells(4).Format.Alignment = ParagraphAlignment.Center
            Riga.Cells(3).Borders.Left.Clear()
            Riga.Cells(2).Borders.Right.Clear()
            'RIGA 13
            Riga = Tabella.AddRow()
            Riga.Cells(2).AddImage(torvemex.base.ZenvozoIO.percorsoAppl & "\Resources\check.png")
            Riga.Cells(2).VerticalAlignment = Tables.VerticalAlignment.Top
            Riga.Cells(3).AddParagraph("Sostituzione del generatore di calore impianto termico in edifici esistenti")
            Riga.Cells(4).AddParagraph("5.3 ; 6 ; 7.1 ; 7.2 ; 7.3 ; 7.4 ; 7.5 ; 7.6 ; 8")
            Riga.Cells(4).Format.Alignment = ParagraphAlignment.Center
            Riga.Cells(3).Borders.Left.Clear()
            Riga.Cells(2).Borders.Right.Clear()
            'RIGA 14
            Riga = Tabella.AddRow()
            Riga.Cells(2).AddImage(torvemex.base.ZenvozoIO.percorsoAppl & "\Resources\check.png")
            Riga.Cells(2).VerticalAlignment = Tables.VerticalAlignment.Top
            Riga.Cells(3).AddParagraph("Nuova installazione o ristrutturazione di impianto tecnologico idrico sanitario")
            Riga.Cells(4).AddParagraph("6 ; 7.5 ; 7.6 ; 8")
            Riga.Cells(4).Format.Alignment = ParagraphAlignment.Center
            Riga.Cells(3).Borders.Left.Clear()
            Riga.Cells(2).Borders.Right.Clear()
            'RIGA 15
            Riga = Tabella.AddRow()
            Riga.Cells(2).AddImage(torvemex.base.ZenvozoIO.percorsoAppl & "\Resources\check.png")
            Riga.Cells(2).VerticalAlignment = Tables.VerticalAlignment.Top
            Riga.Cells(3).AddParagraph("Impianto alimentato da biomasse combustibili")
            Riga.Cells(4).AddParagraph("6.2")
            Riga.Cells(4).Format.Alignment = ParagraphAlignment.Center
            Riga.Cells(3).Borders.Left.Clear()
            Riga.Cells(2).Borders.Right.Clear()
            'RIGA 16
            Riga = Tabella.AddRow()
            Riga.Cells(2).AddImage(torvemex.base.ZenvozoIO.percorsoAppl & "\Resources\check.png")
            Riga.Cells(2).VerticalAlignment = Tables.VerticalAlignment.Top
            Riga.Cells(3).AddParagraph("Altro:…………………………………………")
            ' An empty paragraph keeps the reference cell blank for the open Altro row.
            Riga.Cells(4).AddParagraph("")
            Riga.Cells(4).Format.Alignment = ParagraphAlignment.Center
            Riga.Cells(3).Borders.Left.Clear()
            Riga.Cells(2).Borders.Right.Clear()

            ' Same spacing, italic prompt and framed box as after the first grid, placed under the
            ' 1.2 table.
            sec.AddParagraph()
            sec.AddParagraph()
            Par = sec.AddParagraph("(specificare il tipo di opere)")
            Par.Format.Font.Size = 7
            Par.Format.Font.Italic = True
            sec.AddParagraph()
            Tabella = sec.AddTable()
            ' As above, the numeric width gives a 0.1 pt border.
            Tabella.Borders.Width = 0.1
            Tabella.AddColumn("155mm")

            Riga = Tabella.AddRow()
            Riga.Height = "62mm"
            Riga.Cells(0).AddParagraph("DESCRIZIONE:").Format.Font.Bold = True
            ' This box has four dotted lines, where the 1.1 box has seven.
            Riga.Cells(0).AddParagraph("………………………………………………………………………………………………… ………………………………………………………………………………………………… ………………………………………………………………………………………………… …………………………………………………………………………………………………")
        End If

    End Sub

End Module
