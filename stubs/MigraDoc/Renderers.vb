' Stand-in for MigraDoc's renderers (MigraDoc.Rendering, .Rendering.Forms) and its DDL writer
' (MigraDoc.DocumentObjectModel.IO), written from the program's calls: the PDF is drawn with
' PDFsharp, the preview with System.Drawing, both from the same page layout.
Imports MigraDoc.DocumentObjectModel
Imports PdfSharp.Drawing

Namespace MigraDoc.Rendering

    Public Class PdfDocumentRenderer
        ''' <summary>Text is always written with Unicode fonts; the flag is kept for the callers.</summary>
        Public Sub New(unicode As Boolean)
        End Sub
        Public Property Document As Document
        Public Property PdfDocument As PdfSharp.Pdf.PdfDocument
        Public Sub RenderDocument()
            PdfDocument = New PdfSharp.Pdf.PdfDocument
            ' One XImage per picture, so a picture used many times is embedded once.
            Dim images As New Dictionary(Of String, XImage)
            For Each p In DocumentLayout.Run(Document)
                Dim page = PdfDocument.AddPage()
                page.Width = XUnit.FromPoint(p.Width) : page.Height = XUnit.FromPoint(p.Height)
                Using g = XGraphics.FromPdfPage(page)
                    Draw(g, p, images)
                End Using
            Next
        End Sub

        Private Shared Function XC(c As Color) As XColor
            Return XColor.FromArgb(c.A, c.R, c.G, c.B)
        End Function

        Private Shared Sub Draw(g As XGraphics, p As RenderedPage, images As Dictionary(Of String, XImage))
            For Each o In p.Ops
                Select Case o.Kind
                    Case OpKind.Text
                        g.DrawString(o.Text, Measure.GetFont(o.Family, o.Size, o.Bold, o.Italic), New XSolidBrush(XC(o.Color)), o.X, o.Y)
                    Case OpKind.Line
                        g.DrawLine(New XPen(XC(o.Color), o.Size), o.X, o.Y, o.X2, o.Y2)
                    Case OpKind.Rect
                        g.DrawRectangle(New XSolidBrush(XC(o.Color)), o.X, o.Y, o.X2, o.Y2)
                    Case OpKind.Image
                        Dim img As XImage = Nothing
                        If Not images.TryGetValue(o.Source, img) Then img = XImage.FromStream(New System.IO.MemoryStream(ImageSource.Load(o.Source))) : images(o.Source) = img
                        g.DrawImage(img, o.X, o.Y, o.X2, o.Y2)
                End Select
            Next
        End Sub
    End Class

End Namespace

Namespace MigraDoc.Rendering.Forms

    ''' <summary>
    ''' MigraDoc's Zoom enum also has percentage steps and other fit modes; this stub keeps only
    ''' these two, and OnPaint fits the page width for BestFit and the whole page for FullPage.
    ''' </summary>
    Public Enum Zoom
        BestFit
        FullPage
    End Enum

    ''' <summary>Shows one laid-out page of a document at a time.</summary>
    Public Class DocumentPreview
        Inherits System.Windows.Forms.UserControl
        Private _doc As Document, _ddl As String, _page As Integer, _zoom As Zoom
        Private pages As New List(Of RenderedPage)

        Public Sub New()
            DoubleBuffered = True
            AutoScroll = True
            BackColor = System.Drawing.SystemColors.AppWorkspace
        End Sub

        ''' <summary>DDL written by DdlWriter.WriteToString; the preview shows that document.</summary>
        Public Property Ddl As String
            Get
                Return _ddl
            End Get
            Set(v As String)
                _ddl = v
                ' Unlike MigraDoc, which parses the DDL text back into a document, this stub reads
                ' only the id on the first line and returns the very object stored under it, so
                ' edits to the text have no effect, later changes to that document do show, and
                ' text not written by WriteToString in this process throws an ArgumentException.
                Document = DocumentObjectModel.IO.DdlWriter.Find(v)
            End Set
        End Property

        Public Property Document As Document
            Get
                Return _doc
            End Get
            Set(v As Document)
                _doc = v
                pages = If(v Is Nothing, New List(Of RenderedPage), DocumentLayout.Run(v))
                _page = Math.Min(1, pages.Count)
                Refresh()
            End Set
        End Property

        Public Property Zoom As Zoom
            Get
                Return _zoom
            End Get
            Set(v As Zoom)
                _zoom = v
                Refresh()
            End Set
        End Property

        ''' <summary>The page shown, from 1 to PageCount; values outside are clamped.</summary>
        Public Property Page As Integer
            Get
                Return _page
            End Get
            Set(v As Integer)
                _page = Math.Max(Math.Min(1, pages.Count), Math.Min(v, pages.Count))
                AutoScrollPosition = New System.Drawing.Point(0, 0)
                Refresh()
            End Set
        End Property


        Public Sub FirstPage()
            Page = 1
        End Sub
        Public Sub LastPage()
            Page = pages.Count
        End Sub
        Public Sub NextPage()
            Page = _page + 1
        End Sub
        Public Sub PrevPage()
            Page = _page - 1
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
            MyBase.OnPaint(e)
            If _page < 1 OrElse _page > pages.Count Then Return
            Dim p = pages(_page - 1), m = 10.0F
            Dim sx = (ClientSize.Width - 2 * m) / CSng(p.Width), sy = (ClientSize.Height - 2 * m) / CSng(p.Height)
            Dim s = Math.Max(0.05F, If(_zoom = Zoom.FullPage, Math.Min(sx, sy), sx))
            Dim w = CSng(p.Width) * s, h = CSng(p.Height) * s
            Dim want = New System.Drawing.Size(0, If(_zoom = Zoom.FullPage, 0, CInt(h + 2 * m)))
            If AutoScrollMinSize <> want Then AutoScrollMinSize = want
            Dim g = e.Graphics
            g.TranslateTransform(Math.Max(m, (ClientSize.Width - w) / 2), m + AutoScrollPosition.Y)
            g.FillRectangle(System.Drawing.Brushes.White, 0, 0, w, h)
            g.ScaleTransform(s, s)
            g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
            g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
            Draw(g, p)
        End Sub

        Private Shared Function DC(c As Color) As System.Drawing.Color
            Return System.Drawing.Color.FromArgb(c.A, c.R, c.G, c.B)
        End Function

        ''' <summary>Replays the page's operations in points on a System.Drawing surface.</summary>
        Friend Shared Sub Draw(g As System.Drawing.Graphics, p As RenderedPage)
            For Each o In p.Ops
                Select Case o.Kind
                    Case OpKind.Text
                        Dim face = DejaVuFontResolver.Face(o.Family, False, False)
                        Dim fam = If(face = "DejaVuSansMono", "DejaVu Sans Mono", If(face = "DejaVuSerif", "DejaVu Serif", "DejaVu Sans"))
                        Dim st = If(o.Bold, System.Drawing.FontStyle.Bold, 0) Or If(o.Italic, System.Drawing.FontStyle.Italic, 0)
                        Using f As New System.Drawing.Font(fam, CSng(Math.Max(o.Size, 0.5)), CType(st, System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Pixel),
                              b As New System.Drawing.SolidBrush(DC(o.Color))
                            Dim asc = o.Size * f.FontFamily.GetCellAscent(f.Style) / f.FontFamily.GetEmHeight(f.Style)
                            g.DrawString(o.Text, f, b, CSng(o.X), CSng(o.Y - asc), System.Drawing.StringFormat.GenericTypographic)
                        End Using
                    Case OpKind.Line
                        Using pen As New System.Drawing.Pen(DC(o.Color), CSng(o.Size))
                            g.DrawLine(pen, CSng(o.X), CSng(o.Y), CSng(o.X2), CSng(o.Y2))
                        End Using
                    Case OpKind.Rect
                        Using b As New System.Drawing.SolidBrush(DC(o.Color))
                            g.FillRectangle(b, CSng(o.X), CSng(o.Y), CSng(o.X2), CSng(o.Y2))
                        End Using
                    Case OpKind.Image
                        Using ms As New System.IO.MemoryStream(ImageSource.Load(o.Source)), img = System.Drawing.Image.FromStream(ms)
                            g.DrawImage(img, CSng(o.X), CSng(o.Y), CSng(o.X2), CSng(o.Y2))
                        End Using
                End Select
            Next
        End Sub
    End Class

End Namespace

Namespace MigraDoc.DocumentObjectModel.IO

    ''' <summary>Writes a document as DDL text. The text carries an id under which this process keeps
    ''' the document, so a preview given the text shows that same document.</summary>
    Public Class DdlWriter
        Private Shared ReadOnly written As New Dictionary(Of String, WeakReference)

        ''' <summary>
        ''' MigraDoc's DdlWriter writes every object with its formatting so that DdlReader can
        ''' rebuild it. This stub writes only an outline: sections, paragraphs with their style
        ''' name, page breaks, images, and tables with column widths and cell merges. It drops font
        ''' and paragraph format values, shortens base64 image names, and starts the text with an id
        ''' comment that Find depends on.
        ''' </summary>
        Public Shared Function WriteToString(doc As Document) As String
            Dim id = Guid.NewGuid.ToString("N")
            SyncLock written
                For Each k In written.Where(Function(kv) Not kv.Value.IsAlive).Select(Function(kv) kv.Key).ToList
                    written.Remove(k)
                Next
                written(id) = New WeakReference(doc)
            End SyncLock
            Dim sb As New System.Text.StringBuilder
            sb.AppendLine("// id:" & id)
            sb.AppendLine("\document")
            sb.AppendLine("{")
            For Each s In doc.Sections.Items
                sb.AppendLine("  \section")
                sb.AppendLine("  {")
                WriteElements(sb, s.Elements, "    ")
                sb.AppendLine("  }")
            Next
            sb.AppendLine("}")
            Return sb.ToString
        End Function

        ''' <summary>The document a DDL string from WriteToString stands for.</summary>
        Friend Shared Function Find(ddl As String) As Document
            Dim m = System.Text.RegularExpressions.Regex.Match(If(ddl, ""), "^// id:(\w+)")
            SyncLock written
                Dim r As WeakReference = Nothing
                If m.Success AndAlso written.TryGetValue(m.Groups(1).Value, r) AndAlso r.IsAlive Then Return DirectCast(r.Target, Document)
            End SyncLock
            Throw New ArgumentException("The DDL was not written by DdlWriter in this process.")
        End Function

        Private Shared Function Esc(s As String) As String
            Return s.Replace("\", "\\").Replace("{", "\{").Replace("}", "\}")
        End Function

        Private Shared Sub WriteElements(sb As System.Text.StringBuilder, els As DocumentElements, ind As String)
            For Each o In els.Items
                If TypeOf o Is Paragraph Then
                    Dim p = DirectCast(o, Paragraph)
                    sb.AppendLine(ind & "\paragraph" & If(p.Style Is Nothing, "", "[Style = """ & p.Style & """]"))
                    sb.AppendLine(ind & "{")
                    sb.AppendLine(ind & "  " & InlineText(p))
                    sb.AppendLine(ind & "}")
                ElseIf TypeOf o Is PageBreak Then
                    sb.AppendLine(ind & "\pagebreak")
                ElseIf TypeOf o Is Shapes.Image Then
                    Dim n = DirectCast(o, Shapes.Image).Name
                    sb.AppendLine(ind & "\image(""" & Esc(If(n.StartsWith("base64:"), "base64:…", n)) & """)")
                ElseIf TypeOf o Is Tables.Table Then
                    Dim t = DirectCast(o, Tables.Table)
                    sb.AppendLine(ind & "\table")
                    sb.AppendLine(ind & "{")
                    sb.AppendLine(ind & "  \columns { " & String.Join(" ", t.Columns.Items.Select(Function(c) "\column[Width = " & c.Width.ToString & "]")) & " }")
                    For Each r In t.Rows.Items
                        sb.AppendLine(ind & "  \row")
                        sb.AppendLine(ind & "  {")
                        For Each c In r.Cells.Items
                            sb.AppendLine(ind & "    \cell" & If(c.MergeRight > 0 OrElse c.MergeDown > 0, "[MergeRight = " & c.MergeRight & ", MergeDown = " & c.MergeDown & "]", ""))
                            sb.AppendLine(ind & "    {")
                            WriteElements(sb, c.Elements, ind & "      ")
                            sb.AppendLine(ind & "    }")
                        Next
                        sb.AppendLine(ind & "  }")
                    Next
                    sb.AppendLine(ind & "}")
                End If
            Next
        End Sub

        Private Shared Function InlineText(c As InlineContainer) As String
            Dim sb As New System.Text.StringBuilder
            For Each o In c.Inlines
                If TypeOf o Is Text Then
                    sb.Append(Esc(DirectCast(o, Text).Content))
                ElseIf TypeOf o Is FormattedText Then
                    sb.Append("\font{" & InlineText(DirectCast(o, FormattedText)) & "}")
                ElseIf TypeOf o Is Character Then
                    sb.Append(If(DirectCast(o, Character).IsTab, "\tab ", "\linebreak "))
                ElseIf TypeOf o Is Fields.PageField Then
                    sb.Append("\field(Page)")
                ElseIf TypeOf o Is Shapes.Image Then
                    sb.Append("\image")
                End If
            Next
            Return sb.ToString
        End Function
    End Class

End Namespace
