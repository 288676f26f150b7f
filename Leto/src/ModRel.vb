' Builds the technical report as a MigraDoc Document with a single section. RelLegge10DM chooses
' the whole building or one of its units and stores it in the module fields UI and datiRel. It
' runs that object's calculation, then calls the chapter writers in numeric order and ends with
' the list of attachments. Every Scrivi routine adds paragraphs and tables to that one Section and
' reads the two fields, so these routines only work after RelLegge10DM has set them. The nrAll
' byte chooses which variant of a chapter is written, and a Prog.Clima.Regione of "LOMBARDIA"
' swaps the national regulatory references for regional ones.
Imports MigraDoc.Rendering
Imports MigraDoc.RtfRendering
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Styles
Imports MigraDoc.DocumentObjectModel.Tables
Imports torvemex.base
Imports MigraDoc.DocumentObjectModel.Shapes
Imports ClosedXML.Excel

Partial Module ModRel

    ''' <summary>
    ''' Report data of the certificate being written, copied from UI.datiRel by RelLegge10DM;
    ''' Scrivi6 reads its bReqMin, bDiagEn and DiagEn fields.
    ''' </summary>
    Private datiRel As ClsDatiRel
    ''' <summary>
    ''' Certificate currently being reported on: the whole building or one unit. It is shared by all
    ''' writer routines, which read its BnZeb flag and its indZone list of zone indices.
    ''' </summary>
    Private UI As ClsCertificato

    ''' <summary>
    ''' nrAll selects the report variant and is passed to every chapter whose content differs by
    ''' variant. IDui 0 means the whole building; any other value is a 1-based position in
    ''' Prog.edif.UnitImm, so IDui = 3 reads UnitImm(2).
    ''' </summary>
    Public Function RelLegge10DM(nrAll As Byte, IDui As Integer) As Document
        ' GENERA RELAZIONE AI SENSI DELLA LEGGE 10/91 E DM 26/6/2015 

        Dim doc As New Document() ' documento da restituire a chiamante

        ' Colours in the document are expressed in CMYK rather than RGB.
        doc.UseCmykColor = True
        ' Styles must be defined before any paragraph is added, so that the paragraphs can refer
        ' to them.
        DefinisciStiliRel(doc)
        ' All chapters are written one after another into this single section, so the page setup
        ' is the same throughout the report.
        Dim sec As Section ' sec per scrivere dati in relazione
        sec = doc.AddSection()
        ' Converts the caller's 1-based unit number to the 0-based list index; zero is kept for
        ' the building-level certificate.
        If IDui = 0 Then
            UI = Prog.edif.certEdif
        Else
            UI = Prog.edif.UnitImm(IDui - 1)
        End If

        ' Must be set before any Scrivi call, because the chapter writers read datiRel directly
        ' and do not take it as a parameter.
        datiRel = UI.datiRel  ' dati relazione flessibile
        UI.Calcola() ' effettua calcolo per sommare a groundrooms in UI
        ' The intro, chapters and attachment list are appended in this order, so their order here
        ' is their order in the finished report.
        ScriviIntro(sec, nrAll)

        Scrivi1(sec)
        Scrivi2(sec)
        Scrivi3(sec)
        Scrivi4(sec, nrAll)
        Scrivi5(sec, nrAll)
        Scrivi6(sec, nrAll)
        Scrivi7(sec)

        ' Chapters 8 and 9 also vary with the report variant, so they receive nrAll as chapters 4
        ' to 6 do.
        Scrivi8(sec, nrAll)

        Scrivi9(sec, nrAll)
        ' The second argument is passed as the literal 1 and does not depend on nrAll.
        ScriviDocAll(sec, 1) ' scrive alla fine della relazione elenco documenti allegati


        ' The returned document has not been rendered yet; the caller chooses the output format.
        Return doc
    End Function

    ''' <summary>
    ''' Adds the ratio A with subscript sol,est over A with subscript sup utile after whatever text
    ''' the paragraph already holds. Each subscript is a separate FormattedText with Subscript set,
    ''' so only those letters are lowered.
    ''' </summary>
    Private Sub ScriviAsol(ByRef pr As Paragraph)
        ' sctive Asol, amantenendo pre-testo
        pr.AddText("A")
        ' A clone of the formatted run is added and fmt is then replaced by a new object, so the
        ' second subscript run does not share state with the first.
        Dim fmt As New FormattedText()
        fmt.AddText("sol,est")
        fmt.Subscript = True
        pr.Add(fmt.Clone)
        pr.AddText("/A")
        fmt = New FormattedText()
        fmt.AddText("sup utile")
        fmt.Subscript = True
        pr.Add(fmt.Clone)

    End Sub
    ''' <summary>
    ''' Writes the heading for subsection 5.1 in bold 11.5 pt with an underlined title, followed by
    ''' a fixed definition paragraph; nothing in it depends on the certificate data.
    ''' </summary>
    Private Sub Scrivi51(ByRef sec As Section)
        Dim pr As Paragraph
        pr = sec.AddParagraph("5.1 ")
        pr.Format.Font.Bold = True
        pr.Format.Font.Size = 11.5
        pr.AddFormattedText("Impianti termici", TextFormat.Underline)
        sec.AddParagraph()

        sec.AddParagraph("Impianto tecnologico destinato ai servizi di climatizzazione invernale e/o estiva e/o produzione di acqua calda sanitaria, indipendentemente dal vettore energetico utilizzato. ")
        sec.AddParagraph()
    End Sub

