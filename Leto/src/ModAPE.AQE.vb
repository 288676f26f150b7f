' Builds a MigraDoc PDF document for one certificate, taking the data of either the whole building
' (IDcert = 0) or of unit IDcert-1 from Prog.edif. CreaAQE first sets up the styles, then calls
' the section writers in page order, with spacer paragraphs and page breaks between them, and
' finally adds headers and footers. Each writer draws a green title band and then its own data
' table; the table widths add up to 18.4cm so that the bands and tables line up. DefinisciPdpAQE
' must run last, because it applies page setup, headers and footers only to the sections that
' already exist.
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Styles
Imports MigraDoc.DocumentObjectModel.Tables
Imports System.Math
Imports System
Imports torvemex.utils
Imports torvemex.base
Imports Leto.modLeto

Partial Module ModAPE

    ''' <summary>
    ''' Sets the document-wide styles that every writer below depends on; it must run before any
    ''' content is added, because cells take "Heading1" by name.
    ''' </summary>
    Private Sub DefinisciStiliAPE(doc As Document)
        Dim style As Style = doc.Styles("Normal")
        ' Because all styles are derived from Normal, the next line changes the 
        ' font of the whole document. Or, more exactly, it changes the font of
        ' all styles and paragraphs that do not redefine the font.
        style.Font.Name = "Tw Cen MT"
        style.Font.Size = 10
        style.Font.Color = Colors.Black

        ' Heading 1 is used for chapters
        style = doc.Styles("Heading1")
        ' Heading1 is applied to the title cells shaded with verde, so its white bold text only
        ' shows against that fill.
        style.Font.Name = "Tw Cen MT"
        style.Font.Size = 12
        style.Font.Bold = True
        style.Font.Color = Colors.White

        ' Heading 2 is used for sections
        style = doc.Styles("Heading2")
        style.Font.Name = "Tw Cen MT"
        style.Font.Size = 12
        style.Font.Bold = True
        style.Font.Color = verde
        style.ParagraphFormat.SpaceAfter = "0.2cm"

        ' Heading 3 is used for subsections
        style = doc.Styles("Heading3")
        style.Font.Name = "Arial"
        style.Font.Size = 10
        style.Font.Bold = True
        ' Bare numbers convert to MigraDoc units in points, so these are 2pt gaps, while the
        ' string values elsewhere carry explicit cm units.
        style.ParagraphFormat.SpaceBefore = 2
        style.ParagraphFormat.SpaceAfter = 2
        style.ParagraphFormat.Alignment = ParagraphAlignment.Left

        style = doc.Styles("Footer")
        ' A centred tab stop at 8cm in the Footer style, available to any footer paragraph that
        ' uses a tab.
        style.ParagraphFormat.AddTabStop("8cm", TabAlignment.Center)
    End Sub

    Public Function CreaAQE(IDcert As Integer) As Document
        Dim doc As Document = New Document

        ' CMYK output matches the Color.FromCmyk value used for the logo border in
        ' DefinisciPdpAQE.
        doc.UseCmykColor = True
        DefinisciStiliAPE(doc)

        ' Sezione del Certificato
        Dim sec As Section = doc.AddSection()

        ' Parte 1. Dati fabbricato
        ScriviDatiGen(sec, IDcert)
        ' Empty paragraphs set to 4pt act as thin vertical spacers between blocks; a default-size
        ' paragraph would leave a much larger gap.
        sec.AddParagraph.Format.Font.Size = 4

        ScriviDettFabbr(sec, IDcert)
        sec.AddParagraph.Format.Font.Size = 4

        ScriviEPgen(sec, IDcert)
        ' The page break sends the plant part and the notes to a second page; the one before
        ' ScriviCertificatore starts a third page.
        sec.AddPageBreak()

        ' Parte 2. Impianto
        'scrivi parte impiantistica da prog
        ScriviImpianti(sec, IDcert)
        sec.AddParagraph.Format.Font.Size = 4

        ScriviSoftwareAQE(sec)
        sec.AddParagraph.Format.Font.Size = 4

        ScriviNote(sec, IDcert)
        sec.AddPageBreak()

        ScriviCertificatore(sec, IDcert, 1)

        ' Thirty empty paragraphs push the signature block down the page, so its position depends
        ' on the Normal font size set in DefinisciStiliAPE.
        For i = 1 To 30
            sec.AddParagraph
        Next

        ScriviFirma(sec, IDcert)

        ' Riempimento del PDP
        DefinisciPdpAQE(doc, IDcert)

        Return doc

    End Function

    Private Sub ScriviDettFabbr(ByRef sec As Section, IDcert As Integer)
        Dim tab As Table
        Dim row As Row
        Dim cell As Cell
        Dim cert As New ClsCertificato
        Dim datiC As New ClsDatiCert

        ' Title band: a two-column table with zero-width borders, except for a 3pt top border that
        ' draws a green rule across both columns (8.5+9.9 = 18.4cm), while only the left cell is
        ' shaded.
        tab = sec.AddTable
        tab.AddColumn("8.5cm")
        tab.AddColumn("9.9cm")
        tab.Borders.Width = 0
        tab.Borders.Color = verde

        'riga intestazione
        row = tab.AddRow
        row.Borders.Top.Width = 3

        cell = row(0)
        cell.Shading.Color = verde
        cell.AddParagraph("DATI DI DETTAGLIO DEL FABBRICATO")
        cell.Style = "Heading1"
        cell.Format.Alignment = ParagraphAlignment.Center

        sec.AddParagraph.Format.Font.Size = 2

        ' IDcert selects the data source: 0 means the whole building (certEdif), and n > 0 means
        ' unit index n-1. For example, IDcert 3 reads UnitImm(2).
        If IDcert > 0 Then
            cert = Prog.edif.UnitImm(IDcert - 1)
        Else
            cert = Prog.edif.certEdif
        End If
        datiC = cert.datiCert


        Dim tabella As Table = sec.AddTable

        ' The eight columns add up to 18.4cm. Columns 0–3 hold the construction features, column 4
        ' is a narrow gutter, and columns 5–7 hold label, value and unit for the surface data.
        tabella.AddColumn("4.0cm")
        tabella.AddColumn("3.2cm")
        tabella.AddColumn("0.7cm")
        tabella.AddColumn("2.3cm")
        tabella.AddColumn("0.6cm")
        tabella.AddColumn("4.5cm")
        tabella.AddColumn("1.8cm")
        tabella.AddColumn("1.3cm")


        tabella.Borders.Width = 1
        tabella.Borders.Color = verde
        tabella.Format.Font.Bold = True
        tabella.Format.Font.Size = 9

        tabella.Columns(2).Format.Font.Size = 10
        tabella.Columns(7).Format.Font.Size = 10
        tabella.Columns(0).Shading.Color = verdino1
        tabella.Columns(2).Shading.Color = verdino1
        tabella.Columns(4).Shading.Color = verdino2
        tabella.Columns(5).Shading.Color = verdino1
        tabella.Columns(7).Shading.Color = verdino1

        tabella.Columns(1).Format.Alignment = ParagraphAlignment.Center
        tabella.Columns(6).Format.Alignment = ParagraphAlignment.Center
        tabella.Columns(7).Format.Alignment = ParagraphAlignment.Center


        Dim riga As Row
        Dim cella As Cell

        riga = tabella.AddRow()
        riga.VerticalAlignment = VerticalAlignment.Center
        riga.Format.Alignment = ParagraphAlignment.Center
        cella = riga.Cells(0)
        ' MergeDown = 1 on the left heading makes it cover rows 0 and 1, so row 1 fills only
        ' columns 5–7.
        cella.MergeDown = 1
        cella.MergeRight = 3
        cella.Shading.Color = Colors.LightGray
        cella.AddParagraph("CARATTERISTICHE COSTRUTTIVE")

        ' The gutter cell merges down 10 rows, which covers all 11 rows this method adds. Adding
        ' or removing a row means changing this count.
        riga.Cells(4).MergeDown = 10

        cella = riga.Cells(5)
        cella.MergeRight = 2
        cella.Shading.Color = Colors.LightGray
        cella.AddParagraph("SUPERFICI E RAPPORTO DI FORMA")


        riga = tabella.AddRow()
        riga.Cells(5).AddParagraph("Superficie utile riscaldata")
        ' Values without a format string use default formatting with no fixed decimals, unlike the
        ' "0.0"/"0.00" values further down.
        riga.Cells(6).AddParagraph(cert.AreaN.ToString)
        riga.Cells(7).AddParagraph("m²")

        riga = tabella.AddRow()
        riga.VerticalAlignment = VerticalAlignment.Center
        cella = riga.Cells(0)
        ' Each COPERTURA/STRUTTURA heading and its value span two rows (MergeDown = 1), so the
        ' following row adds text only in columns 5–7.
        cella.MergeDown = 1
        cella.AddParagraph("COPERTURA")
        cella = riga.Cells(1)
        cella.MergeDown = 1
        cella.MergeRight = 2
        cella.AddParagraph(datiC.tipoCopertura)
        riga.Cells(5).AddParagraph("Superficie utile raffrescata")
        riga.Cells(6).AddParagraph(cert.AreaRaffr.ToString)
        riga.Cells(7).AddParagraph("m²")

        riga = tabella.AddRow()
        riga.Cells(5).AddParagraph("Superficie utile totale")
        riga.Cells(6).AddParagraph(cert.AreaN.ToString)
        riga.Cells(7).AddParagraph("m²")

        riga = tabella.AddRow()
        riga.VerticalAlignment = VerticalAlignment.Center
        cella = riga.Cells(0)
        cella.MergeDown = 1
        cella.AddParagraph("STRUTTURA")
        cella = riga.Cells(1)
        cella.MergeDown = 1
        cella.MergeRight = 2
        cella.AddParagraph(datiC.tipoStruttura)
        riga.Cells(5).AddParagraph("V - Volume riscaldato")
        riga.Cells(6).AddParagraph(cert.VolL.ToString)
        riga.Cells(7).AddParagraph("m³")

        riga = tabella.AddRow()
        riga.Cells(5).AddParagraph("Volume raffrescato")
        riga.Cells(6).AddParagraph(cert.VolRaffr.ToString)
        riga.Cells(7).AddParagraph("m³")

        riga = tabella.AddRow()
        cella = riga.Cells(0)
        cella.MergeRight = 3
        cella.AddParagraph("INFISSI E FINESTRE")
        riga.Cells(5).AddParagraph("S - Superficie disperdente")
        riga.Cells(6).AddParagraph(cert.SupL.ToString)
        riga.Cells(7).AddParagraph("m²")

        riga = tabella.AddRow()
        cella = riga.Cells(0)
        ' The leading tab indents the sub-item under the INFISSI E FINESTRE heading in the row
        ' above.
        Dim p As Paragraph = cella.AddParagraph("")
        p.AddTab()
        p.AddText("telaio")
        riga.Cells(1).AddParagraph(datiC.tipoTelaio)
        riga.Cells(2).AddParagraph("m²")
        riga.Cells(3).AddParagraph(cert.AreaTelaio.ToString("0.0"))
        riga.Cells(5).AddParagraph("Rapporto S/V")
        cella = riga.Cells(6)
        ' The S/V ratio has no unit, so the value cell spans the unit column as well.
        cella.MergeRight = 1
        cella.AddParagraph(cert.SV.ToString("0.00"))

        riga = tabella.AddRow()
        riga.VerticalAlignment = VerticalAlignment.Center
        cella = riga.Cells(0)
        p = cella.AddParagraph("")
        p.AddTab()
        p.AddText("vetro")
        riga.Cells(1).AddParagraph(datiC.tipoVetro)
        riga.Cells(2).AddParagraph("m²")
        riga.Cells(3).AddParagraph(cert.AreaVetro.ToString("0.0"))

        ' Scirtura EP H,nd
        cella = riga.Cells(5)
        cella.Format.Font.Size = 12
        ' The label is built from a plain paragraph plus a subscript FormattedText, so it renders
        ' as EP with "H,nd" in subscript; the same pattern is used for the other symbols.
        Dim par As Paragraph = cella.AddParagraph("EP")
        Dim ft As New FormattedText
        ft.Subscript = True
        ft.AddText("H,nd")
        par.Add(ft)

        riga.Cells(6).AddParagraph(cert.EPHnd.ToString("0.00"))
        cella = riga.Cells(7)
        ' The smaller font lets the two-line unit fit in the 1.3cm column.
        cella.Format.Font.Size = 8
        cella.AddParagraph("kWh/m²")
        cella.AddParagraph("anno")

        riga = tabella.AddRow()
        riga.VerticalAlignment = VerticalAlignment.Center
        cella = riga.Cells(0)
        p = cella.AddParagraph("")
        p.AddTab()
        p.AddText("ombreggiatura")
        riga.Cells(1).AddParagraph(datiC.tipoOmbre)
        riga.Cells(2).AddParagraph("m²")
        riga.Cells(3).AddParagraph(cert.AreaOmbre.ToString("0.0"))

        ' Scirtura A sol,est/A sup utile
        cella = riga.Cells(5)
        cella.Format.Font.Size = 12
        par = cella.AddParagraph("A")
        ft = New FormattedText
        ft.Subscript = True
        ft.AddText("sol,est")
        par.Add(ft)
        par.AddText("/A")
        ft = New FormattedText
        ft.Subscript = True
        ft.AddText("sup utile")
        par.Add(ft)

        Dim rapp As Double
        ' rapp stays 0 when AreaN is not positive, so there is no division by zero. For example,
        ' AsolEst 12 and AreaN 240 give 0.05, shown as "0.05".
        If cert.AreaN > 0 Then rapp = cert.AsolEst / cert.AreaN
        riga.Cells(6).AddParagraph(rapp.ToString("0.00"))
        riga.Cells(7).AddParagraph("-")

        riga = tabella.AddRow()
        riga.VerticalAlignment = VerticalAlignment.Center
        ' The last row has no construction content, so columns 0–3 are merged into one empty cell
        ' next to the Y IE value.
        riga.Cells(0).MergeRight = 3
        cella = riga.Cells(5)
        cella.Format.Font.Size = 12

        par = cella.AddParagraph("Y")
        ft = New FormattedText
        ft.Subscript = True
        ft.AddText("IE")
        par.Add(ft)

        riga.Cells(6).AddParagraph(cert.Yie.ToString("0.00"))
        riga.Cells(7).AddParagraph("W/m²K")


    End Sub

    Private Sub ScriviEPgen(ByRef sec As Section, IDcert As Integer)
        Dim tab As Table
        Dim row As Row
        Dim cell As Cell
        Dim cert As New ClsCertificato
        Dim par As Paragraph

        tab = sec.AddTable
        With tab
            .AddColumn("6.7cm")
            .AddColumn("11.7cm")
            .Borders.Width = 0
            .Borders.Color = verde
        End With

        'riga intestazione
        row = tab.AddRow
        row.Borders.Top.Width = 3

        cell = row(0)
        cell.Shading.Color = verde
        cell.AddParagraph("DATI ENERGETICI GENERALI")
        cell.Style = "Heading1"
        cell.Format.Alignment = ParagraphAlignment.Center

        sec.AddParagraph.Format.Font.Size = 2

        If IDcert > 0 Then
            cert = Prog.edif.UnitImm(IDcert - 1)
        Else
            cert = Prog.edif.certEdif
        End If

        ' The EP table uses four columns (7.6+3.0+4.8+3.0 = 18.4cm): description, shaded symbol,
        ' value in "0.00" format, and unit.
        tab = sec.AddTable
        With tab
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

            row = .AddRow()
            row(0).AddParagraph("Energia primaria da fonti non rinnovabili")
            par = row(1).AddParagraph("EP")
            Dim ft As New FormattedText
            ft.Subscript = True
            ft.AddText("gl,nren")
            par.Add(ft)
            row(2).AddParagraph(cert.EPnren.ToString("0.00"))
            row(3).AddParagraph("kWh/m²anno")

            row = .AddRow()
            row(0).AddParagraph("Energia primaria da fonti rinnovabili")
            par = row(1).AddParagraph("EP")
            ft = New FormattedText
            ft.Subscript = True
            ft.AddText("gl,ren")
            par.Add(ft)
            row(2).AddParagraph(cert.EPren.ToString("0.00"))
            row(3).AddParagraph("kWh/m²anno")

            row = .AddRow()
            row(0).AddParagraph("Energia primaria totale")
            par = row(1).AddParagraph("EP")
            ft = New FormattedText
            ft.Subscript = True
            ft.AddText("gl,tot")
            par.Add(ft)
            row(2).AddParagraph(cert.EPtot.ToString("0.00"))
            row(3).AddParagraph("kWh/m²anno")
        End With

        sec.AddParagraph.Format.Font.Size = 1
        tab = sec.AddTable
        With tab
            .Borders.Width = 1
            .Borders.Color = verde
            .AddColumn("4.5cm")
            .AddColumn("3.2cm")
            .AddColumn("2.3cm")
            .AddColumn("3.4cm")
            .AddColumn("5.0cm")
            .Format.Font.Size = 11
            .Format.Font.Bold = True

            ' The exported-energy row is added only when the building's QPtot is non-zero. When it
            ' is zero, this table gets its columns but no rows.
            If Prog.edif.QPtot <> 0 Then
                Dim rapporto As Double
                If IDcert > 0 Then
                    ' For a unit, the building's exported energy is scaled by the unit's share of
                    ' QPtot. For example, a unit QPtot of 2500 against 10000 gives 0.25, so 4000
                    ' kWh exported is shown as "1000.0".
                    rapporto = cert.QPtot / Prog.edif.QPtot
                Else
                    rapporto = 1
                End If

                row = .AddRow()
                row(0).AddParagraph("Energia esportata")
                With row(1)
                    .Format.Alignment = ParagraphAlignment.Right
                    ' The exported total is the sum of the FotoVoltTot and ElettrRes export
                    ' figures, multiplied by rapporto and shown with one decimal.
                    .AddParagraph(((Prog.edif.FotoVoltTot.Elettr.QexpTot + Prog.edif.ElettrRes.QexpTot) * rapporto).ToString("0.0"))
                    ' Removing the shared border makes value and unit read as one cell; cells 3
                    ' and 4 do the same for the carrier label and its value.
                    .Borders.Right.Width = 0
                End With
                With row(2)
                    .Borders.Left.Width = 0
                    .AddParagraph("kWh/anno")
                End With
                With row(3)
                    .Borders.Right.Width = 0
                    .AddParagraph("Vettore energetico:")
                End With
                With row(4)
                    .Borders.Left.Width = 0
                    ' The carrier is printed only when the unscaled building export is positive;
                    ' otherwise the cell stays empty.
                    If Prog.edif.FotoVoltTot.Elettr.QexpTot + Prog.edif.ElettrRes.QexpTot > 0 Then .AddParagraph("Elettricità")
                End With
            End If
        End With
    End Sub
    Private Sub ScriviSoftwareAQE(ByRef sec As Section)
        Dim tab As Table
        Dim row As Row
        Dim cell As Cell

        tab = sec.AddTable
        tab.AddColumn("7.6cm")
        tab.AddColumn("10.8cm")
        tab.Borders.Width = 0
        tab.Borders.Color = verde

        'riga intestazione
        row = tab.AddRow
        row.Borders.Top.Width = 3

        cell = row(0)
        cell.Shading.Color = verde
        cell.AddParagraph("SOFTWARE UTILIZZATO")
        cell.Style = "Heading1"
        cell.Format.Alignment = ParagraphAlignment.Center

        sec.AddParagraph.Format.Font.Size = 2

        Dim tabella As Table = sec.AddTable

        tabella.AddColumn("8.6cm")
        tabella.AddColumn("9.8cm")
        tabella.Borders.Width = 1
        tabella.Borders.Color = verde
        tabella.Format.Font.Bold = True

        Dim riga As Row = tabella.AddRow()
        riga.Cells(0).AddParagraph("Denominazione")
        ' The version number comes from the running assembly's information, so the PDF shows the
        ' build that produced it.
        riga.Cells(1).AddParagraph("LETO " & My.Application.Info.Version.ToString)

        riga = tabella.AddRow()
        riga.Cells(0).AddParagraph("Produttore")
        riga.Cells(1).AddParagraph("MITANIX srl")

        riga = tabella.AddRow()
        riga.Cells(0).AddParagraph("Dichiarazione di rispondenza e garanzia di scostamento massimo dei risultati conseguiti.")
        riga.Cells(1).AddParagraph("Certificato di conformità ai sensi del D.lgs. 192/05 e s.m.i. di software per il calcolo delle prestazioni energetiche degli edifici e degli impianti N. 61, rilasciato da CTI il 29/09/2015")

    End Sub

    Private Sub ScriviNote(ByRef sec As Section, IDcert As Integer)
        Dim tab As Table
        Dim row As Row
        Dim cell As Cell
        Dim datiC As ClsDatiCert
        ' Same source choice as elsewhere: 0 means the building's certEdif, otherwise unit
        ' IDcert-1.
        If IDcert = 0 Then
            datiC = Prog.edif.certEdif.datiCert
        Else
            datiC = Prog.edif.UnitImm(IDcert - 1).datiCert
        End If

        tab = sec.AddTable
        tab.AddColumn("7.6cm")
        tab.AddColumn("10.8cm")
        tab.Borders.Width = 0
        tab.Borders.Color = verde

        'riga intestazione
        row = tab.AddRow
        row.Borders.Top.Width = 3

        cell = row(0)
        cell.Shading.Color = verde
        cell.AddParagraph("NOTE")
        cell.Style = "Heading1"
        cell.Format.Alignment = ParagraphAlignment.Center


        ' A 2pt row spanning both columns acts as a small gap inside the table, in place of the
        ' separate spacer paragraph the other writers use.
        row = tab.AddRow
        row.Cells(0).MergeRight = 1
        row.Format.Font.Size = 2

        row = tab.AddRow
        row.TopPadding = "0.2cm"
        row.BottomPadding = "0.2cm"

        cell = row(0)
        ' The notes cell spans both columns and is the only cell with a visible border, because
        ' the table's borders are zero width. Its text is the datiC.note string as stored.
        cell.MergeRight = 1
        cell.Borders.Width = 1
        cell.AddParagraph(datiC.note)

    End Sub

    Private Sub DefinisciPdpAQE(doc As Document, IDcert As Integer)

        Dim cert As New ClsCertificato
        If IDcert = 0 Then
            cert = Prog.edif.certEdif
        Else
            cert = Prog.edif.UnitImm(IDcert - 1)
        End If
        Dim datiC As ClsDatiCert = cert.datiCert


        ' AddPageField inserts a field that MigraDoc fills with the current page number on each
        ' page when it renders.
        Dim numPag As New Paragraph
        numPag.AddText("Pag.")
        numPag.Format.SpaceAfter = "0.1cm"
        numPag.AddPageField()

        'Numerazione e coloritura bordo
        Dim footerTable As New Table ' pdp 
        With footerTable
            ' Footer table: a wide empty column and a 1.2cm verde-shaded box holding the page
            ' number in white, with a 3pt green top rule across the page width.
            .AddColumn("17.2cm")
            .AddColumn("1.2cm")

            .Borders.Width = 0
            .Borders.Top.Width = 3
            .Borders.Color = verde
        End With

        With footerTable.AddRow().Cells(1)
            .Format.Alignment = ParagraphAlignment.Center
            .Format.Font.Color = Colors.White  'num pag
            .Shading.Color = verde

            .Add(numPag)
        End With


        'GESTIONE HEADER
        Dim HeaderTable As New Table
        With HeaderTable
            ' The five header columns (2.2+5.9+3.7+3.6+2.9 = 18.3cm) hold the logo, a banner
            ' image, and two label-image/value pairs in the second row.
            .AddColumn("2.2cm")
            .AddColumn("5.9cm")
            .AddColumn("3.7cm")
            .AddColumn("3.6cm")
            .AddColumn("2.9cm")

            .Borders.Width = 0
        End With

        'Logo e prima riga
        With HeaderTable.AddRow

            'LOGO
            With .Cells(0)
                ' The logo cell spans both header rows, which is why the second row writes only to
                ' cells 1–4.
                .MergeDown = 1
                .Borders.Width = 1
                .Borders.Color = Color.FromCmyk(0, 81.1, 100, 16.9)
                .VerticalAlignment = VerticalAlignment.Center
                .Format.Alignment = ParagraphAlignment.Center
                ' With an empty logo path, gray bold placeholder text is shown; otherwise the
                ' image returned by ZenvozoGraf.RidFoto for that path is inserted with the
                ' arguments 2 and 1.8.
                If datiC.logo = "" Then
                    .AddParagraph("Logo Regione")
                    .Format.Font.Color = Colors.LightGray  'Logo
                    .Format.Font.Bold = True
                Else
                    .AddImage(ZenvozoGraf.RidFoto(datiC.logo, 2, 1.8)) ' inserimento logo
                End If
                .VerticalAlignment = VerticalAlignment.Center
                .Format.Alignment = ParagraphAlignment.Center
            End With 'LOGO 

            .Cells(1).MergeRight = 3
            ' The header images are read from the Resources\APE folder under
            ' ZenvozoIO.percorsoAppl, so those files must be there when the document is rendered.
            .Cells(1).AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\headAqe0.png") ' riga 1

        End With 'prima riga

        'Seconda riga
        With HeaderTable.AddRow
            .Format.Font.Bold = True
            .Cells(1).AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\headAqe1.png") ' riga 2
            ' The code and the validity date (short date format of the current culture) fill the
            ' value cells next to their label images.
            .Cells(2).AddParagraph(datiC.codAQE)
            .Cells(3).AddImage(ZenvozoIO.percorsoAppl & "\Resources\APE\headAqe2.png")
            .Cells(4).AddParagraph(datiC.validAQE.ToShortDateString)

        End With

        For Each sec As Section In doc.Sections
            ' With separate odd and even headers and footers enabled, even pages use the EvenPage
            ' set, so both Primary and EvenPage are filled below.
            sec.PageSetup.OddAndEvenPagesHeaderFooter = True
            ' The 3.4cm top margin leaves room for the two-row header table above the body.
            sec.PageSetup.TopMargin = "3.4cm"
            sec.PageSetup.BottomMargin = "0.1cm"
            sec.PageSetup.LeftMargin = "1.5cm"

            ' Each header and footer gets its own Clone, so the same table object is never added
            ' to more than one parent, and every section gets independent copies.
            sec.Footers.Primary.Add(footerTable.Clone)
            sec.Footers.EvenPage.Add(footerTable.Clone)

            sec.Headers.Primary.Add(HeaderTable.Clone)
            sec.Headers.EvenPage.Add(HeaderTable.Clone)

        Next


    End Sub
End Module
