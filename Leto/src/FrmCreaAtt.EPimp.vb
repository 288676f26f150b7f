' Renders, into a MigraDoc section, the report block on global plant energy performance and
' estimated annual consumption. It adds a two-row banner table, a tiny spacer paragraph, and then
' a seven-column table with one row per energy source. ScriviEPimp uses IDcert to choose the
' record whose EPnren, EPren and CO2 are printed. It also derives a share factor, kUtili, that
' scales the building-wide quantities read through edif's default indexer. The quantity cells are
' read only after edif.CalcUsoCombust has been called, and the MergeDown counts in columns 0, 5
' and 6 match the fourteen source rows added here, so adding or removing a row means changing
' those counts.
Imports torvemex.base

Partial Class FrmCreaAtt
    Inherits System.Windows.Forms.Form

    Private Sub ScriviEPimp(ByRef sec As MigraDoc.DocumentObjectModel.Section, IDcert As Integer)
        Dim ce As New ClsCertificato
        ' Exits without writing anything when the building total is zero; the kUtili ratios in the
        ' Select below divide by edif.QPtot and would otherwise give Infinity or NaN.
        If edif.QPtot = 0 Then Exit Sub

        ' kUtili is the selected record's share of the building's QPtot, and every printed
        ' quantity is the building-wide value times this share. Example: ce.QPtot = 300 and
        ' edif.QPtot = 1200 give kUtili = 0.25, so a gas value edif(1) = 2000 prints as 500.0 Sm³.
        Dim kUtili As Double

        ' ce sempre record certificato per EP globale, e quindi spazio usi energetici
        Select Case IDcert

            Case -1 ' destinazione non residenziale
                ce = edif.certConv
                kUtili = ce.QPtot / edif.QPtot

            ' With IDcert = 0 the building record itself is used, so quantities are printed
            ' unscaled.
            Case 0
                ce = edif.certEdif
                kUtili = 1

            Case Else
                ' certificati is indexed from zero while positive IDcert values start at 1, so
                ' IDcert = 3 reads certificati(2).
                ce = edif.certificati(IDcert - 1)
                kUtili = ce.QPtot / edif.QPtot

        End Select

        ' Banner table with a 14.0 cm column and a 4.4 cm column, 18.4 cm in total, the same width
        ' as the seven columns of tPrest below (0.3 + 0.4 + 1.2 + 7.2 + 4.2 + 4.8 + 0.3).
        Dim tCorpo As MigraDoc.DocumentObjectModel.Tables.Table = sec.AddTable
        tCorpo.AddColumn("14.0cm")
        tCorpo.AddColumn("4.4cm")
        tCorpo.Borders.Width = 0
        tCorpo.Borders.Color = verde
        Dim rwConfInt As MigraDoc.DocumentObjectModel.Tables.Row = tCorpo.AddRow
        rwConfInt.Borders.Top.Width = 3

        Dim chead As MigraDoc.DocumentObjectModel.Tables.Cell = rwConfInt.Cells(0)
        chead.Shading.Color = verde
        chead.AddParagraph("PRESTAZIONE ENERGETICA GLOBALE DEGLI IMPIANTI E CONSUMI STIMATI")
        chead.Style = "Heading1"
        chead.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        ' The second banner row merges both columns so the explanatory text spans the full width.
        rwConfInt = tCorpo.AddRow
        rwConfInt.Cells(0).MergeRight = 1
        rwConfInt.Cells(0).AddParagraph("La sezione riporta l’indice di prestazione energetica rinnovabile e non rinnovabile, nonché una stima dell’energia consumata annualmente dall’immobile secondo un uso standard.")
        ''' fine sezione descrittiva

        sec.AddParagraph.Format.Font.Size = 2

        ' A 2-point empty paragraph was added just before this table as a thin gap. Columns 0 and
        ' 6 are narrow side margins, 1 and 2 hold the checkbox image with their shared border
        ' removed, 3 names the source, 4 holds the annual quantity, and 5 holds the global
        ' indices; columns 4 and 5 are centred.
        Dim tPrest As MigraDoc.DocumentObjectModel.Tables.Table = sec.AddTable
        tPrest.AddColumn("0.3cm")
        tPrest.AddColumn("0.4cm")
        tPrest.AddColumn("1.2cm")
        tPrest.AddColumn("7.2cm")
        tPrest.AddColumn("4.2cm")
        tPrest.AddColumn("4.8cm")
        tPrest.AddColumn("0.3cm")
        tPrest.Borders.Color = verde
        tPrest.Borders.Width = 1
        tPrest.Columns(1).Borders.Right.Width = 0
        tPrest.Columns(2).Borders.Left.Width = 0
        tPrest.Columns(4).Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        tPrest.Columns(5).Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center

        Dim rwPrest As MigraDoc.DocumentObjectModel.Tables.Row = tPrest.AddRow
        With rwPrest.Cells(0)
            ' MergeRight 6 makes the title cell span all seven columns.
            .MergeRight = 6
            .Borders.Bottom.Width = 0
            .AddParagraph("Prestazioni energetiche degli impianti e stima dei consumi di energia")
            .Style = "Heading2"
        End With
        rwPrest = tPrest.AddRow

        With rwPrest
            .Shading.Color = MigraDoc.DocumentObjectModel.Colors.LightGray
            .VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
            .Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
            .Format.Font.Bold = True
            .TopPadding = "0.2cm"
            .BottomPadding = "0.2cm"
        End With
        With rwPrest.Cells(0)
            ' Cells 0 to 2 of the header row are merged and made transparent without top or bottom
            ' borders, so they read as part of the left margin rather than a header cell.
            .MergeRight = 2
            .Borders.Top.Width = 0
            .Borders.Bottom.Width = 0
            .Shading.Color = MigraDoc.DocumentObjectModel.Colors.Transparent
        End With
        rwPrest.Cells(3).AddParagraph("FONTI ENERGETICHE UTILIZZATE")
        With rwPrest.Cells(4)
            .AddParagraph("Quantità annua consumata in uso standard")
            .AddParagraph("(specificare unità di misura)")
        End With
        rwPrest.Cells(5).AddParagraph("Indici di prestazione energetica globali ed emissioni")
        With rwPrest.Cells(6)
            .Shading.Color = MigraDoc.DocumentObjectModel.Colors.Transparent
            ' Merging down 14 rows covers this header (row 1) and the fourteen source rows (rows 2
            ' to 15), forming the right margin strip; the count must follow the number of source
            ' rows.
            .MergeDown = 14
            .Borders.Top.Width = 0
            .Borders.Bottom.Width = 0
        End With

        ' Every edif(index) read below comes after this call, so the fuel rows must stay after it.
        edif.CalcUsoCombust()

        ' Each source row follows one pattern. Column 2 shows an empty-box image when the edif
        ' value is exactly zero and a crossed-box image otherwise, and column 4 shows the value
        ' times kUtili with one decimal, only when it is strictly greater than zero. A negative
        ' value therefore gets the crossed box but no quantity.
        rwPrest = tPrest.AddRow  ' energia elettrica da rete
        rwPrest.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center

        With rwPrest.Cells(0)
            ' Cell 0 merges down 13 rows, rows 2 to 15, giving the left margin strip beside all
            ' fourteen sources.
            .MergeDown = 13
            .Borders.Top.Width = 0
            .Borders.Bottom.Width = 0
        End With

        rwPrest.Cells(1).Borders.Right.Width = 0

        With rwPrest.Cells(2)
            .Borders.Left.Width = 0
            If edif(0) = 0 Then
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")

            Else
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroce.png")
            End If
        End With

        rwPrest.Cells(3).AddParagraph("Energia elettrica da rete")

        If edif(0) > 0 Then
            rwPrest.Cells(4).AddParagraph((edif(0) * kUtili).ToString("0.0") & " kWh")
        End If

        With rwPrest.Cells(5)
            ' MergeDown 4 spans rows 2 to 6 (electricity, gas, GPL, coal, oil) for the
            ' non-renewable index; the renewable block starts on the next row.
            .MergeDown = 4
            .AddParagraph("Indice della prestazione energetica non rinnovabile")
            ' The index name is a plain paragraph "EP" followed by a subscript FormattedText run,
            ' so the suffix is rendered lowered on the same line.
            Dim pNren As MigraDoc.DocumentObjectModel.Paragraph = .AddParagraph("EP")
            Dim lbl As New MigraDoc.DocumentObjectModel.FormattedText
            lbl.AddText("gl,nren")
            lbl.Subscript = True
            pNren.Add(lbl)
            .AddParagraph("kWh/m² anno")
            .AddParagraph(ce.EPnren.ToString("0.0"))
        End With

        rwPrest = tPrest.AddRow  ' gas naturale
        rwPrest.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
        ' Rows alternate LightGray shading starting here, and shaded rows use the grey image
        ' variants so the checkbox matches the row background.
        rwPrest.Shading.Color = MigraDoc.DocumentObjectModel.Colors.LightGray

        With rwPrest.Cells(2)

            If edif(1) = 0 Then
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadratoGrigio.png")
            Else
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroceGrigio.png")
            End If
        End With

        rwPrest.Cells(3).AddParagraph("Gas naturale")

        If edif(1) > 0 Then
            rwPrest.Cells(4).AddParagraph((edif(1) * kUtili).ToString("0.0") & " Sm³")
        End If

        rwPrest = tPrest.AddRow  ' gpl
        rwPrest.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center

        With rwPrest.Cells(2)

            If edif(2) = 0 Then
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")
            Else
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroce.png")
            End If
        End With

        rwPrest.Cells(3).AddParagraph("GPL")
        If edif(2) > 0 Then
            rwPrest.Cells(4).AddParagraph((edif(2) * kUtili).ToString("0.0") & " Sm³")
        End If

        rwPrest = tPrest.AddRow  ' carbone
        rwPrest.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
        rwPrest.Shading.Color = MigraDoc.DocumentObjectModel.Colors.LightGray

        With rwPrest.Cells(2)

            ' Coal reads index 5 rather than 3: the row order differs from the index order, and
            ' indices 3 and 4 are used together on the next row.
            If edif(5) = 0 Then
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadratoGrigio.png")
            Else
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroceGrigio.png")
            End If
        End With

        rwPrest.Cells(3).AddParagraph("Carbone")

        If edif(5) > 0 Then
            rwPrest.Cells(4).AddParagraph((edif(5) * kUtili).ToString("0.0") & " kg")
        End If

        rwPrest = tPrest.AddRow  ' olio e gasolio
        rwPrest.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center

        With rwPrest.Cells(2)
            ' Gas oil and fuel oil share one row, so indices 3 and 4 are summed before the test
            ' and before scaling. For example, 100 + 50 with kUtili 0.5 prints 75.0 kg.
            If edif(3) + edif(4) = 0 Then
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")
            Else
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroce.png")
            End If
        End With

        rwPrest.Cells(3).AddParagraph("Gasolio e Olio combustibile")

        If edif(3) + edif(4) > 0 Then
            rwPrest.Cells(4).AddParagraph(((edif(3) + edif(4)) * kUtili).ToString("0.0") & " kg")
        End If

        rwPrest = tPrest.AddRow  ' biomasse solide
        rwPrest.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
        rwPrest.Shading.Color = MigraDoc.DocumentObjectModel.Colors.LightGray

        With rwPrest.Cells(2)
            If edif(6) = 0 Then
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadratoGrigio.png")
            Else
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroceGrigio.png")
            End If
        End With

        rwPrest.Cells(3).AddParagraph("Biomasse solide")
        If edif(6) > 0 Then
            rwPrest.Cells(4).AddParagraph((edif(6) * kUtili).ToString("0.0") & " kg")
        End If

        With rwPrest.Cells(5)
            ' The second column-5 block spans rows 7 to 11 (solid biomass to wind) for the
            ' renewable index, and its shading is made transparent although this row is grey.
            .MergeDown = 4
            .Shading.Color = MigraDoc.DocumentObjectModel.Colors.Transparent
            .AddParagraph("Indice della prestazione energetica rinnovabile")
            Dim pNren As MigraDoc.DocumentObjectModel.Paragraph = .AddParagraph("EP")
            Dim lbl As New MigraDoc.DocumentObjectModel.FormattedText
            lbl.AddText("gl,ren")
            lbl.Subscript = True
            pNren.Add(lbl)
            .AddParagraph("kWh/m² anno")
            .AddParagraph(ce.EPren.ToString("0.0"))
        End With

        rwPrest = tPrest.AddRow  ' biomasse liquide

        rwPrest.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
        With rwPrest.Cells(2)
            If edif(7) = 0 Then
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")
            Else
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroce.png")
            End If
        End With

        rwPrest.Cells(3).AddParagraph("Biomasse liquide")
        If edif(7) > 0 Then
            rwPrest.Cells(4).AddParagraph((edif(7) * kUtili).ToString("0.0") & " kg")
        End If

        rwPrest = tPrest.AddRow  ' biomasse gas
        rwPrest.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
        rwPrest.Shading.Color = MigraDoc.DocumentObjectModel.Colors.LightGray
        ' Biomass gas, wind, district cooling and the Other row read no edif index, so they always
        ' show an empty box and no quantity.
        rwPrest.Cells(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadratoGrigio.png")
        rwPrest.Cells(3).AddParagraph("Biomasse gassose")

        rwPrest = tPrest.AddRow  ' solare FV

        rwPrest.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
        With rwPrest.Cells(2)
            If edif(11) = 0 Then
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")
            Else
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroce.png")
            End If
        End With

        rwPrest.Cells(3).AddParagraph("Solare fotovoltaico")
        If edif(11) > 0 Then
            rwPrest.Cells(4).AddParagraph((edif(11) * kUtili).ToString("0.0") & " kWh")
        End If

        rwPrest = tPrest.AddRow  ' solare t
        rwPrest.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
        rwPrest.Shading.Color = MigraDoc.DocumentObjectModel.Colors.LightGray
        With rwPrest.Cells(2)
            If edif(12) = 0 Then
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadratoGrigio.png")
            Else
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroceGrigio.png")
            End If
        End With

        rwPrest.Cells(3).AddParagraph("Solare termico")
        If edif(12) > 0 Then
            rwPrest.Cells(4).AddParagraph((edif(12) * kUtili).ToString("0.0") & " kWh")
        End If

        rwPrest = tPrest.AddRow  ' eolico

        rwPrest.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center

        rwPrest.Cells(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")
        rwPrest.Cells(3).AddParagraph("Eolico")
        With rwPrest.Cells(5)
            ' The CO2 block merges down 3, rows 12 to 15, ending column 5 on the last source row.
            .MergeDown = 3
            ' The subscript 2 is appended with the same FormattedText technique used for the EP
            ' labels.
            Dim otext As MigraDoc.DocumentObjectModel.Paragraph = .AddParagraph("Emissioni di CO")
            Dim lbl As New MigraDoc.DocumentObjectModel.FormattedText
            lbl.AddText("2")
            lbl.Subscript = True
            otext.Add(lbl)
            .AddParagraph("kg/m² anno")
            .AddParagraph(ce.CO2.ToString("0.0"))
        End With

        rwPrest = tPrest.AddRow  ' teleriscaldamento
        rwPrest.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
        rwPrest.Shading.Color = MigraDoc.DocumentObjectModel.Colors.LightGray

        With rwPrest.Cells(2)
            If edif(9) = 0 Then
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadratoGrigio.png")
            Else
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrCroceGrigio.png")
            End If
        End With

        rwPrest.Cells(3).AddParagraph("Teleriscaldamento")
        If edif(9) > 0 Then
            rwPrest.Cells(4).AddParagraph((edif(9) * kUtili).ToString("0.0") & " kWh")
        End If

        rwPrest = tPrest.AddRow  ' teleraffrescamento
        rwPrest.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
        rwPrest.Cells(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadrato.png")
        rwPrest.Cells(3).AddParagraph("Teleraffrescamento")

        rwPrest = tPrest.AddRow   ' eventuale altro 
        rwPrest.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
        rwPrest.Shading.Color = MigraDoc.DocumentObjectModel.Colors.LightGray
        ' Last source row: its margin cells have no bottom border, so the side strips stay open
        ' down to the closing row.
        rwPrest.Cells(0).Borders.Bottom.Width = 0
        rwPrest.Cells(2).AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\quadratoGrigio.png")
        rwPrest.Cells(3).AddParagraph("Altro (specificare)")
        rwPrest.Cells(6).Borders.Bottom.Width = 0

        ' The closing row merges all seven columns and drops its top border, so the table frame
        ' closes beneath the margin strips.
        rwPrest = tPrest.AddRow  ' chiusura tabella
        With rwPrest.Cells(0)
            .MergeRight = 6
            .Borders.Top.Width = 0
        End With

    End Sub

End Class
