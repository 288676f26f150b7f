' Writes section 8 of an Emilia-Romagna compliance report into a MigraDoc section. The section is
' a blank form covering regulation and heat-metering systems, BACS automation classes and
' public-building heating layout. Choices are printed as "[_]" boxes to tick by hand, and
' free-text answers go in single-cell bordered tables filled with dotted lines. The shared
' variables Par, Tabella and Riga are reassigned at each step, so each block must finish setting
' up its own object before the next assignment replaces it. Output order follows call order,
' because each AddParagraph or AddTable appends to the end of the section.
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Styles
Imports MigraDoc.DocumentObjectModel.Shapes.Charts
Imports MigraDoc.DocumentObjectModel.Tables
Imports MigraDoc.Rendering
Imports MigraDoc.RtfRendering
Imports System.Windows.Forms.DataVisualization.Charting
Partial Module modPDFemilia

    ''' <summary>
    ''' Only appends to sec, so a caller should call this at the point in the section where chapter
    ''' 8 belongs.
    ''' </summary>
    Public Sub Scrivi8Emilia(ByRef sec As Section)
        ' Chr(9) is a tab that separates the clause number from its title, and the same pattern is
        ' used for 8.1, 8.2 and 8.3.
        sec.AddParagraph("8." & Chr(9) & "SISTEMI E DISPOSITIVI PER LA REGOLAZIONE DEGLI " & _
                  "IMPIANTI TERMICI E CONFIGURAZIONE DELL’IMPIANTO TERMICO").Format.Font.Bold = True

        sec.AddParagraph()
        sec.AddParagraph("8.1" & Chr(9) & "ADOZIONE DI SISTEMI DI REGOLAZIONE E CONTROLLO").Format.Font.Bold = True
        sec.AddParagraph("(Requisito All.2 Sezione B.5)").Format.Font.Size = 7
        sec.AddParagraph("Presenza sistema di termoregolazione e contabilizzazione del calore per singola U.I.")
        ' The options are plain text rather than form fields, and the leading tab indents them
        ' under their question.
        sec.AddParagraph(Chr(9) & "[_] SI")
        sec.AddParagraph(Chr(9) & "[_] NO")
        sec.AddParagraph()
        sec.AddParagraph("Tipo di contabilizzazione:")
        sec.AddParagraph(Chr(9) & "[_] metodo diretto")
        sec.AddParagraph(Chr(9) & "[_] metodo indiretto")
        sec.AddParagraph()
        sec.AddParagraph("Tipo di contabilizzazione:")
        sec.AddParagraph("[_] l’impianto di climatizzazione invernale è dotato di un sistema per la regolazione automatica della temperatura ambiente nei singoli locali o nelle singole zone termiche")
        sec.AddParagraph("[_] sono installati sistemi di misurazione intelligente dell’energia consumata conformemente a quanto previsto all’articolo 9 del Dlgs 102/2014 (ad esclusione degli ampliamenti serviti mediante estensione dei sistemi tecnici pre-esistenti)")
        sec.AddParagraph()
        Par = sec.AddParagraph("Riportare la descrizione dei sistemi di regolazione e contabilizzazione degli impianti termici adottati")
        Par.Format.Font.Size = 7
        Par.Format.Font.Italic = True
        ' A one-column bordered table with a single dotted row serves as a write-in box, and the
        ' same pattern recurs after each subsection.
        Tabella = sec.AddTable()
        Tabella.Borders.Width = 0.1
        ' 157mm matches the total width of the BACS table below, so all boxes line up.
        Tabella.AddColumn("157mm")
        Tabella.AddRow()(0).AddParagraph("………………………………………………………………………………………………………………… …………………………………………………………………………………………………………………")

        sec.AddParagraph()
        sec.AddParagraph("8.2" & Chr(9) & "DOTAZIONE SISTEMI BACS").Format.Font.Bold = True
        sec.AddParagraph("(Requisito All.2 Sezione B.5 comma 3)").Format.Font.Size = 7
        sec.AddParagraph()
        Tabella = sec.AddTable()
        Tabella.Borders.Width = 0.1
        Tabella.Format.Font.Size = 7
        ' Centring set on the table applies to every cell, and column 0 overrides it to left
        ' alignment in each row.
        Tabella.Format.Alignment = ParagraphAlignment.Center
        Tabella.Rows.VerticalAlignment = VerticalAlignment.Center
        ' The widths 77 + 26 + 26 + 28 add up to the same 157mm as the write-in boxes.
        Tabella.AddColumn("77mm")
        Tabella.AddColumn("26mm")
        Tabella.AddColumn("26mm")
        Tabella.AddColumn("28mm")
        Riga = Tabella.AddRow
        Riga(0).AddParagraph("Specifiche UNI EN 15232 **")
        Riga(0).Format.Alignment = ParagraphAlignment.Left
        Riga(0).Format.Font.Italic = True
        Riga(1).AddParagraph("Classe di progetto").Format.Font.Italic = True
        Riga(2).AddParagraph("Classe minima richiesta").Format.Font.Italic = True
        ' MergeDown = 1 stretches the verdict cell over this row and the next, so one set of
        ' NA/SI/NO boxes serves both rows.
        Riga(3).MergeDown = 1
        Riga(3).AddParagraph("(verifica, barrare)" & vbCrLf & vbCrLf & "[_]NA* [_]SI [_]NO")
        ' Only column 0 is filled in this row, leaving the project-class and minimum-class cells
        ' empty for handwriting, and column 3 is covered by the merge above.
        Riga = Tabella.AddRow
        Riga(0).AddParagraph("Livello di automazione per il controllo la regolazione e la gestione delle tecnologie dell’edificio e degli impianti termici")
        Riga(0).Format.Alignment = ParagraphAlignment.Left

        ' These notes explain the * and ** markers used in the table header cells.
        sec.AddParagraph("* N.A. (non applicabile)").Format.Font.Size = 7
        sec.AddParagraph("** Specifiche:").Format.Font.Size = 7
        sec.AddParagraph("- Per gli edifici esistenti soggetti ad interventi di ristrutturazione importante di cui all’art. 3 comma 2 lett. b) punto i dell’Atto, gli obblighi di cui al comma 3 sono limitati ai sistemi tecnici interessati dall’intervento.").Format.Font.Size = 7
        sec.AddParagraph("- Per gli ampliamenti di cui all’art. 3 comma 3 punto i dell’Atto, gli obblighi di cui al comma 3 si applicano solamente nel caso che i servizi energetici necessari per l’ampliamento realizzato siano forniti mediante sistemi tecnici appositamente installati, indipendenti da quelli dell’edificio pre-esistente.").Format.Font.Size = 7
        sec.AddParagraph()
        Par = sec.AddParagraph("Riportare la descrizione dei dispositivi per la gestione ed il controllo degli edifici BACS previsti")
        Par.Format.Font.Italic = True
        Par.Format.Font.Size = 7
        Tabella = sec.AddTable()
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("157mm")
        Tabella.AddRow()(0).AddParagraph("………………………………………………………………………………………………………………… ………………………………………………………………………………………………………………… …………………………………………………………………………………………………………………")

        sec.AddParagraph()
        sec.AddParagraph("8.3" & Chr(9) & "CONFIGURAZIONE DELL’IMPIANTO TERMICO – EDIFICI PUBBLICI").Format.Font.Bold = True
        sec.AddParagraph("(Requisito All.2 Sezione B.6)").Format.Font.Size = 7
        Par = sec.AddParagraph("Riportare la descrizione dell’impianto termico centralizzato per la climatizzazione invernale ed estiva (per gli edifici pubblici o ad uso pubblico)")
        Par.Format.Font.Italic = True
        Par.Format.Font.Size = 7
        sec.AddParagraph()
        Tabella = sec.AddTable()
        Tabella.Borders.Width = 0.1
        Tabella.AddColumn("157mm")
        ' This filler is longer than the earlier ones, so the box has room for a fuller
        ' description.
        Tabella.AddRow()(0).AddParagraph("………………………………………………………………………………………………………………… ………………………………………………………………………………………………………………… ………………………………………………………………………………………………………………… …………………………………………………………………………………………………………………")
        ' A trailing empty paragraph separates this section from whatever is appended next.
        sec.AddParagraph()
    End Sub

End Module
