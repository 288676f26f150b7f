' Builds the plant-detail part of a MigraDoc report section for one certificate: a green title
' bar, then a table whose rows use cells 0 to 9, listing heating, cooling, hot water, combined,
' photovoltaic, ventilation, lighting and transport. The certificate's zone list decides which of
' the building's plants are included. Each generator group is scanned twice, once to count
' generators and once to write rows, so the group's first row can merge its label and result cells
' down over the right number of rows. One row counter is shared by all generator groups. It starts
' a new page with a fresh table from defTabImp once ten rows are reached, and every later page
' holds twenty.
Imports torvemex.base
Partial Public Class FrmCreaAtt
    Inherits Form

#Region "Impianti"


    ''' <summary>
    ''' Appends the plant tables for the certificate chosen by IDcert to sec. Every figure comes
    ''' from the shared edif object and the selected certificate, and the groups are written in a
    ''' fixed order that the shared page counters depend on.
    ''' </summary>
    Private Sub ScriviImpianti(ByRef sec As MigraDoc.DocumentObjectModel.Section, ByVal IDcert As Integer)

        Dim newRow As MigraDoc.DocumentObjectModel.Tables.Row
        Dim p As MigraDoc.DocumentObjectModel.Paragraph
        Dim tabella As MigraDoc.DocumentObjectModel.Tables.Table
        ' The new instance is replaced in the Select Case below, so cert ends up referring to one
        ' of edif's certificate objects.
        Dim cert As New ClsCertificato
        Dim rif, f, c As Integer
        ' NumGenRisc is the number of rows of the current group still due on the current table,
        ' and NumGen numbers the rows within a group. NumGenTot counts rows in the current table
        ' across all generator groups and is reset only at a page break. NumGenComb counts
        ' hot-water generators with CatGen 0 for the combined section.
        Dim NumGenRisc As Integer
        Dim NumGenTot As Integer
        Dim NumGen As Integer
        Dim NumGenComb As Integer
        Dim fitt As Boolean
        ' Row limit per table: 10 on the first page, raised to 20 after the first page break.
        Dim MaxImp As Integer
        Dim kg, key As Double

        ' With no total QPtot nothing is written at all, which also keeps the ratio divisions
        ' below from dividing by zero.
        If edif.QPtot = 0 Then Exit Sub

        ' IDcert -1 picks certConv and 0 picks certEdif. Any other value n picks certificati(n -
        ' 1), so positive IDs are 1-based. key is set only in the -1 and positive branches.
        Select Case IDcert
            Case -1
                cert = edif.certConv
                key = cert.QPtot / edif.QPtot
            Case 0
                cert = edif.certEdif
            Case Else
                cert = edif.certificati(IDcert - 1)
                key = cert.QPtot / edif.QPtot
        End Select

        ' The first table is only a title bar: two columns with zero-width borders and a single
        ' row with a thick top border, whose first cell holds the heading.
        tabella = sec.AddTable()
        With tabella
            .AddColumn("8.6cm")
            .AddColumn("9.8cm")
            .Borders.Width = 0
            .Borders.Color = verde
        End With

        newRow = tabella.AddRow()
        newRow.Borders.Top.Width = 3

        With newRow.Cells(0)
            .Shading.Color = verde
            .AddParagraph("DATI DI DETTAGLIO DEGLI IMPIANTI")
            .Style = "Heading1"
            .Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        End With

        ' A 2-point empty paragraph is a thin spacer between the title bar and the plant table.
        p = sec.AddParagraph
        p.Format.Font.Size = 2

        ' defTabImp lays out the columns of the plant table. It is called again after every page
        ' break, so each page's table has the same layout.
        tabella = sec.AddTable()
        defTabImp(tabella, IDcert)

        ' Header row: cells 0 to 5 describe the generator, 6 and 7 hold the efficiency value and
        ' its symbol, and 8 and 9 hold the renewable and non-renewable indices.
        newRow = tabella.AddRow()

        With newRow
            .Shading.Color = verdino2
            .VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
            .Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
            .Format.Font.Bold = True
        End With

        newRow.Format.Font.Size = 9
        newRow.Cells(0).AddParagraph("Servizio energetico")
        newRow.Cells(1).AddParagraph("Tipo di impianto")
        newRow.Cells(2).AddParagraph("Anno di installazione")
        newRow.Cells(3).AddParagraph("Codice catasto regionale impianti termici")
        newRow.Cells(4).AddParagraph("Vettore energetico utilizzato")
        newRow.Cells(5).AddParagraph("Potenza nominale kW")

        ' Merging cell 6 right over cell 7 lets the efficiency caption span both the value column
        ' and the symbol column, which data rows fill separately.
        newRow.Cells(6).MergeRight = 1
        newRow.Cells(6).AddParagraph("Efficienza media stagionale")
        ' For IDcert -1 the efficiency is not shown: the caption cell is greyed and flagged, and
        ' the rows that carry an efficiency write "-" instead of a value.
        If IDcert = -1 Then
            newRow.Cells(6).Shading.Color = MigraDoc.DocumentObjectModel.Colors.Transparent
            newRow.Cells(6).Format.Font.Color = MigraDoc.DocumentObjectModel.Colors.DarkGray
            p = newRow.Cells(6).AddParagraph("NON RICHIESTA")
            p.Format.Font.Size = 7
        End If

        With newRow.Cells(8)
            .Format.Font.Size = 12
            .Format.Font.Bold = False
            .AddParagraph("EPren")
        End With

        With newRow.Cells(9)
            .Format.Font.Size = 12
            .Format.Font.Bold = False
            .AddParagraph("EPnren")
        End With

        ' The limit is set before any generator group, so the first page allows ten rows. fitt is
        ' reused below as the flag for "this plant serves one of the certificate's zones".
        MaxImp = 10
        fitt = False

        ' When BriscAssente is 1, a single fictitious heating row replaces the real generators. It
        ' does not advance NumGenTot, so it does not count toward the page limit.
        If cert.BriscAssente = 1 Then

            'RISCALDAMENTO FITTIZIO
            newRow = tabella.AddRow

            newRow.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center

            newRow.Cells(0).AddParagraph("Climatizzazione invernale")
            p = newRow.Cells(1).AddParagraph()
            p.AddFormattedText("Impianto fittizio", MigraDoc.DocumentObjectModel.TextFormat.Bold)
            If IDcert = -1 Then
                newRow.Cells(6).AddParagraph("-")
            Else
                ' Fixed text with a comma separator, unlike the culture-dependent ToString values
                ' used elsewhere.
                newRow.Cells(6).AddParagraph("0,77")
            End If

            newRow.Cells(7).Format.Font.Size = 14
            ' The letter h in the Symbol font prints as the Greek eta. The subscript letter
            ' appended in another font completes the efficiency symbol: H, C and W are used for
            ' heating, cooling and hot water.
            p = newRow.Cells(7).AddParagraph("h")
            p.Format.Font.Name = "Symbol"

            Dim str As New MigraDoc.DocumentObjectModel.FormattedText
            str.AddText("H")
            str.FontName = "Century Gothic"
            str.Subscript = True
            p.Add(str)

            ' The fictitious row still reports the certificate's own heating indices.
            newRow.Cells(8).AddParagraph(cert.EPHren.ToString("0.0"))
            newRow.Cells(9).AddParagraph(cert.EPHnren.ToString("0.0"))

        Else

            '///////////////////////////////////////////////////
            'RISCALDAMENTO REALE
            '///////////////////////////////////////////////////

            'conteggio numero generatori effettivamente considerati nel certificato
            NumGenRisc = 0
            NumGen = 0

            ' First pass only counts. A heating plant c counts when any zone of the certificate
            ' has maxImpRisc(c) above zero, and then all of its generators are added to
            ' NumGenRisc.
            For c = 0 To edif.impRisc.Count - 1

                fitt = False
                ' indZone holds 1-based zone numbers, hence the i - 1 into zoneH.
                For Each i As Integer In cert.indZone
                    If edif.zoneH(i - 1).maxImpRisc(c) > 0 Then
                        fitt = True
                        Exit For
                    End If
                Next

                If fitt Then
                    With edif.impRisc(c)
                        NumGenRisc += .generazione.generatori.Count
                    End With
                End If

            Next

            ' Second pass repeats the same zone test and writes one row per generator. The total
            ' from the first pass must be known before the first row is written, because that row
            ' merges down over the group.
            If NumGenRisc > 0 Then

                For c = 0 To edif.impRisc.Count - 1

                    fitt = False
                    For Each i As Integer In cert.indZone
                        If edif.zoneH(i - 1).maxImpRisc(c) > 0 Then
                            fitt = True
                            Exit For
                        End If
                    Next

                    If fitt Then
                        With edif.impRisc(c).generazione.generatori
                            If .Count > 0 Then

                                For c1 As Integer = 1 To .Count

                                    NumGen += 1 : NumGenTot += 1
                                    ' Page break example, with 13 heating generators and no
                                    ' earlier rows: rows 1 to 10 fill the first table. On the
                                    ' 11th, NumGenTot is 11, so NumGenRisc drops by Math.Min(10,
                                    ' 10) to 3, a page and a new table start, MaxImp becomes 20,
                                    ' and this row restarts the group label. NumGenRisc is reduced
                                    ' before MaxImp is raised, so the cap is the limit of the page
                                    ' just filled.
                                    If NumGenTot > MaxImp Then
                                        NumGenRisc -= Math.Min(MaxImp, NumGen - 1)
                                        NumGenTot = 1
                                        sec.AddPageBreak()
                                        If MaxImp = 10 Then MaxImp = 20

                                        ' The new table is added after the page break, so the
                                        ' remaining rows start at the top of the next page.
                                        tabella = sec.AddTable()
                                        defTabImp(tabella, IDcert)

                                    End If

                                    newRow = tabella.AddRow()
                                    newRow.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center

                                    ' The group's first row, and its first row on a new page,
                                    ' carry the label and the shared cells. Heating merges
                                    ' Math.Min(NumGenRisc - 1, MaxImp - 1) rows: 13 generators
                                    ' give 9 on the first page and Math.Min(2, 19) = 2 on the
                                    ' next.
                                    If NumGen = 1 Or NumGenTot = 1 Then
                                        newRow.Cells(0).MergeDown = Math.Min(NumGenRisc - 1, MaxImp - 1)
                                        newRow.Cells(0).AddParagraph("Climatizzazione invernale")
                                    End If

                                    p = newRow.Cells(1).AddParagraph()
                                    p.AddFormattedText(NumGen.ToString & " - ", MigraDoc.DocumentObjectModel.TextFormat.Bold)
                                    p.AddText(SnomeGen(.Item(c1 - 1).CatGen) & " - " & .Item(c1 - 1).descr)

                                    newRow.Cells(2).AddParagraph(.Item(c1 - 1).Anno.ToString)
                                    newRow.Cells(3).AddParagraph(.Item(c1 - 1).catasto)
                                    newRow.Cells(4).AddParagraph(ScombustRid(.Item(c1 - 1).IndCombust))

                                    ' The rated power shown is PhiPnTot, falling back to PhiPn
                                    ' when the total is zero.
                                    kg = .Item(c1 - 1).PhiPnTot
                                    If kg = 0 Then kg = .Item(c1 - 1).PhiPn
                                    newRow.Cells(5).AddParagraph(kg.ToString("0.0"))

                                    ' Efficiency, symbol and index cells are written only on this
                                    ' first row and merged down. One certificate-wide value
                                    ' therefore covers all of the group's generators on this page.
                                    If NumGen = 1 Or NumGenTot = 1 Then
                                        newRow.Cells(6).MergeDown = Math.Min(NumGenRisc - 1, MaxImp - 1)
                                        If IDcert = -1 Then
                                            newRow.Cells(6).AddParagraph("-")
                                        Else
                                            newRow.Cells(6).AddParagraph(cert.EtaHgl.ToString("0.00"))
                                        End If

                                        newRow.Cells(7).MergeDown = Math.Min(NumGenRisc - 1, MaxImp - 1)
                                        newRow.Cells(7).Format.Font.Size = 14
                                        p = newRow.Cells(7).AddParagraph("h")
                                        p.Format.Font.Name = "Symbol"

                                        Dim str As New MigraDoc.DocumentObjectModel.FormattedText
                                        str.AddText("H")
                                        str.FontName = "Century Gothic"
                                        str.Subscript = True
                                        p.Add(str)

                                        newRow.Cells(8).MergeDown = Math.Min(NumGenRisc - 1, MaxImp - 1)
                                        newRow.Cells(8).AddParagraph(cert.EPHren.ToString("0.0"))

                                        newRow.Cells(9).MergeDown = Math.Min(NumGenRisc - 1, MaxImp - 1)
                                        newRow.Cells(9).AddParagraph(cert.EPHnren.ToString("0.0"))
                                    End If

                                Next

                            End If
                        End With

                    End If

                Next

            Else

                '///////////////////////////////////////////////////
                'RISCALDAMENTO NON PRESENTE
                '///////////////////////////////////////////////////

                newRow = tabella.AddRow
                ' No heating generator serves the certificate's zones, so only the label and the
                ' eta-H symbol are written, with no indices.
                newRow.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
                newRow.Cells(0).AddParagraph("Climatizzazione invernale")
                newRow.Cells(7).Format.Font.Size = 14
                p = newRow.Cells(7).AddParagraph("h")
                p.Format.Font.Name = "Symbol"

                Dim str As New MigraDoc.DocumentObjectModel.FormattedText
                str.AddText("H")
                str.FontName = "Century Gothic"
                str.Subscript = True
                p.Add(str)

            End If

        End If

        '///////////////////////////////////////////////////
        'RAFFRESCAMENTO REALE
        '///////////////////////////////////////////////////
        'conteggio numero generatori effettivamente considerati nel certificato

        NumGenRisc = 0
        NumGen = 0

        ' Cooling plants are matched differently from heating. A zone selects plant c when its
        ' IDimpRaffr equals c + 1, so plant IDs are 1-based and an ID of 0 matches no plant.
        For c = 0 To edif.impRaffr.Count - 1

            fitt = False
            For Each i As Integer In cert.indZone
                If edif.zoneH(i - 1).IDimpRaffr = c + 1 Then
                    fitt = True
                    Exit For
                End If
            Next

            If fitt Then
                With edif.impRaffr(c)
                    NumGenRisc += .generazione.generatori.Count
                End With
            End If

        Next

        If NumGenRisc > 0 Then

            For c = 0 To edif.impRaffr.Count - 1

                fitt = False
                For Each i As Integer In cert.indZone
                    If edif.zoneH(i - 1).IDimpRaffr = c + 1 Then
                        fitt = True
                        Exit For
                    End If
                Next

                If fitt Then
                    With edif.impRaffr(c).generazione.generatori
                        If .Count > 0 Then

                            For c1 As Integer = 1 To .Count

                                ' NumGenTot carries on from the heating rows, so cooling shares
                                ' the same page limit, while NumGenRisc and NumGen were reset for
                                ' this group.
                                NumGen += 1 : NumGenTot += 1
                                If NumGenTot > MaxImp Then
                                    NumGenRisc -= Math.Min(MaxImp, NumGen - 1)
                                    NumGenTot = 1
                                    sec.AddPageBreak()
                                    If MaxImp = 10 Then MaxImp = 20

                                    tabella = sec.AddTable()
                                    defTabImp(tabella, IDcert)

                                End If

                                newRow = tabella.AddRow()
                                newRow.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center

                                ' Here the merge depth is capped by MaxImp - NumGenTot, the rows
                                ' left in the current table. Example: with 4 heating rows already
                                ' written and 3 cooling generators, the first cooling row has
                                ' NumGenTot 5 and merges Math.Min(2, 5) = 2 rows.
                                If NumGen = 1 Or NumGenTot = 1 Then
                                    newRow.Cells(0).MergeDown = Math.Min(NumGenRisc - 1, MaxImp - NumGenTot)
                                    newRow.Cells(0).AddParagraph("Climatizzazione estiva")
                                End If

                                p = newRow.Cells(1).AddParagraph()
                                p.AddFormattedText(NumGen.ToString & " - ", MigraDoc.DocumentObjectModel.TextFormat.Bold)
                                p.AddText(SnomeGen(.Item(c1 - 1).CatGen) & " - " & .Item(c1 - 1).descr)

                                newRow.Cells(2).AddParagraph(.Item(c1 - 1).Anno.ToString)
                                newRow.Cells(3).AddParagraph(.Item(c1 - 1).catasto)
                                newRow.Cells(4).AddParagraph(ScombustRid(.Item(c1 - 1).IndCombust))
                                ' Cooling power is taken from PhiPn only, with no PhiPnTot
                                ' fallback.
                                newRow.Cells(5).AddParagraph(.Item(c1 - 1).PhiPn.ToString("0.0"))

                                If NumGen = 1 Or NumGenTot = 1 Then
                                    newRow.Cells(6).MergeDown = Math.Min(NumGenRisc - 1, MaxImp - NumGenTot)
                                    If IDcert = -1 Then
                                        newRow.Cells(6).AddParagraph("-")
                                    Else
                                        newRow.Cells(6).AddParagraph(cert.EtaCgl.ToString("0.00"))
                                    End If

                                    newRow.Cells(7).MergeDown = Math.Min(NumGenRisc - 1, MaxImp - NumGenTot)
                                    newRow.Cells(7).Format.Font.Size = 14
                                    p = newRow.Cells(7).AddParagraph("h")
                                    p.Format.Font.Name = "Symbol"

                                    Dim str As New MigraDoc.DocumentObjectModel.FormattedText
                                    str.AddText("C")
                                    str.FontName = "Century Gothic"
                                    str.Subscript = True
                                    p.Add(str)

                                    newRow.Cells(8).MergeDown = Math.Min(NumGenRisc - 1, MaxImp - NumGenTot)
                                    newRow.Cells(8).AddParagraph(cert.EPCren.ToString("0.0"))

                                    newRow.Cells(9).MergeDown = Math.Min(NumGenRisc - 1, MaxImp - NumGenTot)
                                    newRow.Cells(9).AddParagraph(cert.EPCnren.ToString("0.0"))
                                End If

                            Next

                        End If
                    End With

                End If

            Next

        Else

            '///////////////////////////////////////////////////
            'RAFFRESCAMENTO NON PRESENTE
            '///////////////////////////////////////////////////

            newRow = tabella.AddRow
            ' No cooling plant serves the certificate's zones, so only the label and the eta-C
            ' symbol are written.
            newRow.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
            newRow.Cells(0).AddParagraph("Climatizzazione estiva")
            With newRow.Cells(7)
                .Format.Font.Size = 14
                p = .AddParagraph("h")
            End With

            p.Format.Font.Name = "Symbol"

            Dim str As New MigraDoc.DocumentObjectModel.FormattedText
            str.AddText("C")
            str.FontName = "Century Gothic"
            str.Subscript = True
            p.Add(str)

        End If

        '///////////////////////////////////////////////////
        'ACQUA CALDA SANITARIA
        '///////////////////////////////////////////////////

        If cert.BacsAssente = 1 Then

            ' When BacsAssente is 1, one fictitious hot-water row replaces the real generators. It
            ' has fixed efficiency text and the certificate's EPW indices, and like the fictitious
            ' heating row it does not advance NumGenTot.
            newRow = tabella.AddRow
            newRow.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center

            newRow.Cells(0).AddParagraph("Prod. acqua calda sanitaria")
            p = newRow.Cells(1).AddParagraph()
            p.AddFormattedText("Impianto fittizio", MigraDoc.DocumentObjectModel.TextFormat.Bold)
            If IDcert = -1 Then
                newRow.Cells(6).AddParagraph("-")
            Else
                newRow.Cells(6).AddParagraph("0,60")
            End If

            newRow.Cells(7).Format.Font.Size = 14
            p = newRow.Cells(7).AddParagraph("h")
            p.Format.Font.Name = "Symbol"

            Dim str As New MigraDoc.DocumentObjectModel.FormattedText
            str.AddText("W")
            str.FontName = "Century Gothic"
            str.Subscript = True
            p.Add(str)

            newRow.Cells(8).AddParagraph(cert.EPWren.ToString("0.0"))
            newRow.Cells(9).AddParagraph(cert.EPWnren.ToString("0.0"))

        Else

            '///////////////////////////////////////////////////
            'ACQUA CALDA SANITARIA REALE
            '///////////////////////////////////////////////////

            'conteggio numero generatori effettivamente considerati nel certificato
            NumGenRisc = 0
            NumGen = 0

            ' First pass adds every generator of each included hot-water plant to NumGenRisc.
            ' Those with CatGen 0 are also counted into NumGenComb for the combined section
            ' written afterwards.
            For c = 0 To edif.impAcs.Count - 1

                fitt = False
                For Each i As Integer In cert.indZone
                    If edif.zoneH(i - 1).IDimpAcs = c + 1 Then
                        fitt = True
                        Exit For
                    End If
                Next

                If fitt Then

                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    'conteggio totale generatori
                    With edif.impAcs(c)
                        For Each g As ClsGeneratore In .generazione.generatori
                            If g.CatGen = 0 Then NumGenComb += 1
                            NumGenRisc += 1
                        Next
                    End With

                End If

            Next

            'ciclo di scrittura
            For c = 0 To edif.impAcs.Count - 1

                fitt = False
                For Each i As Integer In cert.indZone
                    If edif.zoneH(i - 1).IDimpAcs = c + 1 Then
                        fitt = True
                        Exit For
                    End If
                Next

                If fitt Then
                    With edif.impAcs(c).generazione.generatori

                        ' An empty generator list makes this loop run zero times.
                        For c1 As Integer = 1 To .Count

                            ' Hot-water rows continue the shared NumGenTot after heating and
                            ' cooling.
                            NumGen += 1 : NumGenTot += 1
                            If NumGenTot > MaxImp Then
                                NumGenRisc -= Math.Min(MaxImp, NumGen - 1)
                                NumGenTot = 1
                                sec.AddPageBreak()
                                If MaxImp = 10 Then MaxImp = 20

                                tabella = sec.AddTable()
                                defTabImp(tabella, IDcert)

                            End If

                            newRow = tabella.AddRow()
                            newRow.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center

                            If NumGen = 1 Or NumGenTot = 1 Then
                                newRow.Cells(0).MergeDown = Math.Min(NumGenRisc - 1, MaxImp - NumGenTot)
                                newRow.Cells(0).AddParagraph("Prod. acqua calda sanitaria")
                            End If

                            p = newRow.Cells(1).AddParagraph()
                            p.AddFormattedText(NumGen.ToString & " - ", MigraDoc.DocumentObjectModel.TextFormat.Bold)

                            ' A CatGen 0 hot-water generator points at a heating generator.
                            ' IndImpH and IndGenH are 1-based positions in impRisc and in that
                            ' plant's generator list, and the row shows that heating generator's
                            ' name, year, register code, carrier and power.
                            If .Item(c1 - 1).CatGen = 0 Then

                                ' If either index is out of range, the exception is swallowed. The
                                ' row then keeps only its number, with the description cells
                                ' empty.
                                Try
                                    With edif.impRisc(.Item(c1 - 1).IndImpH - 1).generazione.generatori(.Item(c1 - 1).IndGenH - 1)
                                        p.AddText(modLeto.SnomeGen(.CatGen) & " - " & .descr)

                                        newRow.Cells(2).AddParagraph(.Anno.ToString)
                                        newRow.Cells(3).AddParagraph(.catasto)
                                        newRow.Cells(4).AddParagraph(ScombustRid(.IndCombust))

                                        kg = .PhiPnTot
                                        If kg = 0 Then kg = .PhiPn
                                        newRow.Cells(5).AddParagraph(kg.ToString("0.0"))
                                    End With
                                Catch
                                End Try

                            Else

                                p.AddText(SnomeGen(.Item(c1 - 1).CatGen) & " - " & .Item(c1 - 1).descr)

                                newRow.Cells(2).AddParagraph(.Item(c1 - 1).Anno.ToString)
                                newRow.Cells(3).AddParagraph(.Item(c1 - 1).catasto)
                                newRow.Cells(4).AddParagraph(ScombustRid(.Item(c1 - 1).IndCombust))

                                kg = .Item(c1 - 1).PhiPnTot
                                If kg = 0 Then kg = .Item(c1 - 1).PhiPn
                                newRow.Cells(5).AddParagraph(kg.ToString("0.0"))

                            End If

                            ' As in cooling, the shared cells merge down over at most the rows
                            ' left in the current table.
                            If NumGen = 1 Or NumGenTot = 1 Then
                                newRow.Cells(6).MergeDown = Math.Min(NumGenRisc - 1, MaxImp - NumGenTot)
                                If IDcert = -1 Then
                                    newRow.Cells(6).AddParagraph("-")
                                Else
                                    newRow.Cells(6).AddParagraph(cert.EtaWgl.ToString("0.00"))
                                End If

                                newRow.Cells(7).MergeDown = Math.Min(NumGenRisc - 1, MaxImp - NumGenTot)
                                newRow.Cells(7).Format.Font.Size = 14
                                p = newRow.Cells(7).AddParagraph("h")
                                p.Format.Font.Name = "Symbol"

                                Dim str As New MigraDoc.DocumentObjectModel.FormattedText
                                str.AddText("W")
                                str.FontName = "Century Gothic"
                                str.Subscript = True
                                p.Add(str)

                                newRow.Cells(8).MergeDown = Math.Min(NumGenRisc - 1, MaxImp - NumGenTot)
                                newRow.Cells(8).AddParagraph(cert.EPWren.ToString("0.0"))

                                newRow.Cells(9).MergeDown = Math.Min(NumGenRisc - 1, MaxImp - NumGenTot)
                                newRow.Cells(9).AddParagraph(cert.EPWnren.ToString("0.0"))
                            End If

                        Next

                    End With

                End If

            Next

            'ACQUA CALDA SANITARIA ESCLUSIVAMENTE COUMINATE
            '//////////////////////////////////////////////
            NumGen = 0

            ' The combined section lists only the CatGen 0 hot-water generators counted earlier.
            ' NumGenRisc is set to that count so the label merges over exactly those rows. NumGen
            ' was reset just above, so numbering restarts at 1 while NumGenTot keeps counting
            ' toward the page limit.
            If NumGenComb > 0 Then

                NumGenRisc = NumGenComb

                For c = 0 To edif.impAcs.Count - 1

                    fitt = False
                    For Each i As Integer In cert.indZone
                        If edif.zoneH(i - 1).IDimpAcs = c + 1 Then
                            fitt = True
                            Exit For
                        End If
                    Next

                    If fitt Then
                        With edif.impAcs(c).generazione.generatori
                            For c1 As Integer = 1 To .Count

                                If .Item(c1 - 1).CatGen = 0 Then

                                    ' Only CatGen 0 generators advance the counters here, matching
                                    ' the NumGenComb count.
                                    NumGen += 1 : NumGenTot += 1
                                    If NumGenTot > MaxImp Then
                                        NumGenRisc -= Math.Min(MaxImp, NumGen - 1)
                                        NumGenTot = 1
                                        sec.AddPageBreak()
                                        If MaxImp = 10 Then MaxImp = 20

                                        tabella = sec.AddTable()
                                        defTabImp(tabella, IDcert)

                                    End If

                                    newRow = tabella.AddRow()
                                    newRow.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center

                                    If NumGen = 1 Or NumGenTot = 1 Then
                                        newRow.Cells(0).MergeDown = Math.Min(NumGenRisc - 1, MaxImp - NumGenTot)
                                        newRow.Cells(0).AddParagraph("Impianti combinati")
                                    End If

                                    Try

                                        ' The guard keeps IndGenH between 1 and the heating
                                        ' plant's generator count. An out-of-range IndImpH still
                                        ' throws inside the Try and is reported in a message box.
                                        ' The row already added stays with, at most, its label.
                                        If edif.impAcs(c).generazione.generatori(c1 - 1).IndGenH > 0 And edif.impAcs(c).generazione.generatori(c1 - 1).IndGenH <= edif.impRisc(edif.impAcs(c).generazione.generatori(c1 - 1).IndImpH - 1).generazione.generatori.Count Then

                                            With edif.impRisc(.Item(c1 - 1).IndImpH - 1).generazione.generatori(.Item(c1 - 1).IndGenH - 1)

                                                ' Combined rows fill only cells 1 to 5, and the
                                                ' number paragraph is written only when the guard
                                                ' passes. No efficiency or index values are written
                                                ' for this group.
                                                p = newRow.Cells(1).AddParagraph()
                                                p.AddFormattedText(NumGen.ToString & " - ", MigraDoc.DocumentObjectModel.TextFormat.Bold)
                                                p.AddText(SnomeGen(.CatGen) & " - " & .descr)

                                                newRow.Cells(2).AddParagraph(.Anno.ToString)
                                                newRow.Cells(3).AddParagraph(.catasto)
                                                newRow.Cells(4).AddParagraph(ScombustRid(.IndCombust))

                                                Dim p1 As Double = .PhiPnTot
                                                If p1 = 0 Then p1 = .PhiPn
                                                newRow.Cells(5).AddParagraph(p1.ToString("0.0"))
                                            End With

                                        End If
                                    Catch ex As Exception
                                        MessageBox.Show("Impianti combinati: " & ex.Message)
                                    End Try

                                End If

                            Next

                        End With

                    End If

                Next

            Else

                ' With no combined generator, only the label row is written.
                newRow = tabella.AddRow
                newRow.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
                newRow.Cells(0).AddParagraph("Impianti combinati")

            End If

        End If

        'FOTOVOLTAICO
        '/////////////////////////////////////////////////////////////////

        For c = 0 To edif.Fotovolt.Count - 1

            ' Every photovoltaic entry of the building gets a row, with no zone filter. The rows
            ' go into the current table without counting toward NumGenTot.
            With edif.Fotovolt(c)

                newRow = tabella.AddRow
                newRow.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center

                ' The first row's label merges over all entries: with 3 entries, MergeDown is 2.
                If c = 0 Then
                    newRow.Cells(0).MergeDown = edif.Fotovolt.Count - 1
                    newRow.Cells(0).AddParagraph("Produzione da fonti rinnovabili")
                End If

                p = newRow.Cells(1).AddParagraph()
                p.AddFormattedText((c + 1).ToString & " - ", MigraDoc.DocumentObjectModel.TextFormat.Bold)
                p.AddText(.descr)

                newRow.Cells(2).AddParagraph(.Anno.ToString)
                newRow.Cells(3).AddParagraph(.catasto)
                ' The carrier column uses entry 0 of Scombust, as do the ventilation, lighting and
                ' transport rows. The power shown is Wpv.
                newRow.Cells(4).AddParagraph(modLeto.Scombust(0))
                newRow.Cells(5).AddParagraph(.Wpv.ToString("0.0"))

            End With

        Next

        'VENTILAZIONE MECCANICA
        '/////////////////////////////////////////////////////////////////
        newRow = tabella.AddRow
        ' Ventilation, lighting and transport each add a row with their label unconditionally. The
        ' other cells are filled only when the matching plant's EPren + EPnren is positive.
        newRow.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
        newRow.Cells(0).AddParagraph("Ventilazione meccanica")

        If edif.ventilatori.Count > 0 Then

            ' All fan descriptions are joined with ", " and their WelN values summed. Year and
            ' register code come from the first fan only.
            Dim descr As String = edif.ventilatori(0).descr
            Dim welec As Double = edif.ventilatori(0).WelN

            For c = 1 To edif.ventilatori.Count - 1
                descr = descr & ", " & edif.ventilatori(c).descr
                welec = welec + edif.ventilatori(c).WelN
            Next

            With edif.impVent

                ' The test uses the building-level impVent totals, while the printed indices come
                ' from the certificate.
                If .EPren + .EPnren > 0 Then

                    newRow.Cells(1).AddParagraph(descr)
                    newRow.Cells(2).AddParagraph(edif.ventilatori(0).Anno.ToString)
                    newRow.Cells(3).AddParagraph(edif.ventilatori(0).catasto)
                    newRow.Cells(4).AddParagraph(modLeto.Scombust(0))
                    ' The summed WelN is scaled by 0.001 for the kW column. Fans of 150 and 250
                    ' sum to 400 and print as 0.4 in the current culture's number format.
                    newRow.Cells(5).AddParagraph((0.001 * welec).ToString("0.0"))
                    newRow.Cells(8).AddParagraph(cert.EPVren.ToString("0.0"))
                    newRow.Cells(9).AddParagraph(cert.EPVnren.ToString("0.0"))
                End If
            End With
        End If

        'ILLUMINAZIONE
        '/////////////////////////////////////////////////////////////////
        newRow = tabella.AddRow
        newRow.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
        newRow.Cells(0).AddParagraph("Illuminazione")

        ' annoil starts at 0 and keeps the latest lighting year among the certificate's zones. PN
        ' sums Pn over every lighting room of those zones.
        Dim annoil As Integer
        Dim PN As Double = 0
        For Each i As Integer In cert.indZone
            For k = 0 To edif.zoneH(i - 1).illum.locali.Count - 1
                PN += edif.zoneH(i - 1).illum.locali(k).Pn
            Next
            If annoil < edif.zoneH(i - 1).illum.Anno Then annoil = edif.zoneH(i - 1).illum.Anno
        Next

        ' For the building certificate, IDcert 0, the rooms of every zoneU also add to PN. Their
        ' years are not considered.
        If IDcert = 0 Then
            For c = 0 To edif.zoneU.Count - 1
                For k = 0 To edif.zoneU(c).illum.locali.Count - 1
                    PN += edif.zoneU(c).illum.locali(k).Pn
                Next
            Next
        End If

        With edif.impIll

            ' Cells 1 and 3 stay empty in the lighting row. The year and power are those gathered
            ' above, and the indices come from the certificate.
            If .EPren + .EPnren > 0 Then

                newRow.Cells(2).AddParagraph(annoil.ToString)
                newRow.Cells(4).AddParagraph(modLeto.Scombust(0))
                newRow.Cells(5).AddParagraph(PN.ToString("0.0"))
                newRow.Cells(8).AddParagraph(cert.EPLren.ToString("0.0"))
                newRow.Cells(9).AddParagraph(cert.EPLnren.ToString("0.0"))
            End If
        End With

        'TRASPORTO DI COSE O PERSONE
        '/////////////////////////////////////////////////////////////////
        newRow = tabella.AddRow
        newRow.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
        newRow.Cells(0).AddParagraph("Trasporto di cose o persone")

        With edif.impTrasp

            ' Values come from the first entry of trasporti only, so that list needs at least one
            ' entry whenever impTrasp's indices are positive.
            If .EPren + .EPnren > 0 Then

                newRow.Cells(1).AddParagraph(edif.trasporti(0).descr)
                newRow.Cells(2).AddParagraph(edif.trasporti(0).Anno.ToString)
                newRow.Cells(4).AddParagraph(modLeto.Scombust(0))
                newRow.Cells(8).AddParagraph(cert.EPTren.ToString("0.0"))
                newRow.Cells(9).AddParagraph(cert.EPTnren.ToString("0.0"))
            End If

        End With

    End Sub

#End Region

End Class
