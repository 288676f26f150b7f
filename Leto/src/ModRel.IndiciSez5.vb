Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Styles
Imports MigraDoc.DocumentObjectModel.Tables
Imports MigraDoc.DocumentObjectModel.Shapes
Imports System.Windows.Forms
Imports torvemex.base
Imports Newtonsoft.Json


Partial Module ModRel
    ''' <summary>
    ''' Numeric categories that Scrivi51b matches against each generator's CatGen to choose a
    ''' writer. Values 1 and 3 both go to the boiler writer, 2 to the heating heat pump writer, 4 to
    ''' the cogeneration writer and 5 to the district heating writer. A generator with any other
    ''' CatGen value is skipped and gets no block.
    ''' </summary>
    Private Enum eCatGen
        caldaia = 1
        pompaH = 2
        piComplessa = 3
        cogen = 4
        teleris = 5
    End Enum

    ''' <summary>
    ''' Writes the energy performance index table. With cert left as Nothing, every figure comes
    ''' from the project totals under Prog.edif. With a certificate, the same rows are filled from
    ''' its matching EP and QR fields. The table has a 5 cm label column and four 2.5 cm value
    ''' columns, 15 cm in all: renewable, non-renewable and total EP, then the QR percentage.
    ''' </summary>
    Private Sub ScriviIndici(ByRef sec As Section, bDM As Byte, Optional ByRef cert As ClsCertificato = Nothing)
        sec.AddParagraph("INDICI DI PRESTAZIONE ENERGETICA").Format.Font.Bold = True
        ' When a certificate is given, its Descr is printed in bold under the title, above its
        ' table.
        If Not cert Is Nothing Then
            sec.AddParagraph(cert.Descr).Format.Font.Bold = True
        End If
        sec.AddParagraph()
        Dim t2 As Table = sec.AddTable()
        t2.AddColumn(Unit.FromCentimeter(5))
        Dim r As Row
        ' The loop adds the four value columns after the label column. The figures written in each
        ' row therefore go in cell indices 1 to 4.
        For i = 1 To 4
            t2.AddColumn(Unit.FromCentimeter(2.5))
        Next
        ' The 1 pt border set on the table applies to its cells, so the table prints as a ruled
        ' grid.
        t2.Borders.Width = Unit.FromPoint(1)
        ' Right alignment is set for the whole table first and then overridden for column 0, so
        ' labels sit left and numbers sit right.
        t2.Format.Alignment = ParagraphAlignment.Right
        t2.Columns.Item(0).Format.Alignment = ParagraphAlignment.Left
        t2.Columns.Item(0).Shading.Color = ZenvozoRtfRep.lightGray
        t2.Columns.Item(0).Format.Font.Bold = True
        ' The header row is shaded, bold and 11 pt. Its own left alignment overrides the table's
        ' right alignment for the header text.
        r = t2.AddRow()
        r.Shading.Color = ZenvozoRtfRep.lightGray
        r.Format.Font.Bold = True
        r.Format.Font.Size = Unit.FromPoint(11)
        r.Format.Alignment = ParagraphAlignment.Left
        r.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
        ' Each header is built in pieces: "EP" on the baseline, the index as a subscript run, then
        ' the unit with the 2 of m2 as a superscript run. Each piece is a separate formatted run,
        ' so the subscript or superscript applies only to that text.
        Dim par As Paragraph = r.Item(1).AddParagraph("EP")
        par.AddFormattedText("ren").Subscript = True
        par.AddText(" [kWh/m")
        par.AddFormattedText("2").Superscript = True
        par.AddText("]")
        par = r.Item(2).AddParagraph("EP")
        par.AddFormattedText("n,ren").Subscript = True
        par.AddText(" [kWh/m")
        par.AddFormattedText("2").Superscript = True
        par.AddText("]")
        par = r.Item(3).AddParagraph("EP")
        par.AddFormattedText("tot").Subscript = True
        par.AddText(" [kWh/m")
        par.AddFormattedText("2").Superscript = True
        par.AddText("]")
        ' QR is shown as a percentage, so each row below multiplies its fraction by 100. A QR of
        ' 0.4567 prints "45.67". All values use format "0.00" with the current culture's decimal
        ' separator.
        r.Item(4).AddParagraph("QR [%]")
        ' The heating, cooling and hot water rows are always written, even when their values are
        ' zero.
        r = t2.AddRow()
        r.Item(0).AddParagraph("Riscaldamento")
        If cert Is Nothing Then
            r.Item(1).AddParagraph((Prog.edif.impRiscTot.EPren).ToString("0.00"))
            r.Item(2).AddParagraph((Prog.edif.impRiscTot.EPnren).ToString("0.00"))
            r.Item(3).AddParagraph((Prog.edif.impRiscTot.EPtot).ToString("0.00"))
            r.Item(4).AddParagraph((100 * Prog.edif.impRiscTot.QRtot).ToString("0.00"))
        Else
            r.Item(1).AddParagraph((cert.EPHren).ToString("0.00"))
            r.Item(2).AddParagraph((cert.EPHnren).ToString("0.00"))
            r.Item(3).AddParagraph((cert.EPH).ToString("0.00"))
            r.Item(4).AddParagraph((100 * cert.QRH).ToString("0.00"))
        End If
        r = t2.AddRow()
        r.Item(0).AddParagraph("Raffrescamento")
        If cert Is Nothing Then
            r.Item(1).AddParagraph((Prog.edif.impRaffrTot.EPren).ToString("0.00"))
            r.Item(2).AddParagraph((Prog.edif.impRaffrTot.EPnren).ToString("0.00"))
            r.Item(3).AddParagraph((Prog.edif.impRaffrTot.EPtot).ToString("0.00"))
            r.Item(4).AddParagraph((100 * Prog.edif.impRaffrTot.QRtot).ToString("0.00"))
        Else
            r.Item(1).AddParagraph((cert.EPCren).ToString("0.00"))
            r.Item(2).AddParagraph((cert.EPCnren).ToString("0.00"))
            r.Item(3).AddParagraph((cert.EPC).ToString("0.00"))
            r.Item(4).AddParagraph((100 * cert.QRC).ToString("0.00"))
        End If
        r = t2.AddRow()
        r.Item(0).AddParagraph("Acqua calda sanitaria")
        If cert Is Nothing Then
            r.Item(1).AddParagraph((Prog.edif.impAcsTot.EPren).ToString("0.00"))
            r.Item(2).AddParagraph((Prog.edif.impAcsTot.EPnren).ToString("0.00"))
            r.Item(3).AddParagraph((Prog.edif.impAcsTot.EPtot).ToString("0.00"))
            r.Item(4).AddParagraph((100 * Prog.edif.impAcsTot.QRtot).ToString("0.00"))
        Else
            r.Item(1).AddParagraph((cert.EPWren).ToString("0.00"))
            r.Item(2).AddParagraph((cert.EPWnren).ToString("0.00"))
            r.Item(3).AddParagraph((cert.EPW).ToString("0.00"))
            r.Item(4).AddParagraph((100 * cert.QRW).ToString("0.00"))
        End If
        ' The ventilation, lighting and transport rows appear only when the project's EPtot for
        ' that service is above zero. The test reads Prog.edif even when a certificate is given.
        ' So the project decides which rows exist, while the certificate supplies the numbers in
        ' them.
        If Prog.edif.impVent.EPtot > 0 Then
            r = t2.AddRow()
            r.Item(0).AddParagraph("Ventilazione")
            If cert Is Nothing Then
                r.Item(1).AddParagraph((Prog.edif.impVent.EPren).ToString("0.00"))
                r.Item(2).AddParagraph((Prog.edif.impVent.EPnren).ToString("0.00"))
                r.Item(3).AddParagraph((Prog.edif.impVent.EPtot).ToString("0.00"))
                r.Item(4).AddParagraph((100 * Prog.edif.impVent.QRtot).ToString("0.00"))
            Else
                r.Item(1).AddParagraph((cert.EPVren).ToString("0.00"))
                r.Item(2).AddParagraph((cert.EPVnren).ToString("0.00"))
                r.Item(3).AddParagraph((cert.EPV).ToString("0.00"))
                r.Item(4).AddParagraph((100 * cert.QRV).ToString("0.00"))
            End If
        End If
        If Prog.edif.impIll.EPtot > 0 Then
            r = t2.AddRow()
            r.Item(0).AddParagraph("Illuminazione")
            If cert Is Nothing Then
                r.Item(1).AddParagraph((Prog.edif.impIll.EPren).ToString("0.00"))
                r.Item(2).AddParagraph((Prog.edif.impIll.EPnren).ToString("0.00"))
                r.Item(3).AddParagraph((Prog.edif.impIll.EPtot).ToString("0.00"))
                r.Item(4).AddParagraph((100 * Prog.edif.impIll.QRtot).ToString("0.00"))
            Else
                r.Item(1).AddParagraph((cert.EPLren).ToString("0.00"))
                r.Item(2).AddParagraph((cert.EPLnren).ToString("0.00"))
                r.Item(3).AddParagraph((cert.EPL).ToString("0.00"))
                r.Item(4).AddParagraph((100 * cert.QRL).ToString("0.00"))
            End If
        End If
        If Prog.edif.impTrasp.EPtot > 0 Then
            r = t2.AddRow()
            r.Item(0).AddParagraph("Trasporto")
            If cert Is Nothing Then
                r.Item(1).AddParagraph((Prog.edif.impTrasp.EPren).ToString("0.00"))
                r.Item(2).AddParagraph((Prog.edif.impTrasp.EPnren).ToString("0.00"))
                r.Item(3).AddParagraph((Prog.edif.impTrasp.EPtot).ToString("0.00"))
                r.Item(4).AddParagraph((100 * Prog.edif.impTrasp.QRtot).ToString("0.00"))
            Else
                r.Item(1).AddParagraph((cert.EPTren).ToString("0.00"))
                r.Item(2).AddParagraph((cert.EPTnren).ToString("0.00"))
                r.Item(3).AddParagraph((cert.EPT).ToString("0.00"))
                r.Item(4).AddParagraph((100 * cert.QRT).ToString("0.00"))
            End If
        End If
        ' The total row takes the building-level figures (Prog.edif.EPren, EPnren, EPtot and QR)
        ' or the certificate's overall fields. These are read directly, not summed from the rows
        ' above.
        r = t2.AddRow()
        r.Item(0).AddParagraph("TOTALE")
        If cert Is Nothing Then
            r.Item(1).AddParagraph((Prog.edif.EPren).ToString("0.00"))
            r.Item(2).AddParagraph((Prog.edif.EPnren).ToString("0.00"))
            r.Item(3).AddParagraph((Prog.edif.EPtot).ToString("0.00"))
            r.Item(4).AddParagraph((100 * Prog.edif.QR).ToString("0.00"))
        Else
            r.Item(1).AddParagraph((cert.EPren).ToString("0.00"))
            r.Item(2).AddParagraph((cert.EPnren).ToString("0.00"))
            r.Item(3).AddParagraph((cert.EPtot).ToString("0.00"))
            r.Item(4).AddParagraph((100 * cert.QRtot).ToString("0.00"))
        End If
    End Sub


    ''' <summary>
    ''' Writes subsection c from free-text fields of datiRel, one labelled paragraph per field, in a
    ''' fixed order.
    ''' </summary>
    Private Sub Scrivi51c(ByRef sec As Section)
        ' The heading is 11.5 pt bold, matching the other lettered headings of section 5.
        Dim par As Paragraph = sec.AddParagraph("c) Specifiche relative ai sistemi di regolazione dell'impianto termico ")
        par.Format.Font.Size = Unit.FromPoint(11.5)
        par.Format.Font.Bold = True
        With datiRel
            sec.AddParagraph("Tipo di conduzione invernale prevista: " & .ConduzInvernale)
            sec.AddParagraph("Tipo di conduzione estiva prevista: " & .ConduzEstiva)
            sec.AddParagraph("Sistema di gestione dell'impianto termico: " & .GestioneTermico)
            sec.AddParagraph("Sistema di regolazione climatica in centrale termica (solo per impianti centralizzati): " & .RegolazCentrale)
            sec.AddParagraph("Centralina climatica, Numero dei livelli di programmazione della temperatura nelle 24 ore: " & .centralina)
            sec.AddParagraph("Regolatori climatici e dispositivi per la regolazione automatica della temperatura ambiente nei singoli locali o nelle singole zone o unità immobiliari: " & .RegolClimat)
            sec.AddParagraph("Numero di apparecchi, Descrizione sintetica delle funzioni, Numero dei livelli di programmazione della temperatura nelle 24 ore: " & .nAppReg)
        End With
        sec.AddParagraph()
    End Sub

    ''' <summary>
    ''' Subsections d to h share one layout: a bold 11.5 pt heading, a fixed prompt, the matching
    ''' datiRel text in its own paragraph, and a blank paragraph as spacing.
    ''' </summary>
    Private Sub Scrivi51d(ByRef sec As Section)
        Dim par As Paragraph = sec.AddParagraph("d) Dispositivi per la contabilizzazione del calore/freddo nelle singole unità immobiliari (solo per impianti centralizzati) ")
        par.Format.Font.Size = Unit.FromPoint(11.5)
        par.Format.Font.Bold = True
        sec.AddParagraph("Numero di apparecchi, Descrizione sintetica del dispositivo ")
        sec.AddParagraph(datiRel.nAppContab)
        sec.AddParagraph()
    End Sub

    Private Sub Scrivi51e(ByRef sec As Section)
        Dim par As Paragraph = sec.AddParagraph("e) Terminali di erogazione dell'energia termica")
        par.Format.Font.Size = Unit.FromPoint(11.5)
        par.Format.Font.Bold = True
        sec.AddParagraph("Numero di apparecchi (quando applicabile), Tipo, Potenza termica nominale (quando applicabile) ")
        sec.AddParagraph(datiRel.nAppErog)
        sec.AddParagraph()
    End Sub

    Private Sub Scrivi51f(ByRef sec As Section)
        Dim par As Paragraph = sec.AddParagraph("f) Condotti di evacuazione dei prodotti della combustione")
        par.Format.Font.Size = Unit.FromPoint(11.5)
        par.Format.Font.Bold = True
        sec.AddParagraph("Descrizione e caratteristiche principali (indicare con quale norma è stato eseguito il dimensionamento) ")
        sec.AddParagraph(datiRel.DimCaratt)
        sec.AddParagraph()
    End Sub

    Private Sub Scrivi51g(ByRef sec As Section)
        Dim par As Paragraph = sec.AddParagraph("g) Sistemi di trattamento dell'acqua (tipo di trattamento) ")
        par.Format.Font.Size = Unit.FromPoint(11.5)
        par.Format.Font.Bold = True
        sec.AddParagraph("Descrizione e caratteristiche principali ")
        sec.AddParagraph(datiRel.trattamentoAcqua)
        sec.AddParagraph()
    End Sub

    Private Sub Scrivi51h(ByRef sec As Section)
        Dim par As Paragraph = sec.AddParagraph("h) Specifiche dell’isolamento termico della rete di distribuzione ")
        par.Format.Font.Size = Unit.FromPoint(11.5)
        par.Format.Font.Bold = True
        sec.AddParagraph("(Tipologia, conduttività termica, spessore) ")
        sec.AddParagraph(datiRel.SpecificheIsolamento)
        sec.AddParagraph()
    End Sub

    ''' <summary>
    ''' Writes the functional schemes subsection, whose letter depends on the region and nrAll. In
    ''' LOMBARDIA it is "j)" with nrAll 2 and "k)" with nrAll 3 or more. In every other case,
    ''' including nrAll 0 or 1, it is "i)".
    ''' </summary>
    Private Sub Scrivi51i(ByRef sec As Section, nrAll As Byte)
        Dim par As Paragraph
        ' Regione is compared as an exact uppercase string, so any other spelling takes the
        ' default "i)" branch.
        If Prog.Clima.Regione = "LOMBARDIA" And nrAll > 1 Then
            If nrAll = 2 Then
                par = sec.AddParagraph("j)")
            Else
                par = sec.AddParagraph("k)")
            End If
        Else
            par = sec.AddParagraph("i)")
        End If
        ' The title is appended to the same paragraph as the letter, so the font settings below
        ' apply to both.
        par.AddText(" Schemi funzionali degli impianti termici ")
        par.Format.Font.Size = Unit.FromPoint(11.5)
        par.Format.Font.Bold = True
        sec.AddParagraph("In allegato inserire schema unifilare degli impianti termici con specificato: ")
        sec.AddParagraph("  -   il posizionamento e la potenze dei terminali di erogazione; ")
        sec.AddParagraph("  -   il posizionamento e tipo dei generatori; ")
        sec.AddParagraph("  -   il posizionamento e tipo degli elementi di distribuzione, ")
        sec.AddParagraph("  -   il posizionamento e tipo degli elementi di controllo; ")
        sec.AddParagraph("  -   il posizionamento e tipo degli elementi di sicurezza. ")
        sec.AddParagraph()
    End Sub

    ''' <summary>
    ''' Numbers the photovoltaic subsection by the same rule as Scrivi51i: 5.6 in LOMBARDIA with
    ''' nrAll 2, 5.10 with nrAll 3 or more, and 5.2 otherwise. Scrivi53 to Scrivi55 step on from
    ''' these bases. So nrAll 2 gives 5.6 to 5.9, nrAll 3 gives 5.10 to 5.13, and the default gives
    ''' 5.2 to 5.5.
    ''' </summary>
    Private Sub Scrivi52(ByRef sec As Section, nrAll As Byte)
        Dim par As Paragraph
        If Prog.Clima.Regione = "LOMBARDIA" And nrAll > 1 Then
            If nrAll = 2 Then
                par = sec.AddParagraph("5.6 ")
            Else
                par = sec.AddParagraph("5.10 ")
            End If
        Else
            par = sec.AddParagraph("5.2 ")
        End If
        par.Format.Font.Size = Unit.FromPoint(11.5)
        par.Format.Font.Bold = True
        ' The title is added as a bold run after the number text. The paragraph is already bold,
        ' so both parts print with the same weight.
        par.AddFormattedText("Impianti fotovoltaici", TextFormat.Bold)
        sec.AddParagraph("Descrizione con caratteristiche tecniche e schemi funzionali in allegato ")
        sec.AddParagraph(datiRel.descrFotovoltaici)
        sec.AddParagraph()
    End Sub

    ''' <summary>
    ''' Solar thermal subsection, numbered one above Scrivi52 under the same region and nrAll rule.
    ''' </summary>
    Private Sub Scrivi53(ByRef sec As Section, nrAll As Byte)
        Dim par As Paragraph
        If Prog.Clima.Regione = "LOMBARDIA" And nrAll > 1 Then
            If nrAll = 2 Then
                par = sec.AddParagraph("5.7 ")
            Else
                par = sec.AddParagraph("5.11 ")
            End If
        Else
            par = sec.AddParagraph("5.3 ")
        End If
        par.Format.Font.Size = Unit.FromPoint(11.5)
        par.Format.Font.Bold = True
        par.AddFormattedText("Impianti solari termici", TextFormat.Bold)
        sec.AddParagraph("Descrizione con caratteristiche tecniche e schemi funzionali in allegato ")
        sec.AddParagraph(datiRel.descrSolTermico)
        sec.AddParagraph()
    End Sub

    ''' <summary>
    ''' Lighting subsection, numbered one above Scrivi53 under the same rule.
    ''' </summary>
    Private Sub Scrivi54(ByRef sec As Section, nrAll As Byte)
        Dim par As Paragraph
        If Prog.Clima.Regione = "LOMBARDIA" And nrAll > 1 Then
            If nrAll = 2 Then
                par = sec.AddParagraph("5.8 ")
            Else
                par = sec.AddParagraph("5.12 ")
            End If
        Else
            par = sec.AddParagraph("5.4 ")
        End If
        par.Format.Font.Size = Unit.FromPoint(11.5)
        par.Format.Font.Bold = True
        par.AddFormattedText("Impianti di illuminazione", TextFormat.Bold)
        sec.AddParagraph("Descrizione con caratteristiche tecniche e schemi funzionali in allegato ")
        sec.AddParagraph(datiRel.descrIlluminaz)
        sec.AddParagraph()

    End Sub

    ''' <summary>
    ''' Other plants subsection, numbered one above Scrivi54. After the description it also prints
    ''' the minimum motor efficiency for lifts and escalators from datiRel.minAscensori.
    ''' </summary>
    Private Sub Scrivi55(ByRef sec As Section, nrAll As Byte)
        Dim par As Paragraph
        If Prog.Clima.Regione = "LOMBARDIA" And nrAll > 1 Then
            If nrAll = 2 Then
                par = sec.AddParagraph("5.9 ")
            Else
                par = sec.AddParagraph("5.13 ")
            End If
        Else
            par = sec.AddParagraph("5.5 ")
        End If
        par.Format.Font.Size = Unit.FromPoint(11.5)
        par.Format.Font.Bold = True
        par.AddFormattedText("Altri impianti", TextFormat.Bold)
        sec.AddParagraph("Descrizione e caratteristiche tecniche di apparecchiature, sistemi e impianti di rilevante importanza funzionali e schemi funzionali in allegato. ")
        sec.AddParagraph(datiRel.descrAltriImpianti)
        sec.AddParagraph("Livello minimo di efficienza dei motori elettrici per ascensori e scale mobili " & datiRel.minAscensori)
        sec.AddParagraph()
    End Sub

    ''' <summary>
    ''' Writes section 5. Each call appends to the same section, so the order of the calls is the
    ''' order of the subsections in the document. nrAll is passed only to the subsections whose
    ''' numbering depends on it.
    ''' </summary>
    Private Sub Scrivi5(ByRef sec As Section, nrAll As Byte)
        Dim t2 As Table
        Dim r As Row

        ' Uses the same two-column header layout as sections 1 to 4: 0.8 cm for the number and
        ' 15.2 cm for the title.
        t2 = sec.AddTable()
        t2.AddColumn(Unit.FromCentimeter(0.8))
        t2.AddColumn(Unit.FromCentimeter(15.2))

        r = t2.AddRow()
        r.Format.Font.Bold = True
        r.Format.Font.Size = Unit.FromPoint(11.5)
        r.Item(0).AddParagraph("5")
        r.Item(1).AddParagraph("DATI RELATIVI AGLI IMPIANTI TERMICI")
        sec.AddParagraph()

        Scrivi51(sec)
        Scrivi51a(sec)
        Scrivi51b(sec)
        Scrivi51c(sec)
        Scrivi51d(sec)
        Scrivi51e(sec)
        Scrivi51f(sec)
        Scrivi51g(sec)
        Scrivi51h(sec)
        Scrivi51i(sec, nrAll)
        Scrivi52(sec, nrAll)
        Scrivi53(sec, nrAll)
        Scrivi54(sec, nrAll)
        Scrivi55(sec, nrAll)
    End Sub

    ''' <summary>
    ''' Writes subsection a: the heading, the list of aspects to describe, a yes/no row for chemical
    ''' conditioning, the water hardness, and a yes/no row for the safety filter.
    ''' </summary>
    Private Sub Scrivi51a(ByRef sec As Section)
        Dim p As Paragraph
        Dim r As Row
        Dim t4 As Table

        p = sec.AddParagraph("a) Descrizione impianto ")
        p.Format.Font.Bold = True
        p.Format.Font.Size = Unit.FromPoint(11.5)
        sec.AddParagraph()
        sec.AddParagraph("Tipologia, Sistemi di generazione, Sistemi di termoregolazione, Sistemi di contabilizzazione dell'energia termica, Sistemi di distribuzione del vettore termico, Sistemi di ventilazione forzata, Sistemi di accumulo termico, Sistemi di produzione e di distribuzione dell'acqua calda sanitaria")
        sec.AddParagraph()
        ' Eight columns: the label in column 0, the "si" box in column 2 with its text in 3, and
        ' the "no" box in column 5 with its text in 6. Column 1 stays empty and acts as a gap. The
        ' widths add up to 16.3 cm.
        t4 = sec.AddTable()
        t4.AddColumn(Unit.FromCentimeter(11))
        t4.AddColumn(Unit.FromCentimeter(1))
        t4.AddColumn(Unit.FromCentimeter(0.5))
        t4.AddColumn(Unit.FromCentimeter(0.5))
        t4.AddColumn(Unit.FromCentimeter(1))
        t4.AddColumn(Unit.FromCentimeter(0.5))
        t4.AddColumn(Unit.FromCentimeter(0.8))
        t4.AddColumn(Unit.FromCentimeter(1))
        t4.Columns(1).Format.Alignment = ParagraphAlignment.Right
        r = t4.AddRow()
        r.Item(0).AddParagraph("Trattamento di condizionamento chimico per l’acqua (norma UNI 8065)")
        r.Item(3).AddParagraph("si")
        r.Item(6).AddParagraph("no")
        ' bCondizChimico 1 ticks "si" and 0 ticks "no", while any other value leaves both boxes
        ' unticked. bFiltroSicurezza follows the same rule, as do both meter flags in Scrivi51b.
        If datiRel.bCondizChimico = 1 Then
            r.Item(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r.Item(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        If datiRel.bCondizChimico = 0 Then
            r.Item(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r.Item(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        sec.AddParagraph()
        ' CStr formats durezza with the current culture, so the decimal separator follows the
        ' machine settings.
        sec.AddParagraph("Durezza totale dell'acqua di alimentazione dei generatori di calore per potenza installata maggiore o uguale a 100 kW gradi francesi " & CStr(datiRel.durezza))

        ' t5 keeps the box layout of t4 but has a 3 cm label column and a 9 cm trailing column.
        ' Its total width stays 16.3 cm, so both tables line up.
        Dim t5 As Table = sec.AddTable()
        t5.AddColumn(Unit.FromCentimeter(3))
        t5.AddColumn(Unit.FromCentimeter(1))
        t5.AddColumn(Unit.FromCentimeter(0.5))
        t5.AddColumn(Unit.FromCentimeter(0.5))
        t5.AddColumn(Unit.FromCentimeter(1))
        t5.AddColumn(Unit.FromCentimeter(0.5))
        t5.AddColumn(Unit.FromCentimeter(0.8))
        t5.AddColumn(Unit.FromCentimeter(9))
        t5.Columns(1).Format.Alignment = ParagraphAlignment.Right
        r = t5.AddRow()
        r.Item(0).AddParagraph("Filtro di sicurezza")
        r.Item(3).AddParagraph("si")
        r.Item(6).AddParagraph("no")
        If datiRel.bFiltroSicurezza = 1 Then
            r.Item(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r.Item(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        If datiRel.bFiltroSicurezza = 0 Then
            r.Item(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r.Item(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        sec.AddParagraph()
    End Sub

    ''' <summary>
    ''' Writes subsection b: two yes/no rows for the meters, then one block per generator. Heating
    ''' systems come first, then hot water systems, then cooling systems.
    ''' </summary>
    Private Sub Scrivi51b(ByRef sec As Section)
        Dim par As Paragraph
        Dim r As Row
        Dim t4 As Table

        par = sec.AddParagraph("b) Specifiche dei generatori di energia ")
        par.Format.Font.Bold = True
        par.Format.Font.Size = Unit.FromPoint(11.5)
        sec.AddParagraph()
        t4 = sec.AddTable()
        t4.AddColumn(Unit.FromCentimeter(11))
        t4.AddColumn(Unit.FromCentimeter(1))
        t4.AddColumn(Unit.FromCentimeter(0.5))
        t4.AddColumn(Unit.FromCentimeter(0.5))
        t4.AddColumn(Unit.FromCentimeter(1))
        t4.AddColumn(Unit.FromCentimeter(0.5))
        t4.AddColumn(Unit.FromCentimeter(0.8))
        t4.AddColumn(Unit.FromCentimeter(1))
        t4.Columns(1).Format.Alignment = ParagraphAlignment.Right
        r = t4.AddRow()
        r.Item(0).AddParagraph("Installazione di un contatore del volume di acqua calda sanitaria")
        r.Format.Font.Size = Unit.FromPoint(10)
        r.Item(3).AddParagraph("si")
        r.Item(6).AddParagraph("no")
        If datiRel.bContatoreAcqua = 1 Then
            r.Item(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r.Item(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        If datiRel.bContatoreAcqua = 0 Then
            r.Item(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r.Item(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        r = t4.AddRow()
        r.Item(0).AddParagraph("Installazione di un contatore del volume di acqua di reintegro dell’impianto ")
        r.Format.Font.Size = Unit.FromPoint(10)
        r.Item(3).AddParagraph("si")
        r.Item(6).AddParagraph("no")
        If datiRel.bContatoreVolume = 1 Then
            r.Item(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r.Item(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        If datiRel.bContatoreVolume = 0 Then
            r.Item(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r.Item(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        ' i counts the position of each heating system in Prog.edif.impRisc. It is passed as IDimp
        ' to Scrivi5cald, which uses it to index impRisc and each zone's maxImpRisc. It is
        ' incremented after every system, including systems with no boiler.
        Dim i As Integer = 0
        For Each imp In Prog.edif.impRisc
            ' A blank paragraph precedes the generators of each heating system, so even a system
            ' with no generators adds one.
            sec.AddParagraph()
            For Each g As ClsGeneratore In imp.generazione.generatori
                ' CType needs the object to be of the named class, otherwise it throws
                ' InvalidCastException. Generators whose CatGen is not 1 to 5 fall through the
                ' Select Case and are not written.
                Select Case g.CatGen
                    Case eCatGen.caldaia, eCatGen.piComplessa
                        Scrivi5cald(sec, CType(g, ClsCaldaia), i)
                    Case eCatGen.pompaH
                        Scrivi5pompaH(sec, CType(g, ClsPompaH))
                    Case eCatGen.cogen
                        Scrivi5cogen(sec, CType(g, ClsCogeneratore))
                    Case eCatGen.teleris
                        Scrivi5telerisc(sec, CType(g, ClsTelerisc))
                End Select
            Next
            i += 1
        Next
        ' i restarts at 0, so the generators of the k-th hot water system are written with IDimp k
        ' - 1. Unlike the heating loop, this loop adds no blank paragraph between systems.
        i = 0
        For k = 1 To Prog.edif.impAcs.Count
            ' k runs from 1, so k - 1 is the 0-based position. When impAcs is empty the loop body
            ' never runs.
            With Prog.edif.impAcs(k - 1)
                For Each g As ClsGeneratore In .generazione.generatori
                    Select Case g.CatGen
                        Case eCatGen.caldaia, eCatGen.piComplessa
                            Scrivi5cald(sec, CType(g, ClsCaldaia), i)
                        Case eCatGen.pompaH
                            Scrivi5pompaH(sec, CType(g, ClsPompaH))
                        Case eCatGen.cogen
                            Scrivi5cogen(sec, CType(g, ClsCogeneratore))
                        Case eCatGen.teleris
                            Scrivi5telerisc(sec, CType(g, ClsTelerisc))
                    End Select
                Next
            End With
            i += 1
        Next
        ' Each cooling generator is cast to ClsPompaC without a CatGen check, so every one is
        ' written as a cooling heat pump block.
        For k = 1 To Prog.edif.impRaffr.Count
            With Prog.edif.impRaffr(k - 1)
                For Each g As ClsGeneratore In .generazione.generatori
                    Scrivi5pompaC(sec, CType(g, ClsPompaC))
                Next
            End With
        Next
    End Sub

End Module
