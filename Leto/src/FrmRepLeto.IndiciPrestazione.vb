' Appends to a MigraDoc section the report part that lists energy performance indices and checks
' each one against its limit. Scrivi6b picks a heading letter from the region and nrAll, writes an
' introduction, then fills a two-column table (a dash bullet and its text) with blocks chosen by
' nrAll: H'T, Asol and EP checks for 1, a bare H'T check for 2, and plant efficiencies with yes/no
' checkboxes in a second table for 3. Values come from the form-level clima and edif objects, and
' limits come from ZenvozoRif or from the *Rif arrays indexed by edif.bAnnoRif. Each check prints
' SUPERATA or NON SUPERATA from a strict comparison.
Imports torvemex.base

Partial Public Class FrmRepLeto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the whole performance-index section into sec. nrAll picks the variant: the code tests
    ''' for 1, 2 and 3, and any other value falls into the branches that don't test for equality.
    ''' sec is only added to, never reassigned.
    ''' </summary>
    Private Sub Scrivi6b(ByRef sec As MigraDoc.DocumentObjectModel.Section, ByVal nrAll As Byte)
        Dim par As MigraDoc.DocumentObjectModel.Paragraph
        ' Heading letter: in Lombardy nrAll 2 gives "h)" and nrAll 3 or higher gives "n)". Any
        ' other region, or nrAll 0 or 1, gives "b)".
        If clima.Regione = "LOMBARDIA" And nrAll > 1 Then
            If nrAll = 2 Then
                par = sec.AddParagraph("h)")
            Else
                par = sec.AddParagraph("n)")
            End If
        Else
            par = sec.AddParagraph("b)")
        End If
        par.AddText(" Indici di prestazione energetica per la climatizzazione invernale ed estiva, per la produzione di acqua calda sanitaria, per la ventilazione e l’illuminazione ")
        ' Size and bold are set on the paragraph format, so they apply to the heading letter as
        ' well as to the text added after it.
        par.Format.Font.Size = 11.5
        par.Format.Font.Bold = True
        ' Empty paragraphs here and below serve only as vertical spacing.
        sec.AddParagraph()
        ' Variant 3 uses wording about efficiency indices with no legal reference. The other
        ' variants cite the kWh/m2 definition, with a region-specific decree reference.
        If nrAll = 3 Then
            sec.AddParagraph("Determinazione dei seguenti indici di efficienza energetica, rendimenti e parametri che ne caratterizzano l’efficienza energetica:")
        Else
            par = sec.AddParagraph("Determinazione dei seguenti indici di prestazione energetica, espressi in kWh/m2 anno, così come definite al ")
            If (clima.Regione = "LOMBARDIA") Then
                par.AddText("punto 6 dell'Allegato 1 del decreto attuativo DGR 3868 del 17.7.2015,")
            Else
                par.AddText("paragrafo 3.3 dell’Allegato 1 del decreto di cui all’articolo 4, comma 1 del decreto legislativo 192/2005,")
            End If
            par.AddText(" rendimenti e parametri che ne caratterizzano l’efficienza energetica: ")
        End If
        sec.AddParagraph()
        ' The narrow first column holds the "-" bullet and the wide second column holds all text.
        ' Together the columns are 16 cm wide.
        Dim tbl As MigraDoc.DocumentObjectModel.Tables.Table = sec.AddTable()
        tbl.AddColumn("0.5cm")
        tbl.AddColumn("15.5cm")
        Dim r As New MigraDoc.DocumentObjectModel.Tables.Row
        ' f and f2 hold the subscripts "T" and "T,L". They are added through Clone so that each
        ' paragraph gets its own copy, and the same template can be added again in later rows.
        Dim f As New MigraDoc.DocumentObjectModel.FormattedText
        Dim f2 As New MigraDoc.DocumentObjectModel.FormattedText

        ' The H'T transmission-coefficient block is written for every nrAll below 3, including 0.
        ' Only variants 1 and 2 add content after the definitions.
        If nrAll < 3 Then
            Dim h1tlim As Double
            r = tbl.AddRow
            r(0).AddParagraph("-")
            r(0).Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
            par = r(1).AddParagraph("H’")
            f.AddText("T")
            f.Subscript = True
            par.Add(f.Clone)
            par.AddText(": coefficiente medio globale di scambio termico per trasmissione per unità di superficie disperdente (UNI EN ISO 13789); ")
            ' Variant 2 prints no value, only a red note that the coefficient has to be computed
            ' separately.
            If nrAll = 2 Then
                par = r(1).AddParagraph("Da calcolare in conformità alla FAQ 2.15 del MISE del 02/08/2016")
                par.Format.Font.Color = MigraDoc.DocumentObjectModel.Colors.Red
            End If
            r = tbl.AddRow
            par = r(1).AddParagraph("H’")
            f2.AddText("T,L")
            f2.Subscript = True
            par.Add(f2.Clone)
            par.AddText(": coefficiente medio globale limite di scambio termico per trasmissione per unità di superficie disperdente ")
            If clima.Regione = "LOMBARDIA" Then
                par.AddText("(Tabella 10 Allegato B del decreto attuativo della DGR 3868 del 17.7.2015); ")
            Else
                par.AddText("(Tabella 10 appendice A all’Allegato 1 del decreto di cui all’articolo 4, comma 1 del decreto legislativo 192/2005); ")
            End If
            ' Variant 1 writes four rows per certificate in edif.certificati: a bold description,
            ' the H'T value, its limit and the check. An empty collection leaves only the two
            ' definition rows.
            If nrAll = 1 Then
                For Each c As ClsCertificato In edif.certificati
                    r = tbl.AddRow
                    par = r(1).AddParagraph(c.descr)
                    par.Format.Font.Bold = True
                    If nrAll = 1 Then
                        ' The limit depends on the climatic zone clima.Zc and the certificate's
                        ' SV, through ZenvozoRif.H1Tlim.
                        h1tlim = ZenvozoRif.H1Tlim(1, clima.Zc, c.SV)
                    Else
                        h1tlim = ZenvozoRif.H1Tlim(2, clima.Zc, c.SV)
                    End If
                    r = tbl.AddRow
                    par = r(1).AddParagraph("H’")
                    par.Add(f.Clone)
                    par.AddText(": " & c.H1T.ToString("0.00") & " W/m²K")
                    r = tbl.AddRow
                    par = r(1).AddParagraph("H’")
                    par.Add(f2.Clone)
                    par.AddText(": " & h1tlim.ToString("0.00") & " W/m²K")
                    r = tbl.AddRow
                    par = r(1).AddParagraph("Verifica H’")
                    par.Add(f.Clone)
                    par.AddText(" < H’")
                    par.Add(f2.Clone)
                    ' Strict less-than: for example H1T 0.58 against a limit of 0.58 prints NON
                    ' SUPERATA. The comparison uses the unrounded values, even though both are
                    ' shown with two decimals.
                    If c.H1T < h1tlim Then
                        par.AddText(" SUPERATA")
                    Else
                        par.AddText(" NON SUPERATA")
                    End If

                Next
            Else
                ' For variants other than 1, only the check line is written, in red, with no
                ' values or outcome.
                r = tbl.AddRow
                par = r(1).AddParagraph("Verifica H’")
                par.Add(f.Clone)
                par.AddText(" < H’")
                par.Add(f2.Clone)
                par.Format.Font.Color = MigraDoc.DocumentObjectModel.Colors.Red
            End If
            ' Blank row used as a spacer between blocks. The same pattern closes the later blocks.
            r = tbl.AddRow
        End If
        ' Only variant 1 writes the Asol check and the EP heating, cooling and global indices.
        If nrAll = 1 Then
            r = tbl.AddRow
            r(0).AddParagraph("-")
            r(0).Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
            par = r(1).AddParagraph()
            ScriviAsol(par)
            ' The header line shows the building-wide limit from edif.certEdif.Bresid, with
            ' default ToString formatting. Each certificate is then checked against the limit for
            ' its own Bresid.
            par.AddText(" < " & ZenvozoRif.AsolLim(edif.certEdif.Bresid).ToString)
            If clima.Regione = "LOMBARDIA" Then
                par.AddText(" (Tabella 11 Allegato B del decreto attuativo della DGR 3868 del 17.7.2015)")
            Else
                par.AddText(" (Tabella 11 appendice A all’Allegato 1 del decreto di cui all’articolo 4, comma 1 del decreto legislativo 192/2005) ")
            End If
            For Each c As ClsCertificato In edif.certificati
                r = tbl.AddRow
                par = r(1).AddParagraph(c.descr)
                par.Format.Font.Bold = True

                r = tbl.AddRow
                par = r(1).AddParagraph()
                ScriviAsol(par)
                ' The ratio AsolEst/AreaN is shown with three decimals but compared unrounded. For
                ' example, 1.22/40 = 0.0305 shows as "0.031", and against a limit of 0.030 it
                ' prints ">=" and NON SUPERATA.
                par.AddText(" = " & (c.AsolEst / c.AreaN).ToString("0.000"))
                ' The same ratio-versus-limit test is evaluated twice, once to choose the operator
                ' sign and once to choose the outcome. Both tests must stay identical, or the sign
                ' and the verdict will disagree.
                If c.AsolEst / c.AreaN < ZenvozoRif.AsolLim(c.Bresid) Then
                    par.AddText(" < ")
                Else
                    par.AddText(" >= ")
                End If
                par.AddText(ZenvozoRif.AsolLim(c.Bresid).ToString)
                If c.AsolEst / c.AreaN < ZenvozoRif.AsolLim(c.Bresid) Then
                    par.AddText(" SUPERATA")
                Else
                    par.AddText(" NON SUPERATA")
                End If
            Next
            r = tbl.AddRow
            r = tbl.AddRow
            r(0).AddParagraph("-")
            r(0).Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
            par = r(1).AddParagraph("EP")
            ' A new FormattedText is created because f still holds the subscript "T" from the H'T
            ' block.
            f = New MigraDoc.DocumentObjectModel.FormattedText
            f.AddText("H,nd")
            f.Subscript = True
            par.Add(f.Clone)
            par.AddText(": indice di prestazione termica utile per la climatizzazione invernale dell’edificio: " & edif.certEdif.EPHnd.ToString("0.00") & " kWh/m²;")
            r = tbl.AddRow
            par = r(1).AddParagraph("EP")
            ' AddText mutates f itself, so its subscript becomes "H,nd,limite". The clone already
            ' added to the previous row keeps "H,nd".
            f.AddText(",limite")
            par.Add(f.Clone)
            ' The reference-building value is selected by edif.bAnnoRif. The same index is used
            ' for every limit array below, so the value shown and the value compared always match.
            par.AddText(": indice di prestazione termica utile per la climatizzazione invernale calcolato nell’edificio di riferimento: " & edif.certEdif.EPHndRif(edif.bAnnoRif).ToString("0.00") & ";")
            r = tbl.AddRow
            par = r(1).AddParagraph("Verifica EP")
            ' f is rebuilt from "H,nd" because the appended ",limite" would otherwise show up in
            ' the first symbol of the check line.
            f = New MigraDoc.DocumentObjectModel.FormattedText
            f.AddText("H,nd")
            f.Subscript = True
            par.Add(f.Clone)
            par.AddText(" < EP")
            f.AddText(",limite")
            par.Add(f.Clone)
            par.AddText(": ")
            ' EP indices pass only when strictly below the reference. Equal values print NON
            ' SUPERATA.
            If edif.certEdif.EPHnd < edif.certEdif.EPHndRif(edif.bAnnoRif) Then
                par.AddText(" SUPERATA")
            Else
                par.AddText(" NON SUPERATA")
            End If
            r = tbl.AddRow
            r = tbl.AddRow
            r(0).AddParagraph("-")
            r(0).Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
            ' The summer cooling block repeats the heating pattern: value row, limit row, check
            ' row, with f rebuilt before each check.
            par = r(1).AddParagraph("EP")
            f = New MigraDoc.DocumentObjectModel.FormattedText
            f.AddText("C,nd")
            f.Subscript = True
            par.Add(f.Clone)
            par.AddText(": indice di prestazione termica utile per la climatizzazione  estiva dell’edificio (compreso l’eventuale controllo dell’umidità): " & edif.certEdif.EPCnd.ToString("0.00") & " kWh/m²;")
            r = tbl.AddRow
            par = r(1).AddParagraph("EP")
            f.AddText(",limite")
            par.Add(f.Clone)
            par.AddText(": indice di prestazione termica utile per la climatizzazione estiva calcolato nell’edificio di riferimento (compreso l’eventuale controllo dell’umidità): " & edif.certEdif.EPCndRif(edif.bAnnoRif).ToString("0.00") & ";")
            r = tbl.AddRow
            par = r(1).AddParagraph("Verifica EP")
            f = New MigraDoc.DocumentObjectModel.FormattedText
            f.AddText("C,nd")
            f.Subscript = True
            par.Add(f.Clone)
            par.AddText(" < EP")
            f.AddText(",limite")
            par.Add(f.Clone)
            par.AddText(": ")
            If edif.certEdif.EPCnd < edif.certEdif.EPCndRif(edif.bAnnoRif) Then
                par.AddText(" SUPERATA")
            Else
                par.AddText(" NON SUPERATA")
            End If
            r = tbl.AddRow
            r = tbl.AddRow
            r(0).AddParagraph("-")
            r(0).Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
            ' The global-index formula row prints symbols only, with no values. Each term needs a
            ' fresh FormattedText because the subscripts differ.
            par = r(1).AddParagraph("EP")
            f = New MigraDoc.DocumentObjectModel.FormattedText
            f.AddText("gl")
            f.Subscript = True
            par.Add(f.Clone)
            par.AddText(" = EP")
            f = New MigraDoc.DocumentObjectModel.FormattedText
            f.AddText("H")
            f.Subscript = True
            par.Add(f.Clone)
            par.AddText(" + EP")
            f = New MigraDoc.DocumentObjectModel.FormattedText
            f.AddText("W")
            f.Subscript = True
            par.Add(f.Clone)
            par.AddText(" + EP")
            f = New MigraDoc.DocumentObjectModel.FormattedText
            f.AddText("V")
            f.Subscript = True
            par.Add(f.Clone)
            par.AddText(" + EP")
            f = New MigraDoc.DocumentObjectModel.FormattedText
            f.AddText("C")
            f.Subscript = True
            par.Add(f.Clone)
            par.AddText(" + EP")
            f = New MigraDoc.DocumentObjectModel.FormattedText
            f.AddText("L")
            f.Subscript = True
            par.Add(f.Clone)
            par.AddText(" + EP")
            f = New MigraDoc.DocumentObjectModel.FormattedText
            f.AddText("T")
            f.Subscript = True
            par.Add(f.Clone)
            par.AddText(": indice della prestazione energetica globale dell’edificio (Energia primaria).")


            ' Here f ends with the subscript "T" from the formula row, so it is replaced with
            ' "gl,tot" before being reused for the limit row, as "gl,tot,limite".
            r = tbl.AddRow
            par = r(1).AddParagraph("EP")
            f = New MigraDoc.DocumentObjectModel.FormattedText
            f.AddText("gl,tot")
            f.Subscript = True
            par.Add(f.Clone)
            par.AddText(": indice della prestazione energetica globale dell’edificio (Energia primaria totale): " & edif.certEdif.EPtot.ToString("0.00") & " kWh/m²")
            r = tbl.AddRow
            par = r(1).AddParagraph("EP")
            f.AddText(",limite")
            par.Add(f.Clone)
            par.AddText(": indice della prestazione energetica globale dell’edificio calcolato nell’edificio di riferimento (Energia primaria totale): " & edif.certEdif.EPtotRif(edif.bAnnoRif).ToString("0.00") & " kWh/m²")
            r = tbl.AddRow
            par = r(1).AddParagraph("Verifica EP")
            f = New MigraDoc.DocumentObjectModel.FormattedText
            f.AddText("gl,tot")
            f.Subscript = True
            par.Add(f.Clone)
            par.AddText(" < EP")
            f.AddText(",limite")
            ' The year tag appended to the limit symbol depends only on whether bAnnoRif equals 1.
            ' Every other value gets the second tag.
            If edif.bAnnoRif = 1 Then
                f.AddText(" (2019/21)")
            Else
                f.AddText(" (2017)")
            End If
            par.Add(f.Clone)
            par.AddText(": ")
            If edif.certEdif.EPtot < edif.certEdif.EPtotRif(edif.bAnnoRif) Then
                par.AddText(" SUPERATA")
            Else
                par.AddText(" NON SUPERATA")
            End If
            r = tbl.AddRow
        End If

        ' The heating-plant efficiency block is written for every nrAll. Variant 3 first adds a
        ' bold heading that spans both columns (MergeRight = 1).
        If nrAll = 3 Then
            r = tbl.AddRow
            r(0).MergeRight = 1
            r(0).Format.Font.Bold = True
            r(0).AddParagraph("Impianti di climatizzazione invernale:")
        End If
        r = tbl.AddRow
        r(0).AddParagraph("-")
        r(0).Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        par = r(1).AddParagraph("η")
        f = New MigraDoc.DocumentObjectModel.FormattedText
        f.AddText("H")
        f.Subscript = True
        par.Add(f.Clone)
        par.AddText(": efficienza media stagionale dell’impianto di riscaldamento " & edif.certEdif.EtaHgl.ToString("0.00") & ";")

        r = tbl.AddRow
        par = r(1).AddParagraph("η")
        f.AddText(",limite")
        par.Add(f.Clone)
        par.AddText(": efficienza media stagionale dell’impianto di riscaldamento calcolato nell’edificio di riferimento " & edif.certEdif.etaHglRif(edif.bAnnoRif).ToString("0.00"))
        ' Outside Lombardy the limit line ends with a semicolon only, with no decree reference.
        If clima.Regione = "LOMBARDIA" Then
            par.AddText(" (punto 1.2 Allegato B del decreto attuativo della DGR 3868 del 17.7.2015);")
        Else
            par.AddText(";")
        End If
        ' Efficiencies pass when strictly greater than the reference, which is the opposite
        ' direction from the EP checks.
        r = tbl.AddRow
        par = r(1).AddParagraph("Verifica η")
        f = New MigraDoc.DocumentObjectModel.FormattedText
        f.AddText("H")
        f.Subscript = True
        par.Add(f.Clone)
        par.AddText(" > η")
        f.AddText(",limite ")
        par.Add(f.Clone)
        If edif.certEdif.EtaHgl > edif.certEdif.etaHglRif(edif.bAnnoRif) Then
            par.AddText(" SUPERATA")
        Else
            par.AddText(" NON SUPERATA")
        End If
        r = tbl.AddRow
        ' Variant 3 continues with cooling and then a separate checkbox table. The other variants
        ' write domestic hot water and cooling rows in the same table (see Else below).
        If nrAll = 3 Then
            r = tbl.AddRow
            r(0).MergeRight = 1
            r(0).Format.Font.Bold = True
            r(0).AddParagraph("Impianti di climatizzazione estiva:")
            r = tbl.AddRow
            r(0).AddParagraph("-")
            r(0).Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
            par = r(1).AddParagraph("η")
            f = New MigraDoc.DocumentObjectModel.FormattedText
            f.AddText("C")
            f.Subscript = True
            par.Add(f.Clone)
            par.AddText(": efficienza media stagionale dell’impianto di raffrescamento (compreso l’eventuale controllo dell’umidità) " & edif.certEdif.EtaCgl.ToString("0.00") & ";")

            r = tbl.AddRow
            par = r(1).AddParagraph("η")
            f.AddText(",limite")
            par.Add(f.Clone)
            par.AddText(": efficienza media stagionale dell’impianto di raffrescamento calcolato nell’edificio di riferimento (punto 1.2 appendice A all’Allegato 1 del decreto di cui all’articolo 4, comma 1 del decreto legislativo 192/2005) " & edif.certEdif.etaCglRif(edif.bAnnoRif).ToString("0.00"))
            If clima.Regione = "LOMBARDIA" Then
                par.AddText(" (punto 1.2 Allegato B del decreto attuativo della DGR 3868 del 17.7.2015);")
            Else
                par.AddText(";")
            End If
            r = tbl.AddRow
            par = r(1).AddParagraph("Verifica η")
            f = New MigraDoc.DocumentObjectModel.FormattedText
            f.AddText("C")
            f.Subscript = True
            par.Add(f.Clone)
            par.AddText(" > η")
            f.AddText(",limite ")
            par.Add(f.Clone)
            ' A zero reference cooling efficiency prints "non pertinente" before any comparison is
            ' made. This guard exists only in this branch, so in the Else branch a zero limit with
            ' a positive EtaCgl prints SUPERATA.
            If edif.certEdif.etaCglRif(edif.bAnnoRif) = 0 Then
                par.AddText(" non pertinente")
            ElseIf edif.certEdif.EtaCgl > edif.certEdif.etaCglRif(edif.bAnnoRif) Then
                par.AddText(" SUPERATA")
            Else
                par.AddText(" NON SUPERATA")
            End If
            r = tbl.AddRow
            ' A new eight-column table replaces tbl. Columns 2-3 and 5-6 hold the checkbox image
            ' and its "sì"/"no" label, and headings use MergeRight = 7 to span all eight columns.
            tbl = sec.AddTable()
            tbl.AddColumn("0.5cm")
            tbl.AddColumn("5.5cm")
            tbl.AddColumn("0.5cm")
            tbl.AddColumn("0.5cm")
            tbl.AddColumn("1cm")
            tbl.AddColumn("0.5cm")
            tbl.AddColumn("0.8cm")
            tbl.AddColumn("7cm")
            r = tbl.AddRow
            r(0).MergeRight = 7
            par = r(0).AddParagraph("Impianti tecnologici idrico sanitari:")
            par.Format.Font.Bold = True
            r = tbl.AddRow
            r(0).MergeRight = 7
            r(0).AddParagraph("I nuovi apparecchi rispettano i requisiti minimi definiti dai regolamenti comunitari emanati ai sensi della direttiva 2009/125/CE e 2010/30/UE")
            r = tbl.AddRow
            r(3).AddParagraph("sì")
            r(6).AddParagraph("no")
            ' When the flag equals 1, the checked image goes beside "sì" and the unchecked one
            ' beside "no". Any other value swaps them, so exactly one box appears checked.
            If edif.datiRel.bRegComAcs = 1 Then
                ' Image files are loaded from the Resources folder under ZenvozoIO.percorsoAppl
                ' when the document is rendered.
                r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
            Else
                r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
            End If
            If edif.datiRel.bRegComAcs = 1 Then
                r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
            Else
                r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
            End If
            r = tbl.AddRow
            r(0).AddParagraph("-")
            r(0).Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
            ' MergeRight = 6 spans columns 1 to 7, so the efficiency text uses the full width
            ' beside the dash in column 0.
            r(1).MergeRight = 6
            par = r(1).AddParagraph("η")
            f = New MigraDoc.DocumentObjectModel.FormattedText
            f.AddText("W")
            f.Subscript = True
            par.Add(f.Clone)
            par.AddText(": efficienza media stagionale dell’impianto idrico sanitario " & edif.certEdif.EtaWgl.ToString("0.00") & ";")

            r = tbl.AddRow
            r(1).MergeRight = 6
            par = r(1).AddParagraph("η")
            f.AddText(",limite")
            par.Add(f.Clone)
            par.AddText(": efficienza media stagionale dell’impianto idrico sanitario nell’edificio di riferimento (punto 1.2 appendice A all’Allegato 1 del decreto di cui all’articolo 4, comma 1 del decreto legislativo 192/2005) " & edif.certEdif.etaWglRif(edif.bAnnoRif).ToString("0.00"))
            If clima.Regione = "LOMBARDIA" Then
                par.AddText(" (punto 1.2 Allegato B del decreto attuativo della DGR 3868 del 17.7.2015);")
            Else
                par.AddText(";")
            End If
            r = tbl.AddRow
            r(1).MergeRight = 6
            par = r(1).AddParagraph("Verifica η")
            f = New MigraDoc.DocumentObjectModel.FormattedText
            f.AddText("W")
            f.Subscript = True
            par.Add(f.Clone)
            par.AddText(" > η")
            f.AddText(",limite ")
            par.Add(f.Clone)
            If edif.certEdif.EtaWgl > edif.certEdif.etaWglRif(edif.bAnnoRif) Then
                par.AddText(" SUPERATA")
            Else
                par.AddText(" NON SUPERATA")
            End If
            r = tbl.AddRow
            ' The lighting and ventilation blocks only state compliance through the checkbox pair
            ' driven by bRegComIll and bRegComVent. No efficiency values are printed for them.
            r = tbl.AddRow
            r(0).MergeRight = 7
            par = r(0).AddParagraph("Impianti di illuminazione: ")
            par.Format.Font.Bold = True
            r = tbl.AddRow
            r(0).MergeRight = 7
            r(0).AddParagraph("I nuovi apparecchi rispettano i requisiti minimi definiti dai regolamenti comunitari emanati ai sensi della direttiva 2009/125/CE e 2010/30/UE")
            r = tbl.AddRow
            r(3).AddParagraph("sì")
            r(6).AddParagraph("no")
            If edif.datiRel.bRegComIll = 1 Then
                r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
            Else
                r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
            End If
            If edif.datiRel.bRegComIll = 1 Then
                r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
            Else
                r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
            End If
            r = tbl.AddRow
            r = tbl.AddRow
            r(0).MergeRight = 7
            par = r(0).AddParagraph("Impianti di ventilazione: ")
            par.Format.Font.Bold = True
            r = tbl.AddRow
            r(0).MergeRight = 7
            r(0).AddParagraph("I nuovi apparecchi rispettano i requisiti minimi definiti dai regolamenti comunitari emanati ai sensi della direttiva 2009/125/CE e 2010/30/UE")
            r = tbl.AddRow
            r(3).AddParagraph("sì")
            r(6).AddParagraph("no")
            If edif.datiRel.bRegComVent = 1 Then
                r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
            Else
                r(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
            End If
            If edif.datiRel.bRegComVent = 1 Then
                r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\ncheck.png")
            Else
                r(5).AddImage(ZenvozoIO.percorsoAppl & "\Resources\check.png")
            End If
            r = tbl.AddRow
        Else
            ' For variants other than 3, the hot-water and cooling efficiencies go into the
            ' original two-column table, with the same value, limit and strict greater-than check
            ' pattern.
            r = tbl.AddRow
            r(0).AddParagraph("-")
            r(0).Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
            par = r(1).AddParagraph("η")
            f = New MigraDoc.DocumentObjectModel.FormattedText
            f.AddText("W")
            f.Subscript = True
            par.Add(f.Clone)
            par.AddText(": efficienza media stagionale dell’impianto di produzione dell'acqua calda sanitaria " & edif.certEdif.EtaWgl.ToString("0.00") & ";")

            r = tbl.AddRow
            par = r(1).AddParagraph("η")
            f.AddText(",limite")
            par.Add(f.Clone)
            par.AddText(": efficienza media stagionale dell’impianto di produzione dell'acqua calda sanitaria calcolato nell’edificio di riferimento " & edif.certEdif.etaWglRif(edif.bAnnoRif).ToString("0.00") & ";")

            r = tbl.AddRow
            par = r(1).AddParagraph("Verifica η")
            f = New MigraDoc.DocumentObjectModel.FormattedText
            f.AddText("W")
            f.Subscript = True
            par.Add(f.Clone)
            par.AddText(" > η")
            f.AddText(",limite ")
            par.Add(f.Clone)
            If edif.certEdif.EtaWgl > edif.certEdif.etaWglRif(edif.bAnnoRif) Then
                par.AddText(" SUPERATA")
            Else
                par.AddText(" NON SUPERATA")
            End If
            r = tbl.AddRow
            r = tbl.AddRow
            r(0).AddParagraph("-")
            r(0).Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
            par = r(1).AddParagraph("η")
            f = New MigraDoc.DocumentObjectModel.FormattedText
            f.AddText("C")
            f.Subscript = True
            par.Add(f.Clone)
            par.AddText(": efficienza media stagionale dell’impianto di raffrescamento (compreso l’eventuale controllo dell’umidità) " & edif.certEdif.EtaCgl.ToString("0.00") & ";")

            r = tbl.AddRow
            par = r(1).AddParagraph("η")
            f.AddText(",limite")
            par.Add(f.Clone)
            ' Unlike variant 3, this cooling limit line has no region-specific reference.
            par.AddText(": efficienza media stagionale dell’impianto di raffrescamento calcolato nell’edificio di riferimento (compreso l’eventuale controllo dell’umidità) " & edif.certEdif.etaCglRif(edif.bAnnoRif).ToString("0.00") & ";")

            r = tbl.AddRow
            par = r(1).AddParagraph("Verifica η")
            f = New MigraDoc.DocumentObjectModel.FormattedText
            f.AddText("C")
            f.Subscript = True
            par.Add(f.Clone)
            par.AddText(" > η")
            f.AddText(",limite ")
            par.Add(f.Clone)
            ' The check compares against the limit directly, with no zero-limit guard.
            If edif.certEdif.EtaCgl > edif.certEdif.etaCglRif(edif.bAnnoRif) Then
                par.AddText(" SUPERATA")
            Else
                par.AddText(" NON SUPERATA")
            End If
            ' A trailing spacer row closes the table before later content is added to the section.
            r = tbl.AddRow
        End If
    End Sub

End Class
