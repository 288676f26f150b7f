' Stands in for the chart elements of the .NET Framework's Chart control
' (System.Windows.Forms.DataVisualization.Charting), which Mono doesn't implement.
' Only the types and members the program's code and designers use.
Imports System.Collections.ObjectModel
Imports System.Globalization

Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>
    ''' The members are numbered 0 to 3 here, whereas the library's SeriesChartType lists many other
    ''' chart types ahead of and between these, so only the names carry over and the integer values
    ''' do not match the real enum.
    ''' </summary>
    Public Enum SeriesChartType
        Column
        Line
        StackedBar
        Pie
    End Enum
    Public Enum ChartDashStyle
        NotSet
        Solid
    End Enum
    Public Enum ChartValueType
        Auto
        [Double]
    End Enum
    Public Enum DateTimeIntervalType
        Auto
        Number
        Hours
    End Enum
    Public Enum Docking
        Top
        Right
    End Enum
    Public Enum LegendStyle
        Table
        Row
    End Enum
    Public Enum ChartColorPalette
        None
        BrightPastel
        Pastel
    End Enum
    Public Enum ChartImageFormat
        Png
    End Enum
    Public Enum ChartElementType
        [Nothing]
        DataPoint
    End Enum
    Public Enum CompareMethod
        EqualTo
    End Enum

    ''' <summary>A collection that tells its chart when it changes, so the chart repaints.</summary>
    Public MustInherit Class ChartElementCollection(Of T)
        Inherits Collection(Of T)
        Friend Changed As Action
        Friend Inserted As Action(Of T)
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            Inserted?.Invoke(item)
            Changed?.Invoke()
        End Sub
        Protected Overrides Sub SetItem(index As Integer, item As T)
            MyBase.SetItem(index, item)
            Inserted?.Invoke(item)
            Changed?.Invoke()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            Changed?.Invoke()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Changed?.Invoke()
        End Sub
    End Class

    Public MustInherit Class ChartNamedElement
        Public Property Name As String = ""
    End Class

    ''' <summary>Elements reached by index or by name; unnamed ones get "ChartArea1", "Series2"...</summary>
    Public Class ChartNamedElementCollection(Of T As {ChartNamedElement, New})
        Inherits ChartElementCollection(Of T)
        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                Dim i = IndexOf(name)
                If i < 0 Then Throw New ArgumentException($"No chart element named '{name}'.")
                Return Items(i)
            End Get
        End Property
        Public Overloads Function IndexOf(name As String) As Integer
            For i = 0 To Count - 1
                If Items(i).Name = name Then Return i
            Next
            Return -1
        End Function
        Public Overloads Function Add(name As String) As T
            Dim el As New T
            el.Name = name
            Add(el)
            Return el
        End Function
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            If String.IsNullOrEmpty(item.Name) Then
                Dim k = Count + 1
                While IndexOf(GetType(T).Name & k) >= 0
                    k += 1
                End While
                item.Name = GetType(T).Name & k
            End If
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Public Sub New()
        End Sub
        Public Sub New(name As String)
            Me.Name = name
        End Sub
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public ReadOnly Property CursorX As New Cursor
        Public ReadOnly Property CursorY As New Cursor
        Public ReadOnly Property Position As New ElementPosition
        Public Property BorderWidth As Integer = 1
    End Class

    ''' <summary>Where an area sits, in percent of the chart, when Auto is off.</summary>
    Public Class ElementPosition
        Public Property Auto As Boolean = True
        Public Property Width As Single = 100
        Public Property Height As Single = 100
    End Class

    ''' <summary>Settings of the user's cursor on an area (kept; the cursor itself is not drawn).</summary>
    Public Class Cursor
        Public Property IsUserEnabled As Boolean
        Public Property IsUserSelectionEnabled As Boolean
        Public Property IntervalType As DateTimeIntervalType
    End Class

    Public Class Axis
        Public Property Title As String = ""
        Public Property TitleAlignment As StringAlignment = StringAlignment.Center
        ''' <summary>Hours: Interval counts hours while values are OLE dates (days).</summary>
        Public Property IntervalType As DateTimeIntervalType
        ''' <summary>0 = automatic.</summary>
        Public Property Interval As Double
        ''' <summary>NaN = from the data.</summary>
        Public Property Minimum As Double = Double.NaN
        Public Property Maximum As Double = Double.NaN
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public ReadOnly Property CustomLabels As New CustomLabelsCollection
        Public ReadOnly Property StripLines As New Collection(Of StripLine)
        Public Property IsLabelAutoFit As Boolean = True
        Public Property IsReversed As Boolean
        Public Property LineWidth As Integer = 1
    End Class

    Public Class Grid
        Public Property Enabled As Boolean = True
        Public Property LineColor As Color = Color.Black
        Public Property LineDashStyle As ChartDashStyle = ChartDashStyle.Solid
        Public Property LineWidth As Integer = 1
    End Class

    Public Class LabelStyle
        Public Property Format As String = ""
        Public Property Enabled As Boolean = True
        Public Property IsEndLabelVisible As Boolean = True
    End Class

    Public Class CustomLabel
        Public Property FromPosition As Double
        Public Property ToPosition As Double
        Public Property Text As String = ""
    End Class

    Public Class CustomLabelsCollection
        Inherits Collection(Of CustomLabel)
        Public Overloads Function Add(fromPosition As Double, toPosition As Double, text As String) As CustomLabel
            Dim cl As New CustomLabel With {.FromPosition = fromPosition, .ToPosition = toPosition, .Text = text}
            Add(cl)
            Return cl
        End Function
    End Class

    ''' <summary>A line across the area at IntervalOffset, drawn with its border.</summary>
    Public Class StripLine
        Public Property IntervalOffset As Double
        Public Property BorderColor As Color
        Public Property BorderDashStyle As ChartDashStyle
    End Class

    Public Class Series
        Inherits ChartNamedElement
        Public Sub New()
        End Sub
        Public Sub New(name As String)
            Me.Name = name
        End Sub
        Public ReadOnly Property Points As New DataPointCollection
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        ''' <summary>Empty or unknown: the chart's first area.</summary>
        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        ''' <summary>Empty: the chart's palette.</summary>
        Public Property Color As Color
        Public Property BorderColor As Color
        Public Property BorderWidth As Integer = 1
        Public Property BorderDashStyle As ChartDashStyle = ChartDashStyle.Solid
        Public Property XValueType As ChartValueType
        Public Property YValueType As ChartValueType
        Public Property LegendText As String = ""
        Public Property IsVisibleInLegend As Boolean = True
        Public Property IsValueShownAsLabel As Boolean
        Public Property LabelFormat As String = ""
    End Class

    Public Class DataPoint
        Public Sub New()
        End Sub
        Public Sub New(xValue As Double, yValue As Double)
            Me.XValue = xValue
            YValues(0) = yValue
        End Sub
        Public Property XValue As Double
        Public Property YValues As Double() = {0.0}
        Public Property Color As Color
        Public Property LegendText As String = ""
        Public Property IsVisibleInLegend As Boolean = True
        Friend ShowLabel As Boolean?
        ''' <summary>Unset: as the series says.</summary>
        Public Property IsValueShownAsLabel As Boolean
            Get
                Return ShowLabel.GetValueOrDefault
            End Get
            Set(value As Boolean)
                ShowLabel = value
            End Set
        End Property
        ''' <summary>Text of a category given as X; such points are drawn at their index.</summary>
        Friend AxisLabel As String = ""
        ''' <summary>Set by DataManipulator.Filter or by a NaN value (as the Chart does): kept in place, not drawn.</summary>
        Friend IsEmpty As Boolean

        Public Sub SetValueXY(xValue As Object, ParamArray yValue As Object())
            If TypeOf xValue Is String Then
                AxisLabel = CStr(xValue)
                Me.XValue = 0
            Else
                Me.XValue = ToDouble(xValue)
            End If
            YValues = yValue.Select(AddressOf ToDouble).ToArray()
            IsEmpty = YValues.Any(AddressOf Double.IsNaN)
        End Sub

        Friend Shared Function ToDouble(v As Object) As Double
            If TypeOf v Is Date Then Return CDate(v).ToOADate()
            If TypeOf v Is String Then Return Double.Parse(CStr(v), CultureInfo.InvariantCulture)
            Return Convert.ToDouble(v)
        End Function
    End Class

    Public Class DataPointCollection
        Inherits ChartElementCollection(Of DataPoint)
        Public Function AddXY(xValue As Object, ParamArray yValue As Object()) As Integer
            Dim p As New DataPoint
            p.SetValueXY(xValue, yValue)
            Add(p)
            Return Count - 1
        End Function
    End Class

    Public Class Legend
        Inherits ChartNamedElement
        Public Property Docking As Docking = Docking.Right
        Public Property LegendStyle As LegendStyle = LegendStyle.Table
    End Class

    Public Class Title
        Inherits ChartNamedElement
        Public Property Text As String = ""
        ''' <summary>Nothing: the chart's font.</summary>
        Public Property Font As Font
    End Class

    Public Class HitTestResult
        Public Property ChartElementType As ChartElementType
        Public Property Series As Series
        Public Property PointIndex As Integer = -1
    End Class

    Public Class DataManipulator
        Public Property FilterSetEmptyPoints As Boolean
        Public Property FilterMatchedPoints As Boolean = True
        ''' <summary>Points whose first Y equals compareValue (or, with FilterMatchedPoints off, the others)
        ''' are made empty or removed.</summary>
        Public Sub Filter(compareMethod As CompareMethod, compareValue As Double, inputSeries As Series)
            For i = inputSeries.Points.Count - 1 To 0 Step -1
                Dim p = inputSeries.Points(i)
                ' compareMethod is never read. The test is always equality of the first Y value,
                ' which is the only comparison this CompareMethod names, while the library's
                ' Filter applies whichever comparison it is passed.
                If (p.YValues(0) = compareValue) = FilterMatchedPoints Then
                    If FilterSetEmptyPoints Then p.IsEmpty = True Else inputSeries.Points.RemoveAt(i)
                End If
            Next
        End Sub
    End Class
End Namespace