#Region "Scrivi 6"
    ''' <summary>
    ''' Writes chapter 6. With nrAll 1, and only when UI.BnZeb is 2, it writes the near-zero-energy
    ''' declaration table. With nrAll 3 it writes the minimum-requirements yes/no table. In every
    ''' case it then writes subsections a to f in that order.
    ''' </summary>
    Private Sub Scrivi6(ByRef sec As Section, nrAll As Byte)
        Dim tab As Table, rw As Row

        Dim pr As Paragraph
        pr = sec.AddParagraph("6. PRINCIPALI RISULTATI DEI CALCOLI ")
        pr.Format.Font.Bold = True
        pr.Format.Font.Size = 11.5
        sec.AddParagraph()
        If nrAll = 1 Then
            ' The declaration is written only for the value 2; for any other BnZeb value, chapter
            ' 6 of variant 1 goes straight from the heading to the subsections.
            If UI.BnZeb = 2 Then
                Dim cel As Paragraph
                tab = sec.AddTable()
                tab.AddColumn("1.0cm")
                tab.AddColumn("15.0cm")
                tab.Columns(0).Format.Alignment = ParagraphAlignment.Center

                rw = tab.AddRow()
                ' MergeRight = 1 makes the first row span both columns, so the introductory
                ' sentence uses the full 16 cm. The rows after it put a dash in the narrow column
                ' and the requirement text in the wide one.
                rw(0).MergeRight = 1
                rw(0).Format.Alignment = ParagraphAlignment.Left
                rw(0).AddParagraph("Si dichiara che l’edificio oggetto della presente relazione può essere definito 'edificio ad energia quasi zero' in quanto sono contemporaneamente rispettati: ")
                rw = tab.AddRow()
                rw.VerticalAlignment = VerticalAlignment.Top
                rw(0).AddParagraph(" - ")
                cel = rw(1).AddParagraph("tutti i requisiti previsti dalla lettera b)")
                If Prog.Clima.Regione = "LOMBARDIA" Then
                    cel.AddText(" del punto 6.13 dell'Allegato 1 del decreto attuativo della DGR 3868 del 17.7.2015")
                Else
                    cel.AddText(", del comma 2, del paragrafo 3.3 del decreto di cui all’articolo 4, comma 1 del decreto legislativo 192/2005, secondo i valori vigenti dal 1° gennaio 2019 per gli edifici pubblici e dal 1° gennaio 2021 per tutti gli altri edifici; ")
                End If
                rw = tab.AddRow()
                rw.VerticalAlignment = VerticalAlignment.Top
                rw(0).AddParagraph(" - ")
                cel = rw(1).AddParagraph("gli obblighi di integrazione delle fonti rinnovabili ")
                If Prog.Clima.Regione = "LOMBARDIA" Then
                    cel.AddText("previsti dalla lettera c) del punto 6.13 dell'Allegato 1 del decreto attuativo della DGR 3868 del 17.7.2015.")
                Else
                    cel.AddText("nel rispetto dei principi minimi di cui all’allegato 3, paragrafo 1, lettera c), del decreto legislativo 3 marzo 2011, n.28.")
                End If
            End If
        End If
        ' In the eight-column table, columns 2 and 5 hold the checkbox images and columns 3 and 6
        ' hold the si/no labels. In the first row, column 0 is left empty because the paragraph
        ' above acts as its question.
        If nrAll = 3 Then
            pr = sec.AddParagraph("Si è in presenza del caso di cui al ")
            If Prog.Clima.Regione = "LOMBARDIA" Then
                pr.AddText("punto 8.5 dell'Allegato 1 del decreto attuativo della DGR 3868 del 17.7.2015")
            Else
                pr.AddText("comma 1 del punto 5.3 dell’Allegato 1 al decreto sui requisiti minimi di cui all’articolo 4, comma 1 del dlgs 192/2005")
            End If
            tab = sec.AddTable()
            tab.AddColumn("11cm")
            tab.AddColumn("1cm")
            tab.AddColumn("0.5cm")
            tab.AddColumn("0.5cm")
            tab.AddColumn("1cm")
            tab.AddColumn("0.5cm")
            tab.AddColumn("0.8cm")
            tab.AddColumn("1cm")

            tab.Columns(1).Format.Alignment = ParagraphAlignment.Right

            rw = tab.AddRow()
            rw(3).AddParagraph("si")
            rw(6).AddParagraph("no")
            ' "Yes" is ticked only when bReqMin is 1 and "no" only when it is 0, so any other
            ' value shows both boxes unticked.
            If datiRel.bReqMin = 1 Then
                rw(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
            Else
                rw(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
            End If
            If datiRel.bReqMin = 0 Then
                rw(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
            Else
                rw(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
            End If

            ' The diagnosis question is added only when bReqMin is 1; the two flags use the same
            ' layout, so the diagnosis row mirrors the row above it.
            If datiRel.bReqMin = 1 Then
                rw = tab.AddRow()
                rw(0).AddParagraph("E' stata eseguita la diagnosi energetica richiesta")
                rw(3).AddParagraph("si")
                rw(6).AddParagraph("no")
                If datiRel.bDiagEn = 1 Then
                    rw(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
                Else
                    rw(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
                End If
                If datiRel.bDiagEn = 0 Then
                    rw(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
                Else
                    rw(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
                End If

                If datiRel.bDiagEn = 1 Then
                    rw = tab.AddRow()
                    ' MergeRight = 7 spreads the cell over all eight columns, so the free-text
                    ' explanation from datiRel.DiagEn can use the full table width.
                    rw(0).MergeRight = 7
                    rw(0).AddParagraph("Esplicitare i motivi che hanno portato alla scelta della soluzione progettuale attraverso la diagnosi energetica :")
                    rw = tab.AddRow()
                    rw(0).MergeRight = 7
                    rw(0).AddParagraph(datiRel.DiagEn)
                End If
            End If

        End If

        sec.AddParagraph()
        ' sottotitoli da 6.a in tutti i casi
        ' 1=UI, 2=REqMin, 3=Ogg

        Scrivi6a(sec, nrAll)
        Scrivi6b(sec, nrAll)
        Scrivi6c(sec, nrAll)
        Scrivi6d(sec, nrAll)
        Scrivi6e(sec, nrAll)
        Scrivi6f(sec, nrAll)
    End Sub
    ''' <summary>
    ''' Writes subsection a, which covers the envelope and air changes. Its letter is "a)" unless
    ''' the region is Lombardy and nrAll is above 1; then variant 2 uses "g)" and variant 3 uses
    ''' "m)". The envelope detail is written only for variant 2, the divider U check only for
    ''' variants 1 and 2, and the zone ventilation and heat-recovery data for every variant.
    ''' </summary>
    Private Sub Scrivi6a(ByRef sec As Section, nrAll As Byte)
        Dim pr As Paragraph
        If (Prog.Clima.Regione = "LOMBARDIA" And nrAll > 1) Then
            If nrAll = 2 Then
                pr = sec.AddParagraph("g)")
            Else
                pr = sec.AddParagraph("m)")
            End If
        Else
            pr = sec.AddParagraph("a)")
        End If
        If nrAll = 3 Then
            pr.AddText(" Ricambi d’aria ")
        Else
            pr.AddText(" Involucro edilizio e ricambi d’aria ")
        End If

        pr.Format.Font.Size = 11.5
        pr.Format.Font.Bold = True

        Dim zona As ClsZona
        Dim pare As ClsPareteLeto
        If nrAll = 2 Then
            sec.AddParagraph("Specificare per ogni elemento edilizio:")
            sec.AddParagraph()
            ' solo elementi progettuali
            For Each pare In Prog.edif.ParProg
                ' Only project elements with tipoInv below 6 are described here; values 6 and 7
                ' are listed further down as floors and walls between units.
                If pare.tipoInv < 6 Then
                    pr = sec.AddParagraph(pare.Descr)
                    pr.Format.Font.Bold = True
                    sec.AddParagraph("  -   Tipo involucro: " & StipoInv(pare.tipoInv))
                    sec.AddParagraph()
                    sec.AddParagraph("  -   Caratteristiche del materiale isolante ")

                    Dim tab As Table, rw As Row
                    tab = sec.AddTable()
                    tab.AddColumn("3.0cm")
                    tab.AddColumn("0.8cm")
                    tab.AddColumn("3.0cm")
                    tab.AddColumn("0.8cm")
                    tab.AddColumn("3.0cm")
                    tab.AddColumn("0.8cm")
                    tab.AddColumn("3.0cm")

                    rw = tab.AddRow()
                    rw(0).AddParagraph("inserimento")
                    ' posIso 1, 2 and 3 tick inserimento, cappotto esterno and cappotto interno in
                    ' turn. "intercapedine" in column 6 has no image cell next to it, so no value
                    ' of posIso can show it as ticked.
                    If pare.posIso = 1 Then
                        rw(1).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
                    Else
                        rw(1).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
                    End If
                    rw(2).AddParagraph("cappotto esterno")
                    If pare.posIso = 2 Then
                        rw(3).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
                    Else
                        rw(3).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
                    End If
                    rw(4).AddParagraph("cappotto interno")
                    If pare.posIso = 3 Then
                        rw(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
                    Else
                        rw(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
                    End If
                    rw(6).AddParagraph("intercapedine")

                    rw = tab.AddRow()
                    rw(0).AddParagraph("Spessore (cm): ")
                    rw(1).AddParagraph(pare.spessIso.ToString)
                    rw = tab.AddRow()
                    rw(0).AddParagraph("Tipo: ")
                    ' The insulation type text is merged across columns 1 to 6 so that long names
                    ' are not wrapped into the 0.8 cm column.
                    rw(1).MergeRight = 5
                    rw(1).AddParagraph(pare.isolante)

                    ' The first of the two added rows is left empty and acts as a spacer before
                    ' the transmittance rows.
                    rw = tab.AddRow()
                    rw = tab.AddRow()
                    rw(0).MergeRight = 2
                    rw(0).AddParagraph("  -   Trasmittanza ante operam")
                    rw(3).MergeRight = 1
                    ' Transmittance values are printed with three decimals, for example 0.2846
                    ' appears as "0.285 W/m²K".
                    rw(3).AddParagraph(pare.UanteOp.ToString("0.000") & " W/m²K")

                    rw = tab.AddRow()
                    rw(0).MergeRight = 2
                    rw(0).AddParagraph("  -   Trasmittanza post operam")
                    rw(3).MergeRight = 1
                    rw(3).AddParagraph(pare.U.ToString("0.000") & " W/m²K")

                    rw = tab.AddRow()
                    rw(0).MergeRight = 2
                    rw(0).AddParagraph("  -   Trasmittanza periodica Yie (p.o.)")
                    rw(3).MergeRight = 1
                    rw(3).AddParagraph(pare.Yie.ToString("0.000") & " W/m²K")


                    sec.AddParagraph()
                End If
            Next
            sec.AddParagraph("Caratteristiche termiche, igrometriche e di massa superficiale dei componenti verticali opachi dell'involucro edilizio interessati all’intervento ")
            pr = sec.AddParagraph("Confronto con i valori limite riportati nella ")
            If Prog.Clima.Regione = "LOMBARDIA" Then
                pr.AddText("tabella 12 dell'Allegato B del decreto attuativo della DGR 3868 del 17.7.2015")
            Else
                pr.AddText("tabella 1 dell’appendice B all’Allegato 1 del decreto di cui all’articolo 4, comma 1 del decreto legislativo 192/2005 ")
            End If
            sec.AddParagraph("Vedi allegati alla presente relazione ")
            sec.AddParagraph()
            sec.AddParagraph("Caratteristiche termiche, igrometriche e di massa superficiale dei componenti orizzontali o inclinati opachi dell'involucro edilizio interessati all’intervento ")
            pr = sec.AddParagraph("Confronto con i valori limite riportati nelle ")
            If Prog.Clima.Regione = "LOMBARDIA" Then
                pr.AddText("tabelle 13 e 14 dell'Allegato B del decreto attuativo della DGR 3868 del 17.7.2015")
            Else
                pr.AddText("tabelle 2 e 3 dell’appendice B all’Allegato 1 del decreto di cui all’articolo 4, comma 1 del decreto legislativo 192/2005 ")
            End If
            sec.AddParagraph("Vedi allegati alla presente relazione ")
            sec.AddParagraph()
            sec.AddParagraph("Caratteristiche termiche delle chiusure tecniche trasparenti, apribili ed assimilabili dell’involucro edilizio interessati all'intervento ")
            pr = sec.AddParagraph("Confronto con i valori limite riportati nella ")
            If Prog.Clima.Regione = "LOMBARDIA" Then
                pr.AddText("tabella 15 dell'Allegato B del decreto attuativo della DGR 3868 del 17.7.2015")
            Else
                pr.AddText("tabella 4 dell’appendice B all’Allegato 1 del decreto di cui all’articolo 4, comma 1 del decreto legislativo 192/2005 ")
            End If
            sec.AddParagraph("Classe di permeabilità all’aria dei serramenti esterni  ")
            sec.AddParagraph("Vedi allegati alla presente relazione ")
            sec.AddParagraph()
            sec.AddParagraph("Caratteristiche termiche delle chiusure tecniche opache, apribili ed assimilabili dell’involucro edilizio ")
            pr = sec.AddParagraph("Confronto con i valori limite riportati nella ")
            If Prog.Clima.Regione = "LOMBARDIA" Then
                pr.AddText("tabella 15 dell'Allegato B del decreto attuativo della DGR 3868 del 17.7.2015")
            Else
                pr.AddText("tabella 4 dell’appendice B all’Allegato 1 del decreto di cui all’articolo 4, comma 1 del decreto legislativo 192/2005 ")
            End If
            sec.AddParagraph("Classe di permeabilità all’aria dei serramenti esterni  ")
            sec.AddParagraph("Vedi allegati alla presente relazione ")
            sec.AddParagraph()
            ' ggl+sh
            Dim fmt As New FormattedText()
            fmt.AddText("gl+sh")
            fmt.Subscript = True
            pr = sec.AddParagraph("Valore del Fattore di trasmissione solare totale (g")
            pr.Add(fmt)
            pr.AddText(") della componente vetrata esposte nel settore Ovest-Sud-Est")
            pr = sec.AddParagraph("Confronto con il Valore Limite del Fattore di trasmissione solare totale della componente vetrata esposte nel settore Ovest-Sud-Est presente nella ")
            If Prog.Clima.Regione = "LOMBARDIA" Then
                pr.AddText("tabella 16 dell'Allegato B del decreto attuativo della DGR 3868 del 17.7.2015")
            Else
                pr.AddText("tabella 5 dell’appendice B all’Allegato 1 del decreto di cui all’articolo 4, comma 1 del decreto legislativo 192/2005 ")
            End If
            sec.AddParagraph()
        End If

        ' Variants 1 and 2 list the elements between units: tipoInv 7 under PARETI and tipoInv 6
        ' under SOLAI. Each one's U is compared with the fixed 0.8 W/m²K limit.
        If nrAll < 3 Then


            sec.AddParagraph("Trasmittanza termica (U) degli elementi divisori tra alloggi o unità immobiliari confinanti (distinguendo pareti verticali e solai): ")
            sec.AddParagraph("Confronto con il valore limite pari a 0,8 W/m²K ")
            sec.AddParagraph()
            pr = sec.AddParagraph("PARETI")
            sec.AddParagraph()

            For Each pare In Prog.edif.ParProg
                If pare.tipoInv = 7 Then

                    pr = sec.AddParagraph(pare.Descr)
                    pr.Format.Font.Bold = True
                    pr = sec.AddParagraph("U = " & pare.U.ToString("0.000"))
                    ' The comparison is strict, so U = 0.8 prints ">= 0.8", while U = 0.75 prints
                    ' "U = 0.750 < 0.8".
                    If pare.U < 0.8 Then
                        pr.AddText(" < 0.8")
                    Else
                        pr.AddText(" >= 0.8")
                    End If

                    sec.AddParagraph()
                End If
            Next
            pr = sec.AddParagraph("SOLAI")
            sec.AddParagraph()
            For Each pare In Prog.edif.ParProg
                If pare.tipoInv = 6 Then


                    pr = sec.AddParagraph(pare.Descr)
                    pr.Format.Font.Bold = True
                    pr = sec.AddParagraph("U = " & pare.U.ToString("0.000"))
                    If pare.U < 0.8 Then
                        pr.AddText(" < 0.8")
                    Else
                        pr.AddText(" >= 0.8")
                    End If

                    sec.AddParagraph()
                End If
            Next

            sec.AddParagraph("Verifica termoigrometrica ")
            sec.AddParagraph("(Vedi allegati alla presente relazione) ")
            sec.AddParagraph()
        End If
        ' ricambio aria
        For Each ir In UI.indZone
            zona = Prog.edif.zoneH(ir - 1)
            pr = sec.AddParagraph(zona.Descr)
            pr.Format.Font.Bold = True
            ' The average air change rate is 3600 times the reference flow divided by the zone
            ' volume VolN. For example, QveRif 0.05 with VolN 300 gives 180 / 300, printed as
            ' "0.60Vol/h".
            sec.AddParagraph("Numeri di ricambi d'aria (media nelle 24 ore): " & (3600 * zona.vent.QveRif / zona.VolN).ToString("0.00") & "Vol/h")
            ' The mechanical ventilation flow is shown only when TipoVent is above zero. Its value
            ' is Qvef times 3600, printed with one decimal.
            If zona.vent.TipoVent > 0 Then
                sec.AddParagraph("Portata d'aria di ricambio (G) solo nei casi di ventilazione meccanica controllata: " & (3600 * zona.vent.Qvef).ToString("0.0") & " m³/h ")
            End If
        Next
        sec.AddParagraph()


        ' Every heating system is checked, whichever zones this certificate covers. Only systems
        ' whose air handler recovery efficiency Eta is above zero are written, so an empty impRisc
        ' list adds nothing but the paragraph above.
        For i As Integer = 1 To Prog.edif.impRisc.Count
            If Prog.edif.impRisc(i - 1).uta.rec.Eta > 0 Then
                ' QveImm is printed with the default ToString and no fixed format, unlike the
                ' efficiency on the next line, which always shows two decimals.
                sec.AddParagraph("Portata dell'aria circolante attraverso apparecchiature di recupero del calore disperso: " & Prog.edif.impRisc(i - 1).uta.QveImm.ToString & " m³/h ")
                sec.AddParagraph("Efficienza delle apparecchiature di recupero del calore disperso: " & Prog.edif.impRisc(i - 1).uta.rec.Eta.ToString("0.00"))
                sec.AddParagraph()
            End If

        Next
    End Sub

#End Region

End Module
