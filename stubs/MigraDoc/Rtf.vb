' Stand-in for MigraDoc's RTF renderer (MigraDoc.RtfRendering), written from the program's calls:
' writes the document's sections, headers/footers, paragraphs, tables and images as RTF.
Imports System.Text
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Tables
Imports MigraDoc.Rendering

Namespace MigraDoc.RtfRendering

    Public Class RtfDocumentRenderer
        Private doc As Document, fonts As List(Of String), colorList As List(Of UInteger)

        ''' <summary>Writes <paramref name="doc"/> to <paramref name="file"/> (relative to
        ''' <paramref name="workingDirectory"/> when that is given and the name is not rooted).</summary>
        Public Sub Render(doc As Document, file As String, workingDirectory As String)
            If Not String.IsNullOrEmpty(workingDirectory) AndAlso Not System.IO.Path.IsPathRooted(file) Then file = System.IO.Path.Combine(workingDirectory, file)
            System.IO.File.WriteAllText(file, RenderToString(doc), Encoding.ASCII)
        End Sub

        Friend Function RenderToString(d As Document) As String
            doc = d : fonts = New List(Of String) : colorList = New List(Of UInteger)
            Dim body As New StringBuilder
            For si = 0 To d.Sections.Items.Count - 1
                Dim s = d.Sections.Items(si), ps = s.PageSetup.Over(d.DefaultPageSetup)
                If si > 0 Then body.Append("\sect")
                body.Append($"\sectd\pgwsxn{Tw(ps.PageWidth)}\pghsxn{Tw(ps.PageHeight)}\marglsxn{Tw(ps.LeftMargin)}\margrsxn{Tw(ps.RightMargin)}\margtsxn{Tw(ps.TopMargin)}\margbsxn{Tw(ps.BottomMargin)}\headery{Tw(ps.HeaderDistance)}\footery{Tw(ps.FooterDistance)}").AppendLine()
                ' Only the primary and even-page headers and footers are written. The first-page
                ' header and footer, and the PageSetup setting that switches them on, are never
                ' read here, whereas MigraDoc's RTF renderer also writes them.
                For Each hfs In {s.Headers, s.Footers}
                    Dim kw = If(hfs.IsHeader, "header", "footer")
                    If ps.OddAndEvenPagesHeaderFooter Then
                        HeaderFooter(body, hfs.Primary, kw & "r") : HeaderFooter(body, hfs.EvenPage, kw & "l")
                    Else
                        HeaderFooter(body, hfs.Primary, kw)
                    End If
                Next
                Elements(body, s.Elements, "Normal", Nothing, False)
            Next
            Dim sb As New StringBuilder("{\rtf1\ansi\ansicpg1252\deff0")
            sb.Append("{\fonttbl")
            For i = 0 To fonts.Count - 1
                sb.Append($"{{\f{i}\fnil{If(fonts(i).Equals("Symbol", StringComparison.OrdinalIgnoreCase), "\fcharset2", "")} {fonts(i)};}}")
            Next
            sb.Append("}").AppendLine().Append("{\colortbl;")
            For Each c In colorList
                sb.Append($"\red{(c >> 16) And 255}\green{(c >> 8) And 255}\blue{c And 255};")
            Next
            sb.Append("}").AppendLine()
            If d.Sections.Items.Any(Function(s) s.PageSetup.Over(d.DefaultPageSetup).OddAndEvenPagesHeaderFooter) Then sb.Append("\facingp")
            sb.Append(body).Append("}")
            Return sb.ToString
        End Function

        Private Shared Function Tw(u As Unit) As Integer
            Return CInt(Math.Round(u.Point * 20))
        End Function
        Private Shared Function Tw(pt As Double) As Integer
            Return CInt(Math.Round(pt * 20))
        End Function

        Private Function FontIndex(name As String) As Integer
            Dim i = fonts.FindIndex(Function(f) f.Equals(name, StringComparison.OrdinalIgnoreCase))
            If i < 0 Then fonts.Add(name) : i = fonts.Count - 1
            Return i
        End Function
        ''' <summary>Colour table index (1-based; 0 is the automatic colour).</summary>
        Private Function ColorIndex(c As Color) As Integer
            Dim v = c.Argb And &HFFFFFFUI
            Dim i = colorList.IndexOf(v)
            If i < 0 Then colorList.Add(v) : i = colorList.Count - 1
            Return i + 1
        End Function

        Private Shared Function Esc(t As String) As String
            Dim sb As New StringBuilder
            For Each ch In t
                Select Case ch
                    Case "\"c, "{"c, "}"c : sb.Append("\"c).Append(ch)
                    Case vbTab(0) : sb.Append("\tab ")
                    Case vbLf(0) : sb.Append("\line ")
                    Case vbCr(0)
                    Case Else
                        If AscW(ch) > 127 OrElse AscW(ch) < 32 Then sb.Append("\u" & CShort(If(AscW(ch) > 32767, AscW(ch) - 65536, AscW(ch))) & "?") Else sb.Append(ch)
                End Select
            Next
            Return sb.ToString
        End Function

        Private Sub HeaderFooter(sb As StringBuilder, hf As DocumentObjectModel.HeaderFooter, kw As String)
            If hf.Elements.Items.Count = 0 Then Return
            sb.Append("{\" & kw & " ")
            Elements(sb, hf.Elements, If(hf.IsHeader, "Header", "Footer"), {hf.Format}, False)
            sb.Append("}").AppendLine()
        End Sub

        Private Sub Elements(sb As StringBuilder, els As DocumentElements, style As String, formats As IList(Of ParagraphFormat), inCell As Boolean)
            For Each o In els.Items
                If TypeOf o Is Paragraph Then
                    Paragraph(sb, DirectCast(o, Paragraph), style, formats, inCell)
                ElseIf TypeOf o Is PageBreak Then
                    sb.Append("\pard\plain\page\par").AppendLine()
                ElseIf TypeOf o Is Shapes.Image Then
                    sb.Append("\pard\plain" & If(inCell, "\intbl ", " ")) : Picture(sb, DirectCast(o, Shapes.Image)) : sb.Append("\par").AppendLine()
                ElseIf TypeOf o Is Table AndAlso Not inCell Then
                    Table(sb, DirectCast(o, Table))
                End If
            Next
        End Sub

        Private Sub Paragraph(sb As StringBuilder, p As Paragraph, style As String, formats As IList(Of ParagraphFormat), inCell As Boolean)
            Dim pf = DocumentLayout.ResolveFormat(doc, p, style, formats)
            sb.Append("\pard\plain")
            If inCell Then sb.Append("\intbl")
            sb.Append({"\ql", "\qc", "\qr", "\qj"}(pf.Alignment))
            ' Of the indents and spacing, only the left indent and the space before and after are
            ' written. First-line indent, right indent and line spacing, which MigraDoc's renderer
            ' writes, are left out.
            sb.Append($"\li{Tw(pf.LeftIndent)}\sb{Tw(pf.SpaceBefore)}\sa{Tw(pf.SpaceAfter)}")
            For Each t In pf._tabs
                sb.Append({"", "\tqc", "\tqr", "\tqdec"}(t.Alignment) & "\tx" & Tw(t.Position))
            Next
            Dim sides = {"t", "r", "b", "l"}
            For i = 0 To 3
                Dim w = DocumentLayout.SideWidth(pf._borders.Side(i))
                If w > 0 Then sb.Append($"\brdr{sides(i)}\brdrs\brdrw{Tw(w)}\brdrcf{ColorIndex(If(pf._borders.Side(i)._color.IsEmpty, Colors.Black, pf._borders.Side(i)._color))}")
            Next
            If Not pf._shading._color.IsEmpty AndAlso pf._shading._color.A > 0 Then sb.Append("\cbpat" & ColorIndex(pf._shading._color))
            sb.Append(" ")
            ' Every paragraph with any list format gets a plain bullet. MigraDoc's renderer also
            ' writes numbered list types with their numbers.
            If pf._list IsNot Nothing Then sb.Append("\bullet\tab ")
            Inlines(sb, p, pf.Font)
            sb.Append("\par").AppendLine()
        End Sub

        Private Sub Inlines(sb As StringBuilder, c As InlineContainer, f As Font)
            For Each o In c.Inlines
                If TypeOf o Is Text Then
                    Run(sb, f, Esc(DirectCast(o, Text).Content))
                ElseIf TypeOf o Is FormattedText Then
                    Dim ft = DirectCast(o, FormattedText), fn = f.Clone
                    If ft.Style IsNot Nothing AndAlso doc.Styles(ft.Style) IsNot Nothing Then doc.Styles(ft.Style).Font.ApplyTo(fn)
                    ft._font.ApplyTo(fn)
                    Inlines(sb, ft, fn)
                ElseIf TypeOf o Is Character Then
                    sb.Append(If(DirectCast(o, Character).IsTab, "\tab ", "\line "))
                ElseIf TypeOf o Is Fields.PageField Then
                    Run(sb, f, "\chpgn ")
                ElseIf TypeOf o Is Shapes.Image Then
                    Picture(sb, DirectCast(o, Shapes.Image))
                End If
            Next
        End Sub

        Private Sub Run(sb As StringBuilder, f As Font, text As String)
            Dim cf = CharFormat.From(f)
            sb.Append($"{{\f{FontIndex(cf.Family)}\fs{CInt(Math.Round(cf.Size * 2))}")
            If cf.Bold Then sb.Append("\b")
            If cf.Italic Then sb.Append("\i")
            If cf.Underline Then sb.Append("\ul")
            If cf.Sub Then sb.Append("\sub")
            If cf.Sup Then sb.Append("\super")
            sb.Append("\cf" & ColorIndex(cf.Color) & " " & text & "}")
        End Sub

        ''' <summary>PNG and JPEG pictures are embedded; missing or other files are left out.</summary>
        Private Sub Picture(sb As StringBuilder, img As Shapes.Image)
            Dim b = ImageSource.Load(img.Name)
            If b Is Nothing OrElse b.Length < 4 Then Return
            Dim kind = If(b(0) = &H89 AndAlso b(1) = &H50, "\pngblip", If(b(0) = &HFF AndAlso b(1) = &HD8, "\jpegblip", Nothing))
            If kind Is Nothing Then Return
            Dim nat = ImageSource.NaturalSize(img.Name)
            If Not nat.HasValue Then Return
            Dim w = If(img.Width.IsEmpty, nat.Value.Width, img.Width.Point)
            Dim h = If(img.Height.IsEmpty, If(img.Width.IsEmpty, nat.Value.Height, w * nat.Value.Height / nat.Value.Width), img.Height.Point)
            sb.Append($"{{\pict{kind}\picw{Tw(nat.Value.Width)}\pich{Tw(nat.Value.Height)}\picwgoal{Tw(w)}\pichgoal{Tw(h)}").AppendLine()
            For i = 0 To b.Length - 1
                sb.Append(b(i).ToString("x2"))
                If i Mod 64 = 63 Then sb.AppendLine()
            Next
            sb.Append("}")
        End Sub

        Private Sub Table(sb As StringBuilder, t As Table)
            Dim nc = t.Columns.Count, nr = t.Rows.Count
            If nc = 0 Then Return
            ' Cells covered by a merge: 1 continues a horizontal merge, 2 a vertical one.
            Dim cover(nr - 1, nc - 1) As Integer, vfirst(nr - 1, nc - 1) As Boolean
            For r = 0 To nr - 1
                For c = 0 To nc - 1
                    If cover(r, c) <> 0 OrElse c >= t.Rows(r).Cells.Count Then Continue For
                    Dim cell = t.Rows(r).Cells(c)
                    For rr = r To Math.Min(nr - 1, r + cell.MergeDown)
                        For cc = c To Math.Min(nc - 1, c + cell.MergeRight)
                            If rr > r Then cover(rr, cc) = 2 Else If cc > c Then cover(rr, cc) = 1
                        Next
                    Next
                    If cell.MergeDown > 0 Then vfirst(r, c) = True
                Next
            Next
            Dim left = 0.0
            For r = 0 To nr - 1
                Dim row = t.Rows(r), x = left
                Dim rh = If(row.Height.IsEmpty, t.Rows.Height, row.Height)
                ' Every row gets the same fixed 1.2 mm cell gap. The padding properties of the
                ' table, columns, rows and cells are never read here, whereas MigraDoc's renderer
                ' writes them.
                sb.Append($"\trowd\trgaph{Tw(Unit.FromMillimeter(1.2))}\trleft{Tw(left)}")
                If t.Rows.Alignment <> RowAlignment.Left Then sb.Append(If(t.Rows.Alignment = RowAlignment.Center, "\trqc", "\trqr"))
                If Not rh.IsEmpty Then sb.Append("\trrh" & Tw(rh))
                For c = 0 To nc - 1
                    ' A covered cell takes its borders and shading from the merge's first cell.
                    Dim ar = r, ac = c
                    While cover(ar, ac) = 2 : ar -= 1 : End While
                    While cover(ar, ac) = 1 : ac -= 1 : End While
                    Dim cell = t.Rows(ar).Cells(ac), col = t.Columns(c)
                    If cover(r, c) = 1 Then sb.Append("\clmrg")
                    If cover(r, c) = 2 Then sb.Append("\clvmrg")
                    If vfirst(r, c) Then sb.Append("\clvmgf")
                    If cover(r, c) = 0 AndAlso cell.MergeRight > 0 Then sb.Append("\clmgf")
                    Dim va = If(cell._va, If(row._va, If(t.Rows._va, VerticalAlignment.Top)))
                    sb.Append({"\clvertalt", "\clvertalc", "\clvertalb"}(va))
                    Dim b = DocumentLayout.CellBorders(t, cell, col), sides = {"t", "r", "b", "l"}
                    For i = 0 To 3
                        Dim w = DocumentLayout.SideWidth(b.Side(i))
                        If w > 0 Then sb.Append($"\clbrdr{sides(i)}\brdrs\brdrw{Tw(w)}\brdrcf{ColorIndex(If(b.Side(i)._color.IsEmpty, Colors.Black, b.Side(i)._color))}")
                    Next
                    Dim sh = DocumentLayout.CellShading(t, cell, col)
                    If Not sh.IsEmpty AndAlso sh.A > 0 Then sb.Append("\clcbpat" & ColorIndex(sh))
                    x += If(col.Width.IsEmpty, Unit.FromCentimeter(2.5).Point, col.Width.Point)
                    sb.Append("\cellx" & Tw(x))
                Next
                sb.AppendLine()
                For c = 0 To nc - 1
                    If cover(r, c) = 0 AndAlso c < row.Cells.Count Then
                        Dim cell = row.Cells(c), col = t.Columns(c)
                        Dim style = If(cell.Style, If(row.Style, If(col.Style, If(t.Style, "Normal"))))
                        Dim n = sb.Length
                        Elements(sb, cell.Elements, style, {t.Format, col.Format, row.Format, cell.Format}, True)
                        ' The cell's last paragraph ends with \cell instead of \par.
                        Dim tail = "\par" & Environment.NewLine
                        If sb.Length - n >= tail.Length AndAlso sb.ToString(sb.Length - tail.Length, tail.Length) = tail Then
                            sb.Length -= tail.Length : sb.Append("\cell").AppendLine()
                        Else
                            sb.Append("\pard\plain\intbl\cell").AppendLine()
                        End If
                    Else
                        sb.Append("\pard\plain\intbl\cell").AppendLine()
                    End If
                Next
                sb.Append("\row").AppendLine()
            Next
            sb.Append("\pard\plain").AppendLine()
        End Sub
    End Class

End Namespace
