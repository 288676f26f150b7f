' Stand-in for MigraDoc's layout engine (MigraDoc.Rendering), written from the program's calls: it
' lays a Document out on pages as a list of drawing operations that the PDF renderer (PDFsharp) and
' the preview (System.Drawing) both replay. Fonts come from Debian's DejaVu files.
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.DocumentObjectModel.Tables
Imports MigraDoc.DocumentObjectModel.Shapes
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts

Namespace MigraDoc.Rendering

    ''' <summary>Maps every family name (Arial, Times New Roman, Symbol, Wingdings…) to a DejaVu face.</summary>
    Friend Class DejaVuFontResolver
        Implements IFontResolver
        Friend Const FontDir = "/usr/share/fonts/truetype/dejavu/"
        ''' <summary>
        ''' Each family name is reduced to one of three DejaVu families (sans, serif or mono), so
        ''' text here is measured and drawn in DejaVu. MigraDoc measures with the font that is
        ''' actually named, which means line breaks and widths here can differ from its output.
        ''' </summary>
        Friend Shared Function Face(family As String, bold As Boolean, italic As Boolean) As String
            Dim f = If(family, "").ToLowerInvariant
            Dim mono = f.Contains("courier") OrElse f.Contains("mono") OrElse f.Contains("consol")
            Dim serif = Not mono AndAlso (f.Contains("times") OrElse f.Contains("georgia") OrElse f.Contains("garamond") OrElse f.Contains("cambria") OrElse (f.Contains("serif") AndAlso Not f.Contains("sans")))
            Dim b = If(mono, "DejaVuSansMono", If(serif, "DejaVuSerif", "DejaVuSans"))
            If bold AndAlso italic Then Return b & If(serif, "-BoldItalic", "-BoldOblique")
            If bold Then Return b & "-Bold"
            If italic Then Return b & If(serif, "-Italic", "-Oblique")
            Return b
        End Function
        Public Function ResolveTypeface(familyName As String, isBold As Boolean, isItalic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
            Return New FontResolverInfo(Face(familyName, isBold, isItalic))
        End Function
        Public Function GetFont(faceName As String) As Byte() Implements IFontResolver.GetFont
            Return System.IO.File.ReadAllBytes(FontDir & faceName & ".ttf")
        End Function
        Friend Shared Sub Install()
            SyncLock GetType(DejaVuFontResolver)
                If GlobalFontSettings.FontResolver Is Nothing Then GlobalFontSettings.FontResolver = New DejaVuFontResolver
            End SyncLock
        End Sub
    End Class

    ''' <summary>One drawing operation in points, origin at the page's top left.</summary>
    Friend Class Op
        Public Kind As OpKind
        Public X, Y, X2, Y2 As Double       ' text: baseline start; line: from X,Y to X2,Y2; rect/image: X,Y,X2=width,Y2=height
        Public Text, Family, Source As String
        Public Bold, Italic As Boolean, Size As Double, Color As Color
        Public Function Moved(dx As Double, dy As Double) As Op
            Dim o = DirectCast(MemberwiseClone(), Op)
            o.X += dx : o.Y += dy
            If Kind = OpKind.Line Then o.X2 += dx : o.Y2 += dy
            Return o
        End Function
    End Class
    Friend Enum OpKind
        Text
        Line
        Rect
        Image
    End Enum

    Friend Class RenderedPage
        Public Width, Height As Double
        Public Ops As New List(Of Op)
        Public Section As Section
    End Class

    ''' <summary>Resolved character format.</summary>
    Friend Structure CharFormat
        Public Family As String, Size As Double, Bold, Italic, Underline, [Sub], Sup As Boolean, Color As Color
        Public Shared Function From(f As Font) As CharFormat
            Return New CharFormat With {.Family = If(f.Name, "Verdana"), .Size = If(f.Size.IsEmpty, 10, f.Size.Point),
                .Bold = f.Bold, .Italic = f.Italic, .Underline = f.Underline <> DocumentObjectModel.Underline.None,
                .Sub = f.Subscript, .Sup = f.Superscript, .Color = If(f.Color.IsEmpty, Colors.Black, f.Color)}
        End Function
        Public ReadOnly Property DrawSize As Double
            Get
                Return If([Sub] OrElse Sup, Size * 0.66, Size)
            End Get
        End Property
    End Structure

    ''' <summary>PDFsharp fonts and text measuring, shared by every layout.</summary>
    Friend NotInheritable Class Measure
        Private Shared ReadOnly cache As New Dictionary(Of String, XFont)
        Private Shared gfx As XGraphics
        Private Shared ReadOnly symbolFrom As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz"
        Private Shared ReadOnly symbolTo As String = "ΑΒΧΔΕΦΓΗΙϑΚΛΜΝΟΠΘΡΣΤΥςΩΞΨΖαβχδεφγηιϕκλμνοπθρστυϖωξψζ"
        Friend Shared Function GetFont(family As String, size As Double, bold As Boolean, italic As Boolean) As XFont
            DejaVuFontResolver.Install()
            Dim key = DejaVuFontResolver.Face(family, bold, italic) & "|" & size
            SyncLock cache
                Dim f As XFont = Nothing
                If Not cache.TryGetValue(key, f) Then
                    Dim st = If(bold, If(italic, XFontStyleEx.BoldItalic, XFontStyleEx.Bold), If(italic, XFontStyleEx.Italic, XFontStyleEx.Regular))
                    f = New XFont(family, Math.Max(size, 1), st, New XPdfFontOptions(PdfSharp.Pdf.PdfFontEncoding.Unicode))
                    cache(key) = f
                End If
                Return f
            End SyncLock
        End Function
        Friend Shared Function Width(text As String, f As XFont) As Double
            SyncLock cache
                If gfx Is Nothing Then gfx = XGraphics.CreateMeasureContext(New XSize(2000, 2000), XGraphicsUnit.Point, XPageDirection.Downwards)
                Return gfx.MeasureString(text, f).Width
            End SyncLock
        End Function
        Friend Shared Function Ascent(f As XFont) As Double
            Return f.Size * f.Metrics.Ascent / f.Metrics.UnitsPerEm
        End Function
        Friend Shared Function Descent(f As XFont) As Double
            Return f.Size * Math.Abs(f.Metrics.Descent) / f.Metrics.UnitsPerEm
        End Function
        ''' <summary>Symbol and Wingdings text is written in those fonts' own codes; DejaVu needs Unicode.</summary>
        Friend Shared Function MapSymbols(text As String, family As String) As String
            Select Case If(family, "").ToLowerInvariant
                Case "symbol"
                    Dim sb As New System.Text.StringBuilder(text)
                    For i = 0 To sb.Length - 1
                        Dim k = symbolFrom.IndexOf(sb(i))
                        If k >= 0 Then sb(i) = symbolTo(k)
                    Next
                    Return sb.ToString
                Case "wingdings"
                    Return text.Replace("û", "✘").Replace("ü", "✔").Replace("¡", "○").Replace("K", "☺").Replace("o", "□").Replace("x", "☒").Replace("þ", "☑").Replace("¨", "☐")
            End Select
            Return text
        End Function
    End Class

    ''' <summary>Image bytes from a file path or a "base64:" source; Nothing when missing.</summary>
    Friend NotInheritable Class ImageSource
        Private Shared ReadOnly cache As New Dictionary(Of String, Byte())
        Friend Shared Function Load(name As String) As Byte()
            If String.IsNullOrEmpty(name) Then Return Nothing
            SyncLock cache
                Dim b As Byte() = Nothing
                If cache.TryGetValue(name, b) Then Return b
                If name.StartsWith("base64:") Then
                    b = Convert.FromBase64String(name.Substring(7))
                Else
                    For Each p In {name, name.Replace("\"c, "/"c)}
                        If System.IO.File.Exists(p) Then b = System.IO.File.ReadAllBytes(p) : Exit For
                    Next
                End If
                If cache.Count > 200 Then cache.Clear()
                cache(name) = b
                Return b
            End SyncLock
        End Function
        ''' <summary>The image's own size in points, or Nothing when it can't be read.</summary>
        Friend Shared Function NaturalSize(name As String) As XSize?
            Dim b = Load(name)
            If b Is Nothing Then Return Nothing
            SyncLock sizes
                Dim sz As XSize? = Nothing
                If sizes.TryGetValue(b, sz) Then Return sz
                Try
                    Using img = XImage.FromStream(New System.IO.MemoryStream(b))
                        sz = New XSize(img.PointWidth, img.PointHeight)
                    End Using
                Catch
                End Try
                If sizes.Count > 200 Then sizes.Clear()
                sizes(b) = sz
                Return sz
            End SyncLock
        End Function
        Private Shared ReadOnly sizes As New Dictionary(Of Byte(), XSize?)
    End Class

    ''' <summary>Where blocks are laid: a page of the body (breaks allowed) or a box (cell, header).</summary>
    Friend Class Flow
        Public Ops As New List(Of Op)
        Public Left, Width, Y, Top, Bottom, MaxY As Double
        Public Page As Integer
        Public BreakPage As Action
        Public Function Fits(h As Double) As Boolean
            Return BreakPage Is Nothing OrElse Y + h <= Bottom + 0.01 OrElse Y <= Top + 0.01
        End Function
        Public Sub Advance(h As Double)
            Y += h
            MaxY = Math.Max(MaxY, Y)
        End Sub
    End Class

    ''' <summary>Lays a whole document out on pages.</summary>
    Friend Class DocumentLayout
        Private ReadOnly doc As Document
        Private pages As New List(Of RenderedPage)
        Private sec As Section, body As Flow

        Private Sub New(d As Document)
            doc = d
        End Sub

        Friend Shared Function Run(d As Document) As List(Of RenderedPage)
            Dim l As New DocumentLayout(d)
            l.LayAll()
            Return l.pages
        End Function

        Private Sub LayAll()
            ' Pages of all sections are numbered one run from 1, because the number passed on is
            ' the list index plus 1; PageSetup.StartingNumber is never read, whereas MigraDoc
            ' starts a section's numbering there when it is set.
            For Each s In doc.Sections.Items
                sec = s
                body = New Flow With {.BreakPage = AddressOf NewPage}
                NewPage()
                LayElements(s.Elements, body, "Normal", Nothing)
            Next
            For i = 0 To pages.Count - 1
                LayHeaderFooter(pages(i), i + 1)
            Next
        End Sub

        Private Sub NewPage()
            Dim ps = sec.PageSetup.Over(doc.DefaultPageSetup)
            Dim p As New RenderedPage With {.Width = ps.PageWidth.Point, .Height = ps.PageHeight.Point, .Section = sec}
            pages.Add(p)
            body.Ops = p.Ops
            body.Left = ps.LeftMargin.Point : body.Width = p.Width - ps.LeftMargin.Point - ps.RightMargin.Point
            body.Top = ps.TopMargin.Point : body.Y = body.Top : body.Bottom = p.Height - ps.BottomMargin.Point
            body.Page = pages.Count
        End Sub

        Private Sub LayHeaderFooter(p As RenderedPage, number As Integer)
            Dim ps = p.Section.PageSetup.Over(doc.DefaultPageSetup)
            For Each hfs In {p.Section.Headers, p.Section.Footers}
                ' Only the primary and even-page header or footer are chosen here.
                ' PageSetup.DifferentFirstPageHeaderFooter and the FirstPage header are never
                ' consulted, while MigraDoc gives a section's first page its own header and footer
                ' when that flag is set.
                Dim hf = If(ps.OddAndEvenPagesHeaderFooter AndAlso number Mod 2 = 0, hfs.EvenPage, hfs.Primary)
                If hf.Elements.Items.Count = 0 Then Continue For
                Dim box = LayBox(hf.Elements, p.Width - ps.LeftMargin.Point - ps.RightMargin.Point, If(hfs.IsHeader, "Header", "Footer"), {hf.Format}, number)
                Dim y = If(hfs.IsHeader, ps.HeaderDistance.Point, p.Height - ps.FooterDistance.Point - box.MaxY)
                For Each o In box.Ops
                    p.Ops.Add(o.Moved(ps.LeftMargin.Point, y))
                Next
            Next
        End Sub

        ''' <summary>Lays elements into a box of the given width, at 0,0, without page breaks.</summary>
        Private Function LayBox(els As DocumentElements, width As Double, style As String, formats As IList(Of ParagraphFormat), page As Integer) As Flow
            Dim f As New Flow With {.Width = width, .Bottom = Double.MaxValue, .Page = page}
            LayElements(els, f, style, formats)
            Return f
        End Function

        Private Sub LayElements(els As DocumentElements, f As Flow, style As String, formats As IList(Of ParagraphFormat))
            ' Only paragraphs, tables, page breaks and images are laid out; any other element,
            ' such as a text frame or a chart, is passed over without output, whereas MigraDoc
            ' renders those as well.
            For Each o In els.Items
                If TypeOf o Is Paragraph Then
                    LayParagraph(DirectCast(o, Paragraph), f, style, formats)
                ElseIf TypeOf o Is Table Then
                    LayTable(DirectCast(o, Table), f)
                ElseIf TypeOf o Is PageBreak Then
                    If f.BreakPage IsNot Nothing Then f.BreakPage()
                ElseIf TypeOf o Is Image Then
                    LayBlockImage(DirectCast(o, Image), f, ResolveFormat(Nothing, style, formats).Alignment)
                End If
            Next
        End Sub

        ''' <summary>Style chain, then the containers' formats (without their borders), then the paragraph's own.</summary>
        Private Function ResolveFormat(p As Paragraph, style As String, formats As IList(Of ParagraphFormat)) As ParagraphFormat
            Return ResolveFormat(doc, p, style, formats)
        End Function
        Friend Shared Function ResolveFormat(doc As Document, p As Paragraph, style As String, formats As IList(Of ParagraphFormat)) As ParagraphFormat
            Dim r = doc.Styles.Resolve(If(p?.Style, style))
            Dim b = r._borders, s = r._shading
            If formats IsNot Nothing Then
                For Each c In formats
                    c.ApplyTo(r)
                Next
            End If
            r._borders = b : r._shading = s
            If p IsNot Nothing Then p.Format.ApplyTo(r)
            Return r
        End Function

        ' ---- paragraphs ----

        Private Class Atom
            Public Text As String, Cf As CharFormat, Font As XFont, W, SpaceW As Double, Space, Tab, Break As Boolean
            Public Img As Image, ImgW, ImgH As Double, X As Double
            Public Field As DocumentObject
        End Class

        Private Class Line
            Public Atoms As New List(Of Atom), Width, Ascent, Descent, Height As Double, Tabs As New List(Of Integer)
        End Class

        Private Sub CollectAtoms(c As InlineContainer, baseFont As Font, list As List(Of Atom), f As Flow)
            ' Text, formatted text, characters, page fields and images are the only inlines that
            ' produce atoms. A hyperlink's text, a NumPages, section or date field, and any other
            ' inline add nothing, where MigraDoc would render their contents or values.
            For Each o In c.Inlines
                If TypeOf o Is Text Then
                    AddText(DirectCast(o, Text).Content, baseFont, list)
                ElseIf TypeOf o Is FormattedText Then
                    Dim ft = DirectCast(o, FormattedText), fn = baseFont.Clone
                    If ft.Style IsNot Nothing AndAlso doc.Styles(ft.Style) IsNot Nothing Then doc.Styles(ft.Style).Font.ApplyTo(fn)
                    ft._font.ApplyTo(fn)
                    CollectAtoms(ft, fn, list, f)
                ElseIf TypeOf o Is Character Then
                    ' Every Character that is not a tab becomes a line break here. MigraDoc
                    ' instead draws characters such as blanks, em spaces or bullets as those
                    ' characters.
                    list.Add(New Atom With {.Tab = DirectCast(o, Character).IsTab, .Break = Not DirectCast(o, Character).IsTab, .Cf = CharFormat.From(baseFont)})
                ElseIf TypeOf o Is Fields.PageField Then
                    AddText(f.Page.ToString, baseFont, list)
                ElseIf TypeOf o Is Image Then
                    Dim img = DirectCast(o, Image), sz = ImageSize(img, f.Width)
                    list.Add(New Atom With {.Img = img, .ImgW = sz.Width, .ImgH = sz.Height, .W = sz.Width, .Cf = CharFormat.From(baseFont)})
                End If
            Next
        End Sub

        Private Shared Sub AddText(t As String, fn As Font, list As List(Of Atom))
            If String.IsNullOrEmpty(t) Then Return
            Dim cf = CharFormat.From(fn)
            Dim xf = Measure.GetFont(cf.Family, cf.DrawSize, cf.Bold, cf.Italic)
            t = Measure.MapSymbols(t.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf), cf.Family)
            Dim i = 0
            While i < t.Length
                Dim ch = t(i)
                If ch = vbLf Then
                    list.Add(New Atom With {.Break = True, .Cf = cf}) : i += 1
                ElseIf ch = vbTab Then
                    list.Add(New Atom With {.Tab = True, .Cf = cf}) : i += 1
                ElseIf ch = " "c Then
                    If list.Count > 0 AndAlso list(list.Count - 1).Text IsNot Nothing Then
                        list(list.Count - 1).Space = True
                    Else
                        list.Add(New Atom With {.Text = "", .Space = True, .Cf = cf, .Font = xf, .SpaceW = Measure.Width(" ", xf)})
                    End If
                    i += 1
                Else
                    Dim j = i
                    While j < t.Length AndAlso (" " & vbTab & vbLf).IndexOf(t(j)) < 0
                        j += 1
                    End While
                    Dim w = t.Substring(i, j - i)
                    ' A word glued to the previous run (no space between) stays glued when lines break.
                    list.Add(New Atom With {.Text = w, .Cf = cf, .Font = xf, .W = Measure.Width(w, xf), .SpaceW = Measure.Width(" ", xf)})
                    i = j
                End If
            End While
        End Sub

        Private Sub LayParagraph(p As Paragraph, f As Flow, style As String, formats As IList(Of ParagraphFormat))
            Dim pf = ResolveFormat(p, style, formats)
            Dim atoms As New List(Of Atom)
            CollectAtoms(p, pf.Font, atoms, f)
            ' Only LeftIndent narrows the line. FirstLineIndent and RightIndent are not read, and
            ' neither are LineSpacing, KeepTogether, KeepWithNext or WidowControl, so lines are
            ' packed at ascent plus descent plus 0.5 and may split anywhere. MigraDoc honours all
            ' of these.
            Dim left = pf.LeftIndent.Point, avail = Math.Max(10, f.Width - left)
            Dim lines = BreakLines(atoms, avail, pf, CharFormat.From(pf.Font))
            Dim hasBox = pf._borders.IsSet OrElse (Not pf._shading._color.IsEmpty AndAlso pf._shading._color.A > 0)
            f.Advance(pf.SpaceBefore.Point)
            Dim boxTop = f.Y, boxIndex = f.Ops.Count
            For li = 0 To lines.Count - 1
                Dim ln = lines(li)
                If Not f.Fits(ln.Height) Then
                    If hasBox Then DrawParaBox(pf, f, left, boxTop, f.Y, boxIndex)
                    f.BreakPage()
                    boxTop = f.Y : boxIndex = f.Ops.Count
                End If
                Dim x0 = f.Left + left
                Dim extra = avail - ln.Width, gap = 0.0
                Select Case pf.Alignment
                    Case ParagraphAlignment.Center : x0 += Math.Max(0, extra / 2)
                    Case ParagraphAlignment.Right : x0 += Math.Max(0, extra)
                    Case ParagraphAlignment.Justify
                        Dim gaps = ln.Atoms.Take(ln.Atoms.Count - 1).Count(Function(a) a.Space)
                        If li < lines.Count - 1 AndAlso gaps > 0 AndAlso ln.Tabs.Count = 0 AndAlso Not ln.Atoms.Last.Break Then gap = Math.Max(0, extra) / gaps
                End Select
                ' The marker is always a bullet "•", whatever the list type. MigraDoc numbers
                ' NumberList paragraphs and uses different symbols for the other bullet list
                ' types.
                If li = 0 AndAlso pf._list IsNot Nothing Then
                    f.Ops.Add(New Op With {.Kind = OpKind.Text, .Text = "•", .X = f.Left + Math.Max(0, left - 10), .Y = f.Y + ln.Ascent, .Family = pf.Font.Name, .Size = pf.Font.Size.Point, .Color = Colors.Black})
                End If
                Dim shift = 0.0
                For Each a In ln.Atoms
                    Dim x = x0 + a.X + shift
                    If a.Img IsNot Nothing Then
                        AddImageOps(f.Ops, a.Img.Name, x, f.Y + ln.Ascent - a.ImgH, a.ImgW, a.ImgH)
                    ElseIf Not String.IsNullOrEmpty(a.Text) Then
                        Dim base = f.Y + ln.Ascent + If(a.Cf.Sub, a.Cf.Size * 0.2, If(a.Cf.Sup, -a.Cf.Size * 0.35, 0))
                        f.Ops.Add(New Op With {.Kind = OpKind.Text, .Text = a.Text, .X = x, .Y = base, .Family = a.Cf.Family, .Size = a.Cf.DrawSize, .Bold = a.Cf.Bold, .Italic = a.Cf.Italic, .Color = a.Cf.Color})
                        ' Every underline style other than None is drawn as one 0.5 pt line, 1.5
                        ' pt below the baseline, and it includes the trailing space when the atom
                        ' has one.
                        If a.Cf.Underline Then f.Ops.Add(New Op With {.Kind = OpKind.Line, .X = x, .Y = base + 1.5, .X2 = x + a.W + If(a.Space, a.SpaceW, 0), .Y2 = base + 1.5, .Size = 0.5, .Color = a.Cf.Color})
                    End If
                    If a.Space Then shift += gap
                Next
                f.Advance(ln.Height)
            Next
            If hasBox Then DrawParaBox(pf, f, left, boxTop, f.Y, boxIndex)
            f.Advance(pf.SpaceAfter.Point)
        End Sub

        Private Shared Sub DrawParaBox(pf As ParagraphFormat, f As Flow, left As Double, top As Double, bottom As Double, index As Integer)
            Dim x1 = f.Left + left, x2 = f.Left + f.Width
            If Not pf._shading._color.IsEmpty AndAlso pf._shading._color.A > 0 Then f.Ops.Insert(index, New Op With {.Kind = OpKind.Rect, .X = x1, .Y = top, .X2 = x2 - x1, .Y2 = bottom - top, .Color = pf._shading._color})
            DrawBorders(f.Ops, pf._borders, x1, top, x2, bottom)
        End Sub

        Private Function BreakLines(atoms As List(Of Atom), avail As Double, pf As ParagraphFormat, cf As CharFormat) As List(Of Line)
            Dim lines As New List(Of Line), ln As New Line, x = 0.0
                        Dim finish = Sub()
                             If ln.Atoms.Count = 0 OrElse ln.Atoms.All(Function(a) a.Tab OrElse a.Break) Then
                                 Dim xf = Measure.GetFont(cf.Family, cf.Size, cf.Bold, cf.Italic)
                                 ln.Ascent = Measure.Ascent(xf) : ln.Descent = Measure.Descent(xf)
                             End If
                             For Each a In ln.Atoms
                                 If a.Img IsNot Nothing Then
                                     ln.Ascent = Math.Max(ln.Ascent, a.ImgH)
                                 ElseIf a.Font IsNot Nothing Then
                                     ln.Ascent = Math.Max(ln.Ascent, Measure.Ascent(Measure.GetFont(a.Cf.Family, a.Cf.Size, a.Cf.Bold, a.Cf.Italic)))
                                     ln.Descent = Math.Max(ln.Descent, Measure.Descent(a.Font))
                                 End If
                             Next
                             ln.Height = ln.Ascent + ln.Descent + 0.5
                             Dim last = ln.Atoms.LastOrDefault(Function(a) Not a.Tab AndAlso Not a.Break)
                             ln.Width = If(last Is Nothing, x, last.X + last.W)
                             lines.Add(ln) : ln = New Line : x = 0
                         End Sub
            Dim i = 0
            While i < atoms.Count
                Dim a = atoms(i)
                If a.Break Then
                    ln.Atoms.Add(a) : finish() : i += 1 : Continue While
                End If
                If a.Tab Then
                    Dim pos = NextTab(pf, x)
                    If pos > avail AndAlso ln.Atoms.Count > 0 Then finish() : Continue While
                    ln.Tabs.Add(ln.Atoms.Count)
                    a.X = pos : ln.Atoms.Add(a) : x = pos : i += 1 : Continue While
                End If
                ' Words written without a space between them (runs in different formats) move together.
                Dim j = i, w = 0.0
                Do
                    w += atoms(j).W
                    If atoms(j).Space OrElse j + 1 >= atoms.Count OrElse atoms(j + 1).Tab OrElse atoms(j + 1).Break OrElse atoms(j + 1).Img IsNot Nothing OrElse atoms(j).Img IsNot Nothing Then Exit Do
                    j += 1
                Loop
                If x + w > avail AndAlso ln.Atoms.Count > 0 AndAlso (w <= avail OrElse Not ln.Atoms.All(Function(k) k.Tab)) Then finish() : Continue While
                If x + w > avail AndAlso a.Text IsNot Nothing AndAlso a.Text.Length > 1 AndAlso i = j Then
                    ' A single word longer than the line: cut it where it fits.
                    Dim n = a.Text.Length - 1
                    While n > 1 AndAlso x + Measure.Width(a.Text.Substring(0, n), a.Font) > avail
                        n -= 1
                    End While
                    Dim rest As New Atom With {.Text = a.Text.Substring(n), .Cf = a.Cf, .Font = a.Font, .Space = a.Space, .SpaceW = a.SpaceW, .W = Measure.Width(a.Text.Substring(n), a.Font)}
                    a.Text = a.Text.Substring(0, n) : a.W = Measure.Width(a.Text, a.Font) : a.Space = False
                    atoms.Insert(i + 1, rest)
                    j = i
                End If
                For k = i To j
                    atoms(k).X = x : ln.Atoms.Add(atoms(k))
                    x += atoms(k).W + If(atoms(k).Space, atoms(k).SpaceW, 0)
                Next
                i = j + 1
            End While
            If ln.Atoms.Count > 0 OrElse lines.Count = 0 Then finish()
            For Each l In lines
                AlignTabs(l, pf)
            Next
            Return lines
        End Function

        Private Shared Function NextTab(pf As ParagraphFormat, x As Double) As Double
            For Each t In pf._tabs.OrderBy(Function(k) k.Position.Point)
                If t.Position.Point - pf.LeftIndent.Point > x + 0.01 Then Return t.Position.Point - pf.LeftIndent.Point
            Next
            ' After the last defined stop, default stops fall every fixed 1.25 cm from the indent,
            ' for example x = 40 gives about 70.9 pt. Document.DefaultTabStop is never read,
            ' whereas MigraDoc spaces default stops by that setting.
            Dim d = Unit.FromCentimeter(1.25).Point
            Return (Math.Floor(x / d) + 1) * d
        End Function

        ''' <summary>Centre and right tab stops: the text after the tab is centred on or ends at the stop.</summary>
        Private Shared Sub AlignTabs(ln As Line, pf As ParagraphFormat)
            For ti = 0 To ln.Tabs.Count - 1
                Dim tabAtom = ln.Atoms(ln.Tabs(ti))
                Dim stopDef = pf._tabs.FirstOrDefault(Function(t) Math.Abs(t.Position.Point - pf.LeftIndent.Point - tabAtom.X) < 0.5)
                If stopDef Is Nothing OrElse stopDef.Alignment = TabAlignment.Left Then Continue For
                Dim a0 = ln.Tabs(ti) + 1, a1 = If(ti + 1 < ln.Tabs.Count, ln.Tabs(ti + 1) - 1, ln.Atoms.Count - 1)
                If a1 < a0 Then Continue For
                Dim segW = ln.Atoms(a1).X + ln.Atoms(a1).W - ln.Atoms(a0).X
                Dim start = If(stopDef.Alignment = TabAlignment.Center, tabAtom.X - segW / 2, tabAtom.X - segW)
                Dim prevEnd = If(ln.Tabs(ti) > 0, ln.Atoms(ln.Tabs(ti) - 1).X + ln.Atoms(ln.Tabs(ti) - 1).W, 0)
                start = Math.Max(start, If(prevEnd > 0, prevEnd + 3, 0))
                Dim dx = start - ln.Atoms(a0).X
                For k = a0 To a1
                    ln.Atoms(k).X += dx
                Next
                ln.Width = Math.Max(ln.Width, ln.Atoms(a1).X + ln.Atoms(a1).W)
            Next
        End Sub

        ' ---- images ----

        Private Shared Function ImageSize(img As Image, maxW As Double) As XSize
            Dim nat = ImageSource.NaturalSize(img.Name)
            Dim w = img.Width.Point, h = img.Height.Point
            Dim nw = If(nat.HasValue, nat.Value.Width, 12.0), nh = If(nat.HasValue, nat.Value.Height, 12.0)
            ' Only Width and Height are used, and a missing one keeps the picture's natural
            ' proportions. Image.ScaleWidth, ScaleHeight and LockAspectRatio are not read, whereas
            ' MigraDoc applies them.
            If img.Width.IsEmpty AndAlso img.Height.IsEmpty Then
                w = nw : h = nh
            ElseIf img.Height.IsEmpty Then
                h = w * nh / nw
            ElseIf img.Width.IsEmpty Then
                w = h * nw / nh
            End If
            If w > maxW AndAlso maxW > 0 Then h = h * maxW / w : w = maxW
            Return New XSize(w, h)
        End Function

        Private Shared Sub AddImageOps(ops As List(Of Op), name As String, x As Double, y As Double, w As Double, h As Double)
            If ImageSource.NaturalSize(name).HasValue Then
                ops.Add(New Op With {.Kind = OpKind.Image, .Source = name, .X = x, .Y = y, .X2 = w, .Y2 = h})
            Else
                ' A missing picture leaves a light frame of its size, as MigraDoc marks images not found.
                DrawBox(ops, x, y, x + w, y + h, 0.3, Colors.LightGray)
            End If
        End Sub

        Private Sub LayBlockImage(img As Image, f As Flow, align As ParagraphAlignment)
            Dim sz = ImageSize(img, f.Width)
            If Not f.Fits(sz.Height) Then f.BreakPage()
            ' The image goes at the flow's current Y, placed only by paragraph alignment.
            ' Image.Left, Image.Top and the WrapFormat distances are ignored, whereas MigraDoc
            ' uses them to position the picture.
            Dim x = f.Left + If(align = ParagraphAlignment.Center, (f.Width - sz.Width) / 2, If(align = ParagraphAlignment.Right, f.Width - sz.Width, 0))
            AddImageOps(f.Ops, img.Name, x, f.Y, sz.Width, sz.Height)
            If img.WrapFormat.Style = WrapStyle.Through Then f.MaxY = Math.Max(f.MaxY, f.Y + sz.Height) Else f.Advance(sz.Height)
        End Sub

        Private Shared Sub DrawBox(ops As List(Of Op), x1 As Double, y1 As Double, x2 As Double, y2 As Double, w As Double, c As Color)
            ops.Add(New Op With {.Kind = OpKind.Line, .X = x1, .Y = y1, .X2 = x2, .Y2 = y1, .Size = w, .Color = c})
            ops.Add(New Op With {.Kind = OpKind.Line, .X = x2, .Y = y1, .X2 = x2, .Y2 = y2, .Size = w, .Color = c})
            ops.Add(New Op With {.Kind = OpKind.Line, .X = x2, .Y = y2, .X2 = x1, .Y2 = y2, .Size = w, .Color = c})
            ops.Add(New Op With {.Kind = OpKind.Line, .X = x1, .Y = y2, .X2 = x1, .Y2 = y1, .Size = w, .Color = c})
        End Sub

        ''' <summary>Draws the visible sides: top, right, bottom, left.</summary>
        Private Shared Sub DrawBorders(ops As List(Of Op), b As Borders, x1 As Double, y1 As Double, x2 As Double, y2 As Double)
            Dim pts = {x1, y1, x2, y1, x2, y1, x2, y2, x1, y2, x2, y2, x1, y1, x1, y2}
            For i = 0 To 3
                Dim s = b.Side(i), w = SideWidth(s)
                If w <= 0 Then Continue For
                ops.Add(New Op With {.Kind = OpKind.Line, .X = pts(i * 4), .Y = pts(i * 4 + 1), .X2 = pts(i * 4 + 2), .Y2 = pts(i * 4 + 3), .Size = w, .Color = If(s._color.IsEmpty, Colors.Black, s._color)})
            Next
        End Sub

        ' ---- tables ----

        Private Class CellBox
            Public Cell As Cell, Row, Col, RowEnd, ColEnd As Integer, Box As Flow, Need As Double
        End Class

        Private Sub LayTable(t As Table, f As Flow)
            Dim nc = t.Columns.Count, nr = t.Rows.Count
            If nc = 0 OrElse nr = 0 Then Return
            Dim xs(nc) As Double
            For c = 0 To nc - 1
                xs(c + 1) = xs(c) + If(t.Columns(c).Width.IsEmpty, Unit.FromCentimeter(2.5).Point, t.Columns(c).Width.Point)
            Next
            Dim x0 = f.Left
            If t.Rows.Alignment = RowAlignment.Center Then x0 = f.Left + (f.Width - xs(nc)) / 2
            If t.Rows.Alignment = RowAlignment.Right Then x0 = f.Left + f.Width - xs(nc)
            ' Cells hidden under a merge are skipped; each visible cell is laid out in its own box.
            Dim covered(nr - 1, nc - 1) As Boolean, boxes As New List(Of CellBox)
            Dim heights(nr - 1) As Double
            For r = 0 To nr - 1
                Dim row = t.Rows(r)
                Dim rh = If(row.Height.IsEmpty, t.Rows.Height, row.Height)
                heights(r) = If(rh.IsEmpty, 0, rh.Point)
                For c = 0 To nc - 1
                    If covered(r, c) OrElse c >= row.Cells.Count Then Continue For
                    Dim cell = row.Cells(c)
                    Dim cb As New CellBox With {.Cell = cell, .Row = r, .Col = c, .RowEnd = Math.Min(nr - 1, r + cell.MergeDown), .ColEnd = Math.Min(nc - 1, c + cell.MergeRight)}
                    For rr = r To cb.RowEnd
                        For cc = c To cb.ColEnd
                            covered(rr, cc) = True
                        Next
                    Next
                    Dim col = t.Columns(c)
                    Dim lp = Pad(cell._lp, row._lp, col._lp, t._lp, Unit.FromMillimeter(1.2).Point), rp = Pad(cell._rp, row._rp, col._rp, t._rp, Unit.FromMillimeter(1.2).Point)
                    Dim tp = Pad(cell._tp, row._tp, col._tp, t._tp, 0), bp = Pad(cell._bp, row._bp, col._bp, t._bp, 0)
                    Dim style = If(cell.Style, If(row.Style, If(col.Style, If(t.Style, "Normal"))))
                    cb.Box = LayBox(cell.Elements, xs(cb.ColEnd + 1) - xs(c) - lp - rp, style, {t.Format, col.Format, row.Format, cell.Format}, f.Page)
                    For Each o In cb.Box.Ops
                        o.X += lp : o.Y += tp
                        If o.Kind = OpKind.Line Then o.X2 += lp : o.Y2 += tp
                    Next
                    cb.Need = cb.Box.MaxY + tp + bp
                    If cb.RowEnd = r Then heights(r) = Math.Max(heights(r), cb.Need)
                    boxes.Add(cb)
                Next
            Next
            For Each cb In boxes.Where(Function(b) b.RowEnd > b.Row)
                Dim sum = 0.0
                For rr = cb.Row To cb.RowEnd
                    sum += heights(rr)
                Next
                If sum < cb.Need Then heights(cb.RowEnd) += cb.Need - sum
            Next
            ' Rows joined by a vertical merge move to the next page together.
            Dim r0 = 0
            ' Row groups are kept together only through vertical merges. Rows marked with
            ' HeadingFormat are not repeated after a page break, and Row.KeepWith is not read;
            ' MigraDoc repeats heading rows on each new page and keeps rows together as KeepWith
            ' asks.
            While r0 < nr
                Dim r1 = r0
                For Each cb In boxes
                    If cb.Row >= r0 AndAlso cb.Row <= r1 Then r1 = Math.Max(r1, cb.RowEnd)
                Next
                Dim gh = 0.0
                For rr = r0 To r1
                    gh += heights(rr)
                Next
                ' A group taller than the remaining space moves whole to the next page, but one
                ' taller than a full page is placed anyway, because Fits accepts any height at the
                ' top of a page.
                If Not f.Fits(gh) Then f.BreakPage()
                Dim ys(nr) As Double
                ys(r0) = f.Y
                For rr = r0 To r1
                    ys(rr + 1) = ys(rr) + heights(rr)
                Next
                For Each cb In boxes.Where(Function(b) b.Row >= r0 AndAlso b.Row <= r1)
                    DrawCell(t, cb, x0 + xs(cb.Col), ys(cb.Row), x0 + xs(cb.ColEnd + 1), ys(cb.RowEnd + 1), f.Ops)
                Next
                f.Advance(gh)
                r0 = r1 + 1
            End While
        End Sub

        Private Shared Function Pad(ParamArray v() As Object) As Double
            For i = 0 To v.Length - 2
                If Not DirectCast(v(i), Unit).IsEmpty Then Return DirectCast(v(i), Unit).Point
            Next
            Return CDbl(v(v.Length - 1))
        End Function

        Private Shared Sub DrawCell(t As Table, cb As CellBox, x1 As Double, y1 As Double, x2 As Double, y2 As Double, ops As List(Of Op))
            Dim cell = cb.Cell, row = cell.Row, col = t.Columns(cb.Col)
            Dim shade = CellShading(t, cell, col)
            If Not shade.IsEmpty AndAlso shade.A > 0 Then ops.Add(New Op With {.Kind = OpKind.Rect, .X = x1, .Y = y1, .X2 = x2 - x1, .Y2 = y2 - y1, .Color = shade})
            Dim va = If(cell._va, If(row._va, If(t.Rows._va, VerticalAlignment.Top)))
            Dim dy = If(va = VerticalAlignment.Center, (y2 - y1 - cb.Need) / 2, If(va = VerticalAlignment.Bottom, y2 - y1 - cb.Need, 0))
            For Each o In cb.Box.Ops
                ops.Add(o.Moved(x1, y1 + dy))
            Next
            DrawBorders(ops, CellBorders(t, cell, col), x1, y1, x2, y2)
        End Sub

        Friend Shared Function CellBorders(t As Table, cell As Cell, col As Column) As Borders
            Dim b As New Borders
            t._borders.ApplyTo(b) : col._borders.ApplyTo(b) : cell.Row._borders.ApplyTo(b) : cell._borders.ApplyTo(b)
            Return b
        End Function

        Friend Shared Function CellShading(t As Table, cell As Cell, col As Column) As Color
            Return {cell._shading._color, cell.Row._shading._color, col._shading._color, t._shading._color}.FirstOrDefault(Function(k) Not k.IsEmpty)
        End Function

        ''' <summary>Width of a visible border side, 0 when nothing is drawn.</summary>
        Friend Shared Function SideWidth(s As Border) As Double
            If s._visible = False Then Return 0
            ' A side whose visibility is unset and whose colour is unset draws nothing. A side
            ' with a colour but no width is drawn at 0.5 pt.
            Return If(s._width.IsEmpty, If(s._color.IsEmpty AndAlso s._visible Is Nothing, 0, 0.5), s._width.Point)
        End Function
    End Class

End Namespace
