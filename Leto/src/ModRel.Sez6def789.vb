Imports System.Windows.Forms
Imports MigraDoc.DocumentObjectModel
Imports torvemex.base
Partial Module ModRel

    ''' <summary>
    ''' Writes the photovoltaic subsection of the report into sec. Its letter label depends on the
    ''' region and on nrAll; the same scheme, with other letters, appears in Scrivi6e and Scrivi6f.
    ''' </summary>
    Private Sub Scrivi6d(ByRef sec As Section, nrAll As Byte)
        Dim par As Paragraph
        ' The label is chosen by region and nrAll. For LOMBARDIA, nrAll = 2 gives "j)" and nrAll =
        ' 3 or more gives "p)". Any other region, or nrAll of 0 or 1, gives "d)".
        If Prog.Clima.Regione = "LOMBARDIA" And nrAll > 1 Then
            If nrAll = 2 Then
                par = sec.AddParagraph("j)")
            Else
                par = sec.AddParagraph("p)")
            End If
        Else
            par = sec.AddParagraph("d)")
        End If
        par.AddText(" Impianti fotovoltaici ")
        par.Format.Font.Size = 11.5
        par.Format.Font.Bold = True
        ' Two-column layout used throughout this module: a narrow centred dash acting as a bullet
        ' and a wide text column, totalling 16 cm.
        Dim tab As Tables.Table = sec.AddTable()
        tab.AddColumn("0.5cm")
        tab.AddColumn("15.5cm")
        Dim rw As Tables.Row
        Dim wpv As Double
        ' Each panel of each plant adds four rows. The connection and installation-type rows read
        ' from datiRel, so they repeat the same text for every panel; only the module type and
        ' angles come from the panel itself. With no plants or panels the table stays empty and
        ' wpv stays 0.
        For Each fv As ClsFotovolt In Prog.edif.Fotovolt
            For Each p1 As ClsPannelloFV In fv.pannelli
                ' Accumulates Wpv over all panels. The sum is printed below as-is, with a kW label
                ' and one decimal, and no conversion.
                wpv += p1.Wpv
                rw = tab.AddRow()
                rw.Cells(0).AddParagraph("-")
                rw.Cells(0).Format.Alignment = ParagraphAlignment.Center
                rw.Cells(1).AddParagraph("connessione impianto): " & datiRel.ConnessFV)

                rw = tab.AddRow()
                rw.Cells(0).AddParagraph("-")
                rw.Cells(0).Format.Alignment = ParagraphAlignment.Center
                rw.Cells(1).AddParagraph("tipo moduli: " & StipoMod(p1.TipoMod))

                rw = tab.AddRow()
                rw.Cells(0).AddParagraph("-")
                rw.Cells(0).Format.Alignment = ParagraphAlignment.Center
                rw.Cells(1).AddParagraph("tipo installazione:  " & datiRel.TipoSupportoFV)

                rw = tab.AddRow()
                rw.Cells(0).AddParagraph("-")
                rw.Cells(0).Format.Alignment = ParagraphAlignment.Center
                rw.Cells(1).AddParagraph("inclinazione e orientamento: angolo rispetto all'orizzontale " & p1.Beta.ToString & "°, azimut rispetto al sud " & p1.Gamma.ToString & "°")
            Next
        Next
        ' perc stays 0 unless the photovoltaic total's QndElTot is positive.
        Dim perc As Double
        If Prog.edif.FotoVoltTot.Elettr.QndElTot > 0 Then
            ' The denominator adds Elettr0's demand to the photovoltaic demand. Example: Qusedtot
            ' 300, QndElTot 1000 and Elettr0.QndElTot 500 give 100*300/1500 = 20.0%.
            perc = 100 * Prog.edif.FotoVoltTot.Elettr.Qusedtot / (Prog.edif.FotoVoltTot.Elettr.QndElTot + Prog.edif.Elettr0.QndElTot)
        End If
        sec.AddParagraph("Potenza installata: " & wpv.ToString("0.0") & " kW. Percentuale di copertura del fabbisogno annuo: " & perc.ToString("0.0") & "%")
        sec.AddParagraph()
    End Sub
    ''' <summary>
    ''' Writes the energy summary subsection, labelled "k)", "q)" or "e)" by the same region and
    ''' nrAll rule as Scrivi6d. Its values come from UI and from the building's export totals.
    ''' </summary>
    Private Sub Scrivi6e(ByRef sec As Section, nrAll As Byte)
        Dim par As Paragraph
        If Prog.Clima.Regione = "LOMBARDIA" And nrAll > 1 Then
            If nrAll = 2 Then
                par = sec.AddParagraph("k)")
            Else
                par = sec.AddParagraph("q)")
            End If
        Else
            par = sec.AddParagraph("e)")
        End If
        par.AddText(" Consuntivo energia ")
        par.Format.Font.Size = 11.5
        par.Format.Font.Bold = True
        Dim pt As FormattedText
        Dim tab As Tables.Table = sec.AddTable()
        tab.AddColumn("0.5cm")
        tab.AddColumn("15.5cm")
        Dim rw As Tables.Row

        rw = tab.AddRow()
        rw.Cells(0).AddParagraph("-")
        rw.Cells(0).Format.Alignment = ParagraphAlignment.Center

        ' Each symbol is built as plain text, then a FormattedText whose whole content is set as
        ' subscript, then the closing parenthesis and the value appended as plain text.
        par = rw.Cells(1).AddParagraph("energia consegnata o fornita (EP")
        pt = New FormattedText
        pt.AddText("gl,nren")
        pt.Subscript = True
        par.Add(pt)
        par.AddText("): " & UI.EPnren.ToString("0.0") & " kWh/m²")

        rw = tab.AddRow()
        rw.Cells(0).AddParagraph("-")
        rw.Cells(0).Format.Alignment = ParagraphAlignment.Center
        par = rw.Cells(1).AddParagraph("energia rinnovabile (EP")
        pt = New FormattedText
        pt.AddText("gl,ren")
        pt.Subscript = True
        par.Add(pt)
        ' The renewable value is UI.EPren plus the exported energy of the photovoltaic total and
        ' of ElettrRes, spread over AreaN. Example: EPren 20, exports 1000 + 500 and AreaN 100
        ' give 20 + 15 = 35.0. When AreaN is not positive, the row keeps only the open label, with
        ' no closing parenthesis or value.
        If Prog.edif.AreaN > 0 Then
            par.AddText("): " & (UI.EPren + (Prog.edif.FotoVoltTot.Elettr.QexpTot + Prog.edif.ElettrRes.QexpTot) / Prog.edif.AreaN).ToString("0.0") & " kWh/m²")
        End If

        rw = tab.AddRow()
        rw.Cells(0).AddParagraph("-")
        rw.Cells(0).Format.Alignment = ParagraphAlignment.Center
        par = rw.Cells(1).AddParagraph("energia esportata (E")
        pt = New FormattedText
        pt.AddText("exp")
        pt.Subscript = True
        par.Add(pt)
        ' Shows the same export term alone (15.0 in the example above), with the same AreaN guard
        ' and the same open-label result when it fails.
        If Prog.edif.AreaN > 0 Then
            par.AddText("): " & ((Prog.edif.FotoVoltTot.Elettr.QexpTot + Prog.edif.ElettrRes.QexpTot) / Prog.edif.AreaN).ToString("0.0") & " kWh/m²")
        End If

        rw = tab.AddRow()
        rw.Cells(0).AddParagraph("-")
        rw.Cells(0).Format.Alignment = ParagraphAlignment.Center
        ' Shows UI.EPren without the export term, so it differs from the EPgl,ren row by exactly
        ' the exported energy per unit area.
        par = rw.Cells(1).AddParagraph("energia rinnovabile in situ:  " & UI.EPren.ToString("0.0") & " kWh/m²")

        rw = tab.AddRow()
        rw.Cells(0).AddParagraph("-")
        rw.Cells(0).Format.Alignment = ParagraphAlignment.Center
        par = rw.Cells(1).AddParagraph("fabbisogno annuale globale di energia primaria (EP")
        pt = New FormattedText
        pt.AddText("gl,tot")
        pt.Subscript = True
        par.Add(pt)
        par.AddText("): " & UI.EPtot.ToString("0.0") & " kWh/m²")

        sec.AddParagraph()
    End Sub
    ''' <summary>
    ''' Writes the feasibility subsection, labelled "l)", "r)" or "f)" by the same rule as Scrivi6d.
    ''' Its body is fixed text pointing to the attached sheets.
    ''' </summary>
    Private Sub Scrivi6f(ByRef sec As Section, nrAll As Byte)
        Dim par As Paragraph
        If Prog.Clima.Regione = "LOMBARDIA" And nrAll > 1 Then
            If nrAll = 2 Then
                par = sec.AddParagraph("l)")
            Else
                par = sec.AddParagraph("r)")
            End If
        Else
            par = sec.AddParagraph("f)")
        End If
        par.AddText(" Valutazione della fattibilità tecnica, ambientale ed economica per l’inserimento di sistemi ad alta efficienza ")
        par.Format.Font.Size = 11.5
        par.Format.Font.Bold = True

        sec.AddParagraph("Schede in allegato")
        sec.AddParagraph()
    End Sub
    ''' <summary>
    ''' Writes section 7: a fixed explanatory paragraph followed by the user's text from
    ''' datiRel.ObblighiNorma, placed as a single paragraph.
    ''' </summary>
    Private Sub Scrivi7(ByRef sec As Section)
        Dim par As Paragraph = sec.AddParagraph("7. ELEMENTI SPECIFICI CHE MOTIVANO EVENTUALI DEROGHE A NORME FISSATE DALLA NORMATIVA VIGENTE ")
        par.Format.Font.Size = 11.5
        par.Format.Font.Bold = True
        sec.AddParagraph()
        sec.AddParagraph("Nei casi in cui la normativa vigente consente di derogare ad obblighi generalmente validi, in questa sezione vanno adeguatamente illustrati i motivi che giustificano la deroga nel caso specifico. ")
        sec.AddParagraph(datiRel.ObblighiNorma)
        sec.AddParagraph()
    End Sub
    ''' <summary>
    ''' Writes the attachment list. Each row shows a bracketed reference taken from datiRel beside a
    ''' fixed description, and nrAll decides which rows appear. nrAll 1 gives every row; 2 gives
    ''' plans, both table rows and sheets; 3 or more gives plans, schemes and sheets.
    ''' </summary>
    Private Sub Scrivi8(ByRef sec As Section, nrAll As Byte)
        Dim par As Paragraph = sec.AddParagraph("8. DOCUMENTAZIONE ALLEGATA")
        par.Format.Font.Size = 11.5
        par.Format.Font.Bold = True
        par.AddFormattedText(" (obbligatoria)", TextFormat.NotBold)
        sec.AddParagraph()
        Dim rw As Tables.Row

        Dim tab As Tables.Table = sec.AddTable()
        tab.AddColumn("1.0cm")
        tab.AddColumn("15.0cm")

        rw = tab.AddRow()
        rw.Cells(0).AddParagraph("[" & datiRel.nrPiante & "]")
        rw.Cells(1).AddParagraph("Piante di ciascun piano degli edifici con orientamento e indicazione d'uso prevalente dei singoli locali e definizione degli elementi costruttivi ")

        ' Elevations and passive-solar drawings are listed only when nrAll is exactly 1.
        If nrAll = 1 Then
            rw = tab.AddRow()
            rw.Cells(0).AddParagraph("[" & datiRel.nrProsp & "]")
            rw.Cells(1).AddParagraph("Prospetti e sezioni degli edifici con evidenziazione dei sistemi fissi di protezione solare e definizione degli elementi(costruttivi)")

            rw = tab.AddRow()
            rw.Cells(0).AddParagraph("[" & datiRel.nrGraf & "]")
            rw.Cells(1).AddParagraph("Elaborati grafici relativi ad eventuali sistemi solari passivi specificatamente progettati per favorire lo sfruttamento degli apporti solari ")
        End If

        ' Plant schemes are listed for every nrAll except 2.
        If nrAll <> 2 Then
            rw = tab.AddRow()
            rw.Cells(0).AddParagraph("[" & datiRel.nrSchemi & "]")
            rw.Cells(1).AddParagraph("Schemi funzionali degli impianti contenenti gli elementi di cui all'analoga voce del paragrafo 'Dati relativi agli impianti punto 5.1 lettera i’ e dei punti 5.2, 5.3, 5.4, 5.5  ")
        End If

        ' Since nrAll is a Byte, this covers 0, 1 and 2.
        If nrAll < 3 Then
            rw = tab.AddRow()
            rw.Cells(0).AddParagraph("[" & datiRel.nrTabOpa & "]")
            rw.Cells(1).AddParagraph("Tabelle con indicazione delle caratteristiche termiche, termo igrometriche e della massa efficace dei componenti opachi dell’involucro edilizio con verifica dell’assenza di rischio di formazione di muffe e di condensazioni interstiziali ")
            rw = tab.AddRow()
            rw.Cells(0).AddParagraph("[" & datiRel.nrTabFin & "]")
            rw.Cells(1).AddParagraph("Tabelle con indicazione delle caratteristiche termiche dei componenti finestrati dell'involucro edilizio e della loro permeabilità all’aria ")
        End If

        rw = tab.AddRow()
        rw.Cells(0).AddParagraph("[" & datiRel.nrSchede & "]")
        rw.Cells(1).AddParagraph("Schede con indicazione della valutazione della fattibilità tecnica, ambientale ed economica per l’inserimento di sistemi alternativi ad alta efficienza ")

        rw = tab.AddRow()
        ' MergeRight = 1 makes the first cell span both columns. The empty paragraph added first
        ' puts a blank line above the heading inside that merged cell.
        rw.Cells(0).MergeRight = 1
        rw.Cells(0).AddParagraph()

        rw.Cells(0).AddParagraph("Altri eventuali allegati non obbligatori ")
        ' This row leaves the first column empty so the free text lines up with the descriptions
        ' above; the text passes through ZenvozoUtil.DoppioSlash before output.
        rw = tab.AddRow()
        rw.Cells(1).AddParagraph(ZenvozoUtil.DoppioSlash(datiRel.AltriAll))

        sec.AddParagraph()
    End Sub
    ''' <summary>
    ''' Writes section 9, the signed declaration. The laws cited switch between regional and
    ''' national references on Prog.Clima.Regione, and the lettered statements depend on nrAll. It
    ''' ends with a date and signature table.
    ''' </summary>
    Private Sub Scrivi9(ByRef sec As Section, nrAll As Byte)
        Dim par As Paragraph = sec.AddParagraph("9. DICHIARAZIONE DI RISPONDENZA")
        par.Format.Font.Size = 11.5
        par.Format.Font.Bold = True
        sec.AddParagraph()

        par = sec.AddParagraph("Il sottoscritto ")
        par.AddFormattedText(datiRel.dichNome, TextFormat.Bold)
        par.AddText(", iscritto a ")
        par.AddFormattedText(datiRel.dichAlbo, TextFormat.Bold)
        par.AddText(", numero dell'iscrizione ")
        par.AddFormattedText(datiRel.dichIscr, TextFormat.Bold)
        par.AddText(", essendo a conoscenza delle sanzioni previste dall'articolo ")
        ' Only LOMBARDIA gets the regional law citation; every other region gets the national
        ' decree.
        If Prog.Clima.Regione = "LOMBARDIA" Then
            par.AddText("27 della Legge regionale 11 dicembre 2006 - n. 24 e s.m.i.")
        Else
            par.AddText("15, commi 1 e 2, del decreto legislativo 192/2005")
        End If

        sec.AddParagraph()
        sec.AddParagraph("Dichiara sotto la propria personale responsabilità che: ")
        Dim rw As Tables.Row
        Dim tab As Tables.Table = sec.AddTable()
        tab.AddColumn("1.0cm")
        tab.AddColumn("15.0cm")

        rw = tab.AddRow()
        rw.Cells(0).AddParagraph("a)")
        rw.Cells(0).Format.Alignment = ParagraphAlignment.Center
        par = rw.Cells(1).AddParagraph("il progetto relativo alle opere di cui sopra è rispondente alle prescrizioni contenute dal decreto ")
        If Prog.Clima.Regione = "LOMBARDIA" Then
            par.AddText("attuativo della DGR 3868 del 17.7.2015;")
        Else
            par.AddText("legislativo 192/2005 nonché dal decreto di cui all’articolo 4, comma 1 del decreto legislativo 192/2005, DM 26/06/2015;")
        End If
        ' A row added with no content serves as a blank spacer between lettered statements.
        rw = tab.AddRow()

        rw = tab.AddRow()
        rw.Cells(0).AddParagraph("b)")
        ' Statement b) appears only when nrAll is 1. In that case the closing statement below is
        ' lettered c); otherwise the row already labelled "b)" receives the closing statement.
        If nrAll = 1 Then
            rw.Cells(0).Format.Alignment = ParagraphAlignment.Center
            par = rw.Cells(1).AddParagraph("il progetto relativo alle opere di cui sopra rispetta gli obblighi di integrazione delle fonti rinnovabili secondo i principi minimi ")
            If Prog.Clima.Regione = "LOMBARDIA" Then
                par.AddText("contenuti nel decreto attuativo della DGR 3868 del 17.7.2015;")
            Else
                par.AddText("e le decorrenze di cui all’allegato 3, paragrafo 1, lettera c), del decreto legislativo 3 marzo 2011, n.28; ")
            End If
            rw = tab.AddRow()
            rw = tab.AddRow()
            rw.Cells(0).AddParagraph("c)")
        End If
        ' Applies to whichever row is current, so the final label is centred under either branch.
        rw.Cells(0).Format.Alignment = ParagraphAlignment.Center
        rw.Cells(1).AddParagraph("i dati e le informazioni contenuti nella relazione tecnica sono conformi a quanto contenuto o desumibile dagli elaborati progettuali. ")

        sec.AddParagraph()
        sec.AddParagraph()
        ' The signature table is 2 + 8 + 6 = 16 cm wide, matching the other tables.
        tab = sec.AddTable()
        tab.AddColumn("2cm")
        tab.AddColumn("8cm")
        tab.AddColumn("6cm")

        rw = tab.AddRow()
        rw.Format.Font.Size = 11.5
        rw.Cells(0).AddParagraph("Data")
        ' The date is the moment the report is generated, formatted by the current culture's short
        ' date pattern, not a stored project date.
        rw.Cells(1).AddParagraph(Now.ToShortDateString())
        rw.Cells(2).AddParagraph("Firma")

    End Sub

End Module
