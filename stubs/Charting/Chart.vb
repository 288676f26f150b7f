' Stands in for the .NET Framework's Chart control (System.Windows.Forms.DataVisualization.Charting),
' which Mono doesn't implement (Chart.BeginInit throws NotImplementedException). It draws titles, a legend,
' areas with axes (range from the data or from the settings), grids, strip lines and line, column,
' stacked-bar and pie series with System.Drawing, both on screen (OnPaint) and in SaveImage.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As New ChartNamedElementCollection(Of ChartArea)
        Public ReadOnly Property Series As New ChartNamedElementCollection(Of Series)
        Public ReadOnly Property Legends As New ChartNamedElementCollection(Of Legend)
        Public ReadOnly Property Titles As New ChartNamedElementCollection(Of Title)
        Public ReadOnly Property DataManipulator As New DataManipulator
        Public Property Palette As ChartColorPalette = ChartColorPalette.BrightPastel
        Public Property PaletteCustomColors As Color() = {}

        Private Shared ReadOnly BrightPastel As Color() = {Color.FromArgb(65, 140, 240), Color.FromArgb(252, 180, 65), Color.FromArgb(224, 64, 10), Color.FromArgb(5, 100, 146), Color.FromArgb(191, 191, 191), Color.FromArgb(26, 59, 105), Color.FromArgb(255, 227, 130), Color.FromArgb(18, 156, 221), Color.FromArgb(202, 107, 75), Color.FromArgb(0, 92, 219)}
        Private Shared ReadOnly Pastel As Color() = {Color.SkyBlue, Color.LimeGreen, Color.MediumOrchid, Color.LightCoral, Color.SteelBlue, Color.YellowGreen, Color.Turquoise, Color.HotPink, Color.Khaki, Color.Tan, Color.DarkSeaGreen, Color.CornflowerBlue, Color.Plum, Color.CadetBlue}

        ''' <summary>Where each drawn point was at the last paint, for HitTest.</summary>
        Private hits As New List(Of Tuple(Of RectangleF, Series, Integer))

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
            Dim repaint As Action = Sub() Invalidate()
            ChartAreas.Changed = repaint
            Series.Changed = repaint
            Legends.Changed = repaint
            Titles.Changed = repaint
            Series.Inserted = Sub(s) s.Points.Changed = repaint
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            hits.Clear()
            Render(e.Graphics, ClientRectangle, hits)
        End Sub

        Public Sub SaveImage(imageStream As Stream, format As ChartImageFormat)
            Using bmp As New Bitmap(Math.Max(1, Width), Math.Max(1, Height))
                Using g = Graphics.FromImage(bmp)
                    Render(g, New Rectangle(0, 0, bmp.Width, bmp.Height), New List(Of Tuple(Of RectangleF, Series, Integer)))
                End Using
                ' The format argument is ignored and the image is always written as PNG in this
                ' stub, unlike the .NET Chart, which saves in the requested ChartImageFormat.
                bmp.Save(imageStream, ImageFormat.Png)
            End Using
        End Sub

        ''' <summary>
        ''' Only data points drawn by the last OnPaint are found, and a miss gives a default result;
        ''' the .NET Chart also reports legend items, axes, titles and the plotting area.
        ''' </summary>
        Public Function HitTest(x As Integer, y As Integer) As HitTestResult
            For i = hits.Count - 1 To 0 Step -1
                If hits(i).Item1.Contains(x, y) Then
                    Return New HitTestResult With {.ChartElementType = ChartElementType.DataPoint, .Series = hits(i).Item2, .PointIndex = hits(i).Item3}
                End If
            Next
            Return New HitTestResult
        End Function

        Private Function PaletteColor(i As Integer) As Color
            ' Any palette other than Pastel falls back to the BrightPastel colours here, while the
            ' .NET Chart has its own colour set for each ChartColorPalette value.
            Dim cols = If(PaletteCustomColors IsNot Nothing AndAlso PaletteCustomColors.Length > 0, PaletteCustomColors, If(Palette = ChartColorPalette.Pastel, Pastel, BrightPastel))
            Return cols(i Mod cols.Length)
        End Function
        Private Function SeriesColor(s As Series) As Color
            Return If(s.Color.IsEmpty, PaletteColor(Series.IndexOf(s)), s.Color)
        End Function
        Private Function PointColor(s As Series, i As Integer) As Color
            If Not s.Points(i).Color.IsEmpty Then Return s.Points(i).Color
            If s.ChartType = SeriesChartType.Pie AndAlso s.Color.IsEmpty Then Return PaletteColor(i)
            Return SeriesColor(s)
        End Function
        Private Shared Function ShowLabel(s As Series, p As DataPoint) As Boolean
            Return Not p.IsEmpty AndAlso p.ShowLabel.GetValueOrDefault(s.IsValueShownAsLabel)
        End Function
        Private Shared Function LinePen(col As Color, width As Integer, style As ChartDashStyle) As Pen
            ' Every visible line comes out solid in this stub, since the dash style is only
            ' checked against NotSet; the .NET Chart draws dashes and dots as the style asks.
            If col.IsEmpty OrElse width <= 0 OrElse style = ChartDashStyle.NotSet Then Return Nothing
            Return New Pen(col, width)
        End Function

        Private Sub Render(g As Graphics, bounds As Rectangle, hits As List(Of Tuple(Of RectangleF, Series, Integer)))
            g.Clear(BackColor)
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim centred As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
            Dim r As RectangleF = bounds
            r.Inflate(-4, -4)
            For Each t In Titles
                If String.IsNullOrEmpty(t.Text) Then Continue For
                Dim h = g.MeasureString(t.Text, If(t.Font, Font)).Height
                ' Titles are always drawn in black here, ignoring the title's ForeColor and
                ' alignment, which the .NET Chart honours.
                g.DrawString(t.Text, If(t.Font, Font), Brushes.Black, New RectangleF(r.X, r.Y, r.Width, h), centred)
                r.Y += h : r.Height -= h
            Next
            If Legends.Count > 0 Then r = DrawLegend(g, r)
            For k = 0 To ChartAreas.Count - 1
                Dim a = ChartAreas(k)
                Dim ar As New RectangleF(r.X, r.Y + k * r.Height / ChartAreas.Count, r.Width, r.Height / ChartAreas.Count)
                ' A manual position keeps only its width and height and always starts at the
                ' chart's top-left corner, unlike the .NET Chart, which also places the area at
                ' Position.X and Position.Y.
                If Not a.Position.Auto Then ar = New RectangleF(bounds.X, bounds.Y, bounds.Width * a.Position.Width / 100, bounds.Height * a.Position.Height / 100)
                Dim ss = Series.Where(Function(s) s.ChartArea = a.Name OrElse (k = 0 AndAlso ChartAreas.IndexOf(s.ChartArea) < 0)).ToList()
                Dim pie = ss.FirstOrDefault(Function(s) s.ChartType = SeriesChartType.Pie)
                If pie IsNot Nothing Then DrawPie(g, pie, ar, centred) Else DrawPlot(g, a, ar, ss, hits, centred)
            Next
        End Sub

        ''' <summary>Draws the first legend (swatch and text per series, or per point of a pie) and returns the room left.</summary>
        Private Function DrawLegend(g As Graphics, r As RectangleF) As RectangleF
            Dim items As New List(Of Tuple(Of Color, String))
            For Each s In Series
                If s.ChartType = SeriesChartType.Pie Then
                    For i = 0 To s.Points.Count - 1
                        Dim p = s.Points(i)
                        If p.IsVisibleInLegend Then items.Add(Tuple.Create(PointColor(s, i), If(p.LegendText <> "", p.LegendText, If(p.AxisLabel <> "", p.AxisLabel, p.XValue.ToString()))))
                    Next
                ElseIf s.IsVisibleInLegend Then
                    items.Add(Tuple.Create(SeriesColor(s), If(s.LegendText <> "", s.LegendText, s.Name)))
                End If
            Next
            If items.Count = 0 Then Return r
            ' Only the first legend is drawn here, and any docking other than Top is laid out at
            ' the right; the .NET Chart draws every legend and also docks at the bottom and left.
            Dim lg = Legends(0), lh = Font.GetHeight(g) + 4
            Dim widths = items.Select(Function(it) 30 + g.MeasureString(it.Item2, Font).Width).ToList()
            Dim across = lg.Docking = Docking.Top
            ' rows of item indices: across the top they wrap unless the style is Row; at the right one per row
            Dim rows As New List(Of List(Of Integer)) From {New List(Of Integer)}
            Dim rowW = 0F
            For i = 0 To items.Count - 1
                If rows.Last.Count > 0 AndAlso (Not across OrElse (lg.LegendStyle <> LegendStyle.Row AndAlso rowW + widths(i) > r.Width)) Then
                    rows.Add(New List(Of Integer)) : rowW = 0
                End If
                rows.Last.Add(i) : rowW += widths(i)
            Next
            Dim boxW = If(across, r.Width, widths.Max())
            Dim x0 = If(across, r.X, r.Right - boxW), y = If(across, r.Y, r.Y + Math.Max(0, (r.Height - rows.Count * lh) / 2))
            For Each row In rows
                Dim x = x0 + If(across, (boxW - row.Sum(Function(i) widths(i))) / 2, 0)
                For Each i In row
                    Using b As New SolidBrush(items(i).Item1)
                        g.FillRectangle(b, x + 2, y + lh / 2 - 4, 16, 8)
                    End Using
                    g.DrawString(items(i).Item2, Font, Brushes.Black, x + 22, y + 2)
                    x += widths(i)
                Next
                y += lh
            Next
            If across Then Return RectangleF.FromLTRB(r.X, r.Y + rows.Count * lh, r.Right, r.Bottom)
            Return RectangleF.FromLTRB(r.X, r.Y, r.Right - boxW - 4, r.Bottom)
        End Function

        Private Sub DrawPie(g As Graphics, s As Series, r As RectangleF, centred As StringFormat)
            Dim idx = Enumerable.Range(0, s.Points.Count).Where(Function(i) Not s.Points(i).IsEmpty AndAlso s.Points(i).YValues(0) > 0).ToList()
            Dim tot = idx.Sum(Function(i) s.Points(i).YValues(0))
            Dim d = Math.Min(r.Width, r.Height) * 0.9F
            If tot <= 0 OrElse d < 4 Then Return
            Dim pr As New RectangleF(r.X + (r.Width - d) / 2, r.Y + (r.Height - d) / 2, d, d)
            Dim ang = -90.0F
            Dim border = LinePen(s.BorderColor, s.BorderWidth, s.BorderDashStyle)
            For Each i In idx
                Dim p = s.Points(i), sweep = CSng(p.YValues(0) / tot * 360)
                Using b As New SolidBrush(PointColor(s, i))
                    g.FillPie(b, pr.X, pr.Y, pr.Width, pr.Height, ang, sweep)
                End Using
                If border IsNot Nothing Then g.DrawPie(border, pr.X, pr.Y, pr.Width, pr.Height, ang, sweep)
                If ShowLabel(s, p) Then
                    Dim mid = (ang + sweep / 2) * Math.PI / 180
                    g.DrawString(p.YValues(0).ToString(s.LabelFormat), Font, Brushes.Black, CSng(pr.X + d / 2 + Math.Cos(mid) * d / 3), CSng(pr.Y + d / 2 + Math.Sin(mid) * d / 3), centred)
                End If
                ang += sweep
            Next
            border?.Dispose()
        End Sub

        ''' <summary>Range and step of an axis: {low, high, step} in data units.</summary>
        Private Shared Function Scale(ax As Axis, lo As Double, hi As Double, fromZero As Boolean, margin As Double) As Double()
            If lo > hi Then lo = 0 : hi = 1
            If fromZero Then lo = Math.Min(lo, 0) : hi = Math.Max(hi, 0)
            lo -= margin : hi += margin
            If Not Double.IsNaN(ax.Minimum) Then lo = ax.Minimum
            If Not Double.IsNaN(ax.Maximum) Then hi = ax.Maximum
            If hi <= lo Then hi = lo + 1
            Dim stp As Double
            If ax.Interval > 0 Then
                ' Hours is the only interval type converted here, and any other is taken as plain
                ' data units, while the .NET Chart scales days, minutes, months and the rest as
                ' well.
                stp = ax.Interval * If(ax.IntervalType = DateTimeIntervalType.Hours, 1 / 24, 1)
            Else
                Dim raw = (hi - lo) / 5, e = 10 ^ Math.Floor(Math.Log10(raw)), m = raw / e
                stp = e * If(m <= 1, 1, If(m <= 2, 2, If(m <= 5, 5, 10)))
                If margin = 0 AndAlso Double.IsNaN(ax.Minimum) Then lo = Math.Floor(lo / stp) * stp
                If margin = 0 AndAlso Double.IsNaN(ax.Maximum) Then hi = Math.Ceiling(hi / stp) * stp
            End If
            While (hi - lo) / stp > 400
                stp *= 2
            End While
            Return {lo, hi, stp}
        End Function
        Private Shared Iterator Function Ticks(sc As Double()) As IEnumerable(Of Double)
            For k = CLng(Math.Ceiling(sc(0) / sc(2) - 0.000001)) To CLng(Math.Floor(sc(1) / sc(2) + 0.000001))
                Yield k * sc(2)
            Next
        End Function
        Private Shared Function Labels(ax As Axis, sc As Double(), cats As List(Of String)) As List(Of KeyValuePair(Of Double, String))
            Dim res As New List(Of KeyValuePair(Of Double, String))
            If Not ax.LabelStyle.Enabled Then Return res
            If ax.CustomLabels.Count > 0 Then
                res.AddRange(ax.CustomLabels.Select(Function(c) New KeyValuePair(Of Double, String)((c.FromPosition + c.ToPosition) / 2, c.Text)))
            ElseIf cats IsNot Nothing Then
                res.AddRange(cats.Select(Function(c, i) New KeyValuePair(Of Double, String)(i + 1, c)))
            Else
                For Each v In Ticks(sc)
                    Dim f = ax.LabelStyle.Format
                    res.Add(New KeyValuePair(Of Double, String)(v, If(f = "", Math.Round(v, 10).ToString(), If(ax.IntervalType = DateTimeIntervalType.Hours, Date.FromOADate(v).ToString(f), v.ToString(f)))))
                Next
            End If
            Return res.Where(Function(l) l.Key >= sc(0) - 0.000001 AndAlso l.Key <= sc(1) + 0.000001).ToList()
        End Function

        ''' <summary>An area with axes: lines, columns (side by side) and stacked bars (horizontal, X axis upright).</summary>
        Private Sub DrawPlot(g As Graphics, a As ChartArea, r As RectangleF, ss As List(Of Series), hits As List(Of Tuple(Of RectangleF, Series, Integer)), centred As StringFormat)
            Dim bars = ss.Any(Function(s) s.ChartType = SeriesChartType.StackedBar)
            Dim cols = ss.Where(Function(s) s.ChartType = SeriesChartType.Column).ToList()
            ' points whose X values are all 0 (e.g. given as text) stand at their index 1, 2, ...
            Dim indexed = ss.Any(Function(s) s.Points.Count > 0 AndAlso s.Points.All(Function(p) p.XValue = 0))
            Dim xOf = Function(s As Series, i As Integer) If(indexed, i + 1.0, s.Points(i).XValue)
            Dim xmin = Double.MaxValue, xmax = Double.MinValue, ymin = Double.MaxValue, ymax = Double.MinValue
            Dim stack As New Dictionary(Of Double, Double), xs As New SortedSet(Of Double)
            For Each s In ss
                For i = 0 To s.Points.Count - 1
                    If s.Points(i).IsEmpty Then Continue For
                    Dim x = xOf(s, i), y = s.Points(i).YValues(0), b As Double
                    If s.ChartType = SeriesChartType.StackedBar Then stack.TryGetValue(x, b) : y += b : stack(x) = y
                    xs.Add(x)
                    xmin = Math.Min(xmin, x) : xmax = Math.Max(xmax, x) : ymin = Math.Min(ymin, y) : ymax = Math.Max(ymax, y)
                Next
            Next
            Dim spacing = 1.0
            If xs.Count > 1 Then spacing = xs.Zip(xs.Skip(1), Function(p, q) q - p).Min()
            Dim sx = Scale(a.AxisX, xmin, xmax, False, If(indexed OrElse bars OrElse cols.Count > 0, spacing / 2, 0))
            Dim sy = Scale(a.AxisY, ymin, ymax, True, 0)
            Dim cats As List(Of String) = Nothing
            If indexed Then cats = Enumerable.Range(0, ss.Max(Function(s) s.Points.Count)).Select(Function(i) If(ss.Where(Function(s) i < s.Points.Count).Select(Function(s) s.Points(i).AxisLabel).FirstOrDefault(Function(t) t <> ""), (i + 1).ToString())).ToList()
            ' the horizontal and the upright axis
            Dim hAx = If(bars, a.AxisY, a.AxisX), vAx = If(bars, a.AxisX, a.AxisY), hs = If(bars, sy, sx), vs = If(bars, sx, sy)
            Dim hLab = Labels(hAx, hs, If(bars, Nothing, cats)), vLab = Labels(vAx, vs, If(bars, cats, Nothing))
            Dim fh = Font.GetHeight(g)
            Dim left = r.X + 6 + If(vLab.Count = 0, 0, vLab.Max(Function(l) g.MeasureString(l.Value, Font).Width)) + If(String.IsNullOrEmpty(vAx.Title), 0, fh + 4)
            Dim plot = RectangleF.FromLTRB(left, r.Y + fh / 2, r.Right - 12, r.Bottom - If(hLab.Count = 0, 0, fh + 4) - If(String.IsNullOrEmpty(hAx.Title), 0, fh + 2))
            If plot.Width < 10 OrElse plot.Height < 10 Then Return
            Dim hPx = Function(v As Double) As Single
                          Dim t = Math.Max(-10, Math.Min(11, (v - hs(0)) / (hs(1) - hs(0))))
                          Return CSng(plot.Left + If(hAx.IsReversed, 1 - t, t) * plot.Width)
                      End Function
            Dim vPx = Function(v As Double) As Single
                          Dim t = Math.Max(-10, Math.Min(11, (v - vs(0)) / (vs(1) - vs(0))))
                          Return CSng(plot.Bottom - If(vAx.IsReversed, 1 - t, t) * plot.Height)
                      End Function

            ' grids and strip lines
            Using pen = LinePen(hAx.MajorGrid.LineColor, hAx.MajorGrid.LineWidth, hAx.MajorGrid.LineDashStyle)
                If pen IsNot Nothing AndAlso hAx.MajorGrid.Enabled Then
                    For Each v In Ticks(hs) : g.DrawLine(pen, hPx(v), plot.Top, hPx(v), plot.Bottom) : Next
                End If
            End Using
            Using pen = LinePen(vAx.MajorGrid.LineColor, vAx.MajorGrid.LineWidth, vAx.MajorGrid.LineDashStyle)
                If pen IsNot Nothing AndAlso vAx.MajorGrid.Enabled Then
                    For Each v In Ticks(vs) : g.DrawLine(pen, plot.Left, vPx(v), plot.Right, vPx(v)) : Next
                End If
            End Using
            ' Each strip line is one line at its IntervalOffset in this stub, ignoring Interval,
            ' StripWidth and BackColor, whereas the .NET Chart repeats strips at the interval and
            ' fills their width.
            For Each sl In hAx.StripLines
                Using pen = LinePen(sl.BorderColor, 1, sl.BorderDashStyle)
                    If pen IsNot Nothing AndAlso sl.IntervalOffset >= hs(0) AndAlso sl.IntervalOffset <= hs(1) Then g.DrawLine(pen, hPx(sl.IntervalOffset), plot.Top, hPx(sl.IntervalOffset), plot.Bottom)
                End Using
            Next
            For Each sl In vAx.StripLines
                Using pen = LinePen(sl.BorderColor, 1, sl.BorderDashStyle)
                    If pen IsNot Nothing AndAlso sl.IntervalOffset >= vs(0) AndAlso sl.IntervalOffset <= vs(1) Then g.DrawLine(pen, plot.Left, vPx(sl.IntervalOffset), plot.Right, vPx(sl.IntervalOffset))
                End Using
            Next

            ' series
            Dim valueLabels As New List(Of Tuple(Of String, PointF))
            Dim cum As New Dictionary(Of Double, Double)
            Dim band = CSng(spacing / (sx(1) - sx(0)) * If(bars, plot.Height, plot.Width) * 0.8)
            g.SetClip(plot)
            For Each s In ss
                Dim pts As New List(Of PointF)
                Using pen As New Pen(SeriesColor(s), Math.Max(1, s.BorderWidth)), border = LinePen(s.BorderColor, s.BorderWidth, s.BorderDashStyle)
                    For i = 0 To s.Points.Count
                        Dim p = If(i < s.Points.Count, s.Points(i), Nothing)
                        If p Is Nothing OrElse p.IsEmpty Then
                            If pts.Count > 1 Then g.DrawLines(pen, pts.ToArray())
                            pts.Clear()
                            Continue For
                        End If
                        Dim x = xOf(s, i), y = p.YValues(0), rc As RectangleF, lab As PointF
                        ' Only Line, Column and StackedBar are drawn here; a point of any other
                        ' type has no shape, only an empty hit area, unlike the .NET Chart, which
                        ' draws its many other chart types.
                        Select Case s.ChartType
                            Case SeriesChartType.Line
                                lab = New PointF(hPx(x), vPx(y))
                                pts.Add(lab)
                                rc = New RectangleF(lab.X - 3, lab.Y - 3, 6, 6)
                                lab.Y -= fh / 2 + 2
                            Case SeriesChartType.Column
                                Dim w = band / cols.Count, cx = hPx(x) - band / 2 + cols.IndexOf(s) * w
                                Dim y0 = vPx(Math.Max(vs(0), Math.Min(vs(1), 0))), y1 = vPx(y)
                                rc = RectangleF.FromLTRB(cx, Math.Min(y0, y1), cx + w, Math.Max(y0, y1))
                                lab = New PointF(cx + w / 2, Math.Min(y0, y1) - fh / 2 - 1)
                            Case SeriesChartType.StackedBar
                                Dim b As Double
                                cum.TryGetValue(x, b) : cum(x) = b + y
                                Dim x0 = hPx(b), x1 = hPx(b + y)
                                rc = RectangleF.FromLTRB(Math.Min(x0, x1), vPx(x) - band / 2, Math.Max(x0, x1), vPx(x) + band / 2)
                                lab = New PointF(rc.X + rc.Width / 2, rc.Y + rc.Height / 2)
                        End Select
                        If s.ChartType <> SeriesChartType.Line Then
                            Using br As New SolidBrush(PointColor(s, i))
                                g.FillRectangle(br, rc)
                            End Using
                            If border IsNot Nothing Then g.DrawRectangle(border, rc.X, rc.Y, rc.Width, rc.Height)
                        End If
                        hits.Add(Tuple.Create(rc, s, i))
                        If ShowLabel(s, p) Then valueLabels.Add(Tuple.Create(y.ToString(s.LabelFormat), lab))
                    Next
                End Using
            Next
            g.ResetClip()
            For Each l In valueLabels
                g.DrawString(l.Item1, Font, Brushes.Black, l.Item2, centred)
            Next

            ' axis lines, labels and titles
            If vAx.LineWidth > 0 Then g.DrawLine(Pens.Black, plot.Left, plot.Top, plot.Left, plot.Bottom)
            ' Axis lines are always black and one pixel wide here, whatever LineColor and
            ' LineWidth say, while the .NET Chart uses both.
            If hAx.LineWidth > 0 Then g.DrawLine(Pens.Black, plot.Left, plot.Bottom, plot.Right, plot.Bottom)
            Dim lastEdge = Single.MinValue
            For Each l In hLab.OrderBy(Function(q) hPx(q.Key))
                Dim w = g.MeasureString(l.Value, Font).Width, x = hPx(l.Key)
                If x - w / 2 < lastEdge Then Continue For
                g.DrawString(l.Value, Font, Brushes.Black, x, plot.Bottom + 2 + fh / 2, centred)
                lastEdge = x + w / 2
            Next
            lastEdge = Single.MinValue
            Dim right As New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center}
            For Each l In vLab.OrderBy(Function(q) -vPx(q.Key))
                Dim y = vPx(l.Key)
                If plot.Bottom - y < lastEdge Then Continue For
                g.DrawString(l.Value, Font, Brushes.Black, plot.Left - 3, y, right)
                lastEdge = plot.Bottom - y + fh
            Next
            If Not String.IsNullOrEmpty(hAx.Title) Then
                g.DrawString(hAx.Title, Font, Brushes.Black, New RectangleF(plot.Left, r.Bottom - fh - 1, plot.Width, fh + 1), New StringFormat With {.Alignment = hAx.TitleAlignment})
            End If
            If Not String.IsNullOrEmpty(vAx.Title) Then
                Dim state = g.Save()
                g.TranslateTransform(r.X, plot.Bottom)
                g.RotateTransform(-90)
                g.DrawString(vAx.Title, Font, Brushes.Black, New RectangleF(0, 0, plot.Height, fh + 1), New StringFormat With {.Alignment = vAx.TitleAlignment})
                g.Restore(state)
            End If
        End Sub
    End Class
End Namespace
