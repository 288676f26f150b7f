' Builds and fills Windows Forms charts of hourly values over a date range, supplies series
' colours, and custom-paints grid cells. AddArea and AddSerie create the ChartArea and Series
' objects that DisegnaArea and DisegnaVett then take as arguments. DisegnaArea sets axis bounds
' and labels for a value range and date range. DisegnaVett fills a series from a year-long hourly
' array, using the same one-day-past-dtFin end as the X axis maximum. The colour fields, Colore
' and Colori supply series colours, and DisegnaVerifiche draws a cell's text beside a marker taken
' from the cell's Tag.
Imports System.Windows.Forms.DataVisualization.Charting
Public Module ZenvozoGraf

    ''' <summary>
    ''' Public fields rather than constants, so any caller can reassign these shared colours.
    ''' </summary>
    Public colPan As Color = Color.FromArgb(252, 231, 78)
    Public colEcho As Color = Color.FromArgb(74, 190, 255)
    Public colLeto As Color = Color.FromArgb(154, 195, 85)
    Public colIris As Color = Color.FromArgb(247, 147, 35)
    Public colApollo As Color = Color.FromArgb(235, 105, 102)
    Public colIcaro As Color = Color.FromArgb(155, 138, 195)
    Public colEureka As Color = Color.FromArgb(100, 183, 153)
    Public colGea As Color = Color.FromArgb(220, 112, 160)
    Public colClio As Color = Color.FromArgb(197, 170, 24)
    Public colErebo As Color = Color.FromArgb(255, 158, 158)

    Public Function Grigio(ByVal col As System.Drawing.Color) As System.Drawing.Color
        ' CInt on R widens the sum to Integer, so it can reach 765 without Byte overflow; the
        ' Double quotient is then rounded, e.g. (10,20,31) gives 61/3 = 20.33 and 20. Alpha is
        ' dropped, so the grey is opaque.
        Dim grigiometria As Integer = CInt(((CInt(col.R) + col.G) + col.B) / 3)
        Return Color.FromArgb(grigiometria, grigiometria, grigiometria)
    End Function

    Public Function Colore(ByVal sig As String) As Color

        ' The map is rebuilt on every call, and its keys are matched case-sensitively; several
        ' codes share the same colour.
        Dim mappa As New Dictionary(Of String, Color)
        mappa("CLS") = Color.FromArgb(128, 128, 128)
        mappa("IMP") = Color.FromArgb(128, 128, 255)
        mappa("INA") = Color.FromArgb(192, 255, 255)
        mappa("INI") = Color.FromArgb(192, 255, 255)
        mappa("INT") = Color.FromArgb(255, 255, 128)
        mappa("ISO") = Color.FromArgb(128, 255, 128)
        mappa("LEG") = Color.FromArgb(128, 64, 0)
        mappa("MET") = Color.FromArgb(0, 128, 128)
        mappa("MUR") = Color.FromArgb(255, 128, 0)
        mappa("PLA") = Color.FromArgb(255, 255, 0)
        mappa("TUB") = Color.FromArgb(255, 255, 0)
        mappa("ROC") = Color.FromArgb(255, 128, 128)
        mappa("SOL") = Color.FromArgb(0, 128, 0)
        mappa("VAR") = Color.FromArgb(192, 0, 192)
        mappa("UTE") = Color.FromArgb(255, 255, 255)
        mappa("PCM") = Color.FromArgb(166, 0, 55)
        mappa("GOM") = Color.FromArgb(255, 153, 0)
        mappa("PAV") = Color.FromArgb(0, 204, 0)
        mappa("SIG") = Color.FromArgb(102, 51, 153)
        mappa("RES") = Color.FromArgb(102, 255, 204)
        mappa("TRN") = Color.SandyBrown
        mappa("CPT") = Color.FromArgb(0, 105, 180)
        mappa("NUL") = Color.FromArgb(200, 200, 200)
        mappa("SER") = Color.FromArgb(255, 255, 192)
        mappa("WIN") = Color.FromArgb(255, 255, 192)
        mappa("CAS") = Color.FromArgb(255, 255, 192)
        mappa("LAS") = Color.FromArgb(238, 238, 238)

        ' An unknown code gives White rather than an exception.
        If Not mappa.ContainsKey(sig) Then Return System.Drawing.Color.White
        Return mappa.Item(sig)
    End Function

    Public Function Colori(ByVal Index As Integer) As Color

        ' Multiplying by odd constants modulo 256 spreads consecutive indices across hues; Index 1
        ' gives (157,193,233), which the clamp turns into (157,193,220).
        Dim r = (Index * 157) Mod 256
        Dim g = (Index * 193) Mod 256
        Dim b = (Index * 233) Mod 256

        ' Evita colori troppo scuri o troppo chiari
        Dim minLum = 100 ' luminosità minima
        Dim maxLum = 220 ' luminosità massima

        ' Se il colore è troppo scuro, lo schiarisci
        If ((r < minLum) And (g < minLum) And (b < minLum)) Then
            r = r + minLum
            g = g + minLum
            b = b + minLum
        End If

        ' Se il colore è troppo chiaro, lo scurisci
        r = Math.Min(maxLum, Math.Max(minLum, r))
        g = Math.Min(maxLum, Math.Max(minLum, g))
        b = Math.Min(maxLum, Math.Max(minLum, b))

        ' Evita colori quasi uguali tra loro (troppo grigio)
        If (Math.Abs(r - g) < 30) And (Math.Abs(g - b) < 30) Then
            r = (r + 50) Mod 220
            g = (g + 100) Mod 220
            b = (b + 150) Mod 220
        End If

        Return Color.FromArgb(r, g, b)

    End Function


    Public Sub AddArea(ByVal chart As Chart, ByVal name As String, ByVal um As String)
        Dim area = chart.ChartAreas.Add(name)
        area.CursorY.IsUserEnabled = True
        area.CursorY.IsUserSelectionEnabled = True
        area.CursorY.IntervalType = DateTimeIntervalType.Number
        area.CursorX.IsUserEnabled = True
        area.CursorX.IsUserSelectionEnabled = True
        area.CursorX.IntervalType = DateTimeIntervalType.Hours

        ' The unit is shown in brackets, e.g. "kW" gives "[kW]".
        area.AxisY.Title = $"[{um}]"
        area.AxisY.TitleAlignment = StringAlignment.Far
        area.AxisY.IntervalType = DateTimeIntervalType.Number
        area.AxisY.MajorGrid.LineColor = Color.Gray
        area.AxisY.MajorGrid.LineDashStyle = ChartDashStyle.Solid

        area.AxisX.TitleAlignment = StringAlignment.Far
        area.AxisX.IntervalType = DateTimeIntervalType.Hours

    End Sub

    Public Sub DisegnaArea(ByVal area As ChartArea, ByVal dtIni As DateTime, ByVal dtFin As DateTime, ByVal valMin As Double, ByVal valMax As Double)
        ' Reversed ranges leave both axes unchanged.
        If valMin > valMax OrElse dtIni > dtFin Then Exit Sub
        ' A flat series is widened to include zero, so 5..5 becomes 0..5 and -3..-3 becomes -3..0.
        If valMin = valMax Then
            If valMin < 0 Then valMax = 0 Else valMin = 0
        End If
        With area.AxisY

            ' The reference is the top value when positive, otherwise the size of the lowest
            ' value.
            Dim valRif = If(valMax > 0, valMax, -valMin)
            ' Subtracting 1 makes exact powers of ten step down: 100 gives log10(99) and an
            ' interval of 10, while 250 gives 100, so 20..250 becomes an axis from 0 to 300.
            .Interval = 10 ^ Math.Floor(Math.Log10(If(valRif > 1, valRif - 1, valRif)))
            .Minimum = Math.Floor(valMin / .Interval) * .Interval
            .Maximum = Math.Ceiling(valMax / .Interval) * .Interval
            Dim decimals = 0
            ' Intervals below 1 get as many decimals as the interval needs, e.g. 0.01 gives
            ' "0.00"; intervals of 1 or more add no decimal digits.
            If .Interval < 1 AndAlso .Interval > 0 Then
                decimals = Math.Max(1, CInt(Math.Ceiling(-Math.Log10(.Interval))))
            End If
            .LabelStyle.Format = $"0.{New String("0"c, decimals)}"

        End With
        With area.AxisX
            .Minimum = dtIni.ToOADate
            ' X values are OLE Automation dates in days, so adding a day makes the axis cover all
            ' 24 hours of dtFin.
            .Maximum = dtFin.AddDays(1).ToOADate
            .MajorGrid.Enabled = False
            .CustomLabels.Clear()
            .StripLines.Clear()
            ' Spans crossing a month or year get month labels, later days in the same month get
            ' day labels, and a single date falls through to hourly labels.
            If dtFin.Month > dtIni.Month OrElse dtFin.Year > dtIni.Year Then
                .Title = "[Mesi]"
                .Interval = 24
                ' Starting on the 1st makes each label span a whole month, even where it begins
                ' before the axis minimum.
                Dim dt = New DateTime(dtIni.Year, dtIni.Month, 1)
                Do While dt <= dtFin
                    Dim dtf = dt.AddMonths(1)
                    .CustomLabels.Add(dt.ToOADate, dtf.ToOADate, StrConv(dt.ToString("MMMM"), VbStrConv.ProperCase))
                    .StripLines.Add(New StripLine With {.IntervalOffset = dt.ToOADate, .BorderColor = Color.Gray, .BorderDashStyle = ChartDashStyle.Solid})
                    dt = dtf
                Loop
                ' A last strip line one second before the axis maximum closes the final period at
                ' the right edge.
                .StripLines.Add(New StripLine With {.IntervalOffset = dtFin.AddDays(1).AddSeconds(-1).ToOADate, .BorderColor = Color.Gray, .BorderDashStyle = ChartDashStyle.Solid})
            ElseIf dtFin.Day > dtIni.Day Then
                .Title = "[Giorni]"
                .Interval = 24
                Dim dt = dtIni
                ' Labels run through dtFin plus one day, each covering one day and shown as DD/MM.
                Do While dt <= dtFin.AddDays(1)
                    .CustomLabels.Add(dt.ToOADate, dt.AddDays(1).ToOADate, $"{dt.Day.ToString("00")}/{dt.Month.ToString("00")}")
                    .StripLines.Add(New StripLine With {.IntervalOffset = dt.ToOADate, .BorderColor = Color.Gray, .BorderDashStyle = ChartDashStyle.Solid})
                    dt = dt.AddDays(1)
                Loop
                .StripLines.Add(New StripLine With {.IntervalOffset = dtFin.AddDays(1).AddSeconds(-1).ToOADate, .BorderColor = Color.Gray, .BorderDashStyle = ChartDashStyle.Solid})
            Else
                ' Only here the axis grid replaces strip lines, with labels formatted as two-digit
                ' hours.
                .Title = "[Ore]"
                .Interval = 1
                .MajorGrid.Enabled = True
                .MajorGrid.LineColor = Color.Gray
                .LabelStyle.Format = "HH"
            End If
        End With
    End Sub

    Public Sub AddSerie(ByVal chart As Chart, ByVal name As String, ByVal col As Color, Optional ByVal lt As String = "", Optional ByVal bw As Integer = 1, Optional ByVal bds As ChartDashStyle = ChartDashStyle.Solid)

        Dim serie = chart.Series.Add(name)
        serie.ChartType = SeriesChartType.Line
        serie.Color = col
        serie.BorderDashStyle = bds
        serie.BorderWidth = bw
        ' Double matches the OLE Automation dates DisegnaVett supplies as X values.
        serie.XValueType = ChartValueType.Double
        serie.LegendText = lt
        ' The legend entry is hidden unless a legend text is given, so the default series stays
        ' out of the legend.
        serie.IsVisibleInLegend = Not String.IsNullOrEmpty(lt)

    End Sub

    Public Sub DisegnaVett(ByVal serie As Series, ByVal dtIni As DateTime, ByVal dtFin As DateTime, ByVal Vett() As Double, _
        Optional ByVal molt As Double = 1)
        With serie
            .Points.Clear()
            ' A single date is drawn as columns, a range as a line.
            .ChartType = If(dtIni = dtFin, SeriesChartType.Column, SeriesChartType.Line)
            Dim oraf = ZenvozoUtil.DataToOra(dtIni) - 24 ' Quella del giorno prima
            Dim dt As Date = dtIni
            ' Each day from dtIni through dtFin plus one gets 24 points, so dtIni equal to dtFin
            ' yields 48 points, and the index advances by one per point.
            Do While dt <= dtFin.AddDays(1)
                For i = 1 To 24

                    ' Vett must hold at least 8760 hourly values, and ranges past the year end
                    ' wrap to its start. A negative oraf wraps to the end of the year, so the
                    ' index stays within 0..8759.
                    Dim orai = ((oraf Mod 8760) + 8760) Mod 8760
                    ' Every value is scaled by molt before it is plotted.
                    .Points.AddXY(dt.AddHours(i - 1).ToOADate, Vett(orai) * molt)
                    oraf += 1

                Next
                dt = dt.AddDays(1)
            Loop
        End With
    End Sub

    Sub DisegnaVerifiche(ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs, ByVal griglia As System.Windows.Forms.DataGridView)
        ' The content foreground is left out because the text is drawn by hand below.
        e.Paint(e.CellBounds, DataGridViewPaintParts.Background Or DataGridViewPaintParts.Border Or DataGridViewPaintParts.ContentBackground Or DataGridViewPaintParts.ErrorIcon Or DataGridViewPaintParts.Focus Or DataGridViewPaintParts.SelectionBackground)
        Dim cel = griglia.Rows(e.RowIndex).Cells(e.ColumnIndex)
        ' Whitespace-only formatted text counts as no text.
        Dim haTesto = (e.FormattedValue IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(e.FormattedValue.ToString))
        Dim noValue = (e.Value Is Nothing)
        If haTesto Then
            Dim text = e.FormattedValue.ToString()
            Dim foreColor = If((e.State And DataGridViewElementStates.Selected) = DataGridViewElementStates.Selected,
            e.CellStyle.SelectionForeColor,
            e.CellStyle.ForeColor)

            Dim sf As New StringFormat()
            sf.Alignment = StringAlignment.Far ' Allinea il testo a destra
            sf.LineAlignment = StringAlignment.Center ' Allinea il testo verticalmente al centro

            ' Aggiungi un margine a destra: sottrai esattamente la larghezza dell'immagine + margine
            Dim boundS As Rectangle = e.CellBounds
            ' Text with no underlying value is centred across the full cell; otherwise it is
            ' right-aligned, leaving 45 pixels for the marker.
            If noValue Then
                sf.Alignment = StringAlignment.Center 'su tre colonne
            Else
                boundS.Width -= 15 + 30 'immagine + margine
            End If
            Using Brush As SolidBrush = New SolidBrush(foreColor)
                e.Graphics.DrawString(text, e.CellStyle.Font, Brush, boundS, sf)
            End Using
            sf.Dispose()
        End If
        If cel.Tag IsNot Nothing Then
            ' The Tag must convert to Integer; the returned tuple supplies the marker text, its
            ' colour and its font.
            Dim mosca = ZenvozoRif.SetComparisonResult(CInt(cel.Tag))
            Dim sf2 As New StringFormat()
            sf2.LineAlignment = StringAlignment.Near
            Dim boundI As Rectangle = e.CellBounds
            ' The marker is drawn at the top, right-aligned 15 pixels from the edge next to text,
            ' or centred when the cell has no text.
            If haTesto Then
                sf2.Alignment = StringAlignment.Far ' Allinea il testo a destra
                boundI.Width -= 15 'immagine + margine
            Else
                sf2.Alignment = StringAlignment.Center 'su tre colonne
            End If
            Using Brush As SolidBrush = New SolidBrush(mosca.Item2)
                e.Graphics.DrawString(mosca.Item1.ToString, mosca.Item3, Brush, boundI, sf2)
            End Using
            sf2.Dispose()
        End If
        ' Marking the event handled stops the grid's default painting from drawing over the custom
        ' output.
        e.Handled = True
    End Sub

End Module
