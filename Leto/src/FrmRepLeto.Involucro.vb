' Builds parts of the report as MigraDoc content, always adding to the Section passed in, so the
' order of calls is the order the text appears in the document. Scrivi5 writes the heading for
' chapter 5 and then calls the sub-paragraph writers in a fixed order, ending with Scrivi55.
' Scrivi6a writes the building-envelope and air-change part, and ScriviAsol adds a subscripted
' ratio symbol to an existing paragraph. Every method reads shared state rather than taking it as
' arguments: clima.Regione chooses between Lombardy and national wording and numbering, edif
' supplies walls, windows, zones and heating systems, and nrAll (1, 2 or 3) selects which variant
' of the report is produced.
Imports torvemex.base

Partial Class FrmRepLeto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the closing "Altri impianti" paragraph of chapter 5. Its number depends on region and
    ''' variant: Lombardy with nrAll = 2 gives 5.9, Lombardy with nrAll of 3 or more gives 5.13, and
    ''' every other case, including Lombardy with nrAll = 1, gives 5.5.
    ''' </summary>
    Private Sub Scrivi55(ByRef sec As MigraDoc.DocumentObjectModel.Section, nrAll As Byte)
        Dim p As MigraDoc.DocumentObjectModel.Paragraph
        If (clima.Regione = "LOMBARDIA") And nrAll > 1 Then
            If nrAll = 2 Then
                p = sec.AddParagraph("5.9 ")
            Else
                p = sec.AddParagraph("5.13 ")
            End If
        Else
            p = sec.AddParagraph("5.5 ")
        End If
        ' Font size and bold are paragraph-level formats, so they also cover the underlined text
        ' that is appended afterwards.
        p.Format.Font.Size = 11.5
        p.Format.Font.Bold = True
        p.AddFormattedText("Altri impianti", MigraDoc.DocumentObjectModel.TextFormat.Underline)
        sec.AddParagraph("Descrizione e caratteristiche tecniche di apparecchiature, sistemi e impianti di rilevante importanza funzionali e schemi funzionali in allegato. ")
        ' The free text comes straight from the building's report data and is written unchanged.
        sec.AddParagraph(edif.datiRel.descrAltriImpianti)


        ' The stored value is concatenated directly after the label text, with no unit or
        ' formatting added.
        sec.AddParagraph("Livello minimo di efficienza dei motori elettrici per ascensori e scale mobili " & edif.datiRel.minAscensori)
        sec.AddParagraph()
    End Sub
    ''' <summary>
    ''' Writes chapter 5: a numbered heading row followed by all of its sub-paragraphs.
    ''' </summary>
    Private Sub Scrivi5(ByRef sec As MigraDoc.DocumentObjectModel.Section, nrAll As Byte)
        Dim tab As MigraDoc.DocumentObjectModel.Tables.Table
        Dim r As MigraDoc.DocumentObjectModel.Tables.Row
        tab = sec.AddTable
        ' The two columns total 16 cm, with the chapter number in the narrow column and the title
        ' in the wide one.
        tab.AddColumn("0.8cm")
        tab.AddColumn("15.2cm")

        r = tab.AddRow
        r.Format.Font.Bold = True
        r.Format.Font.Size = 11.5
        r(0).AddParagraph("5")
        r(1).AddParagraph("DATI RELATIVI AGLI IMPIANTI TERMICI")
        sec.AddParagraph()


        ' The sub-paragraphs are appended in this exact order, so reordering these calls reorders
        ' the chapter. Only the calls from 51i onward receive nrAll.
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
    ''' Writes the envelope and air-change paragraph, whose content grows with nrAll: 2 adds
    ''' per-element insulation, comparison with limit tables and solar factors; 1 or 2 add the
    ''' dividing-element U checks; every variant gets air changes and heat recovery.
    ''' </summary>
    Private Sub Scrivi6a(ByRef sec As MigraDoc.DocumentObjectModel.Section, nrAll As Byte)
        Dim pr As MigraDoc.DocumentObjectModel.Paragraph
        Dim ft As MigraDoc.DocumentObjectModel.FormattedText
        ' The letter follows the same rule as Scrivi55: g) for Lombardy with nrAll = 2, m) for
        ' Lombardy with nrAll above 2, otherwise a).
        If (clima.Regione = "LOMBARDIA") And nrAll > 1 Then
            If nrAll = 2 Then
                pr = sec.AddParagraph("g)")
            Else
                pr = sec.AddParagraph("m)")
            End If
        Else
            pr = sec.AddParagraph("a)")
        End If
        ' Variant 3 covers only air changes, so its title omits the envelope.
        If nrAll = 3 Then
            pr.AddText(" Ricambi d’aria ")

        Else
            pr.AddText(" Involucro edilizio e ricambi d’aria ")
        End If
        pr.Format.Font.Size = 11.5
        pr.Format.Font.Bold = True


        If nrAll = 2 Then
            sec.AddParagraph("Specificare per ogni elemento edilizio:")
            sec.AddParagraph()

            For Each comp As ClsPareteLeto In edif.parProg
                ' Only components with tipoInv below 6 count as envelope elements here; codes 6
                ' and 7 are handled further down as floors and walls between units.
                If comp.tipoInv < 6 Then
                    pr = sec.AddParagraph(CType(comp, ClsInvolucro).Descr)
                    pr.Format.Font.Bold = True
                    sec.AddParagraph("  -   Tipo involucro: " & StipoInv(comp.tipoInv))

                    sec.AddParagraph()
                    sec.AddParagraph("  -   Caratteristiche del materiale isolante ")
                    ' Seven columns alternate a 3 cm label with a 0.8 cm box cell, so a row fits
                    ' up to four labels and three boxes.
                    Dim tab As MigraDoc.DocumentObjectModel.Tables.Table = sec.AddTable
                    tab.AddColumn("3.0cm")
                    tab.AddColumn("0.8cm")
                    tab.AddColumn("3.0cm")
                    tab.AddColumn("0.8cm")
                    tab.AddColumn("3.0cm")
                    tab.AddColumn("0.8cm")
                    tab.AddColumn("3.0cm")
                    Dim r As MigraDoc.DocumentObjectModel.Tables.Row
                    r = tab.AddRow
                    r(0).AddParagraph("inserimento")
                    ' posIso selects which box is ticked: 1 inserimento, 2 cappotto esterno, 3
                    ' cappotto interno. Images load from the Resources folder under the
                    ' application path.
                    If comp.posIso = 1 Then r(1).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png") Else r(1).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
                    r(2).AddParagraph("cappotto esterno")
                    If comp.posIso = 2 Then r(3).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png") Else r(3).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
                    r(4).AddParagraph("cappotto interno")
                    If comp.posIso = 3 Then r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png") Else r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
                    r(6).AddParagraph("intercapedine")
                    r = tab.AddRow
                    r(0).AddParagraph("Spessore (cm): ")
                    r(1).AddParagraph(comp.spessIso.ToString)
                    r = tab.AddRow
                    r(0).AddParagraph("Tipo: ")
                    ' MergeRight = 5 stretches the insulation name across columns 1 to 6, so long
                    ' names are not squeezed into a 0.8 cm cell.
                    r(1).MergeRight = 5
                    r(1).AddParagraph(comp.isolante)
                    r = tab.AddRow
                    ' The first of these two rows stays empty as a spacer; only the second row
                    ' receives content.
                    r = tab.AddRow
                    ' The label spans columns 0 to 2 and the value spans columns 3 to 4. The same
                    ' pattern is repeated for each transmittance row.
                    r(0).MergeRight = 2
                    r(0).AddParagraph("  -   Trasmittanza ante operam")
                    r(3).MergeRight = 1
                    r(3).AddParagraph(comp.UanteOp.ToString("0.000") & " W/m²K")

                    r = tab.AddRow
                    r(0).MergeRight = 2
                    r(0).AddParagraph("  -   Trasmittanza post operam")
                    r(3).MergeRight = 1
                    ' Post-operam U and the periodic transmittance Yie are read through a
                    ' ClsPareteTermica cast, while the ante-operam value comes straight from the
                    ' wall.
                    r(3).AddParagraph(CType(comp, ClsPareteTermica).U.ToString("0.000") & " W/m²K")

                    r = tab.AddRow
                    r(0).MergeRight = 2
                    r(0).AddParagraph("  -   Trasmittanza periodica Yie (p.o.)")
                    r(3).MergeRight = 1
                    r(3).AddParagraph(CType(comp, ClsPareteTermica).Yie.ToString("0.000") & " W/m²K")

                    sec.AddParagraph()
                End If

            Next

            sec.AddParagraph("Caratteristiche termiche, igrometriche e di massa superficiale dei componenti verticali opachi dell'involucro edilizio interessati all’intervento ")
            pr = sec.AddParagraph("Confronto con i valori limite riportati nella ")
            ' Every comparison paragraph cites the Lombardy regional tables when clima.Regione is
            ' "LOMBARDIA", and the national appendix tables otherwise.
            If clima.Regione = "LOMBARDIA" Then
                pr.AddText("tabella 12 dell'Allegato B del decreto attuativo della DGR 3868 del 17.7.2015")
            Else
                pr.AddText("tabella 1 dell’appendice B all’Allegato 1 del decreto di cui all’articolo 4, comma 1 del decreto legislativo 192/2005 ")
            End If

            sec.AddParagraph("Vedi allegati alla presente relazione ")
            sec.AddParagraph()

            sec.AddParagraph("Caratteristiche termiche, igrometriche e di massa superficiale dei componenti orizzontali o inclinati opachi dell'involucro edilizio interessati all’intervento ")
            pr = sec.AddParagraph("Confronto con i valori limite riportati nelle ")
            If clima.Regione = "LOMBARDIA" Then
                pr.AddText("tabelle 13 e 14 dell'Allegato B del decreto attuativo della DGR 3868 del 17.7.2015")
            Else
                pr.AddText("tabelle 2 e 3 dell’appendice B all’Allegato 1 del decreto di cui all’articolo 4, comma 1 del decreto legislativo 192/2005 ")
            End If

            sec.AddParagraph("Vedi allegati alla presente relazione ")
            sec.AddParagraph()

            sec.AddParagraph("Caratteristiche termiche delle chiusure tecniche trasparenti, apribili ed assimilabili dell’involucro edilizio interessati all'intervento ")
            pr = sec.AddParagraph("Confronto con i valori limite riportati nella ")
            If clima.Regione = "LOMBARDIA" Then
                pr.AddText("tabella 15 dell'Allegato B del decreto attuativo della DGR 3868 del 17.7.2015")
            Else
                pr.AddText("tabella 4 dell’appendice B all’Allegato 1 del decreto di cui all’articolo 4, comma 1 del decreto legislativo 192/2005 ")
            End If



            sec.AddParagraph("Classe di permeabilità all’aria dei serramenti esterni  ")
            sec.AddParagraph("Vedi allegati alla presente relazione ")
            sec.AddParagraph()

            sec.AddParagraph("Caratteristiche termiche delle chiusure tecniche opache, apribili ed assimilabili dell’involucro edilizio ")
            pr = sec.AddParagraph("Confronto con i valori limite riportati nella ")
            If clima.Regione = "LOMBARDIA" Then
                pr.AddText("tabella 15 dell'Allegato B del decreto attuativo della DGR 3868 del 17.7.2015")
            Else
                pr.AddText("tabella 4 dell’appendice B all’Allegato 1 del decreto di cui all’articolo 4, comma 1 del decreto legislativo 192/2005 ")
            End If

            sec.AddParagraph("Classe di permeabilità all’aria dei serramenti esterni  ")

            sec.AddParagraph("Vedi allegati alla presente relazione ")
            sec.AddParagraph()

            ' The "gl+sh" subscript is built once. The heading paragraph takes the object itself,
            ' and each window line below adds its own Clone, so no single object is added to two
            ' paragraphs.
            ft = New MigraDoc.DocumentObjectModel.FormattedText
            ft.AddText("gl+sh")
            ft.Subscript = True
            pr = sec.AddParagraph("Valore del Fattore di trasmissione solare totale (g")
            pr.Add(ft)
            pr.AddText(") della componente vetrata esposte nel settore Ovest-Sud-Est")

            pr = sec.AddParagraph("Confronto con il Valore Limite del Fattore di trasmissione solare totale della componente vetrata esposte nel settore Ovest-Sud-Est presente nella ")
            If clima.Regione = "LOMBARDIA" Then
                pr.AddText("tabella 16 dell'Allegato B del decreto attuativo della DGR 3868 del 17.7.2015")
            Else
                pr.AddText("tabella 5 dell’appendice B all’Allegato 1 del decreto di cui all’articolo 4, comma 1 del decreto legislativo 192/2005 ")
            End If

            sec.AddParagraph()
            For Each f As ClsFinestra In edif.finProg
                ' Only windows for which edif.VerFinProg(f, False, 1) returns True are listed.
                If edif.VerFinProg(f, False, 1) Then
                    pr = sec.AddParagraph(CType(f, ClsInvolucro).Descr)
                    pr.Format.Font.Bold = True
                    pr = sec.AddParagraph("g")
                    pr.Add(ft.Clone)
                    ' The printed value is Trasp.Ggln times Scherm.Fshut; for example, 0.60 × 0.50
                    ' prints "0.300". The verdict that follows is taken from f.GglSh.
                    pr.AddText(" = " & (f.Trasp.Ggln * f.Scherm.Fshut).ToString("0.000"))
                    ' The test is strict: a value of exactly 0.35 is written as ">= 0.35".
                    If f.GglSh < 0.35 Then
                        pr.AddText(" < 0.35")
                    Else
                        pr.AddText(" >= 0.35")
                    End If
                    sec.AddParagraph()
                End If
            Next


        End If
        ' Dividing-element checks appear in variants 1 and 2 only. The wall list walks
        ' edif.parProg twice, so all walls with code 7 print before all floors with code 6.
        If nrAll < 3 Then
            sec.AddParagraph("Trasmittanza termica (U) degli elementi divisori tra alloggi o unità immobiliari confinanti (distinguendo pareti verticali e solai): ")
            sec.AddParagraph("Confronto con il valore limite pari a 0,8 W/m²K ")
            sec.AddParagraph()
            pr = sec.AddParagraph("PARETI")
            sec.AddParagraph()
            For Each comp As ClsPareteLeto In edif.parProg
                If comp.tipoInv = 7 Then
                    pr = sec.AddParagraph(CType(comp, ClsInvolucro).Descr)
                    pr.Format.Font.Bold = True
                    pr = sec.AddParagraph("U = " & CType(comp, ClsPareteTermica).U.ToString("0.000"))
                    ' The comparison with the 0.8 W/m²K limit is strict, so U = 0.800 prints ">=
                    ' 0.8".
                    If CType(comp, ClsPareteTermica).U < 0.8 Then
                        pr.AddText(" < 0.8")
                    Else
                        pr.AddText(" >= 0.8")

                    End If
                    sec.AddParagraph()
                End If
            Next
            pr = sec.AddParagraph("SOLAI")
            sec.AddParagraph()
            For Each comp As ClsPareteLeto In edif.parProg
                If comp.tipoInv = 6 Then
                    pr = sec.AddParagraph(CType(comp, ClsInvolucro).Descr)
                    pr.Format.Font.Bold = True
                    pr = sec.AddParagraph("U = " & CType(comp, ClsPareteTermica).U.ToString("0.000"))
                    If CType(comp, ClsPareteTermica).U < 0.8 Then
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
        ' One block is written per heated zone in edif.zoneH.
        For Each z As ClsZona In edif.zoneH
            pr = sec.AddParagraph(z.descr)
            pr.Format.Font.Bold = True

            ' Multiplying by 3600 turns the per-second flow into a per-hour figure, which is then
            ' divided by the zone volume. For example, QveRif 0.05 with VolN 300 gives 180 / 300 =
            ' 0.60 Vol/h.
            sec.AddParagraph("Numeri di ricambi d'aria (media nelle 24 ore): " & (3600 * z.vent.QveRif / z.VolN).ToString("0.00") & "Vol/h")
            ' The mechanical flow line is written only when TipoVent is above 0, and it uses Qvef
            ' scaled by 3600 to m³/h.
            If z.vent.TipoVent > 0 Then sec.AddParagraph("Portata d'aria di ricambio (G) solo nei casi di ventilazione meccanica controllata: " & (3600 * (z.vent.Qvef)).ToString("0.0") & " m³/h ")


        Next
        sec.AddParagraph()
        ' The 1-based loop reads items at i - 1; an empty impRisc list writes nothing.
        For i As Integer = 1 To edif.impRisc.Count
            ' A system is listed only when its recovery unit has a positive efficiency. Its flow
            ' is printed with default formatting, and its efficiency with two decimals.
            If edif.impRisc(i - 1).uta.rec.Eta > 0 Then
                sec.AddParagraph("Portata dell'aria circolante attraverso apparecchiature di recupero del calore disperso: " & edif.impRisc(i - 1).uta.QveImm.ToString & " m³/h ")
                sec.AddParagraph("Efficienza delle apparecchiature di recupero del calore disperso: " & edif.impRisc(i - 1).uta.rec.Eta.ToString("0.00"))
                sec.AddParagraph()
            End If

        Next
    End Sub
    ''' <summary>
    ''' Appends the symbol "A" with subscript "sol,est", then "/A" with subscript "sup utile", to
    ''' the caller's paragraph without starting a new one.
    ''' </summary>
    Private Sub ScriviAsol(ByRef pr As MigraDoc.DocumentObjectModel.Paragraph)

        pr.AddText("A")
        Dim ft As MigraDoc.DocumentObjectModel.FormattedText = New MigraDoc.DocumentObjectModel.FormattedText
        ft.AddText("sol,est")
        ft.Subscript = True
        pr.Add(ft.Clone)

        pr.AddText("/A")
        ' A new FormattedText is created for the second subscript instead of reusing the first.
        ft = New MigraDoc.DocumentObjectModel.FormattedText
        ft.AddText("sup utile")
        ft.Subscript = True
        pr.Add(ft.Clone)

    End Sub

End Class
