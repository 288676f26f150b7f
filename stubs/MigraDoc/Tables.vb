' Stand-in for MigraDoc's tables and shapes (MigraDoc.DocumentObjectModel.Tables, .Shapes), written
' from the program's calls: only the types and members the two parts use.

Namespace MigraDoc.DocumentObjectModel.Tables

    Public Enum VerticalAlignment
        Top
        Center
        Bottom
    End Enum
    Public Enum RowAlignment
        Left
        Center
        Right
    End Enum

    ''' <summary>Formatting that a table, column, row and cell each may carry.</summary>
    Public MustInherit Class TableObject
        Inherits ElementContainer
        Friend _format As New ParagraphFormat, _borders As New Borders, _shading As New Shading
        Friend _va As VerticalAlignment?, _tp, _bp, _lp, _rp As Unit
        Public ReadOnly Property Format As ParagraphFormat
            Get
                Return _format
            End Get
        End Property
        Public ReadOnly Property Borders As Borders
            Get
                Return _borders
            End Get
        End Property
        Public ReadOnly Property Shading As Shading
            Get
                Return _shading
            End Get
        End Property
        Public Property VerticalAlignment As VerticalAlignment
            Get
                Return _va.GetValueOrDefault
            End Get
            Set(v As VerticalAlignment)
                _va = v
            End Set
        End Property
        Public Property TopPadding As Unit
            Get
                Return _tp
            End Get
            Set(v As Unit)
                _tp = v
            End Set
        End Property
        Public Property BottomPadding As Unit
            Get
                Return _bp
            End Get
            Set(v As Unit)
                _bp = v
            End Set
        End Property
        Public Property LeftPadding As Unit
            Get
                Return _lp
            End Get
            Set(v As Unit)
                _lp = v
            End Set
        End Property
        Public Property RightPadding As Unit
            Get
                Return _rp
            End Get
            Set(v As Unit)
                _rp = v
            End Set
        End Property
        Public Property Style As String
        Friend Overrides Function CloneObject() As DocumentObject
            Dim c = DirectCast(MyBase.CloneObject(), TableObject)
            c._format = _format.Clone : c._borders = _borders.Clone : c._shading = _shading.Clone
            Return c
        End Function
    End Class

    Public Class Table
        Inherits TableObject
        Friend _cols As New Columns, _rows As New Rows
        Public Sub New()
            _cols.Parent = Me : _rows.Parent = Me
        End Sub
        Public ReadOnly Property Columns As Columns
            Get
                Return _cols
            End Get
        End Property
        Public ReadOnly Property Rows As Rows
            Get
                Return _rows
            End Get
        End Property
        Default Public ReadOnly Property Item(row As Integer, column As Integer) As Cell
            Get
                Return _rows(row).Cells(column)
            End Get
        End Property
        Public Function AddColumn(width As Unit) As Column
            Dim c As New Column With {.Width = width, .Parent = _cols}
            _cols.Items.Add(c)
            For Each r In _rows.Items
                r.Cells.AddCell()
            Next
            Return c
        End Function
        Public Function AddRow() As Row
            Dim r As New Row With {.Parent = _rows}
            r.Cells.Parent = r
            _rows.Items.Add(r)
            For i = 1 To _cols.Count
                r.Cells.AddCell()
            Next
            Return r
        End Function
        Public Function Clone() As Table
            Return DirectCast(CloneObject(), Table)
        End Function
        Friend Overrides Function CloneObject() As DocumentObject
            Dim c = DirectCast(MyBase.CloneObject(), Table)
            c._cols = New Columns With {.Parent = c}
            For Each k In _cols.Items
                Dim n = DirectCast(k.CloneObject, Column)
                n.Parent = c._cols
                c._cols.Items.Add(n)
            Next
            c._rows = DirectCast(_rows.MemberwiseCopy, Rows)
            c._rows.Parent = c
            c._rows.Items = New List(Of Row)
            For Each r In _rows.Items
                Dim n = DirectCast(r.CloneObject, Row)
                n.Parent = c._rows
                c._rows.Items.Add(n)
            Next
            Return c
        End Function
    End Class

    Public Class Columns
        Inherits DocumentObject
        Friend ReadOnly Items As New List(Of Column)
        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(i As Integer) As Column
            Get
                Return Items(i)
            End Get
        End Property
    End Class

    Public Class Column
        Inherits TableObject
        Public Property Width As Unit
    End Class

    Public Class Rows
        Inherits DocumentObject
        Friend Items As New List(Of Row)
        Friend _va As VerticalAlignment?
        Public Property Alignment As RowAlignment
        Public Property Height As Unit
        Public Property VerticalAlignment As VerticalAlignment
            Get
                Return _va.GetValueOrDefault
            End Get
            Set(v As VerticalAlignment)
                _va = v
            End Set
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(i As Integer) As Row
            Get
                Return Items(i)
            End Get
        End Property
        Friend Function MemberwiseCopy() As Object
            Return MemberwiseClone()
        End Function
    End Class

    Public Class Row
        Inherits TableObject
        Friend _cells As New Cells
        Public Property Height As Unit
        Public ReadOnly Property Cells As Cells
            Get
                Return _cells
            End Get
        End Property
        Default Public ReadOnly Property Item(i As Integer) As Cell
            Get
                Return _cells(i)
            End Get
        End Property
        Friend Overrides Function CloneObject() As DocumentObject
            Dim c = DirectCast(MyBase.CloneObject(), Row)
            c._cells = New Cells With {.Parent = c}
            For Each k In _cells.Items
                Dim n = DirectCast(k.CloneObject, Cell)
                n.Parent = c._cells
                c._cells.Items.Add(n)
            Next
            Return c
        End Function
    End Class

    Public Class Cells
        Inherits DocumentObject
        Friend ReadOnly Items As New List(Of Cell)
        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(i As Integer) As Cell
            Get
                Return Items(i)
            End Get
        End Property
        Friend Sub AddCell()
            Items.Add(New Cell With {.Parent = Me})
        End Sub
    End Class

    Public Class Cell
        Inherits TableObject
        Public Property MergeRight As Integer
        Public Property MergeDown As Integer
        ''' <summary>
        ''' Row is Friend here, so other assemblies cannot read it as they can MigraDoc's public
        ''' Cell.Row. This stub also has no Column property.
        ''' </summary>
        Friend ReadOnly Property Row As Row
            Get
                Return DirectCast(Parent.Parent, Row)
            End Get
        End Property
    End Class

End Namespace

Namespace MigraDoc.DocumentObjectModel.Shapes

    ''' <summary>
    ''' This stub has no Square member, which MigraDoc's WrapStyle has, so the numeric values of
    ''' these three members differ from MigraDoc's.
    ''' </summary>
    Public Enum WrapStyle
        TopBottom
        None
        Through
    End Enum

    Public Class WrapFormat
        Public Property Style As WrapStyle
    End Class

    Public MustInherit Class Shape
        Inherits DocumentObject
        Public Property Width As Unit
        Public Property Height As Unit
        Public Property WrapFormat As New WrapFormat
        Public Property LockAspectRatio As Boolean
        Friend Overrides Function CloneObject() As DocumentObject
            Dim c = DirectCast(MyBase.CloneObject(), Shape)
            c.WrapFormat = New WrapFormat With {.Style = WrapFormat.Style}
            Return c
        End Function
    End Class

    ''' <summary>An image from a file path or from a "base64:" source.</summary>
    Public Class Image
        Inherits Shape
        Public Property Name As String
        Public Sub New(name As String)
            Me.Name = name
        End Sub
    End Class

End Namespace
