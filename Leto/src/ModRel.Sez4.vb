' Builds the summer, winter and general-information parts of section 4 of a MigraDoc report. Each
' routine appends headings, tables and spacer paragraphs to the Section passed in, so the report
' shows them in the order they are called. Figures come from Prog (building, zones, climate,
' renewables), from UI and from the flags and texts in datiRel. Each yes/no answer is drawn as a
' pair of icons, check.png for the chosen option and ncheck.png for the other. Scrivi4infoGen
' writes the general part and uses nrAll to choose which sub-blocks appear.
Imports torvemex.base
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Styles
Imports MigraDoc.DocumentObjectModel.Tables

Partial Module ModRel

#Region "REL_4"

    ''' <summary>
    ''' Writes the summer table, with totals summed only over the selected zones that have a cooling
    ''' system, so they can differ from the whole-building values in the winter table. UI.indZone
    ''' must hold at least one entry, since the humidity row reads its first element.
    ''' </summary>
    Private Sub Scrivi4est(ByRef sec As Section)

        Dim p As Paragraph = sec.AddParagraph("Climatizzazione estiva")
        p.Format.Font.Bold = True
        p.Format.Font.Size = 11.5

        Dim tb As Table = sec.AddTable()
        ' Six columns: label, "si" icon, "si" text, "no" icon, "no" text or unit, value. Rows that
        ' carry a figure leave columns 1 to 3 empty and put the unit in column 4.
        tb.AddColumn("10.5cm")
        tb.AddColumn("0.8cm")
        tb.AddColumn("1.5cm")
        tb.AddColumn("0.8cm")
        tb.AddColumn("1cm")
        tb.AddColumn("1.5cm")
        ' Right alignment pushes each icon against the "si" or "no" word in the next column.
        tb.Columns(1).Format.Alignment = ParagraphAlignment.Right
        tb.Columns(3).Format.Alignment = ParagraphAlignment.Right

        ' The totals start at zero, so if no selected zone is cooled, all three rows print 0.
        Dim Vtot, Stot, ATot As Double
        ' Zone indices are 1-based here, hence i - 1 into zoneH. A zone whose IDimpRaffr is 0 or
        ' negative adds nothing. Example: zones 1 and 3 are selected and only zone 3 is cooled,
        ' with VolL 450, so V prints as 450.
        For Each i As Integer In UI.indZone
            Dim z As ClsZona = Prog.edif.zoneH(i - 1)
            'verifico che la zona sia servita da impianto di raffrescamento
            If z.IDimpRaffr > 0 Then
                Vtot += z.VolL
                Stot += z.SupL
                ATot += z.AreaN
            End If
        Next
        Dim r As Tables.Row = tb.AddRow()
        r.VerticalAlignment = VerticalAlignment.Bottom
        r(0).AddParagraph("Volume delle parti di edificio climatizzabili al lordo delle")
        r(0).AddParagraph("strutture che li delimitano (V):")

        r(4).AddParagraph("m³")
        ' Plain ToString with no format string, so the value prints with all its stored decimals
        ' and the current culture's decimal separator.
        r(5).AddParagraph(Vtot.ToString)

        r = tb.AddRow
        r.VerticalAlignment = VerticalAlignment.Bottom
        r(0).AddParagraph("Superficie disperdente che delimita il volume climatizzato (S)")
        r(4).AddParagraph("m²")
        r(5).AddParagraph(Stot.ToString)

        r = tb.AddRow
        r.VerticalAlignment = VerticalAlignment.Bottom
        r(0).AddParagraph("Superficie utile climatizzata dell’edificio ")
        r(4).AddParagraph("m²")
        r(5).AddParagraph(ATot.ToString)

        r = tb.AddRow
        r.VerticalAlignment = VerticalAlignment.Bottom
        r(0).AddParagraph("Valore di progetto della temperatura interna estiva ")
        r(4).AddParagraph("°C")
        r(5).AddParagraph(Prog.Clima.TintE.ToString)

        r = tb.AddRow
        r.VerticalAlignment = VerticalAlignment.Bottom
        r(0).AddParagraph("Valore di progetto dell'umidità relativa interna estiva ")
        r(4).AddParagraph("%")
        ' Humidity is read from the first selected zone only and scaled from a fraction to a
        ' percentage, e.g. UR 0.5 prints as "50". The winter table prints this same value.
        r(5).AddParagraph((100 * Prog.edif.zoneH(UI.indZone(0) - 1).vent.UR).ToString)

        r = tb.AddRow()
        r.VerticalAlignment = VerticalAlignment.Bottom
        r(0).AddParagraph("Presenza sistema di contabilizzazione del freddo")
        ' For bContabFre, 0 ticks "no" and 1 or more ticks "si". The follow-up row appears only
        ' for values above 0: 2 prints "diretto" and any other positive value prints "indiretto".
        ' For example, 1 ticks "si" and prints "indiretto".
        If datiRel.bContabFre >= 1 Then
            r(1).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(1).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        r(2).AddParagraph("si")
        If datiRel.bContabFre = 0 Then
            r(3).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(3).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        r(4).AddParagraph("no")
        If datiRel.bContabFre > 0 Then
            r = tb.AddRow()
            r.VerticalAlignment = VerticalAlignment.Bottom
            r(0).AddParagraph("specificare se con metodo diretto o indiretto ")
            If datiRel.bContabFre = 2 Then
                r(2).AddParagraph("diretto")
            Else
                r(2).AddParagraph("indiretto")
            End If
        End If
        ' The empty paragraph separates this table from the next block appended to sec.
        sec.AddParagraph()

    End Sub

    ''' <summary>
    ''' Same layout as the summer table, but V and S are read directly from UI and the useful area
    ''' from the whole building, with no filtering by zone. It adds an S/V row, which is the only
    ''' figure formatted to two decimals.
    ''' </summary>
    Private Sub Scrivi4inv(ByRef sec As Section)

        Dim p As Paragraph = sec.AddParagraph("Climatizzazione invernale")
        p.Format.Font.Bold = True
        p.Format.Font.Size = 11.5

        Dim tb As Table = sec.AddTable()
        tb.AddColumn("10.5cm")
        tb.AddColumn("0.8cm")
        tb.AddColumn("1.5cm")
        tb.AddColumn("0.8cm")
        tb.AddColumn("1cm")
        tb.AddColumn("1.5cm")
        tb.Columns(1).Format.Alignment = ParagraphAlignment.Right
        tb.Columns(3).Format.Alignment = ParagraphAlignment.Right
        Dim r As Tables.Row = tb.AddRow()
        r.VerticalAlignment = VerticalAlignment.Bottom
        r(0).AddParagraph("Volume delle parti di edificio climatizzabili al lordo delle")
        r(0).AddParagraph("strutture che li delimitano (V):")

        r(4).AddParagraph("m³")
        r(5).AddParagraph(UI.VolL.ToString)


        r = tb.AddRow
        r.VerticalAlignment = VerticalAlignment.Bottom
        r(0).AddParagraph("Superficie disperdente che delimita il volume climatizzato (S)")
        r(4).AddParagraph("m²")
        r(5).AddParagraph(UI.SupL.ToString)

        r = tb.AddRow
        r.VerticalAlignment = VerticalAlignment.Bottom
        r(0).AddParagraph("Rapporto S/V ")
        r(4).AddParagraph("1/m")
        r(5).AddParagraph(UI.SV.ToString("0.00"))

        r = tb.AddRow
        r.VerticalAlignment = VerticalAlignment.Bottom
        r(0).AddParagraph("Superficie utile climatizzata dell’edificio ")
        r(4).AddParagraph("m²")
        r(5).AddParagraph(Prog.edif.AreaN.ToString)

        r = tb.AddRow
        r.VerticalAlignment = VerticalAlignment.Bottom
        r(0).AddParagraph("Valore di progetto della temperatura interna invernale ")
        r(4).AddParagraph("°C")
        r(5).AddParagraph(Prog.Clima.Tint.ToString)

        r = tb.AddRow
        r.VerticalAlignment = VerticalAlignment.Bottom
        r(0).AddParagraph("Valore di progetto dell'umidità relativa interna invernale ")
        r(4).AddParagraph("%")
        r(5).AddParagraph((100 * Prog.edif.zoneH(UI.indZone(0) - 1).vent.UR).ToString)

        r = tb.AddRow()
        r.VerticalAlignment = VerticalAlignment.Bottom
        r(0).AddParagraph("Presenza sistema di contabilizzazione del calore")
        ' Same mapping as for cooling, applied to bContabCal: 0 gives "no", 1 gives "si" plus
        ' "indiretto", and 2 gives "si" plus "diretto".
        If datiRel.bContabCal >= 1 Then
            r(1).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(1).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        r(2).AddParagraph("si")
        If datiRel.bContabCal = 0 Then
            r(3).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(3).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        r(4).AddParagraph("no")
        If datiRel.bContabCal > 0 Then
            r = tb.AddRow()
            r.VerticalAlignment = VerticalAlignment.Bottom
            r(0).AddParagraph("specificare se con metodo diretto o indiretto ")
            If datiRel.bContabCal = 2 Then
                r(2).AddParagraph("diretto")
            Else
                r(2).AddParagraph("indiretto")
            End If
        End If
        sec.AddParagraph()

    End Sub

    ''' <summary>
    ''' Writes the heading and then the sub-blocks in a fixed order, which becomes their order in
    ''' the report. With nrAll = 1 every block is written. Any other value keeps only Scrivi4riflett
    ''' and Scrivi4regol, and Scrivi4regol also receives nrAll.
    ''' </summary>
    Private Sub Scrivi4infoGen(ByRef sec As Section, ByVal nrAll As Byte)

        Dim p As Paragraph = sec.AddParagraph("Informazioni generali e prescrizioni")
        p.Format.Font.Bold = True
        p.Format.Font.Size = 11.5
        sec.AddParagraph()

        If nrAll = 1 Then
            Scrivi4telerisc(sec)
        End If

        Scrivi4riflett(sec)

        If nrAll = 1 Then
            Scrivi4contab(sec)
            Scrivi4fontiRinn(sec)
        End If

        Scrivi4regol(sec, nrAll)

        If nrAll = 1 Then Scrivi4verEst(sec)

    End Sub

    ''' <summary>
    ''' Eight-column layout shared by the yes/no rows of this group: label, spacer, "si" icon in
    ''' column 2, "si" in 3, spacer, "no" icon in 5, "no" in 6, spacer.
    ''' </summary>
    Private Sub Scrivi4telerisc(ByRef sec As Section)

        Dim tb As Table = sec.AddTable()
        tb.AddColumn("11cm")
        tb.AddColumn("1cm")
        tb.AddColumn("0.5cm")
        tb.AddColumn("0.5cm")
        tb.AddColumn("1cm")
        tb.AddColumn("0.5cm")
        tb.AddColumn("0.8cm")
        tb.AddColumn("1cm")
        tb.Columns(1).Format.Alignment = ParagraphAlignment.Right

        Dim r As Tables.Row = tb.AddRow()
        r(0).AddParagraph("Presenza di reti di teleriscaldamento/raffreddamento a meno di 1000 m")
        r.Format.Font.Size = 10
        r(3).AddParagraph("si")
        r(6).AddParagraph("no")
        ' Only exactly 1 ticks "si" and only exactly 0 ticks "no". The heading chosen below treats
        ' every value other than 1 as a "no" answer.
        If datiRel.bTeleriscaldamento = 1 Then
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        If datiRel.bTeleriscaldamento = 0 Then
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        If datiRel.bTeleriscaldamento = 1 Then
            sec.AddParagraph("Opere edili ed impiantistiche previste necessarie al collegamento alle reti:")
        Else
            sec.AddParagraph("Motivazione della mancata predisposizione:")
        End If
        ' The same text field is printed under either heading, so it holds the planned works when
        ' the answer is yes and the reason otherwise.
        sec.AddParagraph(datiRel.motivTeleRisc)

        sec.AddParagraph()
        ' UCase prints the stored class in capitals whatever case it was entered in. The minimum
        ' "classe B" reference is fixed text.
        sec.AddParagraph("Livello di automazione per il controllo la regolazione e la gestione delle tecnologie dell’edificio " &
                         "e degli impianti termici (BACS), classe:  " & UCase(datiRel.classeBacs) & "  " &
                         "(min = classe B norma UNI EN 15232)")
        sec.AddParagraph()
    End Sub

    ''' <summary>
    ''' Writes two yes/no blocks for roofs, solar-reflective materials and then passive cooling,
    ''' each followed by detail text. The detail tables use 1.5 cm + 14.5 cm columns, and the empty
    ''' first column indents the text.
    ''' </summary>
    Private Sub Scrivi4riflett(ByRef sec As Section)

        Dim tb As Table = sec.AddTable()
        tb.AddColumn("11cm")
        tb.AddColumn("1cm")
        tb.AddColumn("0.5cm")
        tb.AddColumn("0.5cm")
        tb.AddColumn("1cm")
        tb.AddColumn("0.5cm")
        tb.AddColumn("0.8cm")
        tb.AddColumn("1cm")
        tb.Columns(1).Format.Alignment = ParagraphAlignment.Right

        Dim r As Tables.Row = tb.AddRow()
        r(0).AddParagraph("Adozione di materiali ad elevata riflettenza solare per le coperture")
        r.Format.Font.Size = 10
        r(3).AddParagraph("si")
        r(6).AddParagraph("no")
        If datiRel.bRiflSolare = 1 Then
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        If datiRel.bRiflSolare = 0 Then
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        sec.AddParagraph()


        'descrizione e caratteristiche oppure motivo della mancata adozione
        tb = sec.AddTable()
        tb.AddColumn("1.5cm")
        tb.AddColumn("14.5cm")
        ' RiflettanzaDescr serves both branches: when the answer is 1 it is the description,
        ' otherwise it holds the technical-economic reasons.
        If datiRel.bRiflSolare = 1 Then
            'SI
            r = tb.AddRow()
            r(1).AddParagraph("Descrizione e caratteristiche principali: ")
            r.Format.Font.Size = 10
            r = tb.AddRow()
            r(1).AddParagraph(datiRel.RiflettanzaDescr)
            r.Format.Font.Size = 10

            tb = sec.AddTable()
            tb.AddColumn("3cm")
            tb.AddColumn("13cm")
            r = tb.AddRow()
            ' The stored values are concatenated as they are. The "> 0.65" and "> 0.30" limits are
            ' fixed text, not the result of any comparison.
            r(1).AddParagraph("Valore di riflettenza solare = " & datiRel.RiflSolarePiana & "  > 0.65 per coperture piane ")
            r.Format.Font.Size = 10
            r = tb.AddRow()
            r(1).AddParagraph("Valore di riflettenza solare = " & datiRel.RiflSolareFalda & "  > 0.30 per coperture a falda ")
            r.Format.Font.Size = 10
        Else
            'NO
            r = tb.AddRow()
            r(1).AddParagraph("Ragioni tecnico-economiche che hanno portato al non utilizzo dei materiali riflettenti: ")
            r.Format.Font.Size = 10
            r = tb.AddRow()
            r(1).AddParagraph(datiRel.RiflettanzaDescr)
            r.Format.Font.Size = 10
        End If
        sec.AddParagraph()


        ' The passive-cooling answer gets its own table in the same eight-column layout.
        tb = sec.AddTable()
        tb.AddColumn("11cm")
        tb.AddColumn("1cm")
        tb.AddColumn("0.5cm")
        tb.AddColumn("0.5cm")
        tb.AddColumn("1cm")
        tb.AddColumn("0.5cm")
        tb.AddColumn("0.8cm")
        tb.AddColumn("1cm")
        tb.Columns(1).Format.Alignment = ParagraphAlignment.Right

        r = tb.AddRow()
        r(0).AddParagraph("Adozione di tecnologie di climatizzazione passiva per le coperture")
        r.Format.Font.Size = 10
        r(3).AddParagraph("si")
        r(6).AddParagraph("no")
        If datiRel.bClimPassiva = 1 Then
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        If datiRel.bClimPassiva = 0 Then
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        r.Format.Font.Size = 10
        sec.AddParagraph()

        ' The reasons appear only when bClimPassiva is exactly 0. With 1, nothing follows the tick
        ' row.
        If datiRel.bClimPassiva = 0 Then
            'motivo della mancata adozione
            tb = sec.AddTable()
            tb.AddColumn("1.5cm")
            tb.AddColumn("14.5cm")
            r = tb.AddRow()
            r(1).AddParagraph("Ragioni tecnico-economiche che hanno portato al non utilizzo:")
            r.Format.Font.Size = 10
            r = tb.AddRow()
            r(1).AddParagraph(datiRel.ClimPassivaNO)
            r.Format.Font.Size = 10
            sec.AddParagraph()
        End If


    End Sub

    ''' <summary>
    ''' Written only when nrAll = 1. It shows energy meters with an optional description, then one
    ''' table for direct accounting of heating, cooling and hot water, then a shared reasons block.
    ''' </summary>
    Private Sub Scrivi4contab(ByRef sec As Section)

        Dim tb As Table = sec.AddTable()
        tb.AddColumn("11cm")
        tb.AddColumn("1cm")
        tb.AddColumn("0.5cm")
        tb.AddColumn("0.5cm")
        tb.AddColumn("1cm")
        tb.AddColumn("0.5cm")
        tb.AddColumn("0.8cm")
        tb.AddColumn("1cm")
        tb.Columns(1).Format.Alignment = ParagraphAlignment.Right

        Dim r As Tables.Row = tb.AddRow()
        r(0).AddParagraph("Adozione di misuratori d’energia (Energy Meter)")
        r.Format.Font.Size = 10
        r(3).AddParagraph("si")
        r(6).AddParagraph("no")
        If datiRel.bMisuratoriEnergia = 1 Then
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        If datiRel.bMisuratoriEnergia = 0 Then
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        r.Format.Font.Size = 10
        sec.AddParagraph()

        'descrizione degli eventuali energy meter
        If datiRel.bMisuratoriEnergia = 1 Then
            tb = sec.AddTable()
            tb.AddColumn("1.5cm")
            tb.AddColumn("14.5cm")
            r = tb.AddRow()
            r(1).AddParagraph("Descrizione e caratteristiche principali: ")
            r.Format.Font.Size = 10
            r = tb.AddRow()
            r(1).AddParagraph(datiRel.MisuratoriEnergiaDescr)
            r.Format.Font.Size = 10
            sec.AddParagraph()
        End If

        tb = sec.AddTable()
        tb.AddColumn("11cm")
        tb.AddColumn("1cm")
        tb.AddColumn("0.5cm")
        tb.AddColumn("0.5cm")
        tb.AddColumn("1cm")
        tb.AddColumn("0.5cm")
        tb.AddColumn("0.8cm")
        tb.AddColumn("1cm")
        tb.Columns(1).Format.Alignment = ParagraphAlignment.Right

        r = tb.AddRow()
        r(0).AddParagraph("Adozione di sistemi di contabilizzazione diretta del calore")
        r.Format.Font.Size = 10
        r(3).AddParagraph("si")
        r(6).AddParagraph("no")
        ' Only the value 2 counts as direct accounting. The value 1 (indirect) ticks "no" here,
        ' although the winter and summer tables tick "si" for it.
        If datiRel.bContabCal = 2 Then
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        If datiRel.bContabCal < 2 Then
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        r.Format.Font.Size = 10

        r = tb.AddRow()
        r(0).AddParagraph("Adozione di sistemi di contabilizzazione diretta del freddo ")
        r.Format.Font.Size = 10
        r(3).AddParagraph("si")
        r(6).AddParagraph("no")
        If datiRel.bContabFre = 2 Then
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        If datiRel.bContabFre < 2 Then
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        r.Format.Font.Size = 10
        r = tb.AddRow()
        r(0).AddParagraph("Adozione di sistemi di contabilizzazione diretta dell’A.C.S.")
        r.Format.Font.Size = 10
        r(3).AddParagraph("si")
        r(6).AddParagraph("no")
        If datiRel.bContabACS = 2 Then
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        If datiRel.bContabACS < 2 Then
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        ' The reasons are printed once if any of the three is not direct. Example: bContabCal 1,
        ' bContabFre 2 and bContabACS 2 still show the block, because heating is below 2.
        If datiRel.bContabCal < 2 Or datiRel.bContabFre < 2 Or datiRel.bContabACS < 2 Then
            'motivo della mancata adozione
            tb = sec.AddTable()
            tb.AddColumn("1.5cm")
            tb.AddColumn("14.5cm")
            r = tb.AddRow()
            r(1).AddParagraph("Ragioni tecnico-economiche che hanno portato al non utilizzo di sistemi " &
                                "di contabilizzazione diretta e sistema di contabilizzazione utilizzato: ")
            r = tb.AddRow()
            r(1).AddParagraph(datiRel.contabNO)
        End If
        sec.AddParagraph()



    End Sub

    ''' <summary>
    ''' Written only when nrAll = 1. A single 16 cm column holds the legal reference, thermal
    ''' coverage percentages, photovoltaic power check and free description. Each bare AddRow call
    ''' adds a blank spacer row.
    ''' </summary>
    Private Sub Scrivi4fontiRinn(ByRef sec As Section)

        Dim tb As Table = sec.AddTable()
        tb.AddColumn("16cm")

        Dim r As Tables.Row = tb.AddRow()
        ' The paragraph is kept in p so the region-specific reference is appended to the same
        ' sentence.
        Dim p As Paragraph = r(0).AddParagraph(
                                "Utilizzazione di fonti di energia rinnovabili per la copertura dei consumi di calore, di elettricità e per il raffrescamento ")
        ' Exact string match: a region stored in any other case or spelling gets the national
        ' reference text.
        If Prog.Clima.Regione = "LOMBARDIA" Then
            p.AddText(
                "di cui ai punti 6.13 e 6.15 dell'Allegato 1 del decreto attuativo della DGR 3868 del 17.7.2015.")
        Else
            p.AddText(
            "secondo i principi minimi di integrazione, le modalità e le decorrenze di cui all’allegato 3, del decreto legislativo 3 marzo 2011, n. 28. ")
        End If
        tb.AddRow()
        r = tb.AddRow()
        r(0).AddParagraph("Produzione di energia termica")
        r.Format.Font.Italic = True
        r.Format.Font.Size = 11
        tb.AddRow()(0).AddParagraph(
            "Indicare la % di copertura tramite il ricorso ad energia prodotta da impianti alimentati da fonti rinnovabili, dei consumi previsti per:")
        ' Coverage fractions are scaled to percent with one decimal, e.g. a QRtot of 0.523 prints
        ' as "52.3%".
        tb.AddRow()(0).AddParagraph("- Acqua calda sanitaria " & (100 * Prog.edif.impAcsTot.QRtot).ToString("0.0") & "%")
        tb.AddRow()(0).AddParagraph("- Acqua calda sanitaria, climatizzazione invernale, climatizzazione estiva :  " &
                                    (100 * Prog.edif.QR).ToString("0.0") & "%")
        tb.AddRow()
        r = tb.AddRow()
        r(0).AddParagraph("Produzione di energia elettrica")
        r.Format.Font.Italic = True
        r = tb.AddRow()
        r.Format.Font.Size = 10
        r(0).AddParagraph("Indicare la potenza elettrica degli impianti alimentati da fonti rinnovabili:")

        r = tb.AddRow()
        r.Format.Font.Size = 10
        r(0).AddParagraph("- Superficie in pianta dell'edificio a livello del terreno S (mq): " &
                              " " & Prog.edif.FotoVoltTot.S.ToString)

        r = tb.AddRow()
        r.Format.Font.Size = 10
        ' FotoVoltTot indexed by bAnnoRif is printed as "(1/K)*S" and compared with Wpv. The sign
        ' is " < " only when Wpv is smaller, so equal values print " > ". Example: Wpv 3.0 against
        ' 4.2 prints "3.0 < (1/K)*S = 4.2".
        r(0).AddParagraph("- Potenza elettrica P = " & Prog.edif.FotoVoltTot.Wpv.ToString("0.0") &
                              If(Prog.edif.FotoVoltTot.Wpv < Prog.edif.FotoVoltTot(Prog.edif.bAnnoRif), " < ", " > ") &
                              "(1/K)*S = " & Prog.edif.FotoVoltTot(Prog.edif.bAnnoRif).ToString("0.0"))

        tb.AddRow()
        r = tb.AddRow()
        r.Format.Font.Size = 10
        r(0).AddParagraph("Descrizione e potenza degli impianti alimentati da fonti rinnovabili: ")
        r = tb.AddRow()
        r.Format.Font.Size = 10
        ' Printed as a single paragraph with the row's 10 pt font, followed by an empty paragraph
        ' that ends the block.
        r(0).AddParagraph(datiRel.DescrImpiantiRinnovabili)
        sec.AddParagraph()

    End Sub


#End Region


End Module
