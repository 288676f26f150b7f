' Builds the AQE energy certificate report as a MigraDoc document, for the whole building or for
' one certificate unit, and loads it into the form's preview control. CreaAQE creates the document
' and its styles, then fills a single section by calling the section writers in a fixed order,
' with small spacer paragraphs and page breaks between them. It then attaches the header and
' footer and renders the result as DDL for the preview. The writers here pick their certificate
' from the form-level edif by IDcert and share the verde, verdino1 and verdino2 colours. Most
' tables are laid out to a total width of 18.4cm.
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Tables
Imports MigraDoc.RtfRendering
Imports MigraDoc.DocumentObjectModel.Shapes
Imports MigraDoc.Rendering
Imports MigraDoc.Rendering.Forms
Imports torvemex.base
Imports MigraDoc.DocumentObjectModel.Styles


Partial Public Class FrmCreaAtt
    Inherits System.Windows.Forms.Form

#Region " PARTE GENERALE "

    ''' <summary>
    ''' Writes the building detail block: a green title band, then an 8-column grid. Columns 0-3
    ''' hold construction data, column 4 is an empty gap, and columns 5-7 hold surfaces, volumes and
    ''' ratios with their units.
    ''' </summary>
    Private Sub ScriviDettFabbr(ByRef sec As Section, IDcert As Integer)
        'DATI DI DETTAGLIO DELL'EDIFICIO 

        'Titolo
        Dim tabHead As Table = sec.AddTable()
        ' The title band uses only cell 0; cell 1 stays empty, but the row's thick top border runs
        ' across both columns.
        tabHead.AddColumn("8.5cm")
        tabHead.AddColumn("9.9cm")
        tabHead.Borders.Width = 0
        tabHead.Borders.Color = verde
        Dim rivHead As Row = tabHead.AddRow()
        rivHead.Borders.Top.Width = 3
        Dim cellHead As Cell = rivHead(0)
        cellHead.Shading.Color = verde
        cellHead.AddParagraph("DATI DI DETTAGLIO DEL FABBRICATO")
        cellHead.Style = "Heading1"
        cellHead.Format.Alignment = ParagraphAlignment.Center

        ' A 2pt empty paragraph leaves a thin gap between the title table and the grid below.
        sec.AddParagraph.Format.Font.Size = 2

        Dim cert As New ClsCertificato
        Dim dati As New ClsDatiCert
        ' IDcert is 1-based for unit certificates, so IDcert 3 reads certificati(2); zero or a
        ' negative value selects the whole-building certificate.
        If IDcert > 0 Then
            cert = edif.certificati(IDcert - 1)
        Else
            cert = edif.certEdif
        End If

        dati = cert.datiCert

        ' Widths add up to 18.4cm, the same as the title band, so the two tables line up.
        Dim tab As Table = sec.AddTable()
        tab.AddColumn("4.0cm")
        tab.AddColumn("3.2cm")
        tab.AddColumn("0.7cm")
        tab.AddColumn("2.3cm")
        tab.AddColumn("0.6cm")
        tab.AddColumn("4.5cm")
        tab.AddColumn("1.8cm")
        tab.AddColumn("1.3cm")

        tab.Borders.Width = 1
        tab.Borders.Color = verde
        tab.Format.Font.Bold = True
        tab.Format.Font.Size = 9
        tab.Columns(2).Format.Font.Size = 10
        tab.Columns(7).Format.Font.Size = 10
        tab.Columns(0).Shading.Color = verdino1
        tab.Columns(2).Shading.Color = verdino1
        tab.Columns(4).Shading.Color = verdino2
        tab.Columns(5).Shading.Color = verdino1
        tab.Columns(7).Shading.Color = verdino1
        tab.Columns(1).Format.Alignment = ParagraphAlignment.Center
        tab.Columns(6).Format.Alignment = ParagraphAlignment.Center
        tab.Columns(7).Format.Alignment = ParagraphAlignment.Center

        Dim riv As Row = tab.AddRow
        riv.VerticalAlignment = Tables.VerticalAlignment.Center
        riv.Format.Alignment = ParagraphAlignment.Center
        Dim cell As Cell = riv(0)
        ' Spans columns 0-3 and two rows, so the left-hand data starts on the third row while the
        ' right side already shows its first area row.
        cell.MergeDown = 1
        cell.MergeRight = 3
        cell.Shading.Color = Colors.LightGray
        cell.AddParagraph("CARATTERISTICHE COSTRUTTIVE")

        cell = riv(4)
        ' Gap column spanning this row plus 10 more, which is all 11 rows of the table; adding or
        ' removing a row here needs this count changed.
        cell.MergeDown = 10

        cell = riv(5)
        cell.MergeRight = 2
        cell.Shading.Color = Colors.LightGray
        cell.AddParagraph("SUPERFICI E RAPPORTO DI FORMA")

        riv = tab.AddRow
        riv(5).AddParagraph("Superficie utile riscaldata")
        riv(6).AddParagraph(cert.AreaN.ToString)
        riv(7).AddParagraph("m²")

        riv = tab.AddRow
        riv.VerticalAlignment = Tables.VerticalAlignment.Center
        cell = riv(0)
        ' Label and value each span two rows, so the next row only fills the right-hand columns;
        ' the same pattern is used for STRUTTURA.
        cell.MergeDown = 1
        cell.AddParagraph("COPERTURA")

        cell = riv(1)
        cell.MergeDown = 1
        cell.MergeRight = 2
        cell.AddParagraph(dati.tipoCopertura)

        riv(5).AddParagraph("Superficie utile raffrescata")
        riv(6).AddParagraph(cert.AreaRaffr.ToString)
        riv(7).AddParagraph("m²")

        riv = tab.AddRow

        riv(5).AddParagraph("Superficie utile totale")
        riv(6).AddParagraph(cert.AreaN.ToString)
        riv(7).AddParagraph("m²")

        'STRUTTURA
        riv = tab.AddRow
        riv.VerticalAlignment = Tables.VerticalAlignment.Center
        cell = riv(0)
        cell.MergeDown = 1
        cell.AddParagraph("STRUTTURA")

        cell = riv(1)
        cell.MergeDown = 1
        cell.MergeRight = 2
        cell.AddParagraph(dati.tipoStruttura)

        riv(5).AddParagraph("V - Volume riscaldato")
        riv(6).AddParagraph(cert.VolL.ToString)
        riv(7).AddParagraph("m³")

        riv = tab.AddRow

        riv(5).AddParagraph("Volume raffrescato")
        riv(6).AddParagraph(cert.VolRaffr.ToString)
        riv(7).AddParagraph("m³")

        'INFISSI E FINESTRE

        riv = tab.AddRow
        cell = riv(0)
        cell.MergeRight = 3
        cell.AddParagraph("INFISSI E FINESTRE")

        riv(5).AddParagraph("S - Superficie disperdente")
        riv(6).AddParagraph(cert.SupL.ToString)
        riv(7).AddParagraph("m²")


        riv = tab.AddRow
        cell = riv(0)
        ' The leading tab indents the subitem under the INFISSI E FINESTRE heading; it starts from
        ' an empty paragraph so the tab comes before the text.
        Dim par As Paragraph = riv(0).AddParagraph("")
        par.AddTab()
        par.AddText("telaio")
        riv(1).AddParagraph(dati.tipoTelaio)
        riv(2).AddParagraph("m²")
        cell = riv(3)
        cell.AddParagraph(cert.AreaTelaio.ToString("0.0"))

        riv(5).AddParagraph("Rapporto S/V")
        cell = riv(6)
        ' S/V has no unit, so the value also takes the unit column.
        cell.MergeRight = 1
        cell.AddParagraph(cert.SV.ToString("0.00"))

        riv = tab.AddRow
        riv.VerticalAlignment = Tables.VerticalAlignment.Center
        par = riv(0).AddParagraph("")
        par.AddTab()
        par.AddText("vetro")
        riv(1).AddParagraph(dati.tipoVetro)
        riv(2).AddParagraph("m²")
        cell = riv(3)
        cell.AddParagraph(cert.AreaVetro.ToString("0.0"))

        cell = riv(5)
        cell.Format.Font.Size = 12
        ' Symbols are built as plain text plus a subscripted FormattedText appended to the same
        ' paragraph, giving EP with H,nd set low.
        Dim parag As Paragraph = cell.AddParagraph("EP")
        Dim txt As FormattedText = New FormattedText
        txt.Subscript = True
        txt.AddText("H,nd")
        parag.Add(txt)

        cell = riv(6)
        cell.AddParagraph(cert.EPHnd.ToString("0.00"))

        cell = riv(7)
        cell.Format.Font.Size = 8
        cell.AddParagraph("kWh/m²")
        ' The unit is split over two paragraphs at 8pt so it fits the 1.3cm column.
        cell.AddParagraph("anno")

        riv = tab.AddRow
        riv.VerticalAlignment = Tables.VerticalAlignment.Center
        par = riv(0).AddParagraph("")
        par.AddTab()
        par.AddText("ombreggiatura")
        riv(1).AddParagraph(dati.tipoOmbre)
        riv(2).AddParagraph("m²")
        cell = riv(3)
        cell.AddParagraph(cert.AreaOmbre.ToString("0.0"))

        cell = riv(5)
        cell.Format.Font.Size = 12
        parag = cell.AddParagraph("A")
        txt = New FormattedText
        txt.Subscript = True
        txt.AddText("sol,est")
        parag.Add(txt)
        parag.AddText("/A")
        txt = New FormattedText
        txt.Subscript = True
        txt.AddText("sup utile")
        parag.Add(txt)

        cell = riv(6)
        Dim Ab As Double
        ' The ratio is computed only for a positive useful area; otherwise Ab stays 0 and prints
        ' 0.00 instead of a division by zero. Example: AsolEst 12 and AreaN 150 give 0.08.
        If cert.AreaN > 0 Then
            Ab = cert.AsolEst / cert.AreaN
        End If
        cell.AddParagraph(Ab.ToString("0.00"))
        riv(7).AddParagraph("-")


        riv = tab.AddRow
        riv.VerticalAlignment = Tables.VerticalAlignment.Center
        ' The left part of the last row is merged into one blank cell.
        riv(0).MergeRight = 3

        cell = riv(5)
        cell.Format.Font.Size = 12
        parag = cell.AddParagraph("Y")
        txt = New FormattedText
        txt.Subscript = True
        txt.AddText("IE")
        parag.Add(txt)

        cell = riv(6)
        cell.AddParagraph(cert.Yie.ToString("0.00"))
        riv(7).AddParagraph("W/m²K")

    End Sub

    ''' <summary>
    ''' Writes the general energy block: a title band, then a table with non-renewable, renewable
    ''' and total global primary energy of the chosen certificate. A further table gets an
    ''' exported-electricity row when the building total QPtot is nonzero.
    ''' </summary>
    Private Sub ScriviEPgen(ByRef sec As Section, IDcert As Integer)
        'DATI ENERGETICI GENERALI 
        Dim tabHead As Table = sec.AddTable()
        With tabHead
            .AddColumn("6.7cm")
            .AddColumn("11.7cm")
            .Borders.Width = 0
            .Borders.Color = verde
        End With

        Dim rivHead As Row = tabHead.AddRow()
        rivHead.Borders.Top.Width = 3
        Dim cellHead As Cell = rivHead(0)
        cellHead.Shading.Color = verde
        cellHead.AddParagraph("DATI ENERGETICI GENERALI")
        cellHead.Style = "Heading1"
        cellHead.Format.Alignment = ParagraphAlignment.Center

        sec.AddParagraph.Format.Font.Size = 2

        Dim cert As New ClsCertificato
        If IDcert > 0 Then
            cert = edif.certificati(IDcert - 1)
        Else
            cert = edif.certEdif
        End If

        ' The tabHead variable is reused for each new table; rows are added to whichever table it
        ' last received.
        tabHead = sec.AddTable()
        With tabHead
            .Borders.Width = 1
            .Borders.Color = verde
            .Format.Font.Size = 11
            .Format.Alignment = ParagraphAlignment.Center
            .AddColumn("7.6cm")
            .AddColumn("3.0cm")
            .AddColumn("4.8cm")
            .AddColumn("3.0cm")
            .Columns(0).Format.Font.Bold = True
            .Columns(0).Format.Alignment = ParagraphAlignment.Left
            With .Columns(1)
                .Format.Font.Bold = True
                .Format.Font.Size = 12
                .Shading.Color = Colors.LightGray
            End With
        End With

        Dim rivHead2 As Row = tabHead.AddRow
        rivHead2(0).AddParagraph("Energia primaria da fonti non rinnovabili")
        Dim parag As Paragraph = rivHead2(1).AddParagraph("EP")
        Dim txt As New FormattedText
        txt.Subscript = True
        txt.AddText("gl,nren")
        parag.Add(txt)
        rivHead2(2).AddParagraph(cert.EPnren.ToString("0.00"))
        rivHead2(3).AddParagraph("kWh/m²anno")

        rivHead2 = tabHead.AddRow
        rivHead2(0).AddParagraph("Energia primaria da fonti rinnovabili")
        parag = rivHead2(1).AddParagraph("EP")
        txt = New FormattedText
        txt.Subscript = True
        txt.AddText("gl,ren")
        parag.Add(txt)
        rivHead2(2).AddParagraph(cert.EPren.ToString("0.00"))
        rivHead2(3).AddParagraph("kWh/m²anno")

        rivHead2 = tabHead.AddRow
        rivHead2(0).AddParagraph("Energia primaria totale")
        parag = rivHead2(1).AddParagraph("EP")
        txt = New FormattedText
        txt.Subscript = True
        txt.AddText("gl,tot")
        parag.Add(txt)
        rivHead2(2).AddParagraph(cert.EPtot.ToString("0.00"))
        rivHead2(3).AddParagraph("kWh/m²anno")

        ' A 1pt spacer keeps the export table from touching the energy table.
        sec.AddParagraph.Format.Font.Size = 1

        'Energia Elettrica 
        tabHead = sec.AddTable()
        With tabHead
            .Borders.Width = 1
            .Borders.Color = verde
            .AddColumn("4.5cm")
            .AddColumn("3.2cm")
            .AddColumn("2.3cm")
            .AddColumn("3.4cm")
            .AddColumn("5.0cm")
            .Format.Font.Size = 11
            .Format.Font.Bold = True
        End With

        ' Without this check the table has columns but no rows. It also keeps the fraction below
        ' from dividing by zero.
        If edif.QPtot <> 0 Then
            Dim fract As Double
            ' Export is known only for the whole building, so a unit gets its share by primary
            ' energy. Example: cert QPtot 2000 and building QPtot 8000 give fract 0.25, so 1200
            ' kWh exported prints as 300.0.
            If IDcert > 0 Then
                fract = cert.QPtot / edif.QPtot
            Else
                fract = 1
            End If
            rivHead2 = tabHead.AddRow
            rivHead2(0).AddParagraph("Energia esportata")
            Dim cell As Cell = rivHead2(1)
            cell.Format.Alignment = ParagraphAlignment.Right
            cell.AddParagraph(((edif.FotoVoltTot.Elettr.QexpTot + edif.ElettrRes.QexpTot) * fract).ToString("0.0"))
            ' Removing the inner borders makes the value and unit cells, and the label and vector
            ' cells, read as single fields.
            cell.Borders.Right.Width = 0
            cell = rivHead2(2)
            cell.Borders.Left.Width = 0
            cell.AddParagraph("kWh/anno")
            cell = rivHead2(3)
            cell.Borders.Right.Width = 0
            cell.AddParagraph("Vettore energetico:")
            cell = rivHead2(4)
            cell.Borders.Left.Width = 0
            ' The vector is named from the building total before scaling, so it appears whenever
            ' the building exports anything.
            If edif.FotoVoltTot.Elettr.QexpTot + edif.ElettrRes.QexpTot > 0 Then cell.AddParagraph("Elettricità")

            cell = Nothing
        End If


    End Sub

