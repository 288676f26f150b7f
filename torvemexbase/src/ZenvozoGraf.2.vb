' Holds the drawing helpers for charts and images: a fixed colour palette, a code-to-colour lookup
' and an index-to-colour generator. It also sets up System.Windows.Forms.DataVisualization charts,
' converts images to and from Base64, shrinks images in memory or into a temporary PNG, and draws
' a small bar image with its value. A time chart is built in order: AddArea creates the area,
' DisegnaArea scales its axes, AddSerie adds a line series, and DisegnaVett fills that series with
' hourly points whose X values are OLE Automation dates. The public colour fields are shared
' state: DisegnaHT reads three of them to paint its pie slices.
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting

Public Module ZenvozoGraf
    ''' <summary>
    ''' DisegnaHT paints its three pie slices with colPan, colApollo and colIris.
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
    ''' <summary>
    ''' Returns an opaque grey whose level is the mean of the three channels, and alpha is ignored.
    ''' For example, (10, 20, 31) averages to 20.33, which rounds to 20.
    ''' </summary>
    Public Function Grigio(col As Color) As Color
        ' CInt on the first channel makes the sum an Integer, because adding three Byte values
        ' directly would overflow above 255. The Double quotient is then rounded on assignment.
        Dim gr As Integer = ((CInt(col.R) + col.G) + col.B) / 3
        Grigio = Color.FromArgb(gr, gr, gr)
    End Function

    ''' <summary>
    ''' The table is rebuilt on every call. The key match is case-sensitive, and several codes share
    ''' a colour (INA and INI, PLA and TUB, SER, WIN and CAS).
    ''' </summary>
    Public Function Colore(sig As String) As Color
        Dim cols As New Dictionary(Of String, Color) From {{"CLS", Color.FromArgb(128, 128, 128)},
                                      {"IMP", Color.FromArgb(128, 128, 255)},
                                      {"INA", Color.FromArgb(192, 255, 255)},
                                      {"INI", Color.FromArgb(192, 255, 255)},
                                      {"INT", Color.FromArgb(255, 255, 128)},
                                      {"ISO", Color.FromArgb(128, 255, 128)},
                                      {"LEG", Color.FromArgb(128, 64, 0)},
                                      {"MET", Color.FromArgb(0, 128, 128)},
                                      {"MUR", Color.FromArgb(255, 128, 0)},
                                      {"PLA", Color.FromArgb(255, 255, 0)},
                                      {"TUB", Color.FromArgb(255, 255, 0)},
                                      {"ROC", Color.FromArgb(255, 128, 128)},
                                      {"SOL", Color.FromArgb(0, 128, 0)},
                                      {"VAR", Color.FromArgb(192, 0, 192)},
                                      {"UTE", Color.FromArgb(255, 255, 255)},
                                      {"PCM", Color.FromArgb(166, 0, 55)},
                                      {"GOM", Color.FromArgb(255, 153, 0)},
                                      {"PAV", Color.FromArgb(0, 204, 0)},
                                      {"SIG", Color.FromArgb(102, 51, 153)},
                                      {"RES", Color.FromArgb(102, 255, 204)},
                                      {"TRN", Color.SandyBrown},
                                      {"CPT", Color.FromArgb(0, 105, 180)},
                                      {"NUL", Color.FromArgb(200, 200, 200)},
                                      {"SER", Color.FromArgb(255, 255, 192)},
                                      {"WIN", Color.FromArgb(255, 255, 192)},
                                      {"CAS", Color.FromArgb(255, 255, 192)},
                                      {"LAS", Color.FromArgb(238, 238, 238)}}
        ' Any code not in the table falls back to white, so callers always get a usable colour.
        If cols.ContainsKey(sig) Then
            Colore = cols.Item(sig)
        Else
            Colore = Color.White
        End If
    End Function
    ''' <summary>
    ''' Spreads indices over the colour space by multiplying each channel by a different constant
    ''' modulo 256, then pushes the result away from dark and from grey. For example, Index 1 gives
    ''' (157, 193, 233), and the clamp turns that into (157, 193, 220).
    ''' </summary>
    Public Function Colori(Index As Integer) As Color
        Dim r As Integer = (Index * 157) Mod 256
        Dim g As Integer = (Index * 193) Mod 256
        Dim b As Integer = (Index * 233) Mod 256
        Dim Min As Integer = 100
        ' A channel set that is dark overall is lifted by 100. For example, Index 0 gives (0, 0,
        ' 0), which becomes (100, 100, 100).
        If (r < Min And g < Min And b < Min) Then
            r = r + Min
            g = g + Min
            b = b + Min
        End If
        Dim Max As Integer = 220
        ' Each channel is kept within 100 to 220.
        r = Math.Min(Max, Math.Max(Min, r))
        g = Math.Min(Max, Math.Max(Min, g))
        b = Math.Min(Max, Math.Max(Min, b))
        ' A near-grey result has its channels shifted by different amounts, wrapping at 220. For
        ' example, (100, 100, 100) becomes (150, 200, 30), so a channel can end up below 100 here.
        If (Math.Abs(r - g) < 30) And (Math.Abs(g - b) < 30) Then
            r = (r + 50) Mod (Max)
            g = (g + 100) Mod (Max)
            b = (b + 150) Mod (Max)
        End If

        Colori = Color.FromArgb(r, g, b)
    End Function

    ''' <summary>
    ''' Adds a named area with user cursors and selection on both axes. X steps are in hours to
    ''' match the date-based X values that DisegnaVett writes, and um becomes the bracketed Y-axis
    ''' title.
    ''' </summary>
    Public Sub AddArea(ByRef chart As Chart, name As String, um As String)
        Dim Area As New ChartArea(name)
        With Area
            .CursorY.IsUserEnabled = True
            .CursorY.IsUserSelectionEnabled = True
            .CursorY.IntervalType = DateTimeIntervalType.Number
            .CursorX.IsUserEnabled = True
            .CursorX.IsUserSelectionEnabled = True
            .CursorX.IntervalType = DateTimeIntervalType.Hours
            .AxisY.Title = $"[{um}]"
            .AxisY.TitleAlignment = StringAlignment.Far
            .AxisY.IntervalType = DateTimeIntervalType.Number
            .AxisY.MajorGrid.LineColor = Color.Gray
            .AxisY.MajorGrid.LineDashStyle = ChartDashStyle.Solid
            .AxisX.TitleAlignment = StringAlignment.Far
            .AxisX.IntervalType = DateTimeIntervalType.Hours
        End With
        chart.ChartAreas.Add(Area)
    End Sub

    ''' <summary>
    ''' Scales the Y axis to round steps that cover valMin to valMax. It spans the X axis from the
    ''' start of dtIni to the end of dtFin, labelled by month, day or hour depending on the span.
    ''' </summary>
    Public Sub DisegnaArea(ByRef area As ChartArea, dtIni As Date, dtFin As Date, valMin As Double, valMax As Double)
        ' A reversed value range or date range leaves the area untouched.
        If valMin > valMax OrElse dtIni > dtFin Then Exit Sub

        ' A flat range is widened to include zero so the axis gets a non-zero span. For example, 5
        ' to 5 becomes 0 to 5, and -3 to -3 becomes -3 to 0.
        If valMin = valMax Then
            If valMin < 0 Then
                valMax = 0
            Else
                valMin = 0
            End If
        End If

        With area.AxisY
            ' Calcolo dell'intervallo dinamico per l'asse Y
            Dim rif As Double = If(valMax > 0, valMax, Math.Abs(valMin))
            ' The step is the power of ten just below the reference value. Subtracting 1 gives an
            ' exact power of ten a finer step: 250 gives 100, while 100 gives 10 rather than 100.
            ' Values from 0 to 1 use themselves, so 0.35 gives 0.1, and a zero reference gives 1.
            .Interval = (10 ^ Math.Floor(Math.Log10(If(rif > 1, rif - 1, If(rif > 0, rif, 1)))))
            ' Both limits snap outward to multiples of the step. For example, with a step of 100,
            ' a range of 30 to 250 becomes 0 to 300.
            .Minimum = Math.Floor(valMin / .Interval) * .Interval
            .Maximum = Math.Ceiling(valMax / .Interval) * .Interval ' Aggiunge margine superiore

            ' Calcolo dinamico della formattazione dei decimali
            Dim decimalPlaces As Integer = 0
            If .Interval < 1 AndAlso .Interval > 0 Then
                ' Sub-unit steps get as many decimals as the step needs: 0.1 gives one decimal and
                ' 0.01 gives two.
                decimalPlaces = Math.Max(1, CInt(Math.Ceiling(-Math.Log10(.Interval))))
            End If
            .LabelStyle.Format = $"0.{New String("0"c, decimalPlaces)}"
        End With

        With area.AxisX
            ' Impostazione dinamica dei limiti e delle etichette per l'asse X
            .Minimum = dtIni.ToOADate()
            ' The maximum is midnight after dtFin, so the whole last day fits on the axis.
            .Maximum = dtFin.AddDays(1).ToOADate()

            .MajorGrid.Enabled = False
            .CustomLabels.Clear()
            .StripLines.Clear()

            ' The view is monthly when the month or year changes, daily when only the day
            ' increases, and hourly for a single day. For example, 10 Jan to 2 Feb is monthly, and
            ' 3 to 5 Mar is daily.
            If dtFin.Month > dtIni.Month OrElse dtFin.Year > dtIni.Year Then
                ' Visualizzazione mensile
                .Title = "[Mesi]"
                ' With the hour interval type set by AddArea, 24 means one step per day.
                .Interval = 24
                Dim currentMonth As Date = New Date(dtIni.Year, dtIni.Month, 1)
                While currentMonth <= dtFin
                    Dim nextMonth = currentMonth.AddMonths(1)
                    ' Each label spans one whole month and shows its name in the current culture's
                    ' month name, in proper case.
                    .CustomLabels.Add(currentMonth.ToOADate(), nextMonth.ToOADate(),
                                  StrConv(currentMonth.ToString("MMMM"), VbStrConv.ProperCase))
                    ' A zero-width strip line at each month start draws a grey boundary.
                    .StripLines.Add(New StripLine() With {
                                    .IntervalOffset = currentMonth.ToOADate(),
                                    .BorderColor = Color.Gray,
                                    .BorderDashStyle = ChartDashStyle.Solid
                                })
                    currentMonth = nextMonth
                End While
                ' A closing line one second before the end of dtFin marks the right edge of the
                ' range.
                .StripLines.Add(New StripLine() With {
                                .IntervalOffset = dtFin.AddDays(1).AddSeconds(-1).ToOADate(),
                                .BorderColor = Color.Gray,
                                .BorderDashStyle = ChartDashStyle.Solid
                            })

            ElseIf dtFin.Day > dtIni.Day Then
                ' Visualizzazione giornaliera
                .Title = "[Giorni]"
                .Interval = 24
                Dim currentDay As Date = dtIni
                ' The loop includes the day after dtFin. For example, 3 to 5 Mar labels the 3rd,
                ' 4th, 5th and 6th.
                While currentDay <= dtFin.AddDays(1)
                    .CustomLabels.Add(currentDay.ToOADate(), currentDay.AddDays(1).ToOADate(),
                                  $"{currentDay.Day.ToString("00")}/{currentDay.Month.ToString("00")}")
                    .StripLines.Add(New StripLine() With {
                                    .IntervalOffset = currentDay.ToOADate(),
                                    .BorderColor = Color.Gray,
                                    .BorderDashStyle = ChartDashStyle.Solid
                                })
                    currentDay = currentDay.AddDays(1)
                End While
                .StripLines.Add(New StripLine() With {
                                .IntervalOffset = dtFin.AddDays(1).AddSeconds(-1).ToOADate(),
                                .BorderColor = Color.Gray,
                                .BorderDashStyle = ChartDashStyle.Solid
                            })
            Else
                ' Visualizzazione oraria
                .Title = "[Ore]"
                ' In the hourly view, labels and grid lines fall every hour and show the two-digit
                ' hour.
                .Interval = 1 ' Ogni ora
                .MajorGrid.Enabled = True
                .MajorGrid.LineColor = Color.Gray
                .LabelStyle.Format = "HH"
            End If
        End With
    End Sub

    ''' <summary>
    ''' Adds a line series whose X values are Doubles, to take the OLE Automation dates written by
    ''' DisegnaVett. When no legend text is given, the series is hidden from the legend.
    ''' </summary>
    Public Sub AddSerie(ByRef chart As Chart, name As String, col As Color, Optional lt As String = "", Optional bw As Integer = 1, Optional bds As ChartDashStyle = ChartDashStyle.Solid)
        chart.Series.Add(New Series() With {
                          .Name = name,
                          .ChartType = SeriesChartType.Line,
                          .Color = col,
                          .BorderDashStyle = bds,
                          .BorderWidth = bw,
                           .XValueType = ChartValueType.Double,
                           .LegendText = lt,
                           .IsVisibleInLegend = Not String.IsNullOrEmpty(lt)
                      })
    End Sub

    ''' <summary>
    ''' Replaces the series' points with 24 hourly values for each day from dtIni through the day
    ''' after dtFin, each multiplied by molt. For example, dtIni equal to dtFin gives 48 points and
    ''' a column chart.
    ''' </summary>
    Public Sub DisegnaVett(ByRef serie As Series, dtIni As Date, dtFin As Date, Vett() As Double, Optional molt As Double = 1)
        Dim ora As Integer
        Dim hour As Integer

        serie.Points.Clear()
        serie.ChartType = If(dtIni = dtFin, SeriesChartType.Column, SeriesChartType.Line)
        ' Reading starts 24 positions before the index DataToOra gives for dtIni.
        ora = ZenvozoUtil.DataToOra(dtIni) - 24
        Dim data As Date = dtIni
        While data <= dtFin.AddDays(1)
            For hour = 1 To 24
                ' The index wraps at Nt, so Vett is read cyclically and needs at least Nt entries.
                ora = ora Mod Nt

                ' The X value is the day plus hour − 1 hours, so hour 1 plots at midnight.
                serie.Points.AddXY(data.AddHours(hour - 1).ToOADate(),
                                   Vett(ora) * molt)
                ora += 1
            Next
            data = data.AddDays(1)
        End While
    End Sub
    ''' <summary>
    ''' Returns Base64 of the image as PNG, and an empty string for Nothing.
    ''' </summary>
    Public Function ImageToBase64(img As Image) As String
        If img Is Nothing Then
            ImageToBase64 = ""
            Exit Function
        End If
        ' The width × height figure only presets the stream's initial capacity.
        Dim m As New IO.MemoryStream(img.Height * img.Width) With {.Position = 0}
        Dim imageBytes As Byte()
        Try
            img.Save(m, Imaging.ImageFormat.Png)
            imageBytes = m.ToArray()
        Catch ex As Exception
            ' If PNG encoding throws, the stream is emptied and a Bitmap copy is saved in its own
            ' raw format instead.
            m.SetLength(0)
            Using realBitmap = CType(img.Clone, Bitmap)
                realBitmap.Save(m, realBitmap.RawFormat)
                imageBytes = m.ToArray()
            End Using
        Finally
            m.Close()
            m.Dispose()
        End Try
        ImageToBase64 = Convert.ToBase64String(imageBytes)
    End Function
    ''' <summary>
    ''' Invalid Base64 text throws from Convert.FromBase64String before any image is built.
    ''' </summary>
    Public Function Base64toImage(base64String As String) As Image
        Dim imageBytes As Byte() = Convert.FromBase64String(base64String)

        Dim img As Image = Nothing
        Using ms As MemoryStream = New MemoryStream(imageBytes, 0, imageBytes.Length)

            ' Convert byte[] to Image
            ms.Write(imageBytes, 0, imageBytes.Length)
            Using orig As Image = Image.FromStream(ms, True)
                ' GDI+ needs the source stream for as long as an image loaded from it lives, so a
                ' clone is returned that outlives the disposed stream.
                img = CType(orig.Clone(), Image)
            End Using
            ms.Close()
        End Using

        Return img
    End Function

    ''' <summary>
    ''' Shrinks an image with bicubic resampling. It returns the same object when the image already
    ''' fits inside maxW × maxH or inside a maxQuadr square, and otherwise a new Bitmap the caller
    ''' owns. The original is never disposed.
    ''' </summary>
    Public Function RidFoto(Img As Image, maxW As Double, maxH As Double, maxQuadr As Double) As Image
        Dim nuoH As Double
        Dim nuoW As Double

        If Img Is Nothing Then
            Return Nothing
        End If
        ' And binds tighter than Or, so either fit test alone is enough to keep the image.
        If Img.Width < maxW And Img.Height < maxH Or Img.Width < maxQuadr And Img.Height < maxQuadr Then
            Return Img
        End If
        ' Width is tried at maxW first. If the height that follows exceeds maxH, the longer side
        ' is set to maxQuadr. For example, 4000×3000 with maxW 800, maxH 500 and maxQuadr 600
        ' gives height 600 > 500, so the result is 600×450.
        nuoH = maxW * Img.Height / Img.Width
        If nuoH > maxH Then
            If Img.Height < Img.Width Then
                nuoW = maxQuadr
                nuoH = nuoW * Img.Height / Img.Width
            Else
                nuoH = maxQuadr
                nuoW = nuoH * Img.Width / Img.Height
            End If
        Else
            nuoW = maxW
        End If
        ' The Double sizes are rounded to whole pixels.
        Dim w As Integer = nuoW
        Dim h As Integer = nuoH
        If Img.Width = w And Img.Height = h Then
            Return Img
        Else
            Using bmp = New Bitmap(w, h)
                Using gfx = Graphics.FromImage(bmp)
                    gfx.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                    gfx.DrawImage(Img, 0, 0, w, h)
                End Using
                RidFoto = CType(bmp.Clone(), Image)
            End Using
        End If
    End Function


    ''' <summary>
    ''' Scales a picture file to a width w in centimetres, capped at a height maxH when maxH is
    ''' positive. It saves the result as a 150 dpi PNG in the temp folder and returns that path, or
    ''' Nothing if the file cannot be loaded.
    ''' </summary>
    Public Function RidFoto(foto As String, w As Double, maxH As Double) As String
        ' The binary form of the current time makes each output name distinct.
        Dim str_dest As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\foto" & Now.ToBinary & "Rid.png"
        Dim Img As Image

        Try
            Img = Image.FromFile(foto)
        Catch
            Return Nothing
        End Try
        ' Disposing the loaded image releases the lock that Image.FromFile keeps on the source
        ' file.
        Using Img
            Dim h As Double
            h = w * Img.Height / Img.Width
            If maxH > 0 AndAlso h > maxH Then
                h = maxH
                w = h * Img.Width / Img.Height
            End If

            Dim dpi As Integer = 150
            ' Centimetres become pixels at 150 dpi. For example, 3000×2000 with w 10 and maxH 5
            ' gives 7.5×5 cm, which is 443×295 pixels.
            Dim nw As Integer = w * dpi / 2.54
            Dim nh As Integer = h * dpi / 2.54

            Using bmp As New Bitmap(nw, nh)
                ' Storing the resolution in the PNG makes it print at the requested centimetre
                ' size.
                bmp.SetResolution(dpi, dpi)
                Using gfx As Graphics = Graphics.FromImage(bmp)
                    gfx.InterpolationMode = InterpolationMode.HighQualityBicubic
                    gfx.DrawImage(Img, 0, 0, nw, nh)
                End Using
                bmp.Save(str_dest, Imaging.ImageFormat.Png)
            End Using
        End Using
        RidFoto = str_dest
    End Function

    ''' <summary>
    ''' Draws a 100×20 transparent image with a filled bar proportional to H / Htot and H written
    ''' with two decimals. The text is right-aligned at x = 98.
    ''' </summary>
    Public Function GrafH(H As Double, Htot As Double, col As Color) As Image
        Dim imm As Bitmap = New Bitmap(100, 20, System.Drawing.Imaging.PixelFormat.Format32bppArgb)

        Using gr = Graphics.FromImage(imm)
            gr.Clear(Color.Transparent)

            ' Impostazione per renderizzazione piatta (senza anti-aliasing, gradienti o trasparenze)
            gr.TextRenderingHint = Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit
            gr.SmoothingMode = SmoothingMode.None
            gr.PixelOffsetMode = PixelOffsetMode.None
            gr.InterpolationMode = InterpolationMode.NearestNeighbor

            ' Utilizzo dell'opacità nativa del colore (nessuna trasparenza extra)
            Dim brush As New SolidBrush(col)
            Dim bNero As New SolidBrush(Color.Black)
            Dim fnt As New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point)

            If Htot > 0 Then
                ' The bar is 96 × H / Htot pixels wide. For example, H 3 and Htot 4 give 72
                ' pixels, and a non-positive Htot draws no bar.
                Dim rett As New Rectangle(0, 2, 96 * H / Htot, 16)
                gr.FillRectangle(brush, rett)
                gr.DrawRectangle(Pens.Black, rett)
            End If

            ' Salviamo il valore H nel formato stringa fisso
            Dim quant As String = H.ToString("0.00")

            ' Misuriamo la larghezza del testo con la stringa fissa
            Dim textSize As SizeF = gr.MeasureString(quant, fnt)
            Dim xStart As Single = 98 - textSize.Width  ' Calcola la posizione partendo da destra
            Dim yStart As Single = 4  ' Posiziona il testo verticalmente

            ' Disegno della stringa ottimizzata
            gr.DrawString(quant, fnt, bNero, xStart, yStart)
            brush.Dispose()
            bNero.Dispose()
            fnt.Dispose()
        End Using

        ' A clone is returned and the working bitmap is disposed.
        Using imm
            Return CType(imm.Clone(), Bitmap)
        End Using
    End Function


    ''' <summary>
    ''' Shows three values of sorgente as a three-slice pie in the chart's first series.
    ''' </summary>
    Public Sub DisegnaHT(sorgente As ClsInvolucro.IStruttura, ByRef chart As Chart)

        ' The full-size pie area and its series are created only when the chart has no areas.
        ' Otherwise Series(0) must already exist and is reused.
        If Not chart.ChartAreas.OfType(Of ChartArea)().Any Then
            ' Crea l'area corrispondente al grafico torta
            Dim oArea As New ChartArea()
            With oArea
                .AxisX.MajorGrid.Enabled = False
                .AxisY.MajorGrid.Enabled = False
                .AxisX.LabelStyle.Enabled = False
                .AxisY.LabelStyle.Enabled = False
                .AxisX.LineWidth = 0
                .AxisY.LineWidth = 0
                .BorderWidth = 0
                .Position.Auto = False
                .Position.Height = 100
                .Position.Width = 100
            End With
            chart.ChartAreas.Add(oArea)
            chart.Series.Add(New Series() With {
                          .ChartType = SeriesChartType.Pie,
                          .BorderWidth = 1,
                          .BorderColor = Color.Black
                      })
        End If

        ' Old slices are cleared on every call, so repeated calls redraw rather than accumulate
        ' slices.
        With chart.Series(0)
            ' Aggiungi la serie alla torta
            .Points.Clear()
            .Points.Add(New DataPoint(0, sorgente.HtOpa) With {.Color = colPan})
            .Points.Add(New DataPoint(0, sorgente.HtFin) With {.Color = colApollo})
            .Points.Add(New DataPoint(0, sorgente.HtPon) With {.Color = colIris})
        End With

    End Sub

End Module
