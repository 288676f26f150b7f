' Builds the attached-documentation part of the report into a MigraDoc section: a heading box, the
' monthly climate table for clima, an optional block from ScriviElemDisp, then for each zone in
' edif.zoneH a transmission and ventilation summary with monthly heating and cooling balance
' tables, followed by monthly tables for the heating, cooling and hot-water plants and, when they
' carry any primary energy, ventilation and lighting. Data flows one way: values are read from the
' form's clima and edif objects, formatted with fixed numeric patterns and appended as rows, and
' nothing is written back. Every table is appended to sec in call order, so moving a block moves
' it in the printed document. The section ends with a page break and a call to ScriviIndici.
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Tables
Imports torvemex.base

Partial Public Class FrmRepLeto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes everything into sec in sequence; bDM is only compared with 1 here and is otherwise
    ''' passed on to ScriviElemDisp and ScriviIndici. Relies on clima and edif being filled
    ''' beforehand, since every month index from 1 to 12 is read from them without checks.
    ''' </summary>
    Private Sub ScriviDocAll(ByRef sec As Section, ByVal bDM As Byte)

        ' The block always starts on a new page, with an empty paragraph as spacing before the
        ' heading box.
        sec.AddPageBreak()
        sec.AddParagraph()

        Dim t As Table
        Dim r As Row

        ' Two bordered columns totalling 16 cm; the title goes in the wider second cell, which is
        ' shaded, while the narrow first cell stays empty and unshaded.
        t = sec.AddTable()
        t.Borders.Width = 1
        t.AddColumn("1.2cm")
        t.AddColumn("14.8cm")

        r = t.AddRow()
        r.Format.Font.Bold = True
        r(1).Shading.Color = Colors.LightGray
        r(1).AddParagraph("DOCUMENTAZIONE ALLEGATA")

        sec.AddParagraph()

        ' A borderless single 16 cm column acts as a bold subheading.
        t = sec.AddTable()
        t.AddColumn("16cm")

        r = t.AddRow()
        r(0).Format.Font.Bold = True
        r(0).AddParagraph("Dati climatici della località")

        sec.AddParagraph()

        ' Eight columns summing to 16 cm (1.6 + 2 + 2 + 4 × 2.1 + 2): month label, mean
        ' temperature, pressure, four irradiation columns and month length.
        t = sec.AddTable()
        t.AddColumn("1.6cm")
        t.AddColumn("2cm")
        t.AddColumn("2cm")
        t.AddColumn("2.1cm")
        t.AddColumn("2.1cm")
        t.AddColumn("2.1cm")
        t.AddColumn("2.1cm")
        t.AddColumn("2cm")
        t.Borders.Width = 1

        r = t.AddRow()
        r(0).Format.Font.Bold = True
        ' MergeRight = 7 joins cell 0 with the seven cells to its right, so the title spans all
        ' eight columns.
        r(0).MergeRight = 7
        r(0).AddParagraph(UCase(clima.Comune) & " (" & clima.Sigla & ") - Dati climatici secondo la norma UNI 10349")
        r(0).Shading.Color = Colors.LightGray


        ' The two heading rows act as one block: this row drops its bottom border and the next
        ' drops its top border, so a two-line heading reads as one cell. Cell 0 is merged down
        ' over this row, the sub-heading row and the units row, and its shading is reset to
        ' transparent so the corner stays blank while the rest of the row is gray.
        r = t.AddRow()
        r.Format.Font.Bold = True
        r.Format.Font.Size = 10
        r.Borders.Bottom.Width = 0
        r.Format.Alignment = ParagraphAlignment.Center
        r.Shading.Color = Colors.LightGray
        r(0).MergeDown = 2
        r(0).Shading.Color = Colors.Transparent
        r(1).AddParagraph("T media")
        r(2).AddParagraph("Pressione")
        ' The irradiation heading spans columns 3 to 6, above the four orientation sub-headings of
        ' the next row.
        r(3).MergeRight = 3
        r(3).AddParagraph("Irraggiamento giornaliero medio mensile")
        r(7).AddParagraph("Durata")

        r = t.AddRow()
        r.Format.Font.Bold = True
        r.Format.Font.Size = 10
        r.Borders.Top.Width = 0
        r.Format.Alignment = ParagraphAlignment.Center
        r.Shading.Color = Colors.LightGray
        r(3).AddParagraph("Orizz.")
        r(4).AddParagraph("Sud")
        r(5).AddParagraph("Est-Ovest")
        r(6).AddParagraph("Nord")
        r(7).AddParagraph("del mese")


        ' Units row; its cell 0 is already covered by the merge started two rows above.
        r = t.AddRow()
        r.Shading.Color = Colors.LightGray
        r.Format.Alignment = ParagraphAlignment.Center
        r(1).AddParagraph("[°C]")
        r(2).AddParagraph("[Pa]")
        For i As Integer = 3 To 6
            r(i).AddParagraph("[kWh/m²]")
        Next
        r(7).AddParagraph("[giorni]")

        ' One data row per month, im from 1 to 12, so the clima arrays and ZenvozoUtil lookups
        ' must accept indices 1 through 12. Substring(0, 3) needs a month name of at least three
        ' characters or it throws.
        For im As Integer = 1 To 12
            r = t.AddRow()
            ' Numbers are right-aligned for the whole row; cell 0 then overrides this to left for
            ' the month label.
            r.Format.Alignment = ParagraphAlignment.Right

            r(0).Format.Font.Bold = True
            r(0).Format.Alignment = ParagraphAlignment.Left
            r(0).Shading.Color = Colors.LightGray
            r(0).AddParagraph(ZenvozoUtil.Mese(im).Substring(0, 3))

            ' Temperature and irradiation print with one decimal and pressure as an integer;
            ' ToString uses the current culture, so the decimal separator follows the machine
            ' settings.
            r(1).AddParagraph(clima.Te(im).ToString("0.0"))
            r(2).AddParagraph(clima.Press(im).ToString("0"))
            ' The second Irr index picks the orientation: 0, 1, 3 and 5 fill the Orizz., Sud,
            ' Est-Ovest and Nord columns in that order; indices 2 and 4 are not printed.
            r(3).AddParagraph(clima.Irr(im, 0).ToString("0.0"))
            r(4).AddParagraph(clima.Irr(im, 1).ToString("0.0"))
            r(5).AddParagraph(clima.Irr(im, 3).ToString("0.0"))
            r(6).AddParagraph(clima.Irr(im, 5).ToString("0.0"))

            ' The day count comes from ZenvozoUtil, not from clima.
            r(7).AddParagraph(ZenvozoUtil.GiorniMese(im).ToString)
        Next

        ' Only when bDM equals 1 is an extra page from ScriviElemDisp inserted between the climate
        ' table and the zone balances; any other value skips it.
        If bDM = 1 Then
            sec.AddPageBreak()
            'Inserimento parti dell'edificio
            Me.ScriviElemDisp(sec, bDM)
        End If

        sec.AddPageBreak()

        ' Heading on a new page, followed by one block per zone in edif.zoneH; zones follow one
        ' another without page breaks.
        sec.AddParagraph("BILANCIO DELLE ZONE TERMICHE").Format.Font.Bold = True

        For Each z As Leto.ClsZona In edif.zoneH

            sec.AddParagraph()
            sec.AddParagraph(z.descr).Format.Font.Bold = True

            sec.AddParagraph()
            ' Borderless two-column table of W/K coefficients; its first row is a bold label only.
            t = sec.AddTable()
            t.AddColumn("7cm")
            t.AddColumn("9cm")

            r = t.AddRow()
            r(0).Format.Font.Bold = True
            r(0).AddParagraph("Coefficienti di trasmissione")

            r = t.AddRow()
            r(0).AddParagraph("Trasmissione verso l'esterno")
            ' External transmission is z.struttEst.HT with two decimals and the unit appended
            ' without a space, e.g. 50.4 prints "50.40W/K".
            r(1).AddParagraph((z.struttEst.HT).ToString("0.00") & "W/K")

            ' ztr accumulates the zone's transmission towards each zone in edif.zoneU, weighted by
            ' that zone's Btr. z.struttInt is indexed in parallel with edif.zoneU, so it must have
            ' at least zoneU.Count entries. Only entries with HT above 0 get a row and add to the
            ' sum; for example HT = 20 and Btr = 0.6 print "12.00W/K" and add 12 to ztr.
            Dim ztr As Double = 0
            For i As Integer = 0 To edif.zoneU.Count - 1
                If z.struttInt(i).HT > 0 Then
                    r = t.AddRow()
                    r(0).AddParagraph("Trasmissione attraverso " & LCase(edif.zoneU(i).descr))
                    r(1).AddParagraph((z.struttInt(i).HT * edif.zoneU(i).Btr).ToString("0.00") & "W/K")
                    ztr += z.struttInt(i).HT * edif.zoneU(i).Btr
                End If
            Next

            ' Htra is the ground transmission and feeds the global total below, so it stays 0
            ' whenever no ground row is printed.
            Dim Htra As Double = 0
            ' With BsemplTerr = 1 the simplified form weights struttTerr.HT by 0.45 and
            ' struttVesp.HT by 0.8: HT values of 10 and 5 give 4.5 + 4.0 = "8.50W/K". The row is
            ' skipped when the two raw HT values sum to 0 or less, leaving Htra at 0.
            If z.BsemplTerr = 1 Then
                If z.struttTerr.HT + z.struttVesp.HT > 0 Then
                    r = t.AddRow()
                    r(0).AddParagraph("Trasmissione verso il terreno")
                    Htra = z.struttTerr.HT * 0.45 + z.struttVesp.HT * 0.8
                    r(1).AddParagraph(Htra.ToString("0.00") & "W/K")
                End If
            Else
                ' Any other BsemplTerr value sums Hg over z.controterra; an empty collection gives
                ' 0 and no row.
                For Each c As ClsTerra In z.controterra
                    Htra += c.Hg
                Next
                If Htra > 0 Then
                    r = t.AddRow()
                    r(0).AddParagraph("Trasmissione verso il terreno")
                    r(1).AddParagraph(Htra.ToString("0.00") & "W/K")
                End If
            End If

            ' The global figure is computed here as external + ztr + Htra, not read from the zone:
            ' 50 + 12 + 8.5 prints "70.50W/K". A new transmission row must also be added to this
            ' sum for the total to match the rows above it.
            r = t.AddRow()
            r(0).AddParagraph("Trasmissione globale")
            r(1).AddParagraph((z.struttEst.HT + ztr + Htra).ToString("0.00") & "W/K")

            r = t.AddRow()
            r(0).AddParagraph("Ventilazione")
            ' Ventilation is shown on its own row and is not part of the global transmission
            ' total.
            r(1).AddParagraph((z.HV).ToString("0.00") & "W/K")

            'Riscaldamento
            sec.AddParagraph()
            sec.AddParagraph("Riscaldamento").Format.Font.Bold = True

            ' Seven columns summing to 16 cm (1.6 + 6 × 2.4): month label, then six monthly
            ' quantities.
            t = sec.AddTable()
            t.AddColumn("1.6cm")
            t.AddColumn("2.4cm")
            t.AddColumn("2.4cm")
            t.AddColumn("2.4cm")
            t.AddColumn("2.4cm")
            t.AddColumn("2.4cm")
            t.AddColumn("2.4cm")
            t.Borders.Width = 1
            t.Format.Alignment = ParagraphAlignment.Center

            ' Heading row: cell 0 stays empty, and each heading cell holds symbol, unit and
            ' description as one paragraph.
            r = t.AddRow()
            r.Shading.Color = Colors.LightGray
            r.Format.Font.Size = 11
            r.Format.Font.Bold = True
            r(1).AddParagraph("Qtr[kWh] Dispersioni trasmissione")
            r(2).AddParagraph("Qve[kWh] Dispersioni ventilazione")
            r(3).AddParagraph("Qsol[kWh] Apporti solari")
            r(4).AddParagraph("Qint[kWh] Apporti interni")
            r(5).AddParagraph("ηgn Fattore di utilizzazione")
            r(6).AddParagraph("Qh,nd[kWh] Fab.energ. dell'involucro")

            ' Monthly energies print rounded to whole kWh and the utilisation factor with two
            ' decimals.
            For im As Integer = 1 To 12
                r = t.AddRow()
                r(0).Shading.Color = Colors.LightGray
                r(0).Format.Font.Bold = True
                r(0).AddParagraph(ZenvozoUtil.Mese(im).Substring(0, 3))
                r(1).AddParagraph((z.QHtr(im)).ToString("0"))
                r(2).AddParagraph((z.QHveRif(im)).ToString("0"))
                r(3).AddParagraph((z.QHsolW(im)).ToString("0"))
                r(4).AddParagraph((z.QHint(im)).ToString("0"))
                r(5).AddParagraph((z.EtaHfabb(im)).ToString("0.00"))
                r(6).AddParagraph((z.QHndFabb(im)).ToString("0"))
            Next

            ' The TOT row prints the zone's stored totals, not a sum of the printed months, and
            ' cell 5 stays empty, so the factor has no total. Each value is rounded on its own, so
            ' printed months may not add up to the printed total: two months of 10.4 show 10 and
            ' 10 while a 20.8 total shows 21.
            r = t.AddRow()
            r.Shading.Color = Colors.LightGray
            r(0).Format.Font.Bold = True
            r(0).AddParagraph("TOT")
            r(1).AddParagraph((z.QHtrTot).ToString("0"))
            r(2).AddParagraph((z.QHveRifTot).ToString("0"))
            r(3).AddParagraph((z.QHsolWtot).ToString("0"))
            r(4).AddParagraph((z.QHintTot).ToString("0"))
            r(6).AddParagraph((z.QHndFabbTot).ToString("0"))

            'Raffrescamento
            sec.AddParagraph()
            sec.AddParagraph("Raffrescamento").Format.Font.Bold = True

            ' Same layout as the heating table, filled from the zone's QC arrays and totals
            ' instead of the QH ones.
            t = sec.AddTable()
            t.AddColumn("1.6cm")
            t.AddColumn("2.4cm")
            t.AddColumn("2.4cm")
            t.AddColumn("2.4cm")
            t.AddColumn("2.4cm")
            t.AddColumn("2.4cm")
            t.AddColumn("2.4cm")
            t.Borders.Width = 1
            t.Format.Alignment = ParagraphAlignment.Center

            r = t.AddRow()
            r.Shading.Color = Colors.LightGray
            r.Format.Font.Size = 11
            r.Format.Font.Bold = True
            r(1).AddParagraph("Qtr[kWh] Dispersioni trasmissione")
            r(2).AddParagraph("Qve[kWh] Dispersioni ventilazione")
            r(3).AddParagraph("Qsol[kWh] Apporti solari")
            r(4).AddParagraph("Qint[kWh] Apporti interni")
            r(5).AddParagraph("ηgn Fattore di utilizzazione")
            r(6).AddParagraph("Qc,nd[kWh] Fab.energ. dell'involucro")

            For im As Integer = 1 To 12
                r = t.AddRow()
                r(0).Shading.Color = Colors.LightGray
                r(0).Format.Font.Bold = True
                r(0).AddParagraph(ZenvozoUtil.Mese(im).Substring(0, 3))
                r(1).AddParagraph((z.QCtr(im)).ToString("0"))
                r(2).AddParagraph((z.QCveRif(im)).ToString("0"))
                r(3).AddParagraph((z.QCsolW(im)).ToString("0"))
                r(4).AddParagraph((z.QCint(im)).ToString("0"))
                r(5).AddParagraph((z.EtaCfabb(im)).ToString("0.00"))
                r(6).AddParagraph((z.QCndFabb(im)).ToString("0"))
            Next

            ' As in heating, cell 5 of the TOT row stays empty.
            r = t.AddRow()
            r.Shading.Color = Colors.LightGray
            r(0).Format.Font.Bold = True
            r(0).AddParagraph("TOT")
            r(1).AddParagraph((z.QCtrTot).ToString("0"))
            r(2).AddParagraph((z.QCveRifTot).ToString("0"))
            r(3).AddParagraph((z.QCsolWtot).ToString("0"))
            r(4).AddParagraph((z.QCintTot).ToString("0"))
            r(6).AddParagraph((z.QCndFabbTot).ToString("0"))

        Next

        sec.AddPageBreak()

        'RISCALDAMENTO
        sec.AddParagraph("IMPIANTO DI RISCALDAMENTO").Format.Font.Bold = True

        sec.AddParagraph()
        ' Nine columns, 1.0 cm for the month plus eight of 1.9 cm, 16.2 cm in all.
        t = sec.AddTable()
        t.AddColumn("1.0cm")
        For i As Integer = 1 To 8
            t.AddColumn("1.9cm")
        Next
        t.Borders.Width = 1
        t.Format.Alignment = ParagraphAlignment.Center

        r = t.AddRow()
        r.Shading.Color = Colors.LightGray
        r.Format.Font.Bold = True
        r.Format.Font.Size = 11
        ' Column order: plant Qout, distribution Qout, generation Qout and Qin, auxiliaries, then
        ' non-renewable, renewable and total primary energy.
        r(1).AddParagraph("Qh [kWh] Fabbisogno energetico utile riscaldamento")
        r(2).AddParagraph("Qhr [kWh] Fabbisogno energetico utile effettivo")
        r(3).AddParagraph("Qgn,out [kWh] Fabbisogno in uscita dal generatore")
        r(4).AddParagraph("Qgn,in [kWh] Fabbisogno in entrata al generatore")
        r(5).AddParagraph("QH,aux [kWh] Fabbisogno di energia elettrica degli ausiliari")
        r(6).AddParagraph("QHp,nren [kWh] Fabbisogno di energia primaria non rinnovabile")
        r(7).AddParagraph("QHp,ren [kWh] Fabbisogno di energia primaria rinnovabile")
        r(8).AddParagraph("QHp [kWh] Fabbisogno totale di energia primaria")

        ' The With block reads edif.impRiscTot and its distrUtenza and generazione parts, which
        ' must all be set before this runs.
        With edif.impRiscTot
            For im As Integer = 1 To 12
                r = t.AddRow()
                r(0).Shading.Color = Colors.LightGray
                r(0).Format.Font.Bold = True
                r(0).AddParagraph(ZenvozoUtil.Mese(im).Substring(0, 3))
                r(1).AddParagraph((.Qout(im)).ToString("0"))
                r(2).AddParagraph((.distrUtenza.Qout(im)).ToString("0"))
                r(3).AddParagraph((.generazione.Qout(im)).ToString("0"))
                r(4).AddParagraph((.generazione.Qin(im)).ToString("0"))
                r(5).AddParagraph((.Qaux(im)).ToString("0"))
                r(6).AddParagraph((.QpNren(im)).ToString("0"))
                r(7).AddParagraph((.QpRen(im)).ToString("0"))
                ' Total primary energy is not stored; it is the month's non-renewable plus
                ' renewable value, e.g. 1200.4 + 300.3 prints "1501".
                r(8).AddParagraph((.QpNren(im) + .QpRen(im)).ToString("0"))
            Next

            ' The TOT row uses the plant's stored totals, and column 8 again adds the two primary
            ' totals.
            r = t.AddRow()
            r.Shading.Color = Colors.LightGray
            r(0).Format.Font.Bold = True
            r(0).AddParagraph("TOT")
            r(1).AddParagraph((.QoutTot).ToString("0"))
            r(2).AddParagraph((.distrUtenza.QoutTot).ToString("0"))
            r(3).AddParagraph((.generazione.QoutTot).ToString("0"))
            r(4).AddParagraph((.generazione.QinTot).ToString("0"))
            r(5).AddParagraph((.QauxTot).ToString("0"))
            r(6).AddParagraph((.QpNrenTot).ToString("0"))
            r(7).AddParagraph((.QpRenTot).ToString("0"))
            r(8).AddParagraph((.QpNrenTot + .QpRenTot).ToString("0"))
        End With

        sec.AddPageBreak()
        'Raffrescamento
        sec.AddParagraph("IMPIANTO DI RAFFRESCAMENTO").Format.Font.Bold = True

        sec.AddParagraph()
        ' Same nine-column layout as heating, filled from edif.impRaffrTot.
        t = sec.AddTable()
        t.AddColumn("1.0cm")
        For i As Integer = 1 To 8
            t.AddColumn("1.9cm")
        Next
        t.Borders.Width = 1
        t.Format.Alignment = ParagraphAlignment.Center

        r = t.AddRow()
        r.Shading.Color = Colors.LightGray
        r.Format.Font.Bold = True
        r.Format.Font.Size = 11
        r(1).AddParagraph("Qc [kWh] Fabbisogno energetico utile raffrescamento")
        r(2).AddParagraph("Qcr [kWh] Fabbisogno energetico utile effettivo")
        r(3).AddParagraph("Qgn,out [kWh] Fabbisogno in uscita dal generatore")
        r(4).AddParagraph("Qgn,in [kWh] Fabbisogno in entrata al generatore")
        r(5).AddParagraph("QC,aux [kWh] Fabbisogno di energia elettrica degli ausiliari")
        r(6).AddParagraph("QCp,nren [kWh] Fabbisogno di energia primaria non rinnovabile")
        r(7).AddParagraph("QCp,ren [kWh] Fabbisogno di energia primaria rinnovabile")
        r(8).AddParagraph("QCp [kWh] Fabbisogno totale di energia primaria")

        With edif.impRaffrTot
            For im As Integer = 1 To 12
                r = t.AddRow()
                r(0).Shading.Color = Colors.LightGray
                r(0).Format.Font.Bold = True
                r(0).AddParagraph(ZenvozoUtil.Mese(im).Substring(0, 3))
                r(1).AddParagraph((.Qout(im)).ToString("0"))
                r(2).AddParagraph((.distrUtenza.Qout(im)).ToString("0"))
                r(3).AddParagraph((.generazione.Qout(im)).ToString("0"))
                r(4).AddParagraph((.generazione.Qin(im)).ToString("0"))
                r(5).AddParagraph((.Qaux(im)).ToString("0"))
                r(6).AddParagraph((.QpNren(im)).ToString("0"))
                r(7).AddParagraph((.QpRen(im)).ToString("0"))
                ' Same sum as in the heating table with the terms swapped; the result is
                ' identical.
                r(8).AddParagraph((.QpRen(im) + .QpNren(im)).ToString("0"))
            Next
            r = t.AddRow()
            r.Shading.Color = Colors.LightGray
            r(0).Format.Font.Bold = True
            r(0).AddParagraph("TOT")
            r(1).AddParagraph((.QoutTot).ToString("0"))
            r(2).AddParagraph((.distrUtenza.QoutTot).ToString("0"))
            r(3).AddParagraph((.generazione.QoutTot).ToString("0"))
            r(4).AddParagraph((.generazione.QinTot).ToString("0"))
            r(5).AddParagraph((.QauxTot).ToString("0"))
            r(6).AddParagraph((.QpNrenTot).ToString("0"))
            r(7).AddParagraph((.QpRenTot).ToString("0"))
            r(8).AddParagraph((.QpRenTot + .QpNrenTot).ToString("0"))
        End With

        ' Hot water always gets its own page and table, unlike ventilation and lighting below.
        sec.AddPageBreak()
        'ACQUA CALDA SANITARIA
        sec.AddParagraph("IMPIANTO PER LA PRODUZIONE DI ACQUA CALDA SANITARIA").Format.Font.Bold = True

        sec.AddParagraph()
        ' Eight columns, 1.3 cm plus seven of 2.1 cm, 16 cm in all; there is no distribution
        ' column, so generation follows the plant output directly.
        t = sec.AddTable()
        t.AddColumn("1.3cm")
        For i As Integer = 1 To 7
            t.AddColumn("2.1cm")
        Next
        t.Borders.Width = 1
        t.Format.Alignment = ParagraphAlignment.Center

        r = t.AddRow()
        r.Shading.Color = Colors.LightGray
        r.Format.Font.Bold = True
        r.Format.Font.Size = 11
        r(1).AddParagraph("Qw [kWh] Fabbisogno energetico acs")
        r(2).AddParagraph("Qgn,out [kWh] Fabbisogno in uscita dal generatore")
        r(3).AddParagraph("Qgn,in [kWh] Fabbisogno in entrata al generatore")
        r(4).AddParagraph("QW,aux [kWh] Fabbisogno di energia elettrica degli ausiliari")
        r(5).AddParagraph("QWp,nren [kWh] Fabbisogno di energia primaria non rinnovabile")
        r(6).AddParagraph("QWp,ren [kWh] Fabbisogno di energia primaria rinnovabile")
        r(7).AddParagraph("QWp [kWh] Fabbisogno totale di energia primaria")

        ' Reads edif.impAcsTot, whose generazione part must be set.
        With edif.impAcsTot
            For im As Integer = 1 To 12
                r = t.AddRow()
                r(0).Shading.Color = Colors.LightGray
                r(0).Format.Font.Bold = True
                r(0).AddParagraph(ZenvozoUtil.Mese(im).Substring(0, 3))
                r(1).AddParagraph((.Qout(im)).ToString("0"))
                r(2).AddParagraph((.generazione.Qout(im)).ToString("0"))
                r(3).AddParagraph((.generazione.Qin(im)).ToString("0"))
                r(4).AddParagraph((.Qaux(im)).ToString("0"))
                r(5).AddParagraph((.QpNren(im)).ToString("0"))
                r(6).AddParagraph((.QpRen(im)).ToString("0"))
                r(7).AddParagraph((.QpRen(im) + .QpNren(im)).ToString("0"))
            Next
            r = t.AddRow()
            r.Shading.Color = Colors.LightGray
            r(0).Format.Font.Bold = True
            r(0).AddParagraph("TOT")
            r(1).AddParagraph((.QoutTot).ToString("0"))
            r(2).AddParagraph((.generazione.QoutTot).ToString("0"))
            r(3).AddParagraph((.generazione.QinTot).ToString("0"))
            r(4).AddParagraph((.QauxTot).ToString("0"))
            r(5).AddParagraph((.QpNrenTot).ToString("0"))
            r(6).AddParagraph((.QpRenTot).ToString("0"))
            r(7).AddParagraph((.QpRenTot + .QpNrenTot).ToString("0"))

        End With

        'Impianto di ventilazione
        If edif.impVent.QpNrenTot + edif.impVent.QpRenTot > 0 Then

            ' The whole ventilation section, page break included, is added only when its
            ' non-renewable plus renewable primary total is above 0; otherwise nothing appears for
            ' it.
            sec.AddPageBreak()
            sec.AddParagraph("IMPIANTO DI VENTILAZIONE").Format.Font.Bold = True

            sec.AddParagraph()
            ' Five columns, 1.5 cm plus four of 2.4 cm, 11.1 cm in all.
            t = sec.AddTable()
            t.AddColumn("1.5cm")
            For i As Integer = 1 To 4
                t.AddColumn("2.4cm")
            Next
            t.Borders.Width = 1
            t.Format.Alignment = ParagraphAlignment.Center

            r = t.AddRow()
            r.Shading.Color = Colors.LightGray
            r.Format.Font.Bold = True
            r.Format.Font.Size = 11
            r(1).AddParagraph("Qve,el [kWh] Fabbisogno per ventilazione")
            r(2).AddParagraph("Qve,p,nren [kWh] Fabbisogno di energia primaria non rinnovabile")
            r(3).AddParagraph("Qve,p,ren [kWh] Fabbisogno di energia primaria rinnovabile")
            r(4).AddParagraph("Qve,p [kWh] Fabbisogno totale di energia primaria")

            With edif.impVent
                For im As Integer = 1 To 12
                    r = t.AddRow()
                    r(0).Shading.Color = Colors.LightGray
                    r(0).Format.Font.Bold = True
                    r(0).AddParagraph(ZenvozoUtil.Mese(im).Substring(0, 3))
                    ' The first column comes from the plant's Qin, matching the Qve,el heading,
                    ' rather than from Qout as in the heating and cooling tables.
                    r(1).AddParagraph((.Qin(im)).ToString("0"))
                    r(2).AddParagraph((.QpNren(im)).ToString("0"))
                    r(3).AddParagraph((.QpRen(im)).ToString("0"))
                    r(4).AddParagraph((.QpRen(im) + .QpNren(im)).ToString("0"))
                Next
                r = t.AddRow()
                r.Shading.Color = Colors.LightGray
                r(0).Format.Font.Bold = True
                r(0).AddParagraph("TOT")
                r(1).AddParagraph((.QinTot).ToString("0"))
                r(2).AddParagraph((.QpNrenTot).ToString("0"))
                r(3).AddParagraph((.QpRenTot).ToString("0"))
                r(4).AddParagraph((.QpRenTot + .QpNrenTot).ToString("0"))
            End With

            sec.AddParagraph()

        End If

        'Impianto di illuminazione
        If edif.impIll.QpNrenTot + edif.impIll.QpRenTot > 0 Then

            ' Same rule as ventilation: the lighting section appears only when its total primary
            ' energy is above 0.
            sec.AddPageBreak()
            sec.AddParagraph("IMPIANTO DI ILLUMINAZIONE").Format.Font.Bold = True

            sec.AddParagraph()
            t = sec.AddTable()
            t.AddColumn("1.5cm")
            For i As Integer = 1 To 4
                t.AddColumn("2.4cm")
            Next
            t.Borders.Width = 1
            t.Format.Alignment = ParagraphAlignment.Center

            r = t.AddRow()
            r.Shading.Color = Colors.LightGray
            r.Format.Font.Bold = True
            r.Format.Font.Size = 11
            r(1).AddParagraph("Qill,el [kWh] Fabbisogno per illuminazione")
            r(2).AddParagraph("Qill,p,nren [kWh] Fabbisogno di energia primaria non rinnovabile")
            r(3).AddParagraph("Qill,p,ren [kWh] Fabbisogno di energia primaria rinnovabile")
            r(4).AddParagraph("Qill,p [kWh] Fabbisogno totale di energia primaria")

            With edif.impIll
                For im As Integer = 1 To 12
                    r = t.AddRow()
                    r(0).Shading.Color = Colors.LightGray
                    r(0).Format.Font.Bold = True
                    r(0).AddParagraph(ZenvozoUtil.Mese(im).Substring(0, 3))
                    ' As in the ventilation table, monthly values come from Qin, QpNren and QpRen,
                    ' here of edif.impIll.
                    r(1).AddParagraph((.Qin(im)).ToString("0"))
                    r(2).AddParagraph((.QpNren(im)).ToString("0"))
                    r(3).AddParagraph((.QpRen(im)).ToString("0"))
                    r(4).AddParagraph((.QpRen(im) + .QpNren(im)).ToString("0"))
                Next
                r = t.AddRow()
                r.Shading.Color = Colors.LightGray
                r(0).Format.Font.Bold = True
                r(0).AddParagraph("TOT")
                r(1).AddParagraph((.QinTot).ToString("0"))
                r(2).AddParagraph((.QpNrenTot).ToString("0"))
                r(3).AddParagraph((.QpRenTot).ToString("0"))
                r(4).AddParagraph((.QpRenTot + .QpNrenTot).ToString("0"))
            End With

            sec.AddParagraph()


        End If

        'CERTIFICATO ENERGETICO
        sec.AddPageBreak()
        ' The closing block starts on a new page; ScriviIndici receives the same bDM and Nothing
        ' as its third argument.
        ScriviIndici(sec, bDM, Nothing)


    End Sub

End Class