#End Region

#Region "Creazione relazione APE"

    ''' <summary>
    ''' Creates the AQE report for IDcert (0 for the whole building) and shows it in the preview.
    ''' The call order sets the page layout: general data, building details and energy on the first
    ''' page, then systems, software and notes, then the certifier and signature page.
    ''' </summary>
    Public Sub CreaAQE(IDcert As Integer)

        'Inizializzo il doc 
        Dim doc As New Document
        ' Colours are given in CMYK, matching the Color.FromCmyk border used in the header.
        doc.UseCmykColor = True

        DefinisciStiliAPE(doc)

        Dim sec As Section = doc.AddSection

        ScriviDatiGen(sec, IDcert)

        sec.AddParagraph.Format.Font.Size = 4

        ScriviDettFabbr(sec, IDcert)

        sec.AddParagraph.Format.Font.Size = 4

        ScriviEPgen(sec, IDcert)

        sec.AddPageBreak()

        ScriviImpianti(sec, IDcert)

        sec.AddParagraph.Format.Font.Size = 4

        ScriviSoftwareAQE(sec)

        sec.AddParagraph.Format.Font.Size = 4

        ScriviNote(sec, IDcert)

        sec.AddPageBreak()

        ScriviCertificatore(sec, IDcert, 1)

        ' Thirty empty paragraphs push the signature down the certifier page.
        For i = 1 To 30
            sec.AddParagraph()
        Next

        ScriviFirma(sec, IDcert)

        ' Runs after all content because it adds header and footer only to the sections present at
        ' that moment.
        DefinisciPdpAQE(doc, IDcert)

        'Preview
        view.Ddl = MigraDoc.DocumentObjectModel.IO.DdlWriter.WriteToString(doc)
        view.Zoom = Zoom.BestFit
        ' Jumping to the last page gives the page count for pagTot and lblPagTot; the view then
        ' returns to page 1 and txtPag shows it.
        view.LastPage()
        pagTot = view.Page
        lblPagTot.Text = "/ " & pagTot
        view.FirstPage()
        txtPag.Text = view.Page.ToString

    End Sub

    ''' <summary>
    ''' Builds the page footer (page number on green) and the page header (regional logo, banner
    ''' images, AQE code and validity date), then copies both into every section of doc.
    ''' </summary>
    Private Sub DefinisciPdpAQE(doc As Document, IDcert As Integer)

        Dim cert As New ClsCertificato
        ' Only exactly zero selects the whole-building certificate here.
        If IDcert = 0 Then
            cert = edif.certEdif
        Else
            cert = edif.certificati(IDcert - 1)
        End If
        Dim dati As ClsDatiCert = cert.datiCert

        ' Create a paragraph with centered page number.
        Dim par As Paragraph = New Paragraph()
        par.AddText("Pag.")
        par.Format.SpaceAfter = "0.1cm"
        ' The page field is a placeholder that the renderer replaces with each page's number.
        par.AddPageField()

        'Crea footer
        Dim footer As Table = New Table()
        With footer
            .AddColumn("17.2cm")
            .AddColumn("1.2cm")
            .Borders.Width = 0
            .Borders.Top.Width = 3
            .Borders.Color = verde
        End With
        ' Only the narrow right cell gets content; the left cell stays empty, and the table's 3pt
        ' top border draws a green rule across the full width.
        With footer.AddRow.Cells(1)
            .Format.Alignment = ParagraphAlignment.Center
            .Format.Font.Color = Colors.White
            .Shading.Color = verde
            .Add(par)
        End With

        'Creo header 

        Dim header As Table = New Table
        With header
            .AddColumn("2.2cm")
            .AddColumn("5.9cm")
            .AddColumn("3.7cm")
            .AddColumn("3.6cm")
            .AddColumn("2.9cm")
            .Borders.Width = 0
        End With
        With header.AddRow
            With .Cells(0)
                ' The logo cell spans both header rows.
                .MergeDown = 1
                .Borders.Width = 1
                .Borders.Color = Color.FromCmyk(0, 81.1, 100, 16.9)
                .VerticalAlignment = Tables.VerticalAlignment.Center
                .Format.Alignment = ParagraphAlignment.Center
                ' With no logo path, a grey placeholder text is shown; otherwise the cell takes
                ' the image returned by RidFoto for that path.
                If dati.logo = "" Then
                    .AddParagraph("Logo Regione")
                    .Format.Font.Color = Colors.LightGray
                    .Format.Font.Bold = True
                Else
                    .AddImage(ZenvozoGraf.RidFoto(dati.logo, 2, 1.8))
                End If
                .VerticalAlignment = Tables.VerticalAlignment.Center
                .Format.Alignment = ParagraphAlignment.Center
            End With
            With .Cells(1)
                ' The first-row banner image spans columns 1-4.
                .MergeRight = 3
                .AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\headAqe0.png")
            End With
        End With

        With header.AddRow
            'con emblema codificato
            .Format.Font.Bold = True
            .Cells(1).AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\headAqe1.png")
            .Cells(2).AddParagraph(dati.codAQE)
            .Cells(3).AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\headAqe2.png")
            ' The date is formatted with the current culture's short date pattern.
            .Cells(4).AddParagraph(dati.validAQE.ToShortDateString)
        End With

        For Each sect As Section In doc.Sections
            ' With odd/even headers on, Primary serves odd pages and EvenPage serves even pages,
            ' so both are filled. Each gets its own Clone so no table instance is added to more
            ' than one header or footer.
            sect.PageSetup.OddAndEvenPagesHeaderFooter = True
            sect.Footers.Primary.Add(footer.Clone)
            sect.Footers.EvenPage.Add(footer.Clone)
            sect.Headers.Primary.Add(header.Clone)
            sect.Headers.EvenPage.Add(header.Clone)
        Next

    End Sub

#End Region

End Class
