' Builds two parts of the energy performance certificate with MigraDoc: the "other general energy
' data" and building-detail tables, and the recommendations table. ScriviAltriDati and ScriviRacc
' each pick a certificate from Prog.edif by the same IDcert code (-1 conventional, 0 whole
' building, n > 0 the unit at UnitImm(n - 1)). They then append tables to the given section in a
' fixed order. For IDcert -1 the recommendations are drawn in dark gray with placeholders.
' DefTabImp configures a ten-column table the same way. Every table spans 18.4cm in total.
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Tables

Partial Module ModAPE
    ''' <summary>
    ''' Adds ten columns totalling 18.4cm, like the other tables here, then formats them. The
    ''' Columns(n) calls must follow the AddColumn calls, because the indexes only exist once the
    ''' columns have been added.
    ''' </summary>
    Private Sub DefTabImp(ByRef tab As Table, IDc As Integer)
        With tab
            .AddColumn("2.7cm")
            .AddColumn("4.0cm")
            .AddColumn("1.9cm")
            .AddColumn("1.5cm")
            .AddColumn("1.5cm")
            .AddColumn("1.5cm")
            .AddColumn("1.1cm")
            .AddColumn("1.0cm")
            .AddColumn("1.6cm")
            .AddColumn("1.6cm")
            .Columns(0).Shading.Color = verdino1
            .Borders.Width = 1
            .Borders.Color = verde
            .TopPadding = "0.1cm"
            .BottomPadding = "0.1cm"
            .Format.Font.Size = 9
            .Columns(0).Format.Font.Size = 10
            .Columns(1).Format.Font.Bold = True
            .Columns(3).Format.Font.Size = 7
            .Columns(5).Format.Alignment = ParagraphAlignment.Right
            .Columns(6).Format.Alignment = ParagraphAlignment.Right
            .Columns(8).Format.Alignment = ParagraphAlignment.Right
            .Columns(9).Format.Alignment = ParagraphAlignment.Right
            ' For the conventional certificate (-1), column 6 is switched from right to centre
            ' alignment. This works only because it runs after the general alignment lines above.
            If IDc = -1 Then
                .Columns(6).Format.Alignment = ParagraphAlignment.Center
                .Columns(6).Format.Font.Color = Colors.DarkGray
                .Columns(7).Format.Font.Color = Colors.DarkGray
            End If
        End With
    End Sub
    ''' <summary>
    ''' Writes the general energy data and building-detail tables for one certificate. The exported
    ''' energy is scaled by that certificate's share of the building's QPtot.
    ''' </summary>
    Private Sub ScriviAltriDati(ByRef sec As Section, IDcert As Integer)
        ' The new instance is always replaced in the Select below, so its initial contents are
        ' never used.
        Dim c As New ClsCertificato
        Dim fatt As Double
        ' fatt divides by the building's QPtot, so with a zero total nothing is written for any
        ' certificate.
        If Prog.edif.QPtot = 0 Then Exit Sub
        'vedi quale certificato
        Select Case IDcert
            ' fatt is the certificate's QPtot over the building's, e.g. a unit with 250 out of
            ' 1000 gives 0.25. The whole building (0) uses 1.
            Case -1
                c = Prog.edif.certConv
                fatt = c.QPtot / Prog.edif.QPtot
            Case 0
                c = Prog.edif.certEdif
                fatt = 1
            Case Else
                ' UnitImm is indexed from zero, so IDcert 1 reads UnitImm(0).
                c = Prog.edif.UnitImm(IDcert - 1)
                fatt = c.QPtot / Prog.edif.QPtot
        End Select
        'tabella altri dati energetici generali
        With sec.AddTable
            .AddColumn("6.7cm")
            .AddColumn("11.7cm")
            .Borders.Width = 0
            .Borders.Color = verde
            With .AddRow
                .Borders.Top.Width = 3
                With .Cells(0)
                    .Shading.Color = verde
                    .AddParagraph("ALTRI DATI ENERGETICI GENERALI")
                    .Style = "Heading1"
                    .Format.Alignment = ParagraphAlignment.Center
                End With
            End With
        End With
        ' A 2-point empty paragraph keeps the following table just apart from the heading bar.
        sec.AddParagraph().Format.Font.Size = 2
        With sec.AddTable
            .AddColumn("4.4cm")
            .AddColumn("3.2cm")
            .AddColumn("2.4cm")
            .AddColumn("3.2cm")
            .AddColumn("5.2cm")
            .Borders.Width = 1
            .Borders.Color = verde
            .Format.Font.Bold = True
            .TopPadding = "0.1cm"
            .BottomPadding = "0.1cm"
            With .AddRow
                With .Cells(0)
                    .Shading.Color = verdino1
                    .AddParagraph("Energia esportata")
                End With
                With .Cells(1)
                    ' Removing the shared border between value and unit makes cells 1 and 2 read
                    ' as one field.
                    .Borders.Right.Width = 0
                    .Format.Alignment = ParagraphAlignment.Right
                    ' Photovoltaic plus residual electric export, scaled by fatt, with one
                    ' decimal: (1200 + 300) × 0.25 gives 375.0.
                    .AddParagraph(((Prog.edif.FotoVoltTot.Elettr.QexpTot + Prog.edif.ElettrRes.QexpTot) * fatt _
                                  ).ToString("0.0"))
                End With
                With .Cells(2)
                    .Borders.Left.Width = 0
                    .AddParagraph("kWh/anno")
                End With
                With .Cells(3)
                    .Borders.Right.Width = 0
                    .AddParagraph("Vettore energetico:")
                End With
                With .Cells(4)
                    .Borders.Left.Width = 0
                    ' Tests the unscaled building total, so the label depends on building-wide
                    ' export and not on fatt. With no export, a blank line is drawn instead of the
                    ' carrier name.
                    If Prog.edif.FotoVoltTot.Elettr.QexpTot + Prog.edif.ElettrRes.QexpTot = 0 Then
                        .AddParagraph("________________")
                    Else
                        .AddParagraph("Elettricità")
                    End If
                End With
            End With
        End With
        sec.AddParagraph()
        With sec.AddTable
            .AddColumn("8.4cm")
            .AddColumn("10.0cm")
            .Borders.Width = 0
            .Borders.Color = verde
            With .AddRow
                .Borders.Top.Width = 3
                With .Cells(0)
                    .Shading.Color = verde
                    .AddParagraph("ALTRI DATI DI DETTAGLIO DEL FABBRICATO")
                    .Style = "Heading1"
                    .Format.Alignment = ParagraphAlignment.Center
                End With
            End With
        End With
        sec.AddParagraph().Format.Font.Size = 2
        'Tabella con gli altri dati geometrici e indici energetici
        With sec.AddTable
            .AddColumn("11.0cm")
            .AddColumn("4.4cm")
            .AddColumn("3.0cm")
            .Borders.Width = 1
            .Borders.Color = verde
            .Format.Font.Bold = True
            .Columns(0).Shading.Color = verdino1
            .Columns(2).Shading.Color = verdino1
            .Columns(1).Format.Alignment = ParagraphAlignment.Center
            .Columns(2).Format.Alignment = ParagraphAlignment.Center
            .TopPadding = "0.2cm"
            .BottomPadding = "0.2cm"
            With .AddRow
                .Cells(0).AddParagraph("V - Volume riscaldato")
                ' The geometric values and indices are read directly from the chosen certificate
                ' and are not scaled by fatt.
                .Cells(1).AddParagraph(c.VolL.ToString("0.0"))
                .Cells(2).AddParagraph("m³")
            End With
            With .AddRow
                .Cells(0).AddParagraph("S - Superficie disperdente")
                .Cells(1).AddParagraph(c.SupL.ToString("0.0"))
                .Cells(2).AddParagraph("m²")
            End With
            With .AddRow
                .Cells(0).AddParagraph("Rapporto S/V")
                .Cells(1).AddParagraph(c.SV.ToString("0.00"))
                .Cells(2).AddParagraph("1/m")
            End With
            With .AddRow
                ' Subscripts are built by appending a FormattedText with Subscript set to the
                ' paragraph that holds the base letters.
                Dim p As Paragraph = .Cells(0).AddParagraph("EP")
                Dim f As New FormattedText
                f.AddText("H,nd")
                f.Subscript = True
                p.Add(f)
                .Cells(1).AddParagraph(c.EPHnd.ToString("0.00"))
                .Cells(2).AddParagraph("kWh/m²anno")
            End With
            With .AddRow
                Dim p As Paragraph = .Cells(0).AddParagraph("A")
                Dim f As New FormattedText
                f.AddText("sol,est")
                f.Subscript = True
                p.Add(f)
                p.AddText("/A")
                f = New FormattedText
                f.AddText("sup utile")
                f.Subscript = True
                p.Add(f)
                ' Double division, so an AreaN of zero yields Infinity or NaN text rather than an
                ' exception.
                .Cells(1).AddParagraph((c.AsolEst / c.AreaN).ToString("0.000"))
                .Cells(2).AddParagraph("-")
            End With
            With .AddRow
                Dim p As Paragraph = .Cells(0).AddParagraph("Y")
                Dim f As New FormattedText
                f.AddText("IE")
                f.Subscript = True
                p.Add(f)
                .Cells(1).AddParagraph(c.Yie.ToString("0.00"))
                .Cells(2).AddParagraph("W/m²K")
            End With
        End With
    End Sub
    ''' <summary>
    ''' Writes the recommendations block: a title bar, an introductory note and a six-column table.
    ''' That table has rows REN1 to REN6, filled from the certificate's datiCert. For IDcert -1 the
    ''' table keeps its layout but shows placeholders in gray.
    ''' </summary>
    Private Sub ScriviRacc(ByRef sec As Section, IDcert As Integer)
        ' Same certificate selection as ScriviAltriDati, but there is no fatt and no zero-QPtot
        ' check.
        Dim c As New ClsCertificato
        'vedi quale certificato
        Select Case IDcert
            Case -1
                c = Prog.edif.certConv
            Case 0
                c = Prog.edif.certEdif
            Case Else
                c = Prog.edif.UnitImm(IDcert - 1)
        End Select
        ' The racc entries are read at indexes 1 to 6, and raccTot holds the result of all
        ' interventions together.
        Dim cc As ClsDatiCert = c.datiCert
        Dim tab As Table = sec.AddTable
        With tab
            .AddColumn("5.6cm")
            .AddColumn("12.8cm")
            .Borders.Width = 0
            If IDcert = -1 Then
                .Borders.Color = Colors.DarkGray
            Else
                .Borders.Color = verde
            End If
        End With
        'Tabella titolo
        Dim row As Row = tab.AddRow
        row.Borders.Top.Width = 3
        With row.Cells(0)
            If IDcert = -1 Then
                .Shading.Color = Colors.DarkGray
            Else
                .Shading.Color = verde
            End If
            .AddParagraph("RACCOMANDAZIONI")
            .Style = "Heading1"
            .Format.Alignment = ParagraphAlignment.Center
        End With
        'paragrafo introduttivo
        row = tab.AddRow
        ' Spans both columns so the note uses the full 18.4cm width.
        row.Cells(0).MergeRight = 1
        If IDcert = -1 Then row.Cells(0).Format.Font.Color = Colors.DarkGray
        row.Cells(0).AddParagraph("La sezione riporta gli interventi raccomandati e la stima dei risultati conseguibili, " & _
                        "con il singolo intervento o con la realizzazione dell’insieme di essi, esprimendo una " & _
                        "valutazione di massima del potenziale di miglioramento dell’edificio o immobile " & _
                        "oggetto dell’attestato di prestazione energetica.")
        sec.AddParagraph().Format.Font.Size = 2
        'Tabella vera e propria
        tab = sec.AddTable
        With tab
            .AddColumn("1.2cm")
            .AddColumn("5.4cm")
            .AddColumn("2.4cm")
            .AddColumn("2.6cm")
            .AddColumn("4.0cm")
            .AddColumn("2.8cm")
            If IDcert = -1 Then
                .Borders.Color = Colors.DarkGray
                .Format.Font.Color = Colors.DarkGray
            Else
                .Borders.Color = verde
            End If
            .Borders.Width = 1
            .Format.Alignment = ParagraphAlignment.Center
            .Format.Font.Bold = True
        End With
        'titolo
        row = tab.AddRow
        row.TopPadding = "0.3cm"
        row.BottomPadding = "0.2cm"
        With row.Cells(0)
            ' Spans all six columns so the title runs across the whole table.
            .MergeRight = 5
            If IDcert = -1 Then
                .Shading.Color = Colors.DarkGray
            Else
                .Shading.Color = verde
            End If
            ' White text over the green or gray shading of the merged title cell.
            .Format.Font.Color = Colors.White
            Dim pTit As Paragraph = .AddParagraph("RIQUALIFICAZIONE ENERGETICA E RISTRUTTURAZIONE IMPORTANTE")
            pTit.Style = "Heading1"
            pTit.Format.Alignment = ParagraphAlignment.Center
            .AddParagraph("INTERVENTI RACCOMANDATI E RISULTATI CONSEGUIBILI")
        End With
        ' Column header row. Cells hold several paragraphs, so each label is stacked over several
        ' lines.
        row = tab.AddRow
        If IDcert = -1 Then row.Format.Font.Color = Colors.DarkGray
        row.VerticalAlignment = VerticalAlignment.Center
        row.Format.Font.Size = 9
        row.Cells(0).Format.Font.Size = 8
        row.Cells(0).AddParagraph("Codice")
        row.Cells(1).Format.Font.Size = 10
        row.Cells(1).AddParagraph("TIPO DI INTERVENTO RACCOMANDATO")
        row.Cells(2).AddParagraph("Comporta una Ristrutturazione importante")
        row.Cells(3).AddParagraph("Tempo di ritorno dell’investimento")
        row.Cells(3).AddParagraph("anni")
        row.Cells(4).AddParagraph("Classe Energetica")
        row.Cells(4).AddParagraph("raggiungibile con l'intervento")
        Dim p As Paragraph = row.Cells(4).AddParagraph("(EP")
        Dim f As New FormattedText
        f.AddText("gl,nren")
        f.Subscript = True
        p.Add(f)
        p.AddText(" kWh/m² anno)")
        row.Cells(5).AddParagraph("CLASSE ENERGETICA")
        row.Cells(5).AddParagraph("raggiungibile se si realizzano " & _
                             "tutti gli interventi raccomandati")
        ' REN1 is built outside the loop because its last cell is merged down over the remaining
        ' rows.
        row = tab.AddRow
        p = row.Cells(0).AddParagraph("R")
        p.Format.Font.Size = 14
        f = New FormattedText
        f.AddText("EN1")
        f.Font.Size = 7
        p.Add(f)
        ' The conventional certificate and empty interventions leave cells 1 to 4 of this row
        ' blank.
        If IDcert <> -1 AndAlso cc.racc(1).intervento <> "" Then
            row.Cells(1).AddParagraph(cc.racc(1).intervento)
            ' Only the value 1 prints "Sì"; any other value prints "No".
            If cc.racc(1).bRistrutt = 1 Then
                row.Cells(2).AddParagraph("Sì")
            Else
                row.Cells(2).AddParagraph("No")
            End If
            row.Cells(3).AddParagraph(cc.racc(1).anni.ToString)
            ' Class in 12pt, then the EP value in parentheses, with the unit in smaller type.
            p = row.Cells(4).AddParagraph(cc.racc(1).classe & " ")
            p.Format.Font.Size = 12
            f = New FormattedText
            f.AddText("(" & cc.racc(1).EP & " ")
            f.Font.Size = 10
            p.Add(f)
            f = New FormattedText
            f.AddText("kWh/m²anno")
            f.Font.Size = 7
            p.Add(f)
            f = New FormattedText
            f.AddText(")")
            f.Font.Size = 10
            p.Add(f)
        End If
        With row.Cells(5)
            ' MergeDown 5 covers this row and the five rows REN2 to REN6 added by the loop. The
            ' loop bounds and this value must stay in step.
            .MergeDown = 5
            .Format.Font.Size = 14
            .VerticalAlignment = VerticalAlignment.Center
            ' For the conventional certificate an italic X stands in for the overall class. The
            ' 8-point empty paragraph keeps the unit line in place.
            If IDcert = -1 Then
                .AddParagraph("X").Format.Font.Italic = True
                .AddParagraph().Format.Font.Size = 8
            Else
                .AddParagraph(cc.raccTot.classe)
                .AddParagraph()
                .AddParagraph(cc.raccTot.EP.ToString()).Format.Font.Size = 10
            End If
            .AddParagraph("kWh/m²anno").Format.Font.Size = 8
        End With
        ' Adds REN2 to REN6. Cell 5 is never written here, because the merge from REN1 covers it.
        For i As Integer = 2 To 6
            row = tab.AddRow
            row.VerticalAlignment = VerticalAlignment.Center
            p = row.Cells(0).AddParagraph("R")
            ' The code letter is 12pt here, while it is 14pt in REN1.
            p.Format.Font.Size = 12
            f = New FormattedText
            f.AddText("EN" & i.ToString)
            f.Font.Size = 7
            p.Add(f)
            If IDcert = -1 Then
                ' Only row REN3 carries the notice for the conventional certificate, merged across
                ' cells 1 to 4. The other rows stay empty.
                If i = 3 Then
                    row.Cells(1).MergeRight = 3
                    row.Cells(1).AddParagraph("RACCOMANDAZIONI NON RICHIESTE NELL'APE CONVENZIONALE")
                End If
            ElseIf cc.racc(i).intervento <> "" Then
                row.Cells(1).AddParagraph(cc.racc(i).intervento)
                If cc.racc(i).bRistrutt = 1 Then
                    row.Cells(2).AddParagraph("Sì")
                Else
                    row.Cells(2).AddParagraph("No")
                End If
                row.Cells(3).AddParagraph(cc.racc(i).anni.ToString)
                p = row.Cells(4).AddParagraph(cc.racc(i).classe & " ")
                p.Format.Font.Size = 12
                f = New FormattedText
                f.AddText("(" & cc.racc(i).EP & " ")
                f.Font.Size = 10
                p.Add(f)
                f = New FormattedText
                f.AddText("kWh/m²anno")
                f.Font.Size = 7
                p.Add(f)
                f = New FormattedText
                f.AddText(")")
                f.Font.Size = 10
                p.Add(f)
            End If
        Next
    End Sub
End Module
