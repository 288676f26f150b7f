' Stand-in for MigraDoc's document object model (MigraDoc.DocumentObjectModel), written from the
' program's calls: only the types and members the two parts use.
Imports System.Globalization

Namespace MigraDoc.DocumentObjectModel

    Public Enum ParagraphAlignment
        Left
        Center
        Right
        Justify
    End Enum
    Public Enum TabAlignment
        Left
        Center
        Right
        [Decimal]
    End Enum
    <Flags> Public Enum TextFormat
        Bold = 1
        NotBold = 2
        Italic = 4
        NotItalic = 8
        Underline = 16
        NoUnderline = 32
    End Enum
    Public Enum Underline
        None
        [Single]
    End Enum
    Public Enum ListType
        BulletList1
        BulletList2
        BulletList3
        NumberList1
    End Enum
    Public Enum LineSpacingRule
        [Single]
        OnePtFive
        [Double]
        AtLeast
        Exactly
        Multiple
    End Enum

    ''' <summary>A length; numbers are points, strings carry a unit ("3.4cm", "0.1mm", "10pt", "1in").</summary>
    Public Structure Unit
        Private _pt As Double, _set As Boolean
        Public Sub New(points As Double)
            _pt = points : _set = True
        End Sub
        Friend ReadOnly Property IsEmpty As Boolean
            Get
                Return Not _set
            End Get
        End Property
        Friend ReadOnly Property Point As Double
            Get
                Return _pt
            End Get
        End Property
        Friend Shared ReadOnly Empty As New Unit
        Public Shared Function FromPoint(v As Double) As Unit
            Return New Unit(v)
        End Function
        Public Shared Function FromCentimeter(v As Double) As Unit
            Return New Unit(v * 72 / 2.54)
        End Function
        Friend Shared Function FromMillimeter(v As Double) As Unit
            Return New Unit(v * 72 / 25.4)
        End Function
        Friend Shared Function Parse(s As String) As Unit
            s = If(s, "").Trim().ToLowerInvariant()
            If s = "" Then Return Empty
            Dim i = s.Length
            While i > 0 AndAlso Char.IsLetter(s(i - 1))
                i -= 1
            End While
            Dim v = Double.Parse(s.Substring(0, i).Trim().Replace(",", "."), CultureInfo.InvariantCulture)
            Select Case s.Substring(i)
                Case "cm" : Return FromCentimeter(v)
                Case "mm" : Return FromMillimeter(v)
                Case "in" : Return New Unit(v * 72)
                Case "pc" : Return New Unit(v * 12)
                Case "", "pt" : Return New Unit(v)
                Case Else : Throw New ArgumentException("Unknown unit: " & s)
            End Select
        End Function
        Public Shared Widening Operator CType(s As String) As Unit
            Return Parse(s)
        End Operator
        Public Shared Widening Operator CType(v As Double) As Unit
            Return New Unit(v)
        End Operator
        Public Shared Widening Operator CType(v As Integer) As Unit
            Return New Unit(v)
        End Operator
        ''' <summary>
        ''' The text is always in points, whatever unit was parsed, so "3.4cm" (3.4 × 72 / 2.54)
        ''' comes back as "96.378pt". MigraDoc's Unit keeps the unit it was given and writes its
        ''' value back in that unit.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return _pt.ToString("0.###", CultureInfo.InvariantCulture) & "pt"
        End Function
    End Structure

    Public Structure Color
        Private _argb As UInteger, _set As Boolean
        Friend Sub New(argb As UInteger)
            _argb = argb : _set = True
        End Sub
        Public Sub New(r As Byte, g As Byte, b As Byte)
            Me.New(&HFF000000UI Or (CUInt(r) << 16) Or (CUInt(g) << 8) Or b)
        End Sub
        Friend ReadOnly Property IsEmpty As Boolean
            Get
                Return Not _set
            End Get
        End Property
        Friend ReadOnly Property Argb As UInteger
            Get
                Return _argb
            End Get
        End Property
        Friend ReadOnly Property A As Byte
            Get
                Return CByte(_argb >> 24)
            End Get
        End Property
        Friend ReadOnly Property R As Byte
            Get
                Return CByte((_argb >> 16) And &HFFUI)
            End Get
        End Property
        Friend ReadOnly Property G As Byte
            Get
                Return CByte((_argb >> 8) And &HFFUI)
            End Get
        End Property
        Friend ReadOnly Property B As Byte
            Get
                Return CByte(_argb And &HFFUI)
            End Get
        End Property
        Friend Shared Function FromArgb(a As Byte, r As Byte, g As Byte, b As Byte) As Color
            Return New Color((CUInt(a) << 24) Or (CUInt(r) << 16) Or (CUInt(g) << 8) Or b)
        End Function
        Public Shared Function FromRgb(r As Byte, g As Byte, b As Byte) As Color
            Return FromArgb(255, r, g, b)
        End Function
        ''' <summary>CMYK in percent (0-100).</summary>
        Public Shared Function FromCmyk(c As Double, m As Double, y As Double, k As Double) As Color
            ' The colour is turned into RGB at once and no CMYK values are kept, unlike MigraDoc's
            ' Color, which stores them for CMYK output. For example, c=0, m=100, y=100, k=0 gives
            ' f(0)=255 and f(100)=0, so red 255,0,0.
            Dim f = Function(v As Double) CByte(Math.Max(0, Math.Min(255, Math.Round(255 * (1 - v / 100) * (1 - k / 100)))))
            Return FromRgb(f(c), f(m), f(y))
        End Function
        ''' <summary>A colour name, "#RRGGBB", "0xAARRGGBB" or a number.</summary>
        Public Shared Function Parse(s As String) As Color
            s = If(s, "").Trim()
            If s.StartsWith("#") Then
                Dim v = Convert.ToUInt32(s.Substring(1), 16)
                Return New Color(If(s.Length <= 7, v Or &HFF000000UI, v))
            ElseIf s.StartsWith("0x", StringComparison.OrdinalIgnoreCase) Then
                Dim v = Convert.ToUInt32(s.Substring(2), 16)
                Return New Color(If(s.Length <= 8, v Or &HFF000000UI, v))
            End If
            Dim n As Long
            If Long.TryParse(s, n) Then Return New Color(CUInt(n And &HFFFFFFFFL) Or If(n <= &HFFFFFF, &HFF000000UI, 0UI))
            Dim c = System.Drawing.Color.FromName(s)
            If Not c.IsKnownColor Then Throw New ArgumentException("Unknown color: " & s)
            Return FromArgb(c.A, c.R, c.G, c.B)
        End Function
    End Structure

    Public NotInheritable Class Colors
        Public Shared ReadOnly Black As Color = Color.FromRgb(0, 0, 0)
        Public Shared ReadOnly White As Color = Color.FromRgb(255, 255, 255)
        Public Shared ReadOnly Red As Color = Color.FromRgb(255, 0, 0)
        Public Shared ReadOnly Gray As Color = Color.FromRgb(128, 128, 128)
        Public Shared ReadOnly DarkGray As Color = Color.FromRgb(169, 169, 169)
        Public Shared ReadOnly LightGray As Color = Color.FromRgb(211, 211, 211)
        Public Shared ReadOnly Transparent As Color = Color.FromArgb(0, 255, 255, 255)
    End Class

    ''' <summary>Base of every document object: its parent, set when it is added somewhere.</summary>
    Public MustInherit Class DocumentObject
        Friend Parent As DocumentObject
        Public ReadOnly Property Document As Document
            Get
                Dim o As DocumentObject = Me
                While o IsNot Nothing AndAlso TypeOf o IsNot Document
                    o = o.Parent
                End While
                Return DirectCast(o, Document)
            End Get
        End Property
        Friend Overridable Function CloneObject() As DocumentObject
            Return DirectCast(MemberwiseClone(), DocumentObject)
        End Function
    End Class

    ''' <summary>Character formatting; unset values come from the style chain.</summary>
    Public Class Font
        Friend _name As String, _size As Unit, _bold, _italic, _sub, _sup As Boolean?, _underline As Underline?, _color As Color
        Public Sub New()
        End Sub
        Public Sub New(name As String, Optional size As Double = 0)
            _name = name
            If size > 0 Then _size = size
        End Sub
        Public Property Name As String
            Get
                Return _name
            End Get
            Set(v As String)
                _name = v
            End Set
        End Property
        Public Property Size As Unit
            Get
                Return _size
            End Get
            Set(v As Unit)
                _size = v
            End Set
        End Property
        Public Property Bold As Boolean
            Get
                Return _bold.GetValueOrDefault
            End Get
            Set(v As Boolean)
                _bold = v
            End Set
        End Property
        Public Property Italic As Boolean
            Get
                Return _italic.GetValueOrDefault
            End Get
            Set(v As Boolean)
                _italic = v
            End Set
        End Property
        Public Property Subscript As Boolean
            Get
                Return _sub.GetValueOrDefault
            End Get
            Set(v As Boolean)
                _sub = v
                If v Then _sup = False
            End Set
        End Property
        Public Property Superscript As Boolean
            Get
                Return _sup.GetValueOrDefault
            End Get
            Set(v As Boolean)
                _sup = v
                If v Then _sub = False
            End Set
        End Property
        Public Property Underline As Underline
            Get
                Return _underline.GetValueOrDefault
            End Get
            Set(v As Underline)
                _underline = v
            End Set
        End Property
        Public Property Color As Color
            Get
                Return _color
            End Get
            Set(v As Color)
                _color = v
            End Set
        End Property
        Friend Function Clone() As Font
            Return DirectCast(MemberwiseClone(), Font)
        End Function
        ''' <summary>Lays the values set here over <paramref name="b"/>.</summary>
        Friend Sub ApplyTo(b As Font)
            If _name IsNot Nothing Then b._name = _name
            If Not _size.IsEmpty Then b._size = _size
            If _bold.HasValue Then b._bold = _bold
            If _italic.HasValue Then b._italic = _italic
            If _sub.HasValue Then b._sub = _sub
            If _sup.HasValue Then b._sup = _sup
            If _underline.HasValue Then b._underline = _underline
            If Not _color.IsEmpty Then b._color = _color
        End Sub
    End Class

    Public Class Border
        Friend _width As Unit, _color As Color, _visible As Boolean?
        Public Property Width As Unit
            Get
                Return _width
            End Get
            Set(v As Unit)
                _width = v
            End Set
        End Property
        Public Property Color As Color
            Get
                Return _color
            End Get
            Set(v As Color)
                _color = v
            End Set
        End Property
        ''' <summary>Removes the border: nothing is drawn on this side.</summary>
        Public Sub Clear()
            _visible = False : _width = Unit.Empty : _color = Nothing
        End Sub
        Friend Function Copy() As Border
            Return DirectCast(MemberwiseClone(), Border)
        End Function
    End Class

    ''' <summary>Borders; values set on the whole (Width, Color) apply to every side not set itself.</summary>
    Public Class Borders
        Friend _width As Unit, _color As Color, _visible As Boolean?
        Private _t As New Border, _b As New Border, _l As New Border, _r As New Border
        Public Property Width As Unit
            Get
                Return _width
            End Get
            Set(v As Unit)
                _width = v
            End Set
        End Property
        Public Property Color As Color
            Get
                Return _color
            End Get
            Set(v As Color)
                _color = v
            End Set
        End Property
        Public ReadOnly Property Top As Border
            Get
                Return _t
            End Get
        End Property
        Public ReadOnly Property Bottom As Border
            Get
                Return _b
            End Get
        End Property
        Public ReadOnly Property Left As Border
            Get
                Return _l
            End Get
        End Property
        Public ReadOnly Property Right As Border
            Get
                Return _r
            End Get
        End Property
        Friend Function Clone() As Borders
            Dim c = DirectCast(MemberwiseClone(), Borders)
            c._t = _t.Copy : c._b = _b.Copy : c._l = _l.Copy : c._r = _r.Copy
            Return c
        End Function
        Friend Function Side(i As Integer) As Border
            Return {_t, _r, _b, _l}(i)
        End Function
        Friend ReadOnly Property IsSet As Boolean
            Get
                If Not _width.IsEmpty OrElse Not _color.IsEmpty OrElse _visible.HasValue Then Return True
                For i = 0 To 3
                    Dim s = Side(i)
                    If Not s._width.IsEmpty OrElse Not s._color.IsEmpty OrElse s._visible.HasValue Then Return True
                Next
                Return False
            End Get
        End Property
        ''' <summary>Lays the values set here over <paramref name="b"/>, side by side.</summary>
        Friend Sub ApplyTo(b As Borders)
            For i = 0 To 3
                Dim s = Side(i), d = b.Side(i)
                If _visible.HasValue Then d._visible = _visible : If _visible = False Then d._width = Unit.Empty
                If Not _width.IsEmpty Then d._width = _width : d._visible = True
                If Not _color.IsEmpty Then d._color = _color
                If s._visible.HasValue Then d._visible = s._visible
                If Not s._width.IsEmpty Then d._width = s._width
                If Not s._color.IsEmpty Then d._color = s._color
            Next
        End Sub
    End Class

    Public Class Shading
        Friend _color As Color
        Public Property Color As Color
            Get
                Return _color
            End Get
            Set(v As Color)
                _color = v
            End Set
        End Property
        Friend Function Clone() As Shading
            Return DirectCast(MemberwiseClone(), Shading)
        End Function
    End Class

    Public Class ListInfo
        Public Property ListType As ListType
    End Class

    Friend Class TabStop
        Friend Position As Unit, Alignment As TabAlignment
    End Class

    Public Class ParagraphFormat
        Friend _align As ParagraphAlignment?, _before, _after, _left As Unit
        Friend _lsr As LineSpacingRule?
        Friend _font As New Font, _borders As New Borders, _shading As New Shading, _list As ListInfo
        Friend _tabs As New List(Of TabStop)
        Public Property Alignment As ParagraphAlignment
            Get
                Return _align.GetValueOrDefault
            End Get
            Set(v As ParagraphAlignment)
                _align = v
            End Set
        End Property
        Public Property SpaceBefore As Unit
            Get
                Return _before
            End Get
            Set(v As Unit)
                _before = v
            End Set
        End Property
        Public Property SpaceAfter As Unit
            Get
                Return _after
            End Get
            Set(v As Unit)
                _after = v
            End Set
        End Property
        Public Property LeftIndent As Unit
            Get
                Return _left
            End Get
            Set(v As Unit)
                _left = v
            End Set
        End Property
        Public Property LineSpacingRule As LineSpacingRule
            Get
                Return _lsr.GetValueOrDefault
            End Get
            Set(v As LineSpacingRule)
                _lsr = v
            End Set
        End Property
        Public ReadOnly Property Font As Font
            Get
                Return _font
            End Get
        End Property
        Public ReadOnly Property Borders As Borders
            Get
                Return _borders
            End Get
        End Property
        Public Property ListInfo As ListInfo
            Get
                If _list Is Nothing Then _list = New ListInfo
                Return _list
            End Get
            Set(v As ListInfo)
                _list = v
            End Set
        End Property
        Public Sub AddTabStop(position As Unit, Optional alignment As TabAlignment = TabAlignment.Left)
            _tabs.Add(New TabStop With {.Position = position, .Alignment = alignment})
        End Sub
        Friend Function Clone() As ParagraphFormat
            Dim c = DirectCast(MemberwiseClone(), ParagraphFormat)
            c._font = _font.Clone : c._borders = _borders.Clone : c._shading = _shading.Clone
            c._tabs = New List(Of TabStop)(_tabs)
            Return c
        End Function
        ''' <summary>Lays the values set here over <paramref name="b"/>.</summary>
        Friend Sub ApplyTo(b As ParagraphFormat)
            If _align.HasValue Then b._align = _align
            If Not _before.IsEmpty Then b._before = _before
            If Not _after.IsEmpty Then b._after = _after
            If Not _left.IsEmpty Then b._left = _left
            If _lsr.HasValue Then b._lsr = _lsr
            _font.ApplyTo(b._font)
            _borders.ApplyTo(b._borders)
            If Not _shading._color.IsEmpty Then b._shading._color = _shading._color
            If _list IsNot Nothing Then b._list = _list
            If _tabs.Count > 0 Then b._tabs = New List(Of TabStop)(_tabs)
        End Sub
    End Class

    Public Class Style
        Friend ReadOnly Name As String, BaseStyle As String
        Public ReadOnly Property Font As Font
            Get
                Return ParagraphFormat.Font
            End Get
        End Property
        Public Property ParagraphFormat As New ParagraphFormat
        Friend Sub New(name As String, baseStyle As String)
            Me.Name = name : Me.BaseStyle = baseStyle
        End Sub
    End Class

    Public Class Styles
        Private ReadOnly _list As New Dictionary(Of String, Style)(StringComparer.OrdinalIgnoreCase)
        ''' <summary>
        ''' Only Normal, Heading1 to Heading9, Header, Footer and List are created here, while
        ''' MigraDoc's Styles starts with further built-in styles. Any other name gives Nothing from
        ''' the indexer until AddStyle adds it.
        ''' </summary>
        Public Sub New()
            Dim n = AddStyle("Normal", Nothing)
            n.Font.Name = "Verdana" : n.Font.Size = 10 : n.Font.Color = Colors.Black
            For i = 1 To 9
                Dim h = AddStyle("Heading" & i, If(i = 1, "Normal", "Heading" & (i - 1)))
                If i = 1 Then h.Font.Bold = True : h.Font.Size = 14 : h.ParagraphFormat.SpaceBefore = 12 : h.ParagraphFormat.SpaceAfter = 6
            Next
            AddStyle("Header", "Normal")
            AddStyle("Footer", "Normal")
            AddStyle("List", "Normal")
        End Sub
        Default Public ReadOnly Property Item(name As String) As Style
            Get
                Dim s As Style = Nothing
                _list.TryGetValue(name, s)
                Return s
            End Get
        End Property
        Public Function AddStyle(name As String, baseStyle As String) As Style
            Dim s As New Style(name, baseStyle)
            _list(name) = s
            Return s
        End Function
        ''' <summary>The paragraph format of a style with its base styles applied under it.</summary>
        Friend Function Resolve(name As String) As ParagraphFormat
            Dim s = Item(If(name, "Normal"))
            If s Is Nothing Then s = Item("Normal")
            Dim b = If(s.BaseStyle Is Nothing OrElse String.Equals(s.BaseStyle, s.Name, StringComparison.OrdinalIgnoreCase), New ParagraphFormat, Resolve(s.BaseStyle))
            s.ParagraphFormat.ApplyTo(b)
            Return b
        End Function
    End Class

    ''' <summary>Page size and margins; a section's values not set come from the document's DefaultPageSetup.</summary>
    Public Class PageSetup
        Friend _v(7) As Unit, _oddEven As Boolean?
        ''' <summary>
        ''' PageWidth, PageHeight, HeaderDistance and FooterDistance are Friend in this stub, so
        ''' code outside this assembly can't set page size or header and footer distances.
        ''' MigraDoc's PageSetup exposes them as public properties.
        ''' </summary>
        Friend Property PageWidth As Unit
            Get
                Return _v(0)
            End Get
            Set(v As Unit)
                _v(0) = v
            End Set
        End Property
        Friend Property PageHeight As Unit
            Get
                Return _v(1)
            End Get
            Set(v As Unit)
                _v(1) = v
            End Set
        End Property
        Public Property TopMargin As Unit
            Get
                Return _v(2)
            End Get
            Set(v As Unit)
                _v(2) = v
            End Set
        End Property
        Public Property BottomMargin As Unit
            Get
                Return _v(3)
            End Get
            Set(v As Unit)
                _v(3) = v
            End Set
        End Property
        Public Property LeftMargin As Unit
            Get
                Return _v(4)
            End Get
            Set(v As Unit)
                _v(4) = v
            End Set
        End Property
        Public Property RightMargin As Unit
            Get
                Return _v(5)
            End Get
            Set(v As Unit)
                _v(5) = v
            End Set
        End Property
        Friend Property HeaderDistance As Unit
            Get
                Return _v(6)
            End Get
            Set(v As Unit)
                _v(6) = v
            End Set
        End Property
        Friend Property FooterDistance As Unit
            Get
                Return _v(7)
            End Get
            Set(v As Unit)
                _v(7) = v
            End Set
        End Property
        Public Property OddAndEvenPagesHeaderFooter As Boolean
            Get
                Return _oddEven.GetValueOrDefault
            End Get
            Set(v As Boolean)
                _oddEven = v
            End Set
        End Property
        Friend Shared Function CreateDefault() As PageSetup
            Dim p As New PageSetup
            Dim cm = {21, 29.7, 2.5, 2, 2.5, 2.5, 1.25, 1.25}
            For i = 0 To 7
                p._v(i) = Unit.FromCentimeter(cm(i))
            Next
            Return p
        End Function
        Friend Function Clone() As PageSetup
            Dim c = DirectCast(MemberwiseClone(), PageSetup)
            c._v = DirectCast(_v.Clone, Unit())
            Return c
        End Function
        ''' <summary>The values set here laid over <paramref name="def"/>.</summary>
        Friend Function Over(def As PageSetup) As PageSetup
            Dim c = def.Clone
            For i = 0 To 7
                If Not _v(i).IsEmpty Then c._v(i) = _v(i)
            Next
            If _oddEven.HasValue Then c._oddEven = _oddEven
            Return c
        End Function
    End Class

    ''' <summary>The content of a section, header, footer or cell.</summary>
    Public Class DocumentElements
        Inherits DocumentObject
        Friend Items As New List(Of DocumentObject)
        Friend Sub Add(o As DocumentObject)
            o.Parent = Me
            Items.Add(o)
        End Sub
        Friend Function AddParagraph(Optional text As String = Nothing, Optional style As String = Nothing) As Paragraph
            Dim p As New Paragraph
            If text IsNot Nothing Then p.AddText(text)
            If style IsNot Nothing Then p.Style = style
            Add(p)
            Return p
        End Function
        Friend Function AddTable() As Tables.Table
            Dim t As New Tables.Table
            Add(t)
            Return t
        End Function
        Friend Function AddImage(fileName As String) As Shapes.Image
            Dim i As New Shapes.Image(fileName)
            Add(i)
            Return i
        End Function
        Friend Function Clone() As DocumentElements
            Dim c = DirectCast(MemberwiseClone(), DocumentElements)
            Dim l As New List(Of DocumentObject)
            c.Items = l
            For Each o In Items
                Dim k = o.CloneObject
                k.Parent = c
                l.Add(k)
            Next
            Return c
        End Function
    End Class

    ''' <summary>Something that holds DocumentElements (section, header/footer, cell).</summary>
    Public MustInherit Class ElementContainer
        Inherits DocumentObject
        Private _elements As DocumentElements
        Public ReadOnly Property Elements As DocumentElements
            Get
                If _elements Is Nothing Then _elements = New DocumentElements With {.Parent = Me}
                Return _elements
            End Get
        End Property
        Public Function AddParagraph() As Paragraph
            Return Elements.AddParagraph()
        End Function
        Public Function AddParagraph(text As String) As Paragraph
            Return Elements.AddParagraph(text)
        End Function
        Public Function AddParagraph(text As String, style As String) As Paragraph
            Return Elements.AddParagraph(text, style)
        End Function
        Public Function AddTable() As Tables.Table
            Return Elements.AddTable()
        End Function
        Public Function AddImage(fileName As String) As Shapes.Image
            Return Elements.AddImage(fileName)
        End Function
        Public Sub Add(p As Paragraph)
            Elements.Add(p)
        End Sub
        Public Sub Add(t As Tables.Table)
            Elements.Add(t)
        End Sub
        Public ReadOnly Property LastTable As Tables.Table
            Get
                Return If(Elements.Items.Count = 0, Nothing, TryCast(Elements.Items.Last, Tables.Table))
            End Get
        End Property
        Friend Overrides Function CloneObject() As DocumentObject
            Dim c = DirectCast(MyBase.CloneObject(), ElementContainer)
            If _elements IsNot Nothing Then c._elements = _elements.Clone : c._elements.Parent = c
            Return c
        End Function
    End Class

    Public Class Document
        Inherits DocumentObject
        Public Property UseCmykColor As Boolean
        Public ReadOnly Property Styles As New Styles
        Public ReadOnly Property DefaultPageSetup As PageSetup = PageSetup.CreateDefault
        Public ReadOnly Property Sections As New Sections With {.Parent = Me}
        Public Function AddSection() As Section
            Return Sections.AddSection()
        End Function
        Public Function AddStyle(name As String, baseStyle As String) As Style
            Return Styles.AddStyle(name, baseStyle)
        End Function
    End Class

    Public Class Sections
        Inherits DocumentObject
        Implements IEnumerable(Of Section)
        Public Function GetEnumerator() As IEnumerator(Of Section) Implements IEnumerable(Of Section).GetEnumerator
            Return Items.GetEnumerator
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator
        End Function
        Friend ReadOnly Items As New List(Of Section)
        Friend Function AddSection() As Section
            Dim s As New Section
            Add(s)
            Return s
        End Function
        Friend Sub Add(s As Section)
            s.Parent = Me
            Items.Add(s)
        End Sub
    End Class

    ''' <summary>A page break inside a section's elements.</summary>
    Friend Class PageBreak
        Inherits DocumentObject
    End Class

    Public Class Section
        Inherits ElementContainer
        Friend _pageSetup As PageSetup
        Public ReadOnly Property PageSetup As PageSetup
            Get
                If _pageSetup Is Nothing Then _pageSetup = New PageSetup
                Return _pageSetup
            End Get
        End Property
        Public ReadOnly Property Headers As New HeadersFooters(Me, True)
        Public ReadOnly Property Footers As New HeadersFooters(Me, False)
        Public Sub AddPageBreak()
            Elements.Add(New PageBreak)
        End Sub
    End Class

    Public Class HeadersFooters
        Inherits DocumentObject
        Friend ReadOnly IsHeader As Boolean
        Friend Sub New(parent As DocumentObject, isHeader As Boolean)
            Me.Parent = parent : Me.IsHeader = isHeader
            Primary = New HeaderFooter With {.Parent = Me}
            EvenPage = New HeaderFooter With {.Parent = Me}
        End Sub
        Public ReadOnly Property Primary As HeaderFooter
        Public ReadOnly Property EvenPage As HeaderFooter
    End Class

    Public Class HeaderFooter
        Inherits ElementContainer
        Public ReadOnly Property Format As New ParagraphFormat
        Friend ReadOnly Property IsHeader As Boolean
            Get
                Return DirectCast(Parent, HeadersFooters).IsHeader
            End Get
        End Property
    End Class

    ''' <summary>Plain text inside a paragraph or formatted text.</summary>
    Public Class Text
        Inherits DocumentObject
        Friend ReadOnly Content As String
        Friend Sub New(content As String)
            Me.Content = content
        End Sub
    End Class

    ''' <summary>A tab or a line break inside a paragraph.</summary>
    Friend Class Character
        Inherits DocumentObject
        Public ReadOnly Property IsTab As Boolean
        Public Sub New(isTab As Boolean)
            Me.IsTab = isTab
        End Sub
    End Class

    ''' <summary>Inline content shared by Paragraph and FormattedText.</summary>
    Public MustInherit Class InlineContainer
        Inherits DocumentObject
        Friend Inlines As New List(Of DocumentObject)
        Private Function AddInline(o As DocumentObject) As DocumentObject
            o.Parent = Me
            Inlines.Add(o)
            Return o
        End Function
        Public Function AddText(text As String) As Text
            Return DirectCast(AddInline(New Text(text)), Text)
        End Function
        Public Function AddFormattedText() As FormattedText
            Return DirectCast(AddInline(New FormattedText), FormattedText)
        End Function
        Public Function AddFormattedText(text As String) As FormattedText
            Dim f = AddFormattedText()
            f.AddText(text)
            Return f
        End Function
        Public Function AddFormattedText(text As String, format As TextFormat) As FormattedText
            Dim f = AddFormattedText(text)
            If format.HasFlag(TextFormat.Bold) Then f.Font.Bold = True
            If format.HasFlag(TextFormat.NotBold) Then f.Font.Bold = False
            If format.HasFlag(TextFormat.Italic) Then f.Font.Italic = True
            If format.HasFlag(TextFormat.NotItalic) Then f.Font.Italic = False
            If format.HasFlag(TextFormat.Underline) Then f.Font.Underline = Underline.Single
            If format.HasFlag(TextFormat.NoUnderline) Then f.Font.Underline = Underline.None
            Return f
        End Function
        Public Function AddFormattedText(text As String, style As String) As FormattedText
            Dim f = AddFormattedText(text)
            f.Style = style
            Return f
        End Function
        Public Function AddFormattedText(text As String, font As Font) As FormattedText
            Dim f = AddFormattedText(text)
            f.Font = font
            Return f
        End Function
        Public Sub Add(f As FormattedText)
            AddInline(f)
        End Sub
        Public Sub AddTab()
            AddInline(New Character(True))
        End Sub
        Public Function AddPageField() As Fields.PageField
            Return DirectCast(AddInline(New Fields.PageField), Fields.PageField)
        End Function
        Public Function AddImage(fileName As String) As Shapes.Image
            Return DirectCast(AddInline(New Shapes.Image(fileName)), Shapes.Image)
        End Function
        Friend Overrides Function CloneObject() As DocumentObject
            Dim c = DirectCast(MyBase.CloneObject(), InlineContainer)
            c.Inlines = New List(Of DocumentObject)
            For Each o In Inlines
                c.AddInline(o.CloneObject)
            Next
            Return c
        End Function
    End Class

    Public Class FormattedText
        Inherits InlineContainer
        Public Property Style As String
        Friend _font As New Font
        Public Property Font As Font
            Get
                Return _font
            End Get
            Set(v As Font)
                _font = v.Clone
            End Set
        End Property
        Public Property Bold As Boolean
            Get
                Return _font.Bold
            End Get
            Set(v As Boolean)
                _font.Bold = v
            End Set
        End Property
        Public Property Subscript As Boolean
            Get
                Return _font.Subscript
            End Get
            Set(v As Boolean)
                _font.Subscript = v
            End Set
        End Property
        Public Property Superscript As Boolean
            Get
                Return _font.Superscript
            End Get
            Set(v As Boolean)
                _font.Superscript = v
            End Set
        End Property
        Public Property FontName As String
            Get
                Return _font.Name
            End Get
            Set(v As String)
                _font.Name = v
            End Set
        End Property
        Public Function Clone() As FormattedText
            Return DirectCast(CloneObject(), FormattedText)
        End Function
        Friend Overrides Function CloneObject() As DocumentObject
            Dim c = DirectCast(MyBase.CloneObject(), FormattedText)
            c._font = _font.Clone
            Return c
        End Function
    End Class

    Public Class Paragraph
        Inherits InlineContainer
        Public Property Style As String
        Private _format As New ParagraphFormat
        Public ReadOnly Property Format As ParagraphFormat
            Get
                Return _format
            End Get
        End Property
        Public Function Clone() As Paragraph
            Return DirectCast(CloneObject(), Paragraph)
        End Function
        Friend Overrides Function CloneObject() As DocumentObject
            Dim c = DirectCast(MyBase.CloneObject(), Paragraph)
            c._format = _format.Clone
            Return c
        End Function
    End Class

End Namespace

Namespace MigraDoc.DocumentObjectModel.Fields
    Public Class PageField
        Inherits DocumentObject
    End Class
End Namespace
