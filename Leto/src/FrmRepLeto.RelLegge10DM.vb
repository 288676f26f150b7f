' Builds chapters 6 to 9 of a technical energy report as a MigraDoc document and shows it in the
' form's preview control. ScriviRelLegge10DM creates the document and applies the styles. It then
' calls the chapter writers in a fixed order, each appending paragraphs and tables to the same
' Section, so the call order is the page order. The writers read the form's shared edif and clima
' objects. nrAll selects the report variant, and clima.Regione equal to "LOMBARDIA" switches the
' legal wording and the sub-item letters. The finished document is serialized to DDL for the
' viewer, which is paged to the end to read the page count and then back to page one.
Imports System.Collections.ObjectModel
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Tables
Imports MigraDoc.Rendering
Imports torvemex.base

Partial Public Class FrmRepLeto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the solar thermal hot-water item. With "LOMBARDIA", nrAll 2 gives the label "i)" and
    ''' nrAll 3 or more gives "o)"; any other case gives "c)". Scrivi6d, 6e and 6f open the same way
    ''' with shifted letters.
    ''' </summary>
    Private Sub Scrivi6c(ByRef sec As Section, ByVal nrAll As Byte)
        Dim par As Paragraph
        If clima.Regione = "LOMBARDIA" And nrAll > 1 Then
            If nrAll = 2 Then
                par = sec.AddParagraph("i)")
            Else
                par = sec.AddParagraph("o)")
            End If
        Else
            par = sec.AddParagraph("c)")
        End If
        par.AddText(" Impianti solari termici per la produzione di acqua calda sanitaria ")
        par.Format.Font.Size = 11.5
        par.Format.Font.Bold = True
        ' Gathers every generator with CatGen 6 from all hot-water systems of the building, in
        ' system order, so the list index i below also fixes the print order.
        Dim sol1 As New Collection(Of ClsSolTerm)
        For Each imp As ClsImpianto In edif.impAcs
            For Each gen As ClsGeneratore In imp.generazione.generatori
                If gen.CatGen = 6 Then
                    sol1.Add(gen)
                End If
            Next
        Next
        ' With no matching generator the item just says "Non previsti" and returns early, so no
        ' table is built.
        If sol1.Count = 0 Then
            sec.AddParagraph("Non previsti")
            sec.AddParagraph()
            Exit Sub
        End If
        ' Builds one two-column table per solar generator; the narrow first column holds a centred
        ' dash as a bullet.
        For i As Integer = 0 To sol1.Count - 1
            Dim t6 As Table = sec.AddTable()
            t6.AddColumn("0.5cm")
            t6.AddColumn("15.5cm")
            Dim r1 = t6.AddRow()
            r1(0).AddParagraph("-")
            r1(0).Format.Alignment = ParagraphAlignment.Center
            r1(1).AddParagraph("tipo collettore: " & StipoCollST(sol1.Item(i).TipoColl))
            Dim r05 = t6.AddRow()
            r05(0).AddParagraph("-")
            r05(0).Format.Alignment = ParagraphAlignment.Center
            ' Installation type and support type come from edif.datiRel, not from the generator,
            ' so every collector table repeats the same text.
            r05(1).AddParagraph("tipo installazione: " & edif.datiRel.TipoInstallST)
            Dim r15 = t6.AddRow()
            r15(0).AddParagraph("-")
            r15(0).Format.Alignment = ParagraphAlignment.Center
            r15(1).AddParagraph("tipo supporto: " & edif.datiRel.TipoSupportoST)
            Dim r2 = t6.AddRow()
            r2(0).AddParagraph("-")
            r2(0).Format.Alignment = ParagraphAlignment.Center
            r2(1).AddParagraph("inclinazione e orientamento: angolo rispetto all'orizzontale " & sol1.Item(i).pannello.Beta.ToString & "°, azimut rispetto al sud " & sol1.Item(i).pannello.Gamma.ToString & "°")
            Dim r3 = t6.AddRow()
            r3(0).AddParagraph("-")
            r3(0).Format.Alignment = ParagraphAlignment.Center
            r3(1).AddParagraph("capacità accumulo/scambiatore: " & sol1.Item(i).sttSistW.Vnom.ToString)
            ' The last two rows have no dash, so they read as summary lines under the bulleted
            ' ones.
            Dim r4 = t6.AddRow()
            r4(1).AddParagraph("Impianto integrazione: " & edif.datiRel.ImpiantoIntegrazione)
            Dim r5 = t6.AddRow()
            ' Area times pannello.Qtot is an annual total, and dividing by 24*365 hours gives a
            ' mean power; for example Area 4 and Qtot 2190 give 8760/8760 = "1.00". FsolTot is a
            ' fraction, so 0.45 prints as "45.0%".
            r5(1).AddParagraph("Potenza installata (media annua):" & ((sol1.Item(i).Area * sol1.Item(i).pannello.Qtot) / (24 * 365)).ToString("0.00") & "kW e percentuale di copertura del fabbisogno annuo: " & (100 * sol1.Item(i).FsolTot).ToString("0.0") & "%")

            ' The empty paragraph keeps consecutive generator tables from running together.
            sec.AddParagraph()
        Next

    End Sub

    Private Sub Scrivi6d(ByRef sec As Section, ByVal nrAll As Byte)
        Dim par As Paragraph
        If clima.Regione = "LOMBARDIA" And nrAll > 1 Then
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
        ' One table collects the rows of all photovoltaic panels. With no panels it stays empty,
        ' and the totals below still print as "0.0".
        Dim tab As Table = sec.AddTable()
        tab.AddColumn("0.5cm")
        tab.AddColumn("15.5cm")
        Dim WptotFV As Double
        Dim percFV As Double
        ' Each panel adds four bulleted rows. The connection and support rows come from
        ' edif.datiRel and repeat for every panel. Wpv is summed across all systems for the total
        ' below.
        For Each fv1 As ClsFotovolt In edif.Fotovolt
            For Each pv As ClsPannelloFV In fv1.pannelli
                WptotFV += pv.Wpv
                Dim r1 = tab.AddRow()
                r1(0).AddParagraph("-")
                r1(0).Format.Alignment = ParagraphAlignment.Center
                r1(1).AddParagraph("connessione impianto): " & edif.datiRel.ConnessFV)
                Dim r2 = tab.AddRow()
                r2(0).AddParagraph("-")
                r2(0).Format.Alignment = ParagraphAlignment.Center
                r2(1).AddParagraph("tipo moduli: " & StipoMod(pv.TipoMod))
                Dim r3 = tab.AddRow()
                r3(0).AddParagraph("-")
                r3(0).Format.Alignment = ParagraphAlignment.Center
                r3(1).AddParagraph("tipo installazione:  " & edif.datiRel.TipoSupportoFV)
                Dim r4 = tab.AddRow()
                r4(0).AddParagraph("-")
                r4(0).Format.Alignment = ParagraphAlignment.Center
                r4(1).AddParagraph("inclinazione e orientamento: angolo rispetto all'orizzontale " & pv.Beta.ToString & "°, azimut rispetto al sud " & pv.Gamma.ToString & "°")
            Next
        Next
        ' The share is the used PV energy over the total electrical need, that is the PV system's
        ' QndElTot plus Elettr0's. For example, 1500 / (2000 + 1000) gives 50.0. When the PV
        ' QndElTot is not positive, percFV keeps its default 0.
        If edif.FotoVoltTot.Elettr.QndElTot > 0 Then
            percFV = 100 * edif.FotoVoltTot.Elettr.Qusedtot / (edif.FotoVoltTot.Elettr.QndElTot + edif.Elettr0.QndElTot)
        End If
        sec.AddParagraph("Potenza installata: " & (WptotFV).ToString("0.0") & " kW. Percentuale di copertura del fabbisogno annuo: " & percFV.ToString("0.0") & "%")
        sec.AddParagraph()
    End Sub

    Private Sub Scrivi6e(ByRef sec As Section, ByVal nrAll As Byte)
        Dim par As Paragraph
        If clima.Regione = "LOMBARDIA" And nrAll > 1 Then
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
        Dim tab As Table = sec.AddTable()
        tab.AddColumn("0.5cm")
        tab.AddColumn("15.5cm")
        Dim r1 = tab.AddRow()
        r1(0).AddParagraph("-")
        r1(0).Format.Alignment = ParagraphAlignment.Center
        ' A subscript cannot be set on part of a plain string, so each symbol is built as a normal
        ' paragraph start, then a FormattedText with Subscript on, then the closing text.
        par = r1(1).AddParagraph("energia consegnata o fornita (EP")
        Dim formTxt As New FormattedText
        formTxt.AddText("gl,nren")
        formTxt.Subscript = True
        par.Add(formTxt)
        par.AddText("): " & edif.certEdif.EPnren.ToString("0.0") & " kWh/m²")
        Dim r2 = tab.AddRow()
        r2(0).AddParagraph("-")
        r2(0).Format.Alignment = ParagraphAlignment.Center
        par = r2(1).AddParagraph("energia rinnovabile (EP")
        formTxt = New FormattedText
        formTxt.AddText("gl,ren")
        formTxt.Subscript = True
        par.Add(formTxt)
        ' Renewable energy adds the exported PV and residual electricity per unit of net area to
        ' EPren. For example, EPren 20 with exports 1000 + 500 over AreaN 100 gives 35.0. When
        ' AreaN is not positive the value text is left out to avoid dividing by zero, and the row
        ' ends after the subscript.
        If edif.AreaN > 0 Then
            par.AddText("): " & (edif.certEdif.EPren + (edif.FotoVoltTot.Elettr.QexpTot + edif.ElettrRes.QexpTot) / edif.AreaN).ToString("0.0") & " kWh/m²")
        End If
        Dim r3 = tab.AddRow()
        r3(0).AddParagraph("-")
        r3(0).Format.Alignment = ParagraphAlignment.Center
        par = r3(1).AddParagraph("energia esportata (E")
        formTxt = New FormattedText
        formTxt.AddText("exp")
        formTxt.Subscript = True
        par.Add(formTxt)
        ' Same export-per-area term as the renewable row; the example above prints 15.0.
        If edif.AreaN > 0 Then
            par.AddText("): " & ((edif.FotoVoltTot.Elettr.QexpTot + edif.ElettrRes.QexpTot) / edif.AreaN).ToString("0.0") & " kWh/m²")
        End If
        Dim r4 = tab.AddRow()
        r4(0).AddParagraph("-")
        r4(0).Format.Alignment = ParagraphAlignment.Center
        ' The in-situ value is EPren alone, so the renewable row minus this row equals the
        ' exported row.
        par = r4(1).AddParagraph("energia rinnovabile in situ:  " & edif.certEdif.EPren.ToString("0.0") & " kWh/m²")
        Dim r5 = tab.AddRow()
        r5(0).AddParagraph("-")
        r5(0).Format.Alignment = ParagraphAlignment.Center
        par = r5(1).AddParagraph("fabbisogno annuale globale di energia primaria (EP")
        formTxt = New FormattedText
        formTxt.AddText("gl,tot")
        formTxt.Subscript = True
        par.Add(formTxt)
        par.AddText("): " & edif.certEdif.EPtot.ToString("0.0") & " kWh/m²")
        sec.AddParagraph()
    End Sub

    Private Sub Scrivi6f(ByRef sec As Section, ByVal nrAll As Byte)
        Dim par As Paragraph
        If clima.Regione = "LOMBARDIA" And nrAll > 1 Then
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
        ' No calculation here; the item only points to the attached sheets.
        sec.AddParagraph("Schede in allegato")
        sec.AddParagraph()
    End Sub

    ''' <summary>
    ''' Writes the chapter 6 heading, then the text that depends on the variant, then sub-items a to
    ''' f.
    ''' </summary>
    Private Sub Scrivi6(ByRef sec As Section, ByVal nrAll As Byte)
        Dim tab As Table
        Dim riga As Row
        Dim par As Paragraph
        par = sec.AddParagraph("6. PRINCIPALI RISULTATI DEI CALCOLI ")
        par.Format.Font.Bold = True
        par.Format.Font.Size = 11.5
        sec.AddParagraph()
        ' The near-zero-energy declaration appears only for variant 1 and when certEdif.BnZeb is
        ' exactly 2. Both bullet rows cite regional or national rules according to clima.Regione.
        If nrAll = 1 AndAlso edif.certEdif.BnZeb = 2 Then
            tab = sec.AddTable()
            tab.AddColumn("1.0cm")
            tab.AddColumn("15.0cm")
            tab.Columns.Item(0).Format.Alignment = ParagraphAlignment.Center
            riga = tab.AddRow()
            ' MergeRight = 1 lets the lead sentence span both columns instead of the narrow bullet
            ' column.
            riga.Cells(0).MergeRight = 1
            riga.Cells(0).Format.Alignment = ParagraphAlignment.Left
            riga.Cells(0).AddParagraph("Si dichiara che l’edificio oggetto della presente relazione può essere definito 'edificio ad energia quasi zero' in quanto sono contemporaneamente rispettati: ")
            riga = tab.AddRow()
            riga.VerticalAlignment = VerticalAlignment.Top
            riga.Cells(0).AddParagraph(" - ")
            par = riga.Cells(1).AddParagraph("tutti i requisiti previsti dalla lettera b)")
            If clima.Regione = "LOMBARDIA" Then
                par.AddText(" del punto 6.13 dell'Allegato 1 del decreto attuativo della DGR 3868 del 17.7.2015")
            Else
                par.AddText(", del comma 2, del paragrafo 3.3 del decreto di cui all’articolo 4, comma 1 del decreto legislativo 192/2005, secondo i valori vigenti dal 1° gennaio 2019 per gli edifici pubblici e dal 1° gennaio 2021 per tutti gli altri edifici; ")
            End If

            riga = tab.AddRow()
            riga.VerticalAlignment = VerticalAlignment.Top
            riga.Cells(0).AddParagraph(" - ")
            par = riga.Cells(1).AddParagraph("gli obblighi di integrazione delle fonti rinnovabili ")

            If clima.Regione = "LOMBARDIA" Then
                par.AddText("previsti dalla lettera c) del punto 6.13 dell'Allegato 1 del decreto attuativo della DGR 3868 del 17.7.2015.")
            Else
                par.AddText("nel rispetto dei principi minimi di cui all’allegato 3, paragrafo 1, lettera c), del decreto legislativo 3 marzo 2011, n.28.")
            End If
        End If
        ' Variant 3 states the special case, then shows a yes/no table for minimum requirements.
        If nrAll = 3 Then
            par = sec.AddParagraph("Si è in presenza del caso di cui al ")
            If clima.Regione = "LOMBARDIA" Then
                par.AddText("punto 8.5 dell'Allegato 1 del decreto attuativo della DGR 3868 del 17.7.2015")
            Else
                par.AddText("comma 1 del punto 5.3 dell’Allegato 1 al decreto sui requisiti minimi di cui all’articolo 4, comma 1 del dlgs 192/2005")
            End If
            ' Eight fixed-width columns. Cells 2 and 5 hold the check images, with "si" and "no"
            ' next to them in cells 3 and 6.
            tab = sec.AddTable()
            tab.AddColumn("11cm")
            tab.AddColumn("1cm")
            tab.AddColumn("0.5cm")
            tab.AddColumn("0.5cm")
            tab.AddColumn("1cm")
            tab.AddColumn("0.5cm")
            tab.AddColumn("0.8cm")
            tab.AddColumn("1cm")
            tab.Columns.Item(1).Format.Alignment = ParagraphAlignment.Right
            riga = tab.AddRow()
            riga.Cells(3).AddParagraph("si")
            riga.Cells(6).AddParagraph("no")
            ' bReqMin 1 ticks "si" and 0 ticks "no". Any other value leaves both boxes unticked,
            ' because each box is tested on its own.
            If edif.datiRel.bReqMin = 1 Then
                riga.Cells(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
            Else
                riga.Cells(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
            End If
            If edif.datiRel.bReqMin = 0 Then
                riga.Cells(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
            Else
                riga.Cells(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
            End If
            ' The diagnosis row appears only when bReqMin is 1. The explanation rows appear only
            ' when bDiagEn is also 1, and use the same tick rule as above.
            If edif.datiRel.bReqMin = 1 Then
                riga = tab.AddRow()
                riga.Cells(0).AddParagraph("E' stata eseguita la diagnosi energetica richiesta")
                riga.Cells(3).AddParagraph("si")
                riga.Cells(6).AddParagraph("no")
                If edif.datiRel.bDiagEn = 1 Then
                    riga.Cells(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
                Else
                    riga.Cells(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
                End If
                If edif.datiRel.bDiagEn = 0 Then
                    riga.Cells(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
                Else
                    riga.Cells(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
                End If
                If edif.datiRel.bDiagEn = 1 Then
                    riga = tab.AddRow()
                    ' MergeRight = 7 spans all eight columns, so the free text from datiRel.DiagEn
                    ' gets the full width.
                    riga.Cells(0).MergeRight = 7
                    riga.Cells(0).AddParagraph("Esplicitare i motivi che hanno portato alla scelta della soluzione progettuale attraverso la diagnosi energetica :")
                    riga = tab.AddRow()
                    riga.Cells(0).MergeRight = 7
                    riga.Cells(0).AddParagraph(edif.datiRel.DiagEn)
                End If
            End If
        End If
        ' The sub-items are written after the variant text and share the same nrAll, so their
        ' letters stay consistent with each other.
        sec.AddParagraph()
        Scrivi6a(sec, nrAll)
        Scrivi6b(sec, nrAll)
        Scrivi6c(sec, nrAll)
        Scrivi6d(sec, nrAll)
        Scrivi6e(sec, nrAll)
        Scrivi6f(sec, nrAll)
    End Sub

    Private Sub Scrivi7(ByRef sec As Section)
        Dim par As Paragraph
        par = sec.AddParagraph("7. ELEMENTI SPECIFICI CHE MOTIVANO EVENTUALI DEROGHE A NORME FISSATE DALLA NORMATIVA VIGENTE ")
        par.Format.Font.Size = 11.5
        par.Format.Font.Bold = True
        sec.AddParagraph()
        ' Fixed guidance text, followed by the user's justification from datiRel.ObblighiNorma.
        sec.AddParagraph("Nei casi in cui la normativa vigente consente di derogare ad obblighi generalmente validi, in questa sezione vanno adeguatamente illustrati i motivi che giustificano la deroga nel caso specifico. ")
        sec.AddParagraph(edif.datiRel.ObblighiNorma)
        sec.AddParagraph()
    End Sub

    Private Sub Scrivi8(ByRef sec As Section, ByVal nrAll As Byte)
        Dim tabDoc As Table
        Dim riga As Row
        Dim par As Paragraph
        par = sec.AddParagraph("8. DOCUMENTAZIONE ALLEGATA")
        par.Format.Font.Size = 11.5
        par.Format.Font.Bold = True
        par.AddFormattedText(" (obbligatoria)", TextFormat.NotBold)
        sec.AddParagraph()
        tabDoc = sec.AddTable()
        tabDoc.AddColumn("1.0cm")
        tabDoc.AddColumn("15.0cm")
        riga = tabDoc.AddRow()
        ' Each attachment row shows in brackets the count entered in datiRel, converted with CStr.
        riga.Cells(0).AddParagraph("[" & CStr(edif.datiRel.nrPiante) & "]")
        riga.Cells(1).AddParagraph("Piante di ciascun piano degli edifici con orientamento e indicazione d'uso prevalente dei singoli locali e definizione degli elementi costruttivi ")
        ' Which rows appear depends on nrAll. Variant 1 lists all seven; variant 2 has plans, the
        ' two component tables, sheets and others; variant 3 has plans, schemes, sheets and
        ' others.
        If nrAll = 1 Then
            riga = tabDoc.AddRow()
            riga.Cells(0).AddParagraph("[" & CStr(edif.datiRel.nrProsp) & "]")
            riga.Cells(1).AddParagraph("Prospetti e sezioni degli edifici con evidenziazione dei sistemi fissi di protezione solare e definizione degli elementi(costruttivi)")
            riga = tabDoc.AddRow()
            riga.Cells(0).AddParagraph("[" & CStr(edif.datiRel.nrGraf) & "]")
            riga.Cells(1).AddParagraph("Elaborati grafici relativi ad eventuali sistemi solari passivi specificatamente progettati per favorire lo sfruttamento degli apporti solari ")
        End If
        ' System schemes are listed for every variant except 2.
        If nrAll <> 2 Then
            riga = tabDoc.AddRow()
            riga.Cells(0).AddParagraph("[" & CStr(edif.datiRel.nrSchemi) & "]")
            riga.Cells(1).AddParagraph("Schemi funzionali degli impianti contenenti gli elementi di cui all'analoga voce del paragrafo 'Dati relativi agli impianti punto 5.1 lettera i’ e dei punti 5.2, 5.3, 5.4, 5.5  ")
        End If
        ' The opaque and glazed component tables are listed only for variants 1 and 2.
        If nrAll < 3 Then
            riga = tabDoc.AddRow()
            riga.Cells(0).AddParagraph("[" & CStr(edif.datiRel.nrTabOpa) & "]")
            riga.Cells(1).AddParagraph("Tabelle con indicazione delle caratteristiche termiche, termo igrometriche e della massa efficace dei componenti opachi dell’involucro edilizio con verifica dell’assenza di rischio di formazione di muffe e di condensazioni interstiziali ")
            riga = tabDoc.AddRow()
            riga.Cells(0).AddParagraph("[" & CStr(edif.datiRel.nrTabFin) & "]")
            riga.Cells(1).AddParagraph("Tabelle con indicazione delle caratteristiche termiche dei componenti finestrati dell'involucro edilizio e della loro permeabilità all’aria ")
        End If
        riga = tabDoc.AddRow()
        riga.Cells(0).AddParagraph("[" & CStr(edif.datiRel.nrSchede) & "]")
        riga.Cells(1).AddParagraph("Schede con indicazione della valutazione della fattibilità tecnica, ambientale ed economica per l’inserimento di sistemi alternativi ad alta efficienza ")
        ' A merged header row with a leading empty paragraph sets the optional attachments apart.
        ' The next row holds the free text, passed through ZenvozoUtil.DoppioSlash.
        riga = tabDoc.AddRow()
        riga.Cells(0).MergeRight = 1
        riga.Cells(0).AddParagraph()
        riga.Cells(0).AddParagraph("Altri eventuali allegati non obbligatori ")
        riga = tabDoc.AddRow()
        riga.Cells(1).AddParagraph(ZenvozoUtil.DoppioSlash(edif.datiRel.AltriAll))
        sec.AddParagraph()
    End Sub

    Private Sub Scrivi9(ByRef sec As Section, ByVal nrAll As Byte)
        Dim tabDic As Table
        Dim riga As Row
        Dim par As Paragraph
        par = sec.AddParagraph("9. DICHIARAZIONE DI RISPONDENZA")
        par.Format.Font.Size = 11.5
        par.Format.Font.Bold = True
        sec.AddParagraph()
        ' Name, register and registration number from datiRel are set in bold, embedded in fixed
        ' wording. The sanctions article depends on the region.
        par = sec.AddParagraph("Il sottoscritto ")
        par.AddFormattedText(edif.datiRel.dichNome, TextFormat.Bold)
        par.AddText(", iscritto a ")
        par.AddFormattedText(edif.datiRel.dichAlbo, TextFormat.Bold)
        par.AddText(", numero dell'iscrizione ")
        par.AddFormattedText(edif.datiRel.dichIscr, TextFormat.Bold)
        par.AddText(", essendo a conoscenza delle sanzioni previste dall'articolo ")
        If clima.Regione = "LOMBARDIA" Then
            par.AddText("27 della Legge regionale 11 dicembre 2006 - n. 24 e s.m.i.")
        Else
            par.AddText("15, commi 1 e 2, del decreto legislativo 192/2005")
        End If
        sec.AddParagraph()
        sec.AddParagraph("Dichiara sotto la propria personale responsabilità che: ")
        tabDic = sec.AddTable()
        tabDic.AddColumn("1.0cm")
        tabDic.AddColumn("15.0cm")
        riga = tabDic.AddRow()
        riga.Cells(0).AddParagraph("a)")
        riga.Cells(0).Format.Alignment = ParagraphAlignment.Center
        par = riga.Cells(1).AddParagraph("il progetto relativo alle opere di cui sopra è rispondente alle prescrizioni contenute dal decreto ")
        If clima.Regione = "LOMBARDIA" Then
            par.AddText("attuativo della DGR 3868 del 17.7.2015;")
        Else
            par.AddText("legislativo 192/2005 nonché dal decreto di cui all’articolo 4, comma 1 del decreto legislativo 192/2005, DM 26/06/2015;")
        End If
        ' The row returned by the first AddRow is discarded at once, so it stays blank and acts as
        ' spacing between the items.
        riga = tabDic.AddRow()
        riga = tabDic.AddRow()
        riga.Cells(0).AddParagraph("b)")
        ' For variant 1, item b is the renewable-integration statement and a new "c)" row is
        ' added. For other variants the conformity statement below is written into the "b)" row
        ' instead.
        If nrAll = 1 Then
            riga.Cells(0).Format.Alignment = ParagraphAlignment.Center
            par = riga.Cells(1).AddParagraph("il progetto relativo alle opere di cui sopra rispetta gli obblighi di integrazione delle fonti rinnovabili secondo i principi minimi ")
            If clima.Regione = "LOMBARDIA" Then
                par.AddText("contenuti nel decreto attuativo della DGR 3868 del 17.7.2015;")
            Else
                par.AddText("e le decorrenze di cui all’allegato 3, paragrafo 1, lettera c), del decreto legislativo 3 marzo 2011, n.28; ")
            End If
            riga = tabDic.AddRow()
            riga = tabDic.AddRow()
            riga.Cells(0).AddParagraph("c)")
        End If

        ' riga here is either the "b)" or the "c)" row, depending on the branch above, so the
        ' final statement always gets the next letter.
        riga.Cells(0).Format.Alignment = ParagraphAlignment.Center
        riga.Cells(1).AddParagraph("i dati e le informazioni contenuti nella relazione tecnica sono conformi a quanto contenuto o desumibile dagli elaborati progettuali. ")
        sec.AddParagraph()
        sec.AddParagraph()
        tabDic = sec.AddTable()
        tabDic.AddColumn("2cm")
        tabDic.AddColumn("8cm")
        tabDic.AddColumn("6cm")
        riga = tabDic.AddRow()
        riga.Format.Font.Size = 11.5
        riga.Cells(0).AddParagraph("Data")
        ' The date is the current date when the report is generated, formatted with the current
        ' culture's short date pattern.
        riga.Cells(1).AddParagraph(Now.ToShortDateString)
        riga.Cells(2).AddParagraph("Firma")
    End Sub

    ''' <summary>
    ''' Builds a separate document holding only the output of ScriviIndici and shows it with BestFit
    ''' zoom. It uses the same viewer and page counters as the full report.
    ''' </summary>
    Public Sub CreaStampIndici(ByRef cert As ClsCertificato)
        Dim doc As New Document
        DefinisciStiliRel(doc)
        Dim sec As Section = doc.AddSection()
        ScriviIndici(sec, 1, cert)
        ' The viewer takes the document as a DDL string and renders it from that, so the Document
        ' object is not kept after this call.
        view.Ddl = MigraDoc.DocumentObjectModel.IO.DdlWriter.WriteToString(doc)
        view.Zoom = MigraDoc.Rendering.Forms.Zoom.BestFit
        ' Moving to the last page is how the page count is read into pagTot. The viewer then
        ' returns to page one and the page box is synced with it.
        view.LastPage()
        pagTot = view.Page
        lblPagTot.Text = "/ " & CStr(pagTot)
        view.FirstPage()
        txtPag.Text = view.Page.ToString
    End Sub
    Public Sub ScriviRelLegge10DM(ByVal nrAll As Byte)
        Dim doc As New Document
        ' Colours are emitted as CMYK for the full report only; CreaStampIndici leaves the
        ' default.
        doc.UseCmykColor = True
        DefinisciStiliRel(doc)
        Dim sec As Section = doc.AddSection()
        ' The call order fixes the chapter order in the one Section. Chapters 4 to 9 receive nrAll
        ' so they can drop or reletter items for the variant.
        ScriviIntro(sec, nrAll)
        Scrivi1(sec)
        Scrivi2(sec)
        Scrivi3(sec)
        Scrivi4(sec, nrAll)
        Scrivi5(sec, nrAll)
        Scrivi6(sec, nrAll)
        Scrivi7(sec)
        Scrivi8(sec, nrAll)
        Scrivi9(sec, nrAll)
        ScriviDocAll(sec, 1)

        ' Same viewer handoff as CreaStampIndici, but with FullPage zoom, then the same
        ' last-page/first-page step to fill the page counter.
        view.Ddl = MigraDoc.DocumentObjectModel.IO.DdlWriter.WriteToString(doc)
        view.Zoom = MigraDoc.Rendering.Forms.Zoom.FullPage
        view.LastPage()
        pagTot = view.Page
        lblPagTot.Text = "/ " & CStr(pagTot)
        view.FirstPage()
        txtPag.Text = view.Page.ToString
    End Sub

End Class
