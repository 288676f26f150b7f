Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.Rendering
Imports MigraDoc.Rendering.Forms
Imports MigraDoc.RtfRendering

''' <summary>
''' Document viewer the program's reports are shown in (base of Leto's FrmRtfRep): the page preview
''' sits in PnlView, txtPag holds the page shown; the document can be saved as PDF or RTF.
''' </summary>
Public Class FrmMyRtfRep
    ''' <summary>
    ''' Public so callers can reach the preview. It is created here and placed in PnlView by New.
    ''' </summary>
    Public view As New DocumentPreview
    ''' <summary>
    ''' Stays 0 until Mostra runs; TxtPag_TextChanged ignores input while it is 0.
    ''' </summary>
    Private pagTot As Integer

    Public Sub New()
        InitializeComponent()
        view.Dock = DockStyle.Fill
        PnlView.Controls.Add(view)
    End Sub

    ''' <summary>
    ''' Shows the document from its first page; the total is read by jumping to the last page.
    ''' </summary>
    Public Sub Mostra(doc As Document)
        ' The document goes to the preview as DDL text. The export buttons read view.Document back
        ' from the preview, not the Document passed in here.
        view.Ddl = MigraDoc.DocumentObjectModel.IO.DdlWriter.WriteToString(doc)
        view.Zoom = Zoom.FullPage
        view.LastPage()
        pagTot = view.Page
        lblPagTot.Text = "/ " & pagTot
        view.FirstPage()
        txtPag.Text = view.Page.ToString
    End Sub

    Private Sub BtnRTF_Click(sender As Object, e As EventArgs) Handles btnRTF.Click
        Dim sFile As String = ChiediFile("File Word (*.rtf)|*.rtf")
        If sFile <> "" Then
            ' Renders view.Document directly to the chosen path.
            Dim rtf As New RtfDocumentRenderer()
            rtf.Render(view.Document, sFile, "")
        End If
    End Sub
    Private Sub BtnPDF_Click(sender As Object, e As EventArgs) Handles btnPDF.Click
        Dim sFile As String = ChiediFile("File PDF (*.pdf)|*.pdf")
        If sFile <> "" Then
            Dim pdfRenderer As New PdfDocumentRenderer(False)
            pdfRenderer.Document = view.Document
            pdfRenderer.RenderDocument()
            pdfRenderer.PdfDocument.Save(sFile)
            ' The file is already saved, so a failure to open it in its associated program is
            ' ignored.
            Try
                Process.Start(sFile)
            Catch ex As Exception
            End Try
        End If
    End Sub
    Private Function ChiediFile(filtro As String) As String
        Dim SDial As New SaveFileDialog
        SDial.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        SDial.Filter = filtro
        ' The dialog result is not checked. Both callers treat an empty FileName as "nothing
        ' chosen".
        SDial.ShowDialog(Me)
        Return SDial.FileName
    End Function

    Private Sub BtnFirst_Click(sender As Object, e As EventArgs) Handles btnFirst.Click
        view.FirstPage()
        txtPag.Text = view.Page.ToString
    End Sub
    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        view.PrevPage()
        txtPag.Text = view.Page.ToString
    End Sub
    Private Sub BtnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        view.NextPage()
        txtPag.Text = view.Page.ToString
    End Sub
    Private Sub BtnLast_Click(sender As Object, e As EventArgs) Handles btnLast.Click
        view.LastPage()
        txtPag.Text = view.Page.ToString
    End Sub
    Private Sub TxtPag_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPag.KeyPress
        ' Every typed character goes through ZenvozoUtil.Interi, which may replace it before it
        ' reaches the box.
        e.KeyChar = ZenvozoUtil.Interi(e.KeyChar)
    End Sub
    Private Sub TxtPag_TextChanged(sender As Object, e As EventArgs) Handles txtPag.TextChanged
        ' An empty box is allowed so the user can clear it and type a new number.
        If txtPag.Text = "" OrElse pagTot = 0 Then Exit Sub
        ' Rewriting Text re-enters this handler with the clamped value. With pagTot 5, typing 9
        ' becomes "5" and then shows page 5.
        If CDbl(txtPag.Text) < 1 Then txtPag.Text = "1"
        If CDbl(txtPag.Text) > pagTot Then txtPag.Text = pagTot.ToString
        view.Page = CInt(txtPag.Text)
    End Sub
    ''' <summary>
    ''' BestFit acts as zoom in and FullPage as zoom out, so there are just two levels.
    ''' </summary>
    Private Sub BtnZoomPiu_Click(sender As Object, e As EventArgs) Handles btnZoomPiu.Click
        view.Zoom = Zoom.BestFit
    End Sub
    Private Sub BtnZoomMeno_Click(sender As Object, e As EventArgs) Handles btnZoomMeno.Click
        view.Zoom = Zoom.FullPage
    End Sub
    Private Sub BtnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub
End Class
