Imports MigraDoc.DocumentObjectModel.Styles
Imports MigraDoc.DocumentObjectModel.Tables
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.RtfRendering
Imports MigraDoc.Rendering
Imports MigraDoc.Rendering.Forms
Imports System.IO
Imports torvemex.base

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmCreaAtt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Palette colours in CMYK percentages, each channel on a 0 to 100 scale as MigraDoc's
    ''' Color.FromCmyk expects.
    ''' </summary>
    Public colGiallo As Color = Color.FromCmyk(0, 20, 100, 0)
    Public colGrigio As Color = Color.FromCmyk(0, 0, 0, 9.8)
    Public colAzzurro As Color = Color.FromCmyk(80, 60, 0, 0)
    Public colBordeaux As Color = Color.FromCmyk(0, 100, 100, 50)

    ''' <summary>
    ''' The preview control that the constructor places inside pnlView. Export, page navigation and
    ''' zoom all act on its Document, Page and Zoom, so a document has to be assigned to it before
    ''' those buttons do anything useful.
    ''' </summary>
    Public view As New DocumentPreview
    ''' <summary>
    ''' The highest page number the page box accepts. TxtPag_TextChanged clamps typed values down to
    ''' it.
    ''' </summary>
    Private pagTot As Integer

    Public fFoto As String = ""

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base Dispose run even if disposing the designer components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCreaAtt))
        Me.pnlView = New System.Windows.Forms.Panel
        Me.btnRTF = New System.Windows.Forms.Button
        Me.btnPDF = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblPagTot = New System.Windows.Forms.Label
        Me.txtPag = New System.Windows.Forms.TextBox
        Me.btnFirst = New System.Windows.Forms.Button
        Me.btnBack = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnLast = New System.Windows.Forms.Button
        Me.btnChiudi = New System.Windows.Forms.Button
        Me.btnZoomMeno = New System.Windows.Forms.Button
        Me.btnZoomPiu = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'pnlView
        '
        Me.pnlView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlView.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.pnlView.Location = New System.Drawing.Point(0, 0)
        Me.pnlView.Name = "pnlView"
        Me.pnlView.Size = New System.Drawing.Size(645, 504)
        Me.pnlView.TabIndex = 0
        '
        'btnRTF
        '
        Me.btnRTF.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRTF.BackColor = System.Drawing.Color.White
        Me.btnRTF.Location = New System.Drawing.Point(656, 190)
        Me.btnRTF.Name = "btnRTF"
        Me.btnRTF.Size = New System.Drawing.Size(80, 40)
        Me.btnRTF.TabIndex = 1
        Me.btnRTF.Text = "Esporta RTF"
        Me.btnRTF.UseVisualStyleBackColor = False
        Me.btnRTF.Visible = False
        '
        'btnPDF
        '
        Me.btnPDF.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPDF.BackColor = System.Drawing.Color.White
        Me.btnPDF.Location = New System.Drawing.Point(656, 12)
        Me.btnPDF.Name = "btnPDF"
        Me.btnPDF.Size = New System.Drawing.Size(80, 40)
        Me.btnPDF.TabIndex = 2
        Me.btnPDF.Text = "Esporta PDF"
        Me.btnPDF.UseVisualStyleBackColor = False
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.BackColor = System.Drawing.Color.White
        Me.btnPrint.Location = New System.Drawing.Point(656, 144)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(80, 40)
        Me.btnPrint.TabIndex = 3
        Me.btnPrint.Text = "Stampa"
        Me.btnPrint.UseVisualStyleBackColor = False
        Me.btnPrint.Visible = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 517)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Pagina"
        '
        'lblPagTot
        '
        Me.lblPagTot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblPagTot.AutoSize = True
        Me.lblPagTot.Location = New System.Drawing.Point(90, 518)
        Me.lblPagTot.Name = "lblPagTot"
        Me.lblPagTot.Size = New System.Drawing.Size(12, 13)
        Me.lblPagTot.TabIndex = 5
        Me.lblPagTot.Text = "/"
        '
        'txtPag
        '
        Me.txtPag.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtPag.Location = New System.Drawing.Point(56, 515)
        Me.txtPag.Name = "txtPag"
        Me.txtPag.Size = New System.Drawing.Size(31, 20)
        Me.txtPag.TabIndex = 6
        Me.txtPag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnFirst
        '
        Me.btnFirst.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnFirst.BackColor = System.Drawing.Color.White
        Me.btnFirst.BackgroundImage = CType(resources.GetObject("btnFirst.BackgroundImage"), System.Drawing.Image)
        Me.btnFirst.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnFirst.Location = New System.Drawing.Point(141, 515)
        Me.btnFirst.Name = "btnFirst"
        Me.btnFirst.Size = New System.Drawing.Size(20, 20)
        Me.btnFirst.TabIndex = 7
        Me.btnFirst.UseVisualStyleBackColor = False
        '
        'btnBack
        '
        Me.btnBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnBack.BackColor = System.Drawing.Color.White
        Me.btnBack.BackgroundImage = CType(resources.GetObject("btnBack.BackgroundImage"), System.Drawing.Image)
        Me.btnBack.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBack.Location = New System.Drawing.Point(167, 515)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(20, 20)
        Me.btnBack.TabIndex = 8
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNext.BackColor = System.Drawing.Color.White
        Me.btnNext.BackgroundImage = CType(resources.GetObject("btnNext.BackgroundImage"), System.Drawing.Image)
        Me.btnNext.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnNext.Location = New System.Drawing.Point(193, 515)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(20, 20)
        Me.btnNext.TabIndex = 9
        Me.btnNext.UseVisualStyleBackColor = False
        '
        'btnLast
        '
        Me.btnLast.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnLast.BackColor = System.Drawing.Color.White
        Me.btnLast.BackgroundImage = CType(resources.GetObject("btnLast.BackgroundImage"), System.Drawing.Image)
        Me.btnLast.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnLast.Location = New System.Drawing.Point(219, 515)
        Me.btnLast.Name = "btnLast"
        Me.btnLast.Size = New System.Drawing.Size(20, 20)
        Me.btnLast.TabIndex = 10
        Me.btnLast.UseVisualStyleBackColor = False
        '
        'btnChiudi
        '
        Me.btnChiudi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnChiudi.BackColor = System.Drawing.Color.White
        Me.btnChiudi.Location = New System.Drawing.Point(656, 464)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(80, 40)
        Me.btnChiudi.TabIndex = 28
        Me.btnChiudi.Text = "Chiudi"
        Me.btnChiudi.UseVisualStyleBackColor = False
        '
        'btnZoomMeno
        '
        Me.btnZoomMeno.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnZoomMeno.BackColor = System.Drawing.Color.White
        Me.btnZoomMeno.BackgroundImage = CType(resources.GetObject("btnZoomMeno.BackgroundImage"), System.Drawing.Image)
        Me.btnZoomMeno.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnZoomMeno.Location = New System.Drawing.Point(384, 511)
        Me.btnZoomMeno.Name = "btnZoomMeno"
        Me.btnZoomMeno.Size = New System.Drawing.Size(25, 25)
        Me.btnZoomMeno.TabIndex = 29
        Me.btnZoomMeno.UseVisualStyleBackColor = False
        '
        'btnZoomPiu
        '
        Me.btnZoomPiu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnZoomPiu.BackColor = System.Drawing.Color.White
        Me.btnZoomPiu.BackgroundImage = CType(resources.GetObject("btnZoomPiu.BackgroundImage"), System.Drawing.Image)
        Me.btnZoomPiu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnZoomPiu.Location = New System.Drawing.Point(353, 511)
        Me.btnZoomPiu.Name = "btnZoomPiu"
        Me.btnZoomPiu.Size = New System.Drawing.Size(25, 25)
        Me.btnZoomPiu.TabIndex = 30
        Me.btnZoomPiu.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(306, 517)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Zoom"
        '
        'FrmCreaAtt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(63, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(748, 541)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnZoomPiu)
        Me.Controls.Add(Me.btnZoomMeno)
        Me.Controls.Add(Me.btnLast)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.btnFirst)
        Me.Controls.Add(Me.txtPag)
        Me.Controls.Add(Me.lblPagTot)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnPDF)
        Me.Controls.Add(Me.btnRTF)
        Me.Controls.Add(Me.btnChiudi)
        Me.Controls.Add(Me.pnlView)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmCreaAtt"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Relazione"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlView As System.Windows.Forms.Panel
    Friend WithEvents btnRTF As System.Windows.Forms.Button
    Friend WithEvents btnPDF As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblPagTot As System.Windows.Forms.Label
    Friend WithEvents txtPag As System.Windows.Forms.TextBox
    Friend WithEvents btnFirst As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnLast As System.Windows.Forms.Button
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
    Friend WithEvents btnZoomMeno As System.Windows.Forms.Button
    Friend WithEvents btnZoomPiu As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label

    ''' <summary>
    ''' InitializeComponent has to come first because pnlView only exists after it runs, and the
    ''' preview is sized and parented to that panel below.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = FrmMainLeto
        ' The form becomes an MDI child of FrmMainLeto and takes its size from that form's
        ' MisuraInt.
        Me.Size = FrmMainLeto.MisuraInt()
        ' The preview is sized to the panel before anchoring, so the anchors keep it filling
        ' pnlView as the panel resizes.
        view.Height = pnlView.Height
        view.Width = pnlView.Width
        view.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        ' The preview goes into pnlView's Controls rather than the form's, so the panel's anchors
        ' govern where it sits and how it stretches.
        Me.pnlView.Controls.Add(view)
    End Sub
    ''' <summary>
    ''' Works like the PDF export but hands the preview's document to RtfDocumentRenderer. A
    ''' cancelled dialog leaves FileName empty, so nothing is written. Unlike the PDF path, the file
    ''' is not opened afterwards.
    ''' </summary>
    Private Sub BtnRTF_Click(sender As System.Object, e As System.EventArgs) Handles btnRTF.Click
        Dim SDial As New SaveFileDialog
        SDial.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        SDial.Filter = "File Word (*.rtf)|*.rtf"
        SDial.ShowDialog(Me)
        Dim sFile As String = SDial.FileName
        If sFile <> "" Then
            Dim rtf As New RtfDocumentRenderer()
            rtf.Render(view.Document, sFile, "")
        End If

    End Sub
    ''' <summary>
    ''' The False passed to PdfDocumentRenderer selects non-Unicode text encoding for the PDF.
    ''' </summary>
    Private Sub BtnPDF_Click(sender As System.Object, e As System.EventArgs) Handles btnPDF.Click
        Dim SDial As New SaveFileDialog
        SDial.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        SDial.Filter = "File PDF (*.pdf)|*.pdf"
        ' The dialog result is not checked; a cancelled dialog leaves FileName empty, which the
        ' check below uses to skip the export.
        SDial.ShowDialog(Me)
        Dim sFile As String = SDial.FileName
        If sFile <> "" Then
            ' The document must be rendered before PdfDocument holds pages to save, so
            ' RenderDocument has to stay ahead of Save.
            Dim pdfRenderer As New PdfDocumentRenderer(False)
            pdfRenderer.Document = view.Document
            pdfRenderer.RenderDocument()
            pdfRenderer.PdfDocument.Save(sFile)
            ' Opens the saved file with whatever program Windows associates with .pdf.
            Process.Start(sFile)
        End If
    End Sub

    ''' <summary>
    ''' Each navigation handler reads view.Page after the move, so the box shows the page the
    ''' preview actually landed on. Setting the box also runs TxtPag_TextChanged, which reassigns
    ''' the same page.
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
    ''' <summary>
    ''' Every typed key goes through ZenvozoUtil.Interi, and the character it returns is what
    ''' actually reaches the page box.
    ''' </summary>
    Private Sub TxtPag_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPag.KeyPress
        e.KeyChar = ZenvozoUtil.Interi(e.KeyChar)
    End Sub
    ''' <summary>
    ''' Assigning txtPag.Text below raises TextChanged again; that second pass sees an in-range
    ''' value and only sets view.Page. Empty text is skipped so clearing the box never reaches CInt.
    ''' Example: with pagTot = 12, typing 40 rewrites the box to "12" and shows page 12.
    ''' </summary>
    Private Sub TxtPag_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPag.TextChanged
        If txtPag.Text = "" Then Exit Sub
        ' CDbl is used only for the range checks, and CInt below turns the clamped text into the
        ' page number. Example: typing "0" rewrites the box to "1", and that rewrite raises
        ' TextChanged again, which shows page 1.
        If CDbl(txtPag.Text) < 1 Then
            txtPag.Text = "1"
        End If
        If CDbl(txtPag.Text) > pagTot Then
            txtPag.Text = pagTot.ToString
        End If
        view.Page = CInt(txtPag.Text)
    End Sub
    ''' <summary>
    ''' Close followed by Dispose releases the form and the preview it holds, so the form cannot be
    ''' shown again after this.
    ''' </summary>
    Private Sub BtnChiudi_Click(sender As System.Object, e As System.EventArgs) Handles btnChiudi.Click
        Me.Close()
        Me.Dispose()

    End Sub
    ''' <summary>
    ''' This sets a fixed fit mode rather than stepping the zoom, so repeated clicks change nothing.
    ''' </summary>
    Private Sub BtnZoomPiu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZoomPiu.Click
        ' BestFit sizes the page to fit the preview window. Pairing it with FullPage on the other
        ' button gives two fixed views rather than a zoom scale.
        Me.view.Zoom = MigraDoc.Rendering.Forms.Zoom.BestFit
    End Sub
    Private Sub BtnZoomMeno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZoomMeno.Click
        ' FullPage shows the whole page at once, which is the smaller of the two views.
        Me.view.Zoom = MigraDoc.Rendering.Forms.Zoom.FullPage
    End Sub

    ''' <summary>
    ''' Border and header shading colour for the certificate tables that ScriviEPimp builds in the
    ''' other part of this partial class. Changing it recolours those tables' borders and title
    ''' cells.
    ''' </summary>
    Dim verde As Color = Color.FromCmyk(50, 0, 100, 60)
    Dim verdino1 As Color = Color.FromCmyk(4.5, 0, 8.9, 12.2)
    Dim verdino2 As Color = Color.FromCmyk(10.8, 0, 21.1, 23.9)

End Class
