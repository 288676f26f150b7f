' Builds an energy report inside this form and shows it in a preview. Report methods assemble a
' MigraDoc Document section by section and hand it to the DocumentPreview in view as DDL text. The
' page count is then read back from the preview into pagTot. The navigation buttons and the txtPag
' box move that preview between pages, and txtPag keeps typed numbers within 1..pagTot. The RTF
' and PDF buttons render whatever document view holds at that moment, so a report should be
' written before exporting.
Imports System.Windows.Forms
Imports MigraDoc.RtfRendering
Imports System.IO
Imports torvemex.base

Partial Public Class FrmRepLeto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Preview control that the constructor places in pnlView; its Document is what both export
    ''' handlers render, and its Page is what the page box shows and sets.
    ''' </summary>
    Public view As New MigraDoc.Rendering.Forms.DocumentPreview


    ''' <summary>
    ''' Appends the energy performance index table to sec: a bold heading, the certificate
    ''' description when cert is given, then a five-column table with a header row, one row per
    ''' service and a total. The columns are a 5cm label column plus four 2.5cm value columns, 15cm
    ''' in all. Figures come from cert when it is passed and from edif otherwise, while bDM only
    ''' changes the unit printed in the header.
    ''' </summary>
    Private Sub ScriviIndici(ByRef sec As MigraDoc.DocumentObjectModel.Section, bDM As Byte, Optional ByRef cert As ClsCertificato = Nothing)
        Dim par As MigraDoc.DocumentObjectModel.Paragraph
        Dim table As MigraDoc.DocumentObjectModel.Tables.Table
        Dim row As MigraDoc.DocumentObjectModel.Tables.Row
        Dim text As MigraDoc.DocumentObjectModel.FormattedText


        par = sec.AddParagraph("INDICI DI PRESTAZIONE ENERGETICA")
        par.Format.Font.Bold = True
        If Not IsNothing(cert) Then
            par = sec.AddParagraph(cert.descr)
            par.Format.Font.Bold = True
        End If
        sec.AddParagraph()
        table = sec.AddTable()
        table.AddColumn("5cm")
        For i As Int32 = 1 To 4
            table.AddColumn("2.5cm")
        Next
        table.Borders.Width = 1
        ' Right alignment applies to every cell; the label column and the header row override it
        ' to left below.
        table.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Right

        table.Columns.Item(0).Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left
        table.Columns.Item(0).Shading.Color = MigraDoc.DocumentObjectModel.Colors.LightGray
        table.Columns.Item(0).Format.Font.Bold = True

        row = table.AddRow()
        row.Shading.Color = MigraDoc.DocumentObjectModel.Colors.LightGray
        row.Format.Font.Bold = True
        row.Format.Font.Size = 11
        row.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left
        row.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center

        ' The header row leaves cell 0 empty; cells 1 to 3 each build an EP symbol from plain
        ' text, a subscript suffix and a superscript exponent.
        par = row.Cells.Item(1).AddParagraph("EP")
        text = par.AddFormattedText("ren")
        text.Subscript = True
        par.AddText(" [kWh/m")
        ' The unit is per square metre when the first heating zone has DestUso 1 or bDM is 1, and
        ' per cubic metre otherwise; for example DestUso 2 with bDM 0 prints kWh/m³. The same test
        ' repeats for the next two headers.
        If edif.zoneH.Item(0).DestUso = 1 Or bDM = 1 Then
            text = par.AddFormattedText("2")
        Else
            text = par.AddFormattedText("3")
        End If
        text.Superscript = True
        par.AddText("]")

        par = row.Cells.Item(2).AddParagraph("EP")
        text = par.AddFormattedText("n,ren")
        text.Subscript = True
        par.AddText(" [kWh/m")
        If edif.zoneH.Item(0).DestUso = 1 Or bDM = 1 Then
            text = par.AddFormattedText("2")
        Else
            text = par.AddFormattedText("3")
        End If
        text.Superscript = True
        par.AddText("]")

        par = row.Cells.Item(3).AddParagraph("EP")
        text = par.AddFormattedText("tot")
        text.Subscript = True
        par.AddText(" [kWh/m")
        If edif.zoneH.Item(0).DestUso = 1 Or bDM = 1 Then
            text = par.AddFormattedText("2")
        Else
            text = par.AddFormattedText("3")
        End If
        text.Superscript = True
        par.AddText("]")

        par = row.Cells.Item(4).AddParagraph("QR [%]")

        row = table.AddRow()
        row.Cells.Item(0).AddParagraph("Riscaldamento")
        ' Every data row uses the same source as the whole table: edif's per-service totals when
        ' cert is Nothing, otherwise the certificate's H, C, W, V, L and T fields.
        If cert Is Nothing Then
            row.Cells.Item(1).AddParagraph(edif.impRiscTot.EPren.ToString("0.00"))
            row.Cells.Item(2).AddParagraph(edif.impRiscTot.EPnren.ToString("0.00"))
            row.Cells.Item(3).AddParagraph(edif.impRiscTot.EPtot.ToString("0.00"))
            ' QR is held as a fraction and shown as a percentage with two decimals, so 0.4567
            ' becomes 45.67. ToString gets no culture, so the decimal separator is the current
            ' culture's.
            row.Cells.Item(4).AddParagraph((edif.impRiscTot.QRtot * 100.0).ToString("0.00"))
        Else
            row.Cells.Item(1).AddParagraph(cert.EPHren.ToString("0.00"))
            row.Cells.Item(2).AddParagraph(cert.EPHnren.ToString("0.00"))
            row.Cells.Item(3).AddParagraph(cert.EPH.ToString("0.00"))
            row.Cells.Item(4).AddParagraph((cert.QRH * 100.0).ToString("0.00"))
        End If

        row = table.AddRow()
        row.Cells.Item(0).AddParagraph("Raffrescamento")
        If cert Is Nothing Then
            row.Cells.Item(1).AddParagraph(edif.impRaffrTot.EPren.ToString("0.00"))
            row.Cells.Item(2).AddParagraph(edif.impRaffrTot.EPnren.ToString("0.00"))
            row.Cells.Item(3).AddParagraph(edif.impRaffrTot.EPtot.ToString("0.00"))
            row.Cells.Item(4).AddParagraph((edif.impRaffrTot.QRtot * 100.0).ToString("0.00"))
        Else
            row.Cells.Item(1).AddParagraph(cert.EPCren.ToString("0.00"))
            row.Cells.Item(2).AddParagraph(cert.EPCnren.ToString("0.00"))
            row.Cells.Item(3).AddParagraph(cert.EPC.ToString("0.00"))
            row.Cells.Item(4).AddParagraph((cert.QRC * 100.0).ToString("0.00"))
        End If

        row = table.AddRow()
        row.Cells.Item(0).AddParagraph("Acqua calda sanitaria")
        If cert Is Nothing Then
            row.Cells.Item(1).AddParagraph(edif.impAcsTot.EPren.ToString("0.00"))
            row.Cells.Item(2).AddParagraph(edif.impAcsTot.EPnren.ToString("0.00"))
            row.Cells.Item(3).AddParagraph(edif.impAcsTot.EPtot.ToString("0.00"))
            row.Cells.Item(4).AddParagraph((edif.impAcsTot.QRtot * 100.0).ToString("0.00"))
        Else
            row.Cells.Item(1).AddParagraph(cert.EPWren.ToString("0.00"))
            row.Cells.Item(2).AddParagraph(cert.EPWnren.ToString("0.00"))
            row.Cells.Item(3).AddParagraph(cert.EPW.ToString("0.00"))
            row.Cells.Item(4).AddParagraph((cert.QRW * 100.0).ToString("0.00"))
        End If

        ' The ventilation, lighting and transport rows appear only when edif's own EPtot for that
        ' service is above zero, and the test reads edif even when cert supplies the figures; an
        ' EPtot of 0 leaves the row out entirely.
        If edif.impVent.EPtot > 0 Then
            row = table.AddRow()
            row.Cells.Item(0).AddParagraph("Ventilazione")
            If cert Is Nothing Then
                row.Cells.Item(1).AddParagraph(edif.impVent.EPren.ToString("0.00"))
                row.Cells.Item(2).AddParagraph(edif.impVent.EPnren.ToString("0.00"))
                row.Cells.Item(3).AddParagraph(edif.impVent.EPtot.ToString("0.00"))
                row.Cells.Item(4).AddParagraph((edif.impVent.QRtot * 100.0).ToString("0.00"))
            Else
                row.Cells.Item(1).AddParagraph(cert.EPVren.ToString("0.00"))
                row.Cells.Item(2).AddParagraph(cert.EPVnren.ToString("0.00"))
                row.Cells.Item(3).AddParagraph(cert.EPV.ToString("0.00"))
                row.Cells.Item(4).AddParagraph((cert.QRV * 100.0).ToString("0.00"))
            End If
        End If

        If edif.impIll.EPtot > 0 Then
            row = table.AddRow()
            row.Cells.Item(0).AddParagraph("Illuminazione")
            If cert Is Nothing Then
                row.Cells.Item(1).AddParagraph(edif.impIll.EPren.ToString("0.00"))
                row.Cells.Item(2).AddParagraph(edif.impIll.EPnren.ToString("0.00"))
                row.Cells.Item(3).AddParagraph(edif.impIll.EPtot.ToString("0.00"))
                row.Cells.Item(4).AddParagraph((edif.impIll.QRtot * 100.0).ToString("0.00"))
            Else
                row.Cells.Item(1).AddParagraph(cert.EPLren.ToString("0.00"))
                row.Cells.Item(2).AddParagraph(cert.EPLnren.ToString("0.00"))
                row.Cells.Item(3).AddParagraph(cert.EPL.ToString("0.00"))
                row.Cells.Item(4).AddParagraph((cert.QRL * 100.0).ToString("0.00"))
            End If
        End If

        If edif.impTrasp.EPtot > 0 Then
            row = table.AddRow()
            row.Cells.Item(0).AddParagraph("Trasporto")
            If cert Is Nothing Then
                row.Cells.Item(1).AddParagraph(edif.impTrasp.EPren.ToString("0.00"))
                row.Cells.Item(2).AddParagraph(edif.impTrasp.EPnren.ToString("0.00"))
                row.Cells.Item(3).AddParagraph(edif.impTrasp.EPtot.ToString("0.00"))
                row.Cells.Item(4).AddParagraph((edif.impTrasp.QRtot * 100.0).ToString("0.00"))
            Else
                row.Cells.Item(1).AddParagraph(cert.EPTren.ToString("0.00"))
                row.Cells.Item(2).AddParagraph(cert.EPTnren.ToString("0.00"))
                row.Cells.Item(3).AddParagraph(cert.EPT.ToString("0.00"))
                row.Cells.Item(4).AddParagraph((cert.QRT * 100.0).ToString("0.00"))
            End If
        End If

        ' The total row is always written last, from edif's building totals or from the
        ' certificate's overall fields.
        row = table.AddRow()
        row.Cells.Item(0).AddParagraph("TOTALE")
        If cert Is Nothing Then
            row.Cells.Item(1).AddParagraph(edif.EPren.ToString("0.00"))
            row.Cells.Item(2).AddParagraph(edif.EPnren.ToString("0.00"))
            row.Cells.Item(3).AddParagraph(edif.EPtot.ToString("0.00"))
            row.Cells.Item(4).AddParagraph((edif.QR * 100.0).ToString("0.00"))
        Else
            row.Cells.Item(1).AddParagraph(cert.EPren.ToString("0.00"))
            row.Cells.Item(2).AddParagraph(cert.EPnren.ToString("0.00"))
            row.Cells.Item(3).AddParagraph(cert.EPtot.ToString("0.00"))
            row.Cells.Item(4).AddParagraph((cert.QRtot * 100.0).ToString("0.00"))
        End If
    End Sub

    ''' <summary>
    ''' Docks the form in the main MDI window at the size that window supplies. It then sizes the
    ''' preview to fill pnlView and anchors it on all four sides so it grows and shrinks with the
    ''' panel.
    ''' </summary>
    Public Sub New()

        ' La chiamata è richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Me.MdiParent = FrmMainLeto
        Me.Size = FrmMainLeto.MisuraInt

        view.Height = pnlView.Height
        view.Width = pnlView.Width
        view.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
        Me.pnlView.Controls.Add(Me.view)

    End Sub

    ''' <summary>
    ''' Builds one footer table and copies it into each section already in doc, so it has to run
    ''' after all sections are added; sections added later get no footer.
    ''' </summary>
    Private Sub DefinisciPieDiPagina(doc As MigraDoc.DocumentObjectModel.Document)
        Dim par As New MigraDoc.DocumentObjectModel.Paragraph
        ' The page field becomes the current page number when the document is rendered, so this
        ' one paragraph serves every page.
        par.AddPageField()

        Dim table As New MigraDoc.DocumentObjectModel.Tables.Table
        ' Two 8.5cm columns: software name and version on the left, page number right-aligned on
        ' the right.
        For i As Int32 = 1 To 2
            table.AddColumn("8.5cm")
        Next
        Dim row As MigraDoc.DocumentObjectModel.Tables.Row
        Dim cell As MigraDoc.DocumentObjectModel.Tables.Cell

        row = table.AddRow
        cell = row.Cells(1)
        cell.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Right
        cell.Add(par)

        ' The version is printed as Major.Minor.Build from the assembly information, e.g. 3.2.15;
        ' the revision is left out.
        row.Cells.Item(0).AddParagraph("Calcoli eseguiti con il software " + UCase(My.Application.Info.ProductName) + " " + CStr(My.Application.Info.Version.Major) + "." + CStr(My.Application.Info.Version.Minor) + "." + CStr(My.Application.Info.Version.Build))

        For Each sec As MigraDoc.DocumentObjectModel.Section In doc.Sections
            ' With odd and even footers switched on, Primary covers odd pages only, so the table
            ' also goes into EvenPage. Each footer gets its own Clone because a MigraDoc object
            ' can belong to only one parent.
            sec.PageSetup.OddAndEvenPagesHeaderFooter = True
            sec.Footers.Primary.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
            sec.Footers.Primary.Add(table.Clone)
            sec.Footers.EvenPage.Add(table.Clone)
        Next
    End Sub

    ''' <summary>
    ''' Sets 2.5cm side margins on the default page setup. It also makes Normal, the style others
    ''' inherit from, 10pt black Times New Roman, justified.
    ''' </summary>
    Private Sub DefinisciStiliRel(doc As MigraDoc.DocumentObjectModel.Document)
        doc.DefaultPageSetup.LeftMargin = "2.5cm"
        doc.DefaultPageSetup.RightMargin = "2.5cm"

        Dim sty As MigraDoc.DocumentObjectModel.Style = doc.Styles("Normal")
        sty.Font.Name = "Times New Roman"
        sty.Font.Size = 10
        sty.Font.Color = MigraDoc.DocumentObjectModel.Colors.Black
        sty.ParagraphFormat.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Justify
    End Sub

    ''' <summary>
    ''' Exports the current preview document to RTF. If the user cancels, FileName stays empty and
    ''' nothing is written; the third Render argument is the working directory for images, left
    ''' empty.
    ''' </summary>
    Private Sub BtnRTF_Click(sender As System.Object, e As System.EventArgs) Handles btnRTF.Click
        Dim fSave As New SaveFileDialog
        fSave.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        fSave.Filter = "File Word (*.rtf)|*.rtf"
        fSave.ShowDialog(Me)
        Dim filename As String = fSave.FileName
        If filename <> "" Then
            Dim rtf As New RtfDocumentRenderer
            rtf.Render(view.Document, filename, "")
        End If
    End Sub

    ''' <summary>
    ''' Works like the RTF export, but the saved PDF is then opened with whatever program the system
    ''' associates with .pdf files.
    ''' </summary>
    Private Sub BtnPDF_Click(sender As System.Object, e As System.EventArgs) Handles btnPDF.Click
        Dim fSave As New SaveFileDialog
        fSave.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        fSave.Filter = "File PDF (*.pdf)|*.pdf"
        fSave.ShowDialog(Me)
        Dim filename As String = fSave.FileName
        If filename <> "" Then
            ' False requests the non-Unicode renderer; RenderDocument must lay out the pages
            ' before PdfDocument has anything to save.
            Dim pdf As New MigraDoc.Rendering.PdfDocumentRenderer(False)
            pdf.Document = view.Document
            pdf.RenderDocument()
            pdf.PdfDocument.Save(filename)
            System.Diagnostics.Process.Start(filename)
        End If
    End Sub


    ''' <summary>
    ''' Each navigation button moves the preview and then echoes the resulting page into txtPag.
    ''' That assignment raises TextChanged, which sets view.Page to the same number again.
    ''' </summary>
    Private Sub BtnFirst_Click(sender As System.Object, e As System.EventArgs) Handles btnFirst.Click
        view.FirstPage()
        txtPag.Text = view.Page.ToString
    End Sub

    Private Sub BtnBack_Click(sender As System.Object, e As System.EventArgs) Handles btnBack.Click
        view.PrevPage()
        txtPag.Text = view.Page.ToString
    End Sub

    Private Sub BtnNext_Click(sender As System.Object, e As System.EventArgs) Handles btnNext.Click
        view.NextPage()
        txtPag.Text = view.Page.ToString
    End Sub

    Private Sub BtnLast_Click(sender As System.Object, e As System.EventArgs) Handles btnLast.Click
        view.LastPage()
        txtPag.Text = view.Page.ToString
    End Sub

    Private Sub TxtPag_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPag.KeyPress
        ' Every typed character passes through ZenvozoUtil.Interi, and its result replaces the key
        ' that reaches the box.
        e.KeyChar = ZenvozoUtil.Interi(e.KeyChar)
    End Sub

    ''' <summary>
    ''' Jumps the preview to a typed page number clamped to 1..pagTot, and ignores non-numeric text
    ''' such as an empty box. Clamping rewrites txtPag.Text, which re-enters this handler. With
    ''' pagTot 12, typing 40 sets the text to 12, the nested call moves to page 12, and the outer
    ''' call then sets the same page.
    ''' </summary>
    Private Sub TxtPag_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPag.TextChanged
        If Not IsNumeric(txtPag.Text) Then Exit Sub
        If CDbl(txtPag.Text) < 1 Then txtPag.Text = "1"
        If CDbl(txtPag.Text) > pagTot Then txtPag.Text = pagTot.ToString

        view.Page = CInt(txtPag.Text)
    End Sub



    ''' <summary>
    ''' Closing and disposing the form also disposes view, since it is a child control of pnlView.
    ''' </summary>
    Private Sub BtnChiudi_Click(sender As System.Object, e As System.EventArgs) Handles btnChiudi.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The two zoom buttons switch between fixed modes, BestFit here and FullPage below, rather
    ''' than stepping the zoom.
    ''' </summary>
    Private Sub BtnZoomPiu_Click(sender As System.Object, e As System.EventArgs) Handles btnZoomPiu.Click
        view.Zoom = MigraDoc.Rendering.Forms.Zoom.BestFit
    End Sub

    Private Sub BtnZoomMeno_Click(sender As System.Object, e As System.EventArgs) Handles btnZoomMeno.Click
        view.Zoom = MigraDoc.Rendering.Forms.Zoom.FullPage
    End Sub

    ''' <summary>
    ''' Builds the whole report as a new document and loads it into the preview. nrAll = 1 selects
    ''' one chain of sections and any other value the alternate chain, which gives 12 or 9 sections
    ''' counting the first three. Each builder fills the section added just before it, and only the
    ''' first three builders also receive nrAll.
    ''' </summary>
    Public Sub ScriviRelLegge10DMEmilia(nrAll As Byte)
        Dim doc As New MigraDoc.DocumentObjectModel.Document
        ' Colours in the document are written as CMYK rather than RGB.
        doc.UseCmykColor = True

        DefinisciStiliRelEmilia(doc)

        Dim sec As MigraDoc.DocumentObjectModel.Section

        sec = doc.AddSection
        ScriviIntroEmilia(sec, nrAll)
        Scrivi1Emilia(sec, nrAll)

        sec = doc.AddSection
        Scrivi2Emilia(sec, nrAll)
        sec = doc.AddSection
        Scrivi3Emilia(sec, nrAll)
        sec = doc.AddSection
        If nrAll = 1 Then
            Scrivi4Emilia(sec)
            sec = doc.AddSection
            Scrivi5Emilia(sec)
            sec = doc.AddSection
            Scrivi6Emilia(sec)
            sec = doc.AddSection
            Scrivi7Emilia(sec)
            sec = doc.AddSection
            Scrivi8Emilia(sec)
            sec = doc.AddSection
            Scrivi9Emilia(sec)
            sec = doc.AddSection
            Scrivi10Emilia(sec)
            sec = doc.AddSection
            Scrivi11Emilia(sec)
            sec = doc.AddSection
            ScriviSintesiEmilia(sec)
        Else
            Scrivi4Emilia2(sec)
            sec = doc.AddSection
            Scrivi5Emilia2(sec)
            sec = doc.AddSection
            Scrivi6Emilia2(sec)
            sec = doc.AddSection
            Scrivi7Emilia2(sec)
            sec = doc.AddSection
            Scrivi8Emilia2(sec)
            sec = doc.AddSection
            ScriviSintesiEmilia2(sec)
        End If

        ' The preview receives DDL text rather than the object: the document is serialised with
        ' DdlWriter and parsed again by view.
        view.Ddl = MigraDoc.DocumentObjectModel.IO.DdlWriter.WriteToString(doc)
        view.Zoom = MigraDoc.Rendering.Forms.Zoom.BestFit
        ' Jumping to the last page is how the page count is found. That count goes into pagTot,
        ' which bounds the page box and fills the label, and then the preview returns to page 1.
        view.LastPage()
        pagTot = view.Page
        lblPagTot.Text = "/ " + CStr(pagTot)
        view.FirstPage()
        txtPag.Text = view.Page.ToString
    End Sub


    Private Sub FrmRepLeto_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub FrmRepLeto_Activated(sender As Object, e As EventArgs) Handles Me.Activated


    End Sub

End Class
