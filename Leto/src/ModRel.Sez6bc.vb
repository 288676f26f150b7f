' Appends two parts of a MigraDoc report Section: a list of energy-performance indices and system
' efficiencies with pass/fail checks, and a description of solar thermal collectors for domestic
' hot water. Both subs write straight into the Section passed in and return nothing, so paragraphs
' and tables appear in the order the subs are called. nrAll chooses the list letter and, in
' Scrivi6b, which blocks are written. All figures are read from the shared Prog, UI and datiRel
' objects. Each check prints SUPERATA or NON SUPERATA from a strict comparison against a limit or
' reference-building value.
Option Strict Off
Option Explicit On
Imports System.Security.Cryptography
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Tables
Imports System.Collections.Generic
Imports torvemex.base
Imports Newtonsoft.Json

Partial Module ModRel

    ''' <summary>
    ''' Writes the index checklist whose contents depend on nrAll. With 1 it prints H'T with its
    ''' limit, Asol, the EP indices with their values and verdicts, then the heating, DHW and
    ''' cooling efficiencies. With 2 it prints the H'T headings with red notes and no figures, then
    ''' the efficiencies. With 3 it prints efficiency blocks under bold headers, adds a second table
    ''' of tick boxes, and leaves early. nrAll 0 follows the 2 path without the FAQ note, and values
    ''' above 3 print only the efficiency rows.
    ''' </summary>
    Private Sub Scrivi6b(ByRef sec As Section, ByVal nrAll As Byte)


        Dim tbl As Table
        Dim row As Row
        Dim par As Paragraph
        Dim sub1 As FormattedText
        Dim sub2 As FormattedText

        ' The label changes only in Lombardy with nrAll above 1. Lombardy with 2 gives "h)" and
        ' with 3 gives "n)". nrAll 1 in any region, or any nrAll outside Lombardy, gives "b)".
        If Prog.Clima.Regione = "LOMBARDIA" And nrAll > 1 Then
            If nrAll = 2 Then
                par = sec.AddParagraph("h)")
            Else
                par = sec.AddParagraph("n)")
            End If
        Else
            par = sec.AddParagraph("b)")
        End If
        par.AddText(" Indici di prestazione energetica per la climatizzazione invernale ed estiva, per la produzione di acqua calda sanitaria, per la ventilazione e l’illuminazione ")
        par.Format.Font.Size = 11.5
        par.Format.Font.Bold = True

        sec.AddParagraph()
        ' With nrAll 3 the intro sentence cites no decree. Otherwise it names the Lombardy DGR or
        ' the national decree, based on the region.
        If nrAll = 3 Then
            sec.AddParagraph("Determinazione dei seguenti indici di efficienza energetica, rendimenti e parametri che ne caratterizzano l’efficienza energetica:")
        Else
            par = sec.AddParagraph("Determinazione dei seguenti indici di prestazione energetica, espressi in kWh/m2 anno, così come definite al ")
            If Prog.Clima.Regione = "LOMBARDIA" Then
                par.AddText("punto 6 dell'Allegato 1 del decreto attuativo DGR 3868 del 17.7.2015,")
            Else
                par.AddText("paragrafo 3.3 dell’Allegato 1 del decreto di cui all’articolo 4, comma 1 del decreto legislativo 192/2005,")
            End If
            par.AddText(" rendimenti e parametri che ne caratterizzano l’efficienza energetica: ")
        End If
        sec.AddParagraph()
        ' Two-column layout: a 0.5cm column for the "-" bullet and a 15.5cm text column, 16cm wide
        ' in total. Text always goes in row(1), and bullets appear only on the first row of each
        ' item.
        tbl = sec.AddTable
        tbl.AddColumn("0.5cm")
        tbl.AddColumn("15.5cm")
        row = New Row
        ' sub1 and sub2 serve as subscript templates. Only clones go into paragraphs, so a later
        ' AddText on a template does not change subscripts that were already placed.
        sub1 = New FormattedText
        sub2 = New FormattedText
        ' The H'T block is written for nrAll 1 and 2, and also for 0 because the Byte can hold it.
        If nrAll < 3 Then
            row = tbl.AddRow
            row(0).AddParagraph("-")
            row(0).Format.Alignment = ParagraphAlignment.Center
            par = row(1).AddParagraph("H’")
            sub1.AddText("T")
            sub1.Subscript = True
            par.Add(sub1.Clone)
            par.AddText(": coefficiente medio globale di scambio termico per trasmissione per unità di superficie disperdente (UNI EN ISO 13789); ")


            ' For nrAll 2 a red note goes into the same cell as the definition, with no computed
            ' value.
            If nrAll = 2 Then
                par = row(1).AddParagraph("Da calcolare in conformità alla FAQ 2.15 del MISE del 02/08/2016")
                par.Format.Font.Color = Colors.Red
            End If
            row = tbl.AddRow
            par = row(1).AddParagraph("H’")
            sub2.AddText("T,L")
            sub2.Subscript = True
            par.Add(sub2.Clone)
            par.AddText(": coefficiente medio globale limite di scambio termico per trasmissione per unità di superficie disperdente ")
            If Prog.Clima.Regione = "LOMBARDIA" Then
                par.AddText("(Tabella 10 Allegato B del decreto attuativo della DGR 3868 del 17.7.2015); ")
            Else
                par.AddText("(Tabella 10 appendice A all’Allegato 1 del decreto di cui all’articolo 4, comma 1 del decreto legislativo 192/2005); ")
            End If

            ' htlim is computed once, so the printed limit and the verdict use the same number.
            ' Values print with two decimals but are compared at full precision. For example, H1T
            ' 0.5549 and htlim 0.5551 both print as 0.55, yet the check reports SUPERATA. Equal
            ' values give NON SUPERATA because the comparison is strict.
            If nrAll = 1 Then
                Dim htlim As Double = Prog.H1Tlim(UI.SV, UI.SupVsup)

                row = tbl.AddRow
                par = row(1).AddParagraph("H’")
                par.Add(sub1.Clone)
                par.AddText(": " & UI.H1T.ToString("0.00") & " W/m²K")

                row = tbl.AddRow
                par = row(1).AddParagraph("H’")
                par.Add(sub2.Clone)
                par.AddText(": " & htlim.ToString("0.00") & " W/m²K")

                row = tbl.AddRow
                par = row(1).AddParagraph("Verifica H’")
                par.Add(sub1.Clone)
                par.AddText(" < H’")
                par.Add(sub2.Clone)
                If UI.H1T < htlim Then
                    par.AddText(" SUPERATA")
                Else
                    par.AddText(" NON SUPERATA")
                End If
            Else
                ' For nrAll other than 1 only the verification caption is written, in red, with no
                ' verdict.
                row = tbl.AddRow
                par = row(1).AddParagraph("Verifica H’")
                par.Add(sub1.Clone)
                par.AddText(" < H’")
                par.Add(sub2.Clone)
                par.Format.Font.Color = Colors.Red
            End If
            ' An empty row after each item acts as vertical spacing. The same trailing AddRow
            ' closes every block below.
            row = tbl.AddRow

        End If ' 1-2
        ' Only nrAll 1 gets the Asol, EP H,nd, EP C,nd and EP gl blocks, since these show computed
        ' values and verdicts.
        If nrAll = 1 Then

            row = tbl.AddRow
            row(0).AddParagraph("-")
            row(0).Format.Alignment = ParagraphAlignment.Center
            par = row(1).AddParagraph

            ' The Asol symbol is written into par first, then the limit follows it. The limit uses
            ' plain ToString with no fixed decimals.
            ScriviAsol(par)
            par.AddText(" < " & Prog.AsolLim(UI.Bresid).ToString)
            If Prog.Clima.Regione = "LOMBARDIA" Then
                par.AddText(" (Tabella 11 Allegato B del decreto attuativo della DGR 3868 del 17.7.2015)")
            Else
                par.AddText(" (Tabella 11 appendice A all’Allegato 1 del decreto di cui all’articolo 4, comma 1 del decreto legislativo 192/2005) ")
            End If

            row = tbl.AddRow
            par = row(1).AddParagraph

            ScriviAsol(par)
            ' The ratio is recomputed for the value, the comparison sign and the verdict. For
            ' example, AsolEst 3.0 over AreaN 100 prints "0.030". Against a limit of 0.03 it is
            ' not below, so the line reads ">=" and NON SUPERATA.
            par.AddText(" = " & (UI.AsolEst / UI.AreaN).ToString("0.000"))
            ' The comparison sign and the verdict use the same test, so the sign and the verdict
            ' word always agree.
            If (UI.AsolEst / UI.AreaN) < Prog.AsolLim(UI.Bresid) Then
                par.AddText(" < ")
            Else
                par.AddText(" >= ")
            End If
            par.AddText(Prog.AsolLim(UI.Bresid).ToString)
            If (UI.AsolEst / UI.AreaN) < Prog.AsolLim(UI.Bresid) Then
                par.AddText(" SUPERATA")
            Else
                par.AddText(" NON SUPERATA")
            End If
            row = tbl.AddRow

            row = tbl.AddRow
            row(0).AddParagraph("-")
            row(0).Format.Alignment = ParagraphAlignment.Center
            par = row(1).AddParagraph("EP")
            ' sub1 is replaced rather than reused, because it still holds "T" from the H'T block.
            sub1 = New FormattedText
            sub1.AddText("H,nd")
            sub1.Subscript = True
            par.Add(sub1.Clone)
            par.AddText(": indice di prestazione termica utile per la climatizzazione invernale dell’edificio: " & UI.EPHnd.ToString("0.00") & " kWh/m²;")

            row = tbl.AddRow
            par = row(1).AddParagraph("EP")
            ' Appending to the live template extends its text to "H,nd,limite". The clone already
            ' placed above keeps "H,nd".
            sub1.AddText(",limite")
            par.Add(sub1.Clone)
            par.AddText(": indice di prestazione termica utile per la climatizzazione invernale calcolato nell’edificio di riferimento: " & UI.EPHndRif.ToString("0.00") & ";")


            row = tbl.AddRow
            par = row(1).AddParagraph("Verifica EP")
            ' A fresh template is needed here because the previous one now ends in ",limite".
            sub1 = New FormattedText
            sub1.AddText("H,nd")
            sub1.Subscript = True
            par.Add(sub1.Clone)
            par.AddText(" < EP")
            sub1.AddText(",limite")
            par.Add(sub1.Clone)
            par.AddText(": ")
            ' The comparison is strict, so EPHnd equal to EPHndRif is reported as NON SUPERATA.
            ' The cooling and global checks below follow the same rule.
            If (UI.EPHnd < UI.EPHndRif) Then
                par.AddText(" SUPERATA")
            Else
                par.AddText(" NON SUPERATA")
            End If
            row = tbl.AddRow

            row = tbl.AddRow
            row(0).AddParagraph("-")
            row(0).Format.Alignment = ParagraphAlignment.Center
            par = row(1).AddParagraph("EP")
            sub1 = New FormattedText
            sub1.AddText("C,nd")
            sub1.Subscript = True
            par.Add(sub1.Clone)
            par.AddText(": indice di prestazione termica utile per la climatizzazione  estiva dell’edificio (compreso l’eventuale controllo dell’umidità): " & UI.EPCnd.ToString("0.00") & " kWh/m²;")

            row = tbl.AddRow
            par = row(1).AddParagraph("EP")
            sub1.AddText(",limite")
            par.Add(sub1.Clone)
            par.AddText(": indice di prestazione termica utile per la climatizzazione estiva calcolato nell’edificio di riferimento (compreso l’eventuale controllo dell’umidità): " & UI.EPCndRif.ToString("0.00") & ";")

            row = tbl.AddRow
            par = row(1).AddParagraph("Verifica EP")
            sub1 = New FormattedText
            sub1.AddText("C,nd")
            sub1.Subscript = True
            par.Add(sub1.Clone)
            par.AddText(" < EP")
            sub1.AddText(",limite")
            par.Add(sub1.Clone)
            par.AddText(": ")
            If (UI.EPCnd < UI.EPCndRif) Then
                par.AddText(" SUPERATA")
            Else
                par.AddText(" NON SUPERATA")
            End If
            row = tbl.AddRow

            ' Each term of the sum gets its own new template, so every subscript is a single
            ' letter and none builds on the previous term.
            row = tbl.AddRow
            row(0).AddParagraph("-")
            row(0).Format.Alignment = ParagraphAlignment.Center
            par = row(1).AddParagraph("EP")
            sub1 = New FormattedText
            sub1.AddText("gl")
            sub1.Subscript = True
            par.Add(sub1.Clone)
            par.AddText(" = EP")
            sub1 = New FormattedText
            sub1.AddText("H")
            sub1.Subscript = True
            par.Add(sub1.Clone)
            par.AddText(" + EP")
            sub1 = New FormattedText
            sub1.AddText("W")
            sub1.Subscript = True
            par.Add(sub1.Clone)
            par.AddText(" + EP")
            sub1 = New FormattedText
            sub1.AddText("V")
            sub1.Subscript = True
            par.Add(sub1.Clone)
            par.AddText(" + EP")
            sub1 = New FormattedText
            sub1.AddText("C")
            sub1.Subscript = True
            par.Add(sub1.Clone)
            par.AddText(" + EP")
            sub1 = New FormattedText
            sub1.AddText("L")
            sub1.Subscript = True
            par.Add(sub1.Clone)
            par.AddText(" + EP")
            sub1 = New FormattedText
            sub1.AddText("T")
            sub1.Subscript = True
            par.Add(sub1.Clone)
            par.AddText(": indice della prestazione energetica globale dell’edificio (Energia primaria).")

            row = tbl.AddRow
            par = row(1).AddParagraph("EP")
            sub1 = New FormattedText
            sub1.AddText("gl,tot")
            sub1.Subscript = True
            par.Add(sub1.Clone)
            par.AddText(": indice della prestazione energetica globale dell’edificio (Energia primaria totale): " & UI.EPtot.ToString("0.00") & " kWh/m²")


            ' sub1 still holds "gl,tot" from the row above, so this subscript becomes
            ' "gl,tot,limite".
            row = tbl.AddRow
            par = row(1).AddParagraph("EP")
            sub1.AddText(",limite")
            par.Add(sub1.Clone)
            par.AddText(": indice della prestazione energetica globale dell’edificio calcolato nell’edificio di riferimento (Energia primaria totale): " & UI.EPtotRif.ToString("0.00") & " kWh/m²")


            row = tbl.AddRow
            par = row(1).AddParagraph("Verifica EP")
            sub1 = New FormattedText
            sub1.AddText("gl,tot")
            sub1.Subscript = True
            par.Add(sub1.Clone)
            par.AddText(" < EP")
            sub1.AddText(",limite")
            ' A year label is added inside the subscript, after ",limite". bAnnoRif equal to 1
            ' selects one label, and any other value selects the other.
            If Prog.edif.bAnnoRif = 1 Then
                sub1.AddText(" (2019/21)")
            Else
                sub1.AddText(" (2017)")
            End If
            par.Add(sub1.Clone)
            par.AddText(": ")
            If (UI.EPtot < UI.EPtotRif) Then
                par.AddText(" SUPERATA")
            Else
                par.AddText(" NON SUPERATA")
            End If
            row = tbl.AddRow

        End If

        ' With nrAll 3 each group of efficiencies gets a bold header. MergeRight = 1 makes the
        ' header span both columns.
        If nrAll = 3 Then
            row = tbl.AddRow
            row(0).MergeRight = 1
            row(0).Format.Font.Bold = True
            row(0).AddParagraph("Impianti di climatizzazione invernale:")
        End If
        row = tbl.AddRow
        row(0).AddParagraph("-")
        row(0).Format.Alignment = ParagraphAlignment.Center
        ' The heating efficiency block is written for every nrAll.
        par = row(1).AddParagraph("η")
        sub1 = New FormattedText
        sub1.AddText("H")
        sub1.Subscript = True
        par.Add(sub1.Clone)
        par.AddText(": efficienza media stagionale dell’impianto di riscaldamento " & UI.EtaHgl.ToString("0.00") & ";")

        row = tbl.AddRow
        par = row(1).AddParagraph("η")
        sub1.AddText(",limite")
        par.Add(sub1.Clone)
        par.AddText(": efficienza media stagionale dell’impianto di riscaldamento calcolato nell’edificio di riferimento " & UI.etaHglRif.ToString("0.00"))
        ' Only Lombardy adds the DGR reference; other regions just close the line with a
        ' semicolon.
        If Prog.Clima.Regione = "LOMBARDIA" Then
            par.AddText(" (punto 1.2 Allegato B del decreto attuativo della DGR 3868 del 17.7.2015);")
        Else
            par.AddText(";")
        End If

        row = tbl.AddRow
        par = row(1).AddParagraph("Verifica η")
        sub1 = New FormattedText
        sub1.AddText("H")
        sub1.Subscript = True
        par.Add(sub1.Clone)
        par.AddText(" > η")
        sub1.AddText(",limite ")
        par.Add(sub1.Clone)
        ' Efficiencies pass only when strictly greater than the reference, so equal values give
        ' NON SUPERATA.
        If UI.EtaHgl > UI.etaHglRif Then
            par.AddText(" SUPERATA")
        Else
            par.AddText(" NON SUPERATA")
        End If
        row = tbl.AddRow


        ' This nrAll 3 branch writes cooling, then a new table for DHW, lighting and ventilation.
        ' It exits before the shared DHW and cooling rows near the end, so those rows are not
        ' written twice.
        If (nrAll = 3) Then

            row = tbl.AddRow
            row(0).MergeRight = 1
            row(0).Format.Font.Bold = True
            row(0).AddParagraph("Impianti di climatizzazione estiva:")

            row = tbl.AddRow
            row(0).AddParagraph("-")
            row(0).Format.Alignment = ParagraphAlignment.Center
            par = row(1).AddParagraph("η")
            sub1 = New FormattedText
            sub1.AddText("C")
            sub1.Subscript = True
            par.Add(sub1.Clone)
            par.AddText(": efficienza media stagionale dell’impianto di raffrescamento (compreso l’eventuale controllo dell’umidità) " & UI.EtaCgl.ToString("0.00") & ";")


            row = tbl.AddRow
            par = row(1).AddParagraph("η")
            sub1.AddText(",limite")
            par.Add(sub1.Clone)
            par.AddText(": efficienza media stagionale dell’impianto di raffrescamento calcolato nell’edificio di riferimento (punto 1.2 appendice A all’Allegato 1 del decreto di cui all’articolo 4, comma 1 del decreto legislativo 192/2005) " & UI.etaCglRif.ToString("0.00"))
            If Prog.Clima.Regione = "LOMBARDIA" Then
                par.AddText(" (punto 1.2 Allegato B del decreto attuativo della DGR 3868 del 17.7.2015);")
            Else
                par.AddText(";")
            End If

            row = tbl.AddRow
            par = row(1).AddParagraph("Verifica η")
            sub1 = New FormattedText
            sub1.AddText("C")
            sub1.Subscript = True
            par.Add(sub1.Clone)
            par.AddText(" > η")
            sub1.AddText(",limite ")
            par.Add(sub1.Clone)
            ' A zero reference is checked first and prints "non pertinente" whatever EtaCgl is.
            ' Only this branch has that test.
            If UI.etaCglRif = 0 Then
                par.AddText(" non pertinente")
            ElseIf UI.EtaCgl > UI.etaCglRif Then
                par.AddText(" SUPERATA")
            Else
                par.AddText(" NON SUPERATA")
            End If
            row = tbl.AddRow

            ' Eight columns, 16.3cm in total. MergeRight = 7 spans every column for headers and
            ' statements, and the narrow columns hold the yes/no tick boxes.
            tbl = sec.AddTable
            tbl.AddColumn("0.5cm")
            tbl.AddColumn("5.5cm")
            tbl.AddColumn("0.5cm")
            tbl.AddColumn("0.5cm")
            tbl.AddColumn("1cm")
            tbl.AddColumn("0.5cm")
            tbl.AddColumn("0.8cm")
            tbl.AddColumn("7cm")

            row = tbl.AddRow
            row(0).MergeRight = 7
            par = row(0).AddParagraph("Impianti tecnologici idrico sanitari:")
            par.Format.Font.Bold = True
            row = tbl.AddRow
            row(0).MergeRight = 7
            row(0).AddParagraph("I nuovi apparecchi rispettano i requisiti minimi definiti dai regolamenti comunitari emanati ai sensi della direttiva 2009/125/CE e 2010/30/UE")
            ' Tick-box row layout: an image in column 2 with "sì" in column 3, and an image in
            ' column 5 with "no" in column 6.
            row = tbl.AddRow
            row(3).AddParagraph("sì")
            row(6).AddParagraph("no")
            If (datiRel.bRegComAcs = 1) Then
                ' The image path is built from ZenvozoIO.percorsoAppl, so check.png and ncheck.png
                ' must exist under Resources there.
                row(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
            Else
                row(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
            End If

            ' When the flag is 1, check.png goes beside "sì" and ncheck.png beside "no"; any other
            ' value swaps them. Exactly one box is ticked, and every value other than 1 counts as
            ' "no".
            If (datiRel.bRegComAcs = 1) Then
                row(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
            Else
                row(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
            End If


            row = tbl.AddRow
            row(0).AddParagraph("-")
            row(0).Format.Alignment = ParagraphAlignment.Center
            ' MergeRight = 6 joins columns 1 to 7 into one wide text cell next to the bullet
            ' column, matching the width of the first table's text column.
            row(1).MergeRight = 6
            par = row(1).AddParagraph("η")
            sub1 = New FormattedText
            sub1.AddText("W")
            sub1.Subscript = True
            par.Add(sub1.Clone)
            par.AddText(": efficienza media stagionale dell’impianto idrico sanitario " & UI.EtaWgl.ToString("0.00") & ";")


            row = tbl.AddRow
            row(1).MergeRight = 6
            par = row(1).AddParagraph("η")
            sub1.AddText(",limite")
            par.Add(sub1.Clone)
            par.AddText(": efficienza media stagionale dell’impianto idrico sanitario nell’edificio di riferimento (punto 1.2 appendice A all’Allegato 1 del decreto di cui all’articolo 4, comma 1 del decreto legislativo 192/2005) " & UI.etaWglRif.ToString("0.00"))
            If Prog.Clima.Regione = "LOMBARDIA" Then
                par.AddText(" (punto 1.2 Allegato B del decreto attuativo della DGR 3868 del 17.7.2015);")
            Else
                par.AddText(";")
            End If

            row = tbl.AddRow
            row(1).MergeRight = 6
            par = row(1).AddParagraph("Verifica η")
            sub1 = New FormattedText
            sub1.AddText("W")
            sub1.Subscript = True
            par.Add(sub1.Clone)
            par.AddText(" > η")
            sub1.AddText(",limite ")
            par.Add(sub1.Clone)
            If UI.EtaWgl > UI.etaWglRif Then
                par.AddText(" SUPERATA")
            Else
                par.AddText(" NON SUPERATA")
            End If
            row = tbl.AddRow

            row = tbl.AddRow
            row(0).MergeRight = 7
            par = row(0).AddParagraph("Impianti di illuminazione: ")
            par.Format.Font.Bold = True
            row = tbl.AddRow
            row(0).MergeRight = 7
            row(0).AddParagraph("I nuovi apparecchi rispettano i requisiti minimi definiti dai regolamenti comunitari emanati ai sensi della direttiva 2009/125/CE e 2010/30/UE")
            row = tbl.AddRow
            row(3).AddParagraph("sì")
            row(6).AddParagraph("no")
            ' Same tick-box pattern as for hot water, driven by bRegComIll.
            If (datiRel.bRegComIll = 1) Then
                row(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
            Else
                row(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
            End If
            If (datiRel.bRegComIll = 1) Then
                row(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
            Else
                row(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
            End If

            row = tbl.AddRow
            row = tbl.AddRow
            row(0).MergeRight = 7
            par = row(0).AddParagraph("Impianti di ventilazione: ")
            par.Format.Font.Bold = True
            row = tbl.AddRow
            row(0).MergeRight = 7
            row(0).AddParagraph("I nuovi apparecchi rispettano i requisiti minimi definiti dai regolamenti comunitari emanati ai sensi della direttiva 2009/125/CE e 2010/30/UE")
            row = tbl.AddRow
            row(3).AddParagraph("sì")
            row(6).AddParagraph("no")
            ' Same tick-box pattern again, driven by bRegComVent.
            If (datiRel.bRegComVent = 1) Then
                row(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
            Else
                row(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
            End If
            If (datiRel.bRegComVent = 1) Then
                row(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
            Else
                row(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
            End If

            row = tbl.AddRow

            ' Leaving here skips the shared DHW and cooling rows that follow.
            Exit Sub

        End If


        ' Every nrAll except 3 reaches this point. DHW and cooling are written without a region
        ' reference and without the zero-reference test. For example, etaCglRif 0 with EtaCgl 2.5
        ' prints SUPERATA.
        row = tbl.AddRow
        row(0).AddParagraph("-")
        row(0).Format.Alignment = ParagraphAlignment.Center
        par = row(1).AddParagraph("η")
        sub1 = New FormattedText
        sub1.AddText("W")
        sub1.Subscript = True
        par.Add(sub1.Clone)
        par.AddText(": efficienza media stagionale dell’impianto di produzione dell'acqua calda sanitaria " & UI.EtaWgl.ToString("0.00") & ";")
        row = tbl.AddRow
        par = row(1).AddParagraph("η")
        sub1.AddText(",limite")
        par.Add(sub1.Clone)
        par.AddText(": efficienza media stagionale dell’impianto di produzione dell'acqua calda sanitaria calcolato nell’edificio di riferimento " & UI.etaWglRif.ToString("0.00") & ";")
        row = tbl.AddRow
        par = row(1).AddParagraph("Verifica η")
        sub1 = New FormattedText
        sub1.AddText("W")
        sub1.Subscript = True
        par.Add(sub1.Clone)
        par.AddText(" > η")
        sub1.AddText(",limite ")
        par.Add(sub1.Clone)
        If UI.EtaWgl > UI.etaWglRif Then
            par.AddText(" SUPERATA")
        Else
            par.AddText(" NON SUPERATA")
        End If
        row = tbl.AddRow
        row = tbl.AddRow
        row(0).AddParagraph("-")
        row(0).Format.Alignment = ParagraphAlignment.Center
        par = row(1).AddParagraph("η")
        sub1 = New FormattedText
        sub1.AddText("C")
        sub1.Subscript = True
        par.Add(sub1.Clone)
        par.AddText(": efficienza media stagionale dell’impianto di raffrescamento (compreso l’eventuale controllo dell’umidità) " & UI.EtaCgl.ToString("0.00") & ";")
        row = tbl.AddRow
        par = row(1).AddParagraph("η")
        sub1.AddText(",limite")
        par.Add(sub1.Clone)
        par.AddText(": efficienza media stagionale dell’impianto di raffrescamento calcolato nell’edificio di riferimento (compreso l’eventuale controllo dell’umidità) " & UI.etaCglRif.ToString("0.00") & ";")

        row = tbl.AddRow
        par = row(1).AddParagraph("Verifica η")
        sub1 = New FormattedText
        sub1.AddText("C")
        sub1.Subscript = True
        par.Add(sub1.Clone)
        par.AddText(" > η")
        sub1.AddText(",limite ")
        par.Add(sub1.Clone)
        If UI.EtaCgl > UI.etaCglRif Then
            par.AddText(" SUPERATA")
        Else
            par.AddText(" NON SUPERATA")
        End If
        row = tbl.AddRow

    End Sub
    ''' <summary>
    ''' Writes the solar thermal section. Every solar generator from the hot-water systems is
    ''' gathered first. If none is found, "Non previsti" is written and the sub returns; otherwise
    ''' each collector gets its own table.
    ''' </summary>
    Private Sub Scrivi6c(ByRef sec As Section, ByVal nrAll As Byte)

        Dim xx As Integer
        Dim par As Paragraph
        Dim tbl As Table
        Dim row As Row

        ' The label follows the same rule as in Scrivi6b: Lombardy with 2 gives "i)", Lombardy
        ' with 3 gives "o)", and every other case gives "c)".
        If Prog.Clima.Regione = "LOMBARDIA" And nrAll > 1 Then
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

        ' Generators are taken from every generator list of every DHW system in Prog.edif.impAcs,
        ' in list order, which sets the order of the tables.
        Dim solTerm As List(Of ClsSolTerm) = New List(Of ClsSolTerm)

        For Each impA As ClsImpianto In Prog.edif.impAcs
            For Each gen As ClsGeneratore In impA.generazione.generatori
                ' Under Option Strict Off, Add narrows the ClsGeneratore to ClsSolTerm at run
                ' time. A generator with this category that is not a ClsSolTerm would raise
                ' InvalidCastException.
                If gen.CatGen = ClsGeneratore.EnumCatGen.SolTerm Then solTerm.Add(gen)
            Next
        Next

        ' The blank paragraph keeps the same spacing that a collector table followed by its blank
        ' paragraph would give.
        If solTerm.Count = 0 Then
            sec.AddParagraph("Non previsti")
            sec.AddParagraph()
            Exit Sub
        End If

        ' Each collector gets a separate two-column table, with the same 0.5cm and 15.5cm widths
        ' as Scrivi6b, followed by an empty paragraph.
        For xx = 0 To solTerm.Count - 1
            tbl = sec.AddTable
            tbl.AddColumn("0.5cm")
            tbl.AddColumn("15.5cm")
            row = tbl.AddRow
            row(0).AddParagraph("-")
            row(0).Format.Alignment = ParagraphAlignment.Center
            row(1).AddParagraph("tipo collettore: " & modLeto.StipoCollST(solTerm(xx).TipoColl))
            row = tbl.AddRow
            row(0).AddParagraph("-")
            row(0).Format.Alignment = ParagraphAlignment.Center
            ' Installation type, support type and integration system come from datiRel, not from
            ' the collector, so every table repeats the same values.
            row(1).AddParagraph("tipo installazione: " & datiRel.TipoInstallST)
            row = tbl.AddRow
            row(0).AddParagraph("-")
            row(0).Format.Alignment = ParagraphAlignment.Center
            row(1).AddParagraph("tipo supporto: " & datiRel.TipoSupportoST)
            row = tbl.AddRow
            row(0).AddParagraph("-")
            row(0).Format.Alignment = ParagraphAlignment.Center
            ' Beta and Gamma use plain ToString, so the number of decimals depends on the stored
            ' value.
            row(1).AddParagraph("inclinazione e orientamento: angolo rispetto all'orizzontale " & solTerm(xx).pannello.Beta.ToString & "°, azimut rispetto al sud " & solTerm(xx).pannello.Gamma.ToString & "°")
            row = tbl.AddRow
            row(0).AddParagraph("-")
            row(0).Format.Alignment = ParagraphAlignment.Center
            row(1).AddParagraph("capacità accumulo/scambiatore: " & solTerm(xx).sttSistW.Vnom.ToString)
            row = tbl.AddRow
            ' The last two rows have no "-" bullet, so they read as details of the item above.
            row(1).AddParagraph("Impianto integrazione: " & datiRel.ImpiantoIntegrazione)
            row = tbl.AddRow
            ' Power is Area times pannello.Qtot divided by Nt, with two decimals; for example, 4 ×
            ' 500 / 1000 prints "2.00". Coverage is FsolTot times 100 with one decimal, so 0.625
            ' prints "62.5%".
            row(1).AddParagraph("Potenza installata (media annua):" & ((solTerm(xx).Area * solTerm(xx).pannello.Qtot) / Nt).ToString("0.00") & "kW e percentuale di copertura del fabbisogno annuo: " & (100 * solTerm(xx).FsolTot).ToString("0.0") & "%")
            sec.AddParagraph()
        Next

    End Sub


End Module
