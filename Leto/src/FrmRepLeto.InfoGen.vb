' Builds part of a report on a building's energy systems: the "Informazioni generali e
' prescrizioni" chapter and the opening of section 5.1 on heating plants, written into MigraDoc
' sections. Each routine appends paragraphs and tables to the Section it receives, in call order,
' and reads its values from the form's shared edif (building data) and clima (climate and region)
' objects. Scrivi4infoGen is the entry point for the chapter: it fixes the order of the
' sub-sections and uses nrAll to choose which of them appear. Yes/no answers are drawn as pairs of
' check.png/ncheck.png images loaded from the Resources folder under ZenvozoIO.percorsoAppl.
Option Strict Off
Option Explicit On

Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Tables
Imports MigraDoc.RtfRendering
Imports MigraDoc.Rendering
Imports torvemex.base

Partial Public Class FrmRepLeto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the energy-meter answer and the direct heat, cooling and domestic hot water metering
    ''' answers, each followed by a free-text explanation when the answer calls for one. The meter
    ''' flag uses 1/0, while the three metering flags use 2 for "si" and anything lower for "no".
    ''' </summary>
    Private Sub Scrivi4contab(ByRef sec As MigraDoc.DocumentObjectModel.Section)
        Dim par As Paragraph
        Dim tbl As Table
        Dim tblGen As Table
        Dim r As MigraDoc.DocumentObjectModel.Tables.Row

        ' Eight fixed columns totalling 16.3 cm: a wide label column, then spacer, "si" box, "si"
        ' label, spacer, "no" box, "no" label and a trailing spacer. The si/no rows below depend
        ' on these indexes (box in 2, text in 3; box in 5, text in 6).
        tblGen = sec.AddTable
        tblGen.AddColumn("11cm")
        tblGen.AddColumn("1cm")
        tblGen.AddColumn("0.5cm")
        tblGen.AddColumn("0.5cm")
        tblGen.AddColumn("1cm")
        tblGen.AddColumn("0.5cm")
        tblGen.AddColumn("0.8cm")
        tblGen.AddColumn("1cm")
        tblGen.Columns(1).Format.Alignment = ParagraphAlignment.Right

        r = tblGen.AddRow
        r(0).AddParagraph("Adozione di misuratori d’energia (Energy Meter)")
        r.Format.Font.Size = 10
        r(3).AddParagraph("si")
        r(6).AddParagraph("no")
        ' The two boxes are tested separately, so only 1 ticks "si" and only 0 ticks "no". Any
        ' other stored value, such as 2, leaves both boxes unticked.
        If edif.datiRel.bMisuratoriEnergia = 1 Then
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        If edif.datiRel.bMisuratoriEnergia = 0 Then
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        r.Format.Font.Size = 10

        sec.AddParagraph()
        ' The meter description is printed only for a "si" answer, so text saved while the flag is
        ' 0 does not appear in the report.
        If edif.datiRel.bMisuratoriEnergia = 1 Then
            tbl = sec.AddTable
            tbl.AddColumn("1.5cm")
            tbl.AddColumn("14.5cm")

            r = tbl.AddRow
            r(1).AddParagraph("Descrizione e caratteristiche principali: ")
            r.Format.Font.Size = 10
            r = tbl.AddRow
            r(1).AddParagraph(edif.datiRel.MisuratoriEnergiaDescr)
            r.Format.Font.Size = 10

            sec.AddParagraph()
        End If

        tblGen = sec.AddTable
        tblGen.AddColumn("11cm")
        tblGen.AddColumn("1cm")
        tblGen.AddColumn("0.5cm")
        tblGen.AddColumn("0.5cm")
        tblGen.AddColumn("1cm")
        tblGen.AddColumn("0.5cm")
        tblGen.AddColumn("0.8cm")
        tblGen.AddColumn("1cm")
        tblGen.Columns(1).Format.Alignment = ParagraphAlignment.Right

        r = tblGen.AddRow
        r(0).AddParagraph("Adozione di sistemi di contabilizzazione diretta del calore")
        r.Format.Font.Size = 10
        r(3).AddParagraph("si")
        r(6).AddParagraph("no")
        ' Here "si" needs exactly 2, and every lower value (0 or 1) ticks "no". For example,
        ' bContabCal = 1 gives si unticked and no ticked, and it also triggers the explanation
        ' table further down.
        If edif.datiRel.bContabCal = 2 Then
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        If edif.datiRel.bContabCal < 2 Then
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        r.Format.Font.Size = 10

        r = tblGen.AddRow
        r(0).AddParagraph("Adozione di sistemi di contabilizzazione diretta del freddo ")
        r.Format.Font.Size = 10
        r(3).AddParagraph("si")
        r(6).AddParagraph("no")
        If edif.datiRel.bContabFre = 2 Then
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        If edif.datiRel.bContabFre < 2 Then
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        r.Format.Font.Size = 10

        r = tblGen.AddRow
        r(0).AddParagraph("Adozione di sistemi di contabilizzazione diretta dell’A.C.S.")
        r.Format.Font.Size = 10
        r(3).AddParagraph("si")
        r(6).AddParagraph("no")
        ' "si" needs the value 2 and anything below 2 ticks "no", as for heat and cooling.
        If edif.datiRel.bContabACS = 2 Then
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        If edif.datiRel.bContabACS < 2 Then
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If

        ' The reasons table is written once if at least one of the three metering flags is below
        ' 2, and it shows the single contabNO text for all of them. With heat = 2, cooling = 2 and
        ' hot water = 0, the table still appears.
        If edif.datiRel.bContabCal < 2 Or edif.datiRel.bContabFre < 2 Or edif.datiRel.bContabACS < 2 Then
            tbl = sec.AddTable
            tbl.AddColumn("1.5cm")
            tbl.AddColumn("14.5cm")

            r = tbl.AddRow
            r(1).AddParagraph("Ragioni tecnico-economiche che hanno portato al non utilizzo di sistemi di contablizzazione diretta e sistema di contabilizzazione utilizzato: ")
            r = tbl.AddRow
            r(1).AddParagraph(edif.datiRel.contabNO)
        End If

        sec.AddParagraph()
    End Sub

    ''' <summary>
    ''' Writes the renewable-sources block. The opening sentence cites the Lombardy regional decree
    ''' when clima.Regione is "LOMBARDIA" and the national decree otherwise. It then gives the
    ''' thermal coverage percentages, the photovoltaic power compared with its limit, and the
    ''' free-text description of the plants.
    ''' </summary>
    Private Sub Scrivi4fontiRinn(ByRef sec As MigraDoc.DocumentObjectModel.Section)
        Dim par As Paragraph
        Dim tbl As Table
        Dim r As MigraDoc.DocumentObjectModel.Tables.Row

        tbl = sec.AddTable
        tbl.AddColumn("16cm")
        par = tbl.AddRow()(0).AddParagraph("Utilizzazione di fonti di energia rinnovabili per la copertura dei consumi di calore, di elettricità e per il raffrescamento ")

        If clima.Regione = "LOMBARDIA" Then
            par.AddText("di cui ai punti 6.13 e 6.15 dell'Allegato 1 del decreto attuativo della DGR 3868 del 17.7.2015.")
        Else
            par.AddText("secondo i principi minimi di integrazione, le modalità e le decorrenze di cui all’allegato 3, del decreto legislativo 3 marzo 2011, n. 28. ")
        End If

        ' An empty row serves as vertical spacing between the introduction and the thermal-energy
        ' block. The same is done before the electrical block and before the description.
        tbl.AddRow()

        r = tbl.AddRow
        r(0).AddParagraph("Produzione di energia termica")
        r.Format.Font.Italic = True
        r.Format.Font.Size = 11
        r = tbl.AddRow
        r(0).AddParagraph("Indicare la % di copertura tramite il ricorso ad energia prodotta da impianti alimentati da fonti rinnovabili, dei consumi previsti per:")
        r = tbl.AddRow
        ' QRtot is stored as a fraction and shown as a percentage with one decimal. For example,
        ' 0.523 becomes 52.3 (the decimal separator follows the current culture).
        r(0).AddParagraph("- Acqua calda sanitaria " & (100 * edif.impAcsTot.QRtot).ToString("0.0") & "%")
        r = tbl.AddRow
        r(0).AddParagraph("- Acqua calda sanitaria, climatizzazione invernale, climatizzazione estiva :  " & (100 * edif.QR).ToString("0.0") & "%")

        tbl.AddRow()
        r = tbl.AddRow
        r(0).AddParagraph("Produzione di energia elettrica")
        r.Format.Font.Italic = True
        r = tbl.AddRow
        r.Format.Font.Size = 10
        r(0).AddParagraph("Indicare la potenza elettrica degli impianti alimentati da fonti rinnovabili:")
        r = tbl.AddRow
        r.Format.Font.Size = 10
        r(0).AddParagraph("- Superficie in pianta dell'edificio a livello del terreno S (mq):  " & edif.FotoVoltTot.S.ToString())
        r = tbl.AddRow
        r.Format.Font.Size = 10
        ' The comparison sign is chosen at run time from Wpv and Wlim. For example, Wpv 3.2 and
        ' Wlim 4.5 print "P = 3.2 < (1/K)*S = 4.5".
        r(0).AddParagraph("- Potenza elettrica P = " & edif.FotoVoltTot.Wpv.ToString("0.0") & If(edif.FotoVoltTot.Wpv < edif.FotoVoltTot.Wlim, " < ", " > ") & "(1/K)*S = " & edif.FotoVoltTot.Wlim.ToString("0.0"))

        tbl.AddRow()
        r = tbl.AddRow
        r.Format.Font.Size = 10
        r(0).AddParagraph("Descrizione e potenza degli impianti alimentati da fonti rinnovabili: ")
        r = tbl.AddRow
        r.Format.Font.Size = 10
        r(0).AddParagraph(edif.datiRel.DescrImpiantiRinnovabili)

        sec.AddParagraph()
    End Sub

    ''' <summary>
    ''' Chapter entry point. With nrAll = 1 it writes the heading, Scrivi4telerisc, Scrivi4riflett,
    ''' metering, renewables, regulation and the summer checks, in that order. With any other value
    ''' only the heading, Scrivi4riflett and the regulation block (in its valve variant) are
    ''' written.
    ''' </summary>
    Private Sub Scrivi4infoGen(ByRef sec As MigraDoc.DocumentObjectModel.Section, ByVal nrAll As Byte)
        Dim par As Paragraph

        par = sec.AddParagraph("Informazioni generali e prescrizioni")
        par.Format.Font.Bold = True
        par.Format.Font.Size = 11.5
        sec.AddParagraph()

        ' Inserisce una tabella con il riepilogo delle richieste di tele-gestione o tele-controllo o dimostrazione 
        ' dell¿equivalenza delle prestazioni
        If nrAll = 1 Then
            Scrivi4telerisc(sec)
        End If

        ' Inserisce alcune informazioni sul riflettore all’interno dei vetri e sulle valvole termostatiche
        Scrivi4riflett(sec)

        If nrAll = 1 Then
            ' Contabilizzazioni calore ed A.C.S.
            Scrivi4contab(sec)
            ' Utilizzazione di fonti di energia rinnovabili, principi di integrazione secondo Dlg 28/2011
            Scrivi4fontiRinn(sec)
        End If

        'Adozione sistemi di regolazione (auto  o con compensazione climatica)
        Scrivi4regol(sec, nrAll)

        'Verifiche comma 4, lettera c, del decreto interministeriale 26 giugno 2015
        If nrAll = 1 Then
            Scrivi4verEst(sec)
        End If
    End Sub

    ''' <summary>
    ''' Writes the glazing shading assessment and then the summer envelope checks. These are skipped
    ''' when the irradiance Ims is below 290 W/m², or when both periodic transmittances are zero and
    ''' the first heated zone has use code 14, 15, 16 or 18. Otherwise the wall and
    ''' horizontal-structure checks are written, plus the letter c) text when bVerEst is 0.
    ''' </summary>
    Private Sub Scrivi4verEst(ByRef sec As MigraDoc.DocumentObjectModel.Section)
        Dim par As Paragraph
        Dim f As FormattedText

        sec.AddParagraph("Valutazione sull’efficacia dei sistemi schermanti delle superfici vetrate sia esterni che interni presenti: ")
        sec.AddParagraph(edif.datiRel.ValutazioneVetrate)

        sec.AddParagraph()
        If clima.Regione = "LOMBARDIA" Then
            sec.AddParagraph("Verifiche di cui al punto 6.16 lettera b) dell'Allegato 1 del decreto attuativo della DGR 3868 del 17.7.2015.")
        Else
            sec.AddParagraph("Verifiche di cui alla lettera b) del punto 3.3.4 del decreto di cui all’articolo 4, comma 1 del decreto legislativo 192/2005")
        End If

        ' This subscript run is shared by the first wall checks. Each later subscript creates a
        ' new FormattedText, because a run that has already been added to one paragraph is not
        ' reused in another.
        f = New FormattedText
        f.Subscript = True

        If clima.Ims < 290 Then
            par = sec.AddParagraph("Irradianza I")
            f.AddText("m,s")
            par.Add(f)
            par.AddText(" = " & clima.Ims.ToString("0.0") & " < 290W/m². Verifiche non richieste.")
        ElseIf edif.certEdif.YieMax = 0 And edif.certEdif.YieMaxOrizz = 0 And (edif.zoneH(0).DestUso = 14 Or edif.zoneH(0).DestUso = 15 Or edif.zoneH(0).DestUso = 16 Or edif.zoneH(0).DestUso = 18) Then
            sec.AddParagraph("Destinazione d'uso " & ZenvozoStringhe.SdestUso(edif.zoneH(0).DestUso) & ". Verifiche non richieste.")
        Else
            sec.AddParagraph("Tutte le pareti opache verticali ad eccezione di quelle comprese nel quadrante nord-ovest/nord/nord-est:")

            ' Two ways to pass the wall requirement: surface mass MsMin above 230 kg/m², or
            ' periodic transmittance YieMax below 0.1 W/m²K. Either passing check is printed, and
            ' both can appear together.
            If edif.certEdif.MsMin > 230 Then
                par = sec.AddParagraph("Valore della massa superficiale parete M")
                f.AddText("S")
                par.Add(f)
                par.AddText(" = " & edif.certEdif.MsMin.ToString("0.0") & " > 230 kg/m²")
                par = sec.AddParagraph("(Massa superficiale minima)")
                par.Format.Font.Size = 8
                par.Format.Font.Italic = True
            End If

            ' A new run is needed because the previous branch may already have put "S" into f and
            ' attached it to a paragraph.
            If edif.certEdif.YieMax < 0.1 Then
                par = sec.AddParagraph("Valore del modulo della trasmittanza termica periodica Y")
                f = New FormattedText
                f.Subscript = True
                f.AddText("IE")
                par.Add(f)
                par.AddText(" = " & edif.certEdif.YieMax.ToString("0.000") & " < 0,1 W/m²K")
                par = sec.AddParagraph("(Trasmittanza periodica massima)")
                par.Format.Font.Size = 8
                par.Format.Font.Italic = True
            End If

            ' This branch runs only when neither requirement passed overall, which also means f is
            ' still the empty run created at the top of the method. It then reports the two
            ' cross-values: the minimum mass among elements with Yie over 0.10 and the maximum Yie
            ' among elements with mass under 230.
            If edif.certEdif.MsMin <= 230 And edif.certEdif.YieMax >= 0.1 Then
                par = sec.AddParagraph("Valore della massa superficiale parete M")
                f.AddText("S")
                par.Add(f)
                par.AddText(" = " & edif.certEdif.MsMinYie.ToString("0.0"))
                If edif.certEdif.MsMinYie > 230 Then
                    par.AddText(" > ")
                Else
                    par.AddText(" < ")
                End If
                par.AddText("230 kg/m²")

                par = sec.AddParagraph("(Massa superficiale minima degli elementi con Y")
                par.Format.Font.Size = 8
                par.Format.Font.Italic = True
                f = New FormattedText
                f.Subscript = True
                f.AddText("IE")
                par.Add(f)
                par.AddText(" > 0,10 W/m²K)")
                par = sec.AddParagraph("Valore del modulo della trasmittanza termica periodica Y")
                ' The IE subscript run is already attached to the note paragraph above, so a clone
                ' is added here rather than the same object.
                par.Add(f.Clone)
                par.AddText(" = " & edif.certEdif.YieMaxMs.ToString("0.000"))
                If edif.certEdif.YieMaxMs < 0.1 Then
                    par.AddText(" < ")
                Else
                    par.AddText(" > ")
                End If
                par.AddText("0,1 W/m²K")

                par = sec.AddParagraph("(Trasmittanza periodica massima degli elementi con M")
                par.Format.Font.Size = 8
                par.Format.Font.Italic = True
                f = New FormattedText
                f.Subscript = True
                f.AddText("S")
                par.Add(f)
                par.AddText(" < 230 kg/m²)")

                ' The failure line appears if either cross-value misses its limit. For example,
                ' MsMinYie 180 with YieMaxMs 0.08 still prints "Requisito non verificato" because
                ' 180 < 230.
                If edif.certEdif.MsMinYie < 230 Or edif.certEdif.YieMaxMs > 0.1 Then
                    sec.AddParagraph("Requisito non verificato")
                End If
            End If

            sec.AddParagraph()
            sec.AddParagraph("Tutte le strutture orizzontali: ")
            par = sec.AddParagraph("Valore del modulo della trasmittanza termica periodica Y")
            f = New FormattedText
            f.Subscript = True
            f.AddText("IE")
            par.Add(f)
            par.AddText(" = " & edif.certEdif.YieMaxOrizz.ToString("0.000"))
            ' Horizontal structures use a 0.18 W/m²K limit instead of 0.1. For example, 0.25
            ' prints " > 0,18" followed by the failure line.
            If edif.certEdif.YieMaxOrizz < 0.18 Then
                par.AddText(" < ")
            Else
                par.AddText(" > ")
            End If
            par.AddText(" 0,18 W/m²K")

            par = sec.AddParagraph("(Trasmittanza periodica massima strutture orizzontali)")
            par.Format.Font.Size = 8
            par.Format.Font.Italic = True
            If edif.certEdif.YieMaxOrizz > 0.18 Then
                sec.AddParagraph("Requisito non verificato")
            End If

            ' The letter c) section and its user-entered letteraC text are added only when bVerEst
            ' is 0. The region again picks which decree is cited.
            If edif.certEdif.bVerEst = 0 Then
                sec.AddParagraph()
                If clima.Regione = "LOMBARDIA" Then
                    sec.AddParagraph("Verifiche di cui al punto 6.16 lettera c) dell'Allegato 1 del decreto attuativo della DGR 3868 del 17.7.2015.")
                Else
                    sec.AddParagraph("Verifiche di cui alla lettera c) del punto 3.3.4 del decreto di cui all’articolo 4, comma 1 del decreto legislativo 192/2005 ")
                End If
                sec.AddParagraph(edif.datiRel.letteraC)
            End If
        End If
        sec.AddParagraph()
    End Sub

    ''' <summary>
    ''' Writes the regulation table. With nrAll = 1 it asks about automatic room temperature
    ''' regulation; otherwise it asks about thermostatic valves and adds their description for a
    ''' "si". In both cases it then asks about climate compensation and adds the reasons for a "no".
    ''' </summary>
    Private Sub Scrivi4regol(ByRef sec As MigraDoc.DocumentObjectModel.Section, ByVal nrAll As Byte)
        Dim tbl As MigraDoc.DocumentObjectModel.Tables.Table
        Dim r As MigraDoc.DocumentObjectModel.Tables.Row

        tbl = sec.AddTable
        tbl.AddColumn("11cm")
        tbl.AddColumn("1cm")
        tbl.AddColumn("0.5cm")
        tbl.AddColumn("0.5cm")
        tbl.AddColumn("1cm")
        tbl.AddColumn("0.5cm")
        tbl.AddColumn("0.8cm")
        tbl.AddColumn("1cm")
        ' Uses the same eight-column grid as the metering tables. Question texts here are too long
        ' for the label column, so each takes its own row and the si/no boxes go on the row after
        ' it.
        tbl.Columns(1).Format.Alignment = ParagraphAlignment.Right
        r = tbl.AddRow
        If nrAll = 1 Then
            ' MergeRight = 7 makes cell 0 span all eight columns, so the question text uses the
            ' full 16.3 cm width.
            r(0).MergeRight = 7
            r(0).AddParagraph("Adozione sistemi di regolazione automatica della temperatura ambiente singoli locali o nelle zone termiche servite da impianti di climatizzazione invernale ")
            r = tbl.AddRow
            r(3).AddParagraph("si")
            r(6).AddParagraph("no")
            ' The same 1/0 convention as the energy meter applies: 1 ticks only "si", 0 ticks only
            ' "no", and any other value ticks neither.
            If edif.datiRel.bRegolazAutom = 1 Then
                r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
            Else
                r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
            End If
            If edif.datiRel.bRegolazAutom = 0 Then
                r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
            Else
                r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
            End If
        Else
            r(0).MergeRight = 7
            r(0).AddParagraph("Adozione di valvole termostatiche o altro sistema di termoregolazione per singolo ambiente o singola unità immobiliare")
            r = tbl.AddRow
            r(3).AddParagraph("si")
            r(6).AddParagraph("no")
            If edif.datiRel.bValvole = 1 Then
                r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
            Else
                r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
            End If
            If edif.datiRel.bValvole = 0 Then
                r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
            Else
                r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
            End If
            ' The valve description is added only for a "si" answer. The empty paragraph after it
            ' adds spacing inside the same merged cell.
            If edif.datiRel.bValvole = 1 Then
                r = tbl.AddRow
                r(0).MergeRight = 7
                r(0).AddParagraph("Descrizione e caratteristiche principali")
                r(0).AddParagraph(edif.datiRel.descrValvole)
                r(0).AddParagraph()
            End If
        End If

        r = tbl.AddRow
        r(0).MergeRight = 7
        r(0).AddParagraph("Adozione sistemi di termoregolazione con compensazione climatica nella regolazione automatica della temperatura ambiente singoli locali o nelle zone termiche servite da impianti di climatizzazione invernale ")
        r = tbl.AddRow
        r(3).AddParagraph("si")
        r(6).AddParagraph("no")
        If edif.datiRel.bCompensaz = 1 Then
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If

        If edif.datiRel.bCompensaz = 0 Then
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        ' A "no" on compensation adds a merged row with NoRegolazClimatica. A flag value other
        ' than 0 or 1 shows neither box ticked and no reasons row.
        If edif.datiRel.bCompensaz = 0 Then
            r = tbl.AddRow
            r(0).MergeRight = 7
            r(0).AddParagraph("Ragioni tecniche che hanno portato alla non utilizzazione: ")
            r(0).AddParagraph(edif.datiRel.NoRegolazClimatica)
        End If
        sec.AddParagraph()
    End Sub

    ''' <summary>
    ''' Writes the bold "5.1" heading with the underlined title in the same paragraph, followed by a
    ''' fixed definition of a heating plant. It reads no building data.
    ''' </summary>
    Private Sub Scrivi51(ByRef sec As MigraDoc.DocumentObjectModel.Section)
        Dim par As Paragraph

        par = sec.AddParagraph("5.1 ")
        par.Format.Font.Bold = True
        par.Format.Font.Size = 11.5
        par.AddFormattedText("Impianti termici", MigraDoc.DocumentObjectModel.TextFormat.Underline)

        sec.AddParagraph()

        par = sec.AddParagraph("Impianto tecnologico destinato ai servizi di climatizzazione invernale e/o estiva e/o produzione di acqua calda sanitaria, indipendentemente dal vettore energetico utilizzato. ")
        sec.AddParagraph()
    End Sub

    ''' <summary>
    ''' Writes sub-section a): a fixed list of the topics to describe, the chemical water treatment
    ''' answer, the feed-water hardness and the safety filter answer.
    ''' </summary>
    Private Sub Scrivi51a(ByRef sec As MigraDoc.DocumentObjectModel.Section)
        Dim par As Paragraph
        Dim tbl As MigraDoc.DocumentObjectModel.Tables.Table
        Dim r As MigraDoc.DocumentObjectModel.Tables.Row

        par = sec.AddParagraph("a) Descrizione impianto ")
        par.Format.Font.Bold = True
        par.Format.Font.Size = 11.5
        sec.AddParagraph()
        par = sec.AddParagraph("Tipologia, Sistemi di generazione, Sistemi di termoregolazione, Sistemi di contabilizzazione dell'energia termica, Sistemi di distribuzione del vettore termico, Sistemi di ventilazione forzata, Sistemi di accumulo termico, Sistemi di produzione e di distribuzione dell'acqua calda sanitaria")
        sec.AddParagraph()

        tbl = sec.AddTable
        tbl.AddColumn("11cm")
        tbl.AddColumn("1cm")
        tbl.AddColumn("0.5cm")
        tbl.AddColumn("0.5cm")
        tbl.AddColumn("1cm")
        tbl.AddColumn("0.5cm")
        tbl.AddColumn("0.8cm")
        tbl.AddColumn("1cm")
        tbl.Columns(1).Format.Alignment = ParagraphAlignment.Right
        r = tbl.AddRow
        r(0).AddParagraph("Trattamento di condizionamento chimico per l’acqua (norma UNI 8065)")
        r(3).AddParagraph("si")
        r(6).AddParagraph("no")
        ' The same 1/0 convention as the other si/no rows: only the value 1 ticks "si" and only 0
        ' ticks "no".
        If edif.datiRel.bCondizChimico = 1 Then
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        If edif.datiRel.bCondizChimico = 0 Then
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If

        sec.AddParagraph()
        ' The hardness value is appended to the sentence as it is stored, with no unit formatting.
        ' An empty value leaves the sentence ending after "gradi francesi ".
        sec.AddParagraph("Durezza totale dell'acqua di alimentazione dei generatori di calore per potenza installata maggiore o uguale a 100 kW gradi francesi " & edif.datiRel.durezza)

        ' The label column shrinks to 3 cm and the last column grows to 9 cm, so the total stays
        ' 16.3 cm and the boxes sit just after the short "Filtro di sicurezza" label.
        tbl = sec.AddTable
        tbl.AddColumn("3cm")
        tbl.AddColumn("1cm")
        tbl.AddColumn("0.5cm")
        tbl.AddColumn("0.5cm")
        tbl.AddColumn("1cm")
        tbl.AddColumn("0.5cm")
        tbl.AddColumn("0.8cm")
        tbl.AddColumn("9cm")
        tbl.Columns(1).Format.Alignment = ParagraphAlignment.Right
        r = tbl.AddRow
        r(0).AddParagraph("Filtro di sicurezza")
        r(3).AddParagraph("si")
        r(6).AddParagraph("no")
        If edif.datiRel.bFiltroSicurezza = 1 Then
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        If edif.datiRel.bFiltroSicurezza = 0 Then
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
        Else
            r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
        End If
        sec.AddParagraph()
    End Sub

End Class
