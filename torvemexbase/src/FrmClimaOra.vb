' Displays the project's climate data in three charts: a twelve-bar monthly chart, an hourly
' temperature chart and an hourly radiation chart. The constructor builds the chart areas and
' series once, under the bLoading guard. Activated copies the monthly values into local arrays,
' and the monthly radio buttons rescale the Y axis and redraw the single bar series from those
' arrays. The hourly charts are drawn only when the shared climate object is a ClsClimaOra, for
' the period chosen with DtpIni/DtpFin. They are redrawn through Disegna whenever the period, the
' visible chart, the orientation or the shown series changes.
Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization.Charting
Imports torvemex.progNS

Public Class FrmClimaOra
    ''' <summary>
    ''' Each monthly array has twelve slots, index 0 for January to 11 for December, filled in
    ''' Activated.
    ''' </summary>
    Dim y_temp(11) As Double
    Dim y_press(11) As Double
    Dim y_umid(11) As Double
    Dim y_vent(11) As Double
    Dim y_irr_oriz(11) As Double
    Dim y_irr_sud(11) As Double
    Dim y_irr_est_ovest(11) As Double
    Dim y_irr_nord(11) As Double
    ''' <summary>
    ''' Upper bound Nt, so it has the same 0..Nt indexing as the hourly vectors, whose hours the
    ''' code reads from 1 to Nt.
    ''' </summary>
    Protected y_ora_tempAvg(Nt) As Double
    ''' <summary>
    ''' Orientation column used by DisegnaRad; it is set from the TabIndex of the chosen orientation
    ''' radio button and starts at 0.
    ''' </summary>
    Dim IDorient As Integer

    ReadOnly col_temp As Color = Color.FromArgb(0, 100, 255)  'azzurro
    Protected ReadOnly col_press As Color = Color.FromArgb(130, 60, 200) 'viola
    Protected ReadOnly col_umid As Color = Color.FromArgb(0, 180, 150)   'verde acqua
    ReadOnly col_irr As Color = Color.FromArgb(255, 153, 0)   'arancione
    Protected ReadOnly col_vent As Color = Color.FromArgb(0, 160, 230)   'azzurrino

    ''' <summary>
    ''' While True, Disegna, ChkRad and RbtOrient do nothing, so control changes made during setup
    ''' don't trigger drawing on half-built charts.
    ''' </summary>
    Protected bLoading As Boolean = True

    '=================================================================================
    Public Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        If LicenseManager.UsageMode <> LicenseUsageMode.Designtime Then
            ZenvozoIO.Prog.ColForm(Me)

            bLoading = True
            'legenda
            PnlNero.BackColor = Color.Black
            ' The legend panel colours match the colours of the radiation series added below.
            PnlArancio.BackColor = col_irr
            PnlRosso.BackColor = Color.Red

            'grafici a serie
            CreateClimaGraph(ChrCli)

            'grafico stagionale
            With ChrTemp
                ' The three temperature series are added after the area and legend, so they are
                ' drawn in that area.
                ZenvozoGraf.AddArea(ChrTemp, "areaTemp", "°C")
                .Legends.Add(New Legend With {.Docking = Docking.Top, .LegendStyle = LegendStyle.Row})
                ZenvozoGraf.AddSerie(ChrTemp, "serieTemp", col_temp, "Temperatura aria esterna", 1, ChartDashStyle.Solid)
                ZenvozoGraf.AddSerie(ChrTemp, "serieTempAvg", Color.Black, "Temperatura media giornaliera", 1, ChartDashStyle.Solid)
                ZenvozoGraf.AddSerie(ChrTemp, "serieTempTerra", Color.Brown, "Temperatura terreno", 2, ChartDashStyle.Solid)
            End With

            'grafico orario
            With ChrRad
                ZenvozoGraf.AddArea(ChrRad, "areaRad", "W/m²")
                ' These series have empty legend text; the coloured PnlNero/PnlArancio/PnlRosso
                ' panels act as their legend.
                ZenvozoGraf.AddSerie(ChrRad, "serieRadDiff", Color.Black, "", 1, ChartDashStyle.Solid)
                ZenvozoGraf.AddSerie(ChrRad, "serieRadDir", col_irr, "", 1, ChartDashStyle.Solid)
                ZenvozoGraf.AddSerie(ChrRad, "serieRadOraTot", Color.Red, "", 1, ChartDashStyle.Solid)
            End With
            ' Reset here and again in Load, because each block sets the flag back to True while it
            ' wires up its controls.
            bLoading = False
        End If
    End Sub

    Private Sub FrmClimaOra_Load(ByVal sender As System.Object, e As EventArgs) Handles Me.Load
        If LicenseManager.UsageMode <> LicenseUsageMode.Designtime Then
            bLoading = True
            ' Shows the empty placeholder panel until rbtTemp or rbtRad brings its own panel
            ' forward.
            pnlVuoto.BringToFront()
            Dim clima = ZenvozoIO.Prog.Clima
            ' Hooks the period radio buttons and the date pickers to Disegna, so any period change
            ' redraws whichever hourly chart is active.
            ZenvozoForm.AddHandlerRbtPeriodi(clima, DtpIni, DtpFin, rbtUte, rbtEstate, rbtRisc, rbtNrisc, rbtAnno, Sub() Disegna(), Nothing, Nothing)
            bLoading = False
        End If

    End Sub

    ''' <summary>
    ''' Runs on every activation, so the monthly arrays follow the current climate data. Mesi is
    ''' read 1..12 while the arrays are 0-based, hence the me_ - 1 offset.
    ''' </summary>
    Public Overridable Sub FrmClimaOra_Activated(ByVal sender As Object, e As EventArgs) Handles Me.Activated
        For me_ = 1 To 12
            y_temp(me_ - 1) = ZenvozoIO.Prog.Clima.Mesi(me_).Te
            y_press(me_ - 1) = ZenvozoIO.Prog.Clima.Mesi(me_).Press
            y_umid(me_ - 1) = ZenvozoIO.Prog.Clima.Mesi(me_).Urel
            y_vent(me_ - 1) = ZenvozoIO.Prog.Clima.Vvent(me_)
            ' The month's default indexer is read at positions 0, 1, 3 and 5 for horizontal,
            ' south, east-west and north radiation.
            y_irr_oriz(me_ - 1) = ZenvozoIO.Prog.Clima.Mesi(me_)(0)
            y_irr_sud(me_ - 1) = ZenvozoIO.Prog.Clima.Mesi(me_)(1)
            y_irr_est_ovest(me_ - 1) = ZenvozoIO.Prog.Clima.Mesi(me_)(3)
            y_irr_nord(me_ - 1) = ZenvozoIO.Prog.Clima.Mesi(me_)(5)
        Next me_
    End Sub

    Private Sub RbtGrafTemp_CheckedChanged(ByVal sender As Object, e As EventArgs) Handles RbtGrafTemp.CheckedChanged
        If RbtGrafTemp.Checked Then
            With ChrCli.ChartAreas(0).AxisY
                .Title = "[°C]"
                Dim ymin As Double = y_temp.Min
                ' The axis starts at 0 unless some month is below zero. Example: a minimum of -3.2
                ' floors to -5, and a maximum of 27.4 ceils to 30, with a 5 °C grid.
                .Minimum = If(ymin < 0, Math.Floor(ymin / 5) * 5, 0)
                .Maximum = Math.Ceiling(y_temp.Max / 5) * 5
                .Interval = 5
            End With
            UpdateClimaGraph(ChrCli, y_temp, col_temp, "Temperatura dell'aria esterna")
        End If
    End Sub
    Private Sub RbtGrafPress_CheckedChanged(ByVal sender As Object, e As EventArgs) Handles RbtGrafPress.CheckedChanged
        If RbtGrafPress.Checked Then
            With ChrCli.ChartAreas(0).AxisY
                .Title = "[Pa]"
                .Minimum = 0
                ' The top is rounded up to the next thousand. Example: 1830 Pa gives 2000, with
                ' gridlines every 500.
                .Maximum = Math.Ceiling(y_press.Max / 1000) * 1000
                .Interval = 500
            End With
            ' "F0" shows pressure labels with no decimals; the other monthly charts use the
            ' default "F1".
            UpdateClimaGraph(ChrCli, y_press, col_press, "Pressione di vapore dell'aria esterna", "F0")
        End If
    End Sub
    Private Sub RbtGrafUrel_CheckedChanged(ByVal sender As Object, e As EventArgs) Handles RbtGrafUrel.CheckedChanged
        If RbtGrafUrel.Checked Then
            With ChrCli.ChartAreas(0).AxisY
                .Title = "[%]"
                .Minimum = 0
                .Maximum = 100
                .Interval = 20
            End With
            UpdateClimaGraph(ChrCli, y_umid, col_umid, "Umidità relativa dell'aria esterna")
        End If
    End Sub
    Private Sub RbtGrafVvent_CheckedChanged(ByVal sender As Object, e As EventArgs) Handles RbtGrafVvent.CheckedChanged
        If RbtGrafVvent.Checked Then
            With ChrCli.ChartAreas(0).AxisY
                .Title = "[m/s]"
                Dim vmax = y_vent.Max
                ' The grid step is the power of ten below vmax. One is subtracted first so that an
                ' exact power does not become its own step. Example: vmax 10 gives log10(9) =
                ' 0.95, a step of 1 and a top of 10; without the subtraction the step would be 10.
                ' For vmax 0.5, log10 is -0.30, so the step is 0.1 and the top 0.5.
                .Interval = 10 ^ Math.Floor(Math.Log10(If(vmax > 1, vmax - 1, vmax)))
                .Minimum = 0
                .Maximum = Math.Ceiling(vmax / .Interval) * .Interval
            End With
            UpdateClimaGraph(ChrCli, y_vent, col_vent, "Velocità del vento")
        End If
    End Sub
    Private Sub RbtGrafIrrOrizz_CheckedChanged(ByVal sender As Object, e As EventArgs) Handles RbtGrafIrrOrizz.CheckedChanged
        If RbtGrafIrrOrizz.Checked Then
            With ChrCli.ChartAreas(0).AxisY
                .Title = "[kWh/m²]"
                Dim vmax = y_irr_oriz.Max
                ' Same scaling as the wind chart. Example: vmax 180 uses log10(179) = 2.25, so the
                ' step is 100 and the axis top is 200.
                .Interval = 10 ^ Math.Floor(Math.Log10(If(vmax > 1, vmax - 1, vmax)))
                .Minimum = 0
                .Maximum = Math.Ceiling(vmax / .Interval) * .Interval
            End With
            UpdateClimaGraph(ChrCli, y_irr_oriz, col_irr, "Irradiazione orizzontale")
        End If
    End Sub
    Private Sub RbtGrafIrrSud_CheckedChanged(ByVal sender As Object, e As EventArgs) Handles RbtGrafIrrSud.CheckedChanged
        If RbtGrafIrrSud.Checked Then
            With ChrCli.ChartAreas(0).AxisY
                .Title = "[kWh/m²]"
                Dim vmax = y_irr_sud.Max
                .Interval = 10 ^ Math.Floor(Math.Log10(If(vmax > 1, vmax - 1, vmax)))
                .Minimum = 0
                .Maximum = Math.Ceiling(vmax / .Interval) * .Interval
            End With
            UpdateClimaGraph(ChrCli, y_irr_sud, col_irr, "Irradiazione sud")
        End If
    End Sub
    Private Sub RbtGrafIrrEO_CheckedChanged(ByVal sender As Object, e As EventArgs) Handles RbtGrafIrrEO.CheckedChanged
        If RbtGrafIrrEO.Checked Then
            With ChrCli.ChartAreas(0).AxisY
                .Title = "[kWh/m²]"
                Dim vmax = y_irr_est_ovest.Max
                .Interval = 10 ^ Math.Floor(Math.Log10(If(vmax > 1, vmax - 1, vmax)))
                .Minimum = 0
                .Maximum = Math.Ceiling(vmax / .Interval) * .Interval
            End With
            UpdateClimaGraph(ChrCli, y_irr_est_ovest, col_irr, "Irradiazione est-ovest")
        End If
    End Sub
    Private Sub RbtGrafIrrNord_CheckedChanged(ByVal sender As Object, e As EventArgs) Handles RbtGrafIrrNord.CheckedChanged
        If RbtGrafIrrNord.Checked Then
            With ChrCli.ChartAreas(0).AxisY
                .Title = "[kWh/m²]"
                Dim vmax = y_irr_nord.Max
                .Interval = 10 ^ Math.Floor(Math.Log10(If(vmax > 1, vmax - 1, vmax)))
                .Minimum = 0
                .Maximum = Math.Ceiling(vmax / .Interval) * .Interval
            End With
            UpdateClimaGraph(ChrCli, y_irr_nord, col_irr, "Irradiazione nord")
        End If
    End Sub

    ''' <summary>
    ''' Builds the one area, the one column series and the one title that UpdateClimaGraph later
    ''' reuses by index 0.
    ''' </summary>
    Private Sub CreateClimaGraph(chart As DataVisualization.Charting.Chart)
        Dim chArea As New ChartArea
        With chArea.AxisY
            .TitleAlignment = StringAlignment.Far
            .MajorGrid.LineColor = Color.Gray
            .MajorGrid.LineDashStyle = ChartDashStyle.Solid
        End With
        With chArea.AxisX
            .Title = "[Mesi]"
            .TitleAlignment = StringAlignment.Far
            .Interval = 1
            .MajorGrid.LineWidth = 0
            .LabelStyle.IsEndLabelVisible = True
            For i = 1 To 12
                ' Each month label spans i-0.5 to i+0.5, so it sits centred under the bar plotted
                ' at x = i.
                .CustomLabels.Add(i - 0.5, i + 0.5, ZenvozoUtil.Mese(i))
            Next i
        End With
        chart.ChartAreas.Add(chArea)

        Dim chSerie0 As New Series With {.ChartType = SeriesChartType.Column, .IsValueShownAsLabel = True, .BorderWidth = 2}
        chart.Series.Add(chSerie0)

        chart.Titles.Add("")
    End Sub
    ''' <summary>
    ''' Clears and refills the same series, so switching quantity replaces the bars rather than
    ''' adding a second series. y must have at least twelve elements.
    ''' </summary>
    Private Sub UpdateClimaGraph(ByRef chart As DataVisualization.Charting.Chart, y As Double(), col As Color, titolo As String, Optional lf As String = "F1")
        With chart.Series(0)
            .Points.Clear()
            .Color = col
            .LabelFormat = lf
            For me_ = 1 To 12
                .Points.AddXY(me_, y(me_ - 1))
            Next me_
        End With
        chart.Titles(0).Text = titolo
    End Sub

    ''' <summary>
    ''' Only the chart whose radio button is checked is redrawn, so hidden charts are not computed
    ''' on every period change.
    ''' </summary>
    Public Overridable Sub Disegna()
        If Not bLoading Then
            If rbtTemp.Checked Then DisegnaTemp()
            If rbtRad.Checked Then DisegnaRad()
        End If
    End Sub

    Private Sub RbtTemp_CheckedChanged(sender As Object, e As EventArgs) Handles rbtTemp.CheckedChanged
        If rbtTemp.Checked Then
            pnlTemp.BringToFront()
            DisegnaTemp()
        End If
    End Sub
    Private Sub RbtRad_CheckedChanged(sender As Object, e As EventArgs) Handles rbtRad.CheckedChanged
        If rbtRad.Checked Then
            pnlRad.BringToFront()
            DisegnaRad()
        End If
    End Sub

    Public Overridable Sub DisegnaTemp()
        ' Returns without drawing if the area is not created yet, if the start date is after the
        ' end date, or if the climate is not hourly. Skip(1).Take(Nt) sets the Y range from hours
        ' 1..Nt only, leaving out element 0.
        If ChrTemp.ChartAreas.IndexOf("areaTemp") = -1 OrElse DtpIni.Value > DtpFin.Value OrElse Not TypeOf ZenvozoIO.Prog.Clima Is ClsClimaOra Then Return
        Dim clima = DirectCast(ZenvozoIO.Prog.Clima, ClsClimaOra)

        'grafico orario
        ZenvozoGraf.DisegnaArea(ChrTemp.ChartAreas!areaTemp, DtpIni.Value, DtpFin.Value, clima.TeOra.Skip(1).Take(Nt).Min(), clima.TeOra.Skip(1).Take(Nt).Max())
        ZenvozoGraf.DisegnaVett(ChrTemp.Series!serieTemp, DtpIni.Value, DtpFin.Value, clima.TeOra, 1)
        ZenvozoGraf.DisegnaVett(ChrTemp.Series!serieTempAvg, DtpIni.Value, DtpFin.Value, y_ora_tempAvg, 1)
        ZenvozoGraf.DisegnaVett(ChrTemp.Series!serieTempTerra, DtpIni.Value, DtpFin.Value, clima.TeTerraOra, 1)
    End Sub
    Public Overridable Sub DisegnaRad()
        If ChrRad.ChartAreas.IndexOf("areaRad") = -1 OrElse DtpIni.Value > DtpFin.Value OrElse Not TypeOf ZenvozoIO.Prog.Clima Is ClsClimaOra Then Return
        Dim clima = DirectCast(ZenvozoIO.Prog.Clima, ClsClimaOra)

        ' The Y axis starts at 0 and rises to the larger of peak direct radiation and the peak
        ' total on the selected orientation over hours 1..Nt. This keeps the scale the same
        ' whichever series are hidden.
        ZenvozoGraf.DisegnaArea(ChrRad.ChartAreas!areaRad, DtpIni.Value, DtpFin.Value, 0, Math.Max(clima.RadDirHora.Max(), Enumerable.Range(1, Nt).Max(Function(i) clima(i, IDorient))))
        ' Only the ticked series are drawn; a series that is not ticked keeps whatever points it
        ' already has, and ChkRad clears it.
        If ChkRadDiff.Checked Then ZenvozoGraf.DisegnaVett(ChrRad.Series!serieRadDiff, DtpIni.Value, DtpFin.Value, clima.RadDiffHora, 1)
        If ChkRadDir.Checked Then ZenvozoGraf.DisegnaVett(ChrRad.Series!serieRadDir, DtpIni.Value, DtpFin.Value, clima.RadDirHora, 1)
        If ChkRadTot.Checked Then ZenvozoGraf.DisegnaVett(ChrRad.Series!serieRadOraTot, DtpIni.Value, DtpFin.Value, clima(IDorient), 1)

    End Sub

    Private Sub ChkRad_CheckedChanged(sender As Object, e As EventArgs) Handles ChkRadTot.CheckedChanged, ChkRadDiff.CheckedChanged, ChkRadDir.CheckedChanged
        If Not bLoading Then
            Dim chk = DirectCast(sender, CheckBox)
            If chk.Checked Then
                DisegnaRad()
            Else
                ' Ticking a box redraws all ticked series. Unticking clears only the series whose
                ' Name equals the checkbox Tag, so each box's Tag must hold its series name.
                ChrRad.Series.ToList.Where(Function(x) x.Name.Equals(chk.Tag.ToString)).ToList.ForEach(Sub(x) x.Points.Clear())
            End If
        End If
    End Sub

    Private Sub RbtOrient_CheckedChanged(sender As Object, e As EventArgs) Handles rbtOrientNO.CheckedChanged, rbtOrientN.CheckedChanged, rbtOrientNE.CheckedChanged, rbtOrientE.CheckedChanged, rbtOrientSE.CheckedChanged, rbtOrientS.CheckedChanged, rbtOrientSO.CheckedChanged, rbtOrientO.CheckedChanged, RbtOrientOrizz.CheckedChanged
        If Not bLoading Then
            Dim rb = DirectCast(sender, RadioButton)
            If rb.Checked Then
                ' The TabIndex is used directly as the orientation index into clima, so changing
                ' the tab order of these nine buttons changes which data is plotted.
                IDorient = rb.TabIndex
                DisegnaRad()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tooltip colour and text are filled in by Chr_MouseMove and then read by TtpGrafico_Draw.
    ''' </summary>
    Protected tooltipColor As Color = Color.Black
    Protected tooltipText As String = String.Empty

    Public Overridable Sub Chr_MouseMove(sender As Object, e As MouseEventArgs) Handles ChrRad.MouseMove, ChrTemp.MouseMove
        Dim chr = DirectCast(sender, DataVisualization.Charting.Chart)
        Dim res = chr.HitTest(e.X, e.Y)
        If res.ChartElementType = ChartElementType.DataPoint Then
            Dim serie = res.Series
            Dim point = serie.Points(res.PointIndex)
            ' X values of the hourly charts are read as OLE Automation dates to show the day and
            ' time.
            Dim data = Date.FromOADate(point.XValue)
            Dim val = point.YValues(0)
            ' The unit is the first area's Y axis title without brackets. Units containing "W"
            ' (radiation) are shown with no decimals; others get one decimal.
            Dim mu = chr.ChartAreas(0).AxisY.Title.Replace("[", "").Replace("]", "") : Dim sMisUniz = If(mu.Contains("W"), val.ToString("0"), val.ToString("0.0"))

            tooltipColor = serie.Color
            tooltipText = $"Giorno: {data.ToString("dd/MM HH:mm")}{vbCrLf}Valore: {sMisUniz} {mu}"

            ' The 15-pixel offset keeps the tooltip from sitting under the cursor.
            TtpGrafico.Show(tooltipText, chr, e.X + 15, e.Y + 15)
        Else
            TtpGrafico.Hide(chr)
        End If
    End Sub
    Private Sub TtpGrafico_Draw(sender As Object, e As DrawToolTipEventArgs) Handles TtpGrafico.Draw
        e.DrawBackground()

        'Indentiamo il testo a margine del tooltip di 5 pixel.
        Dim stringBounds As Rectangle = New Rectangle(5, 5, e.Bounds.Width - 10, e.Bounds.Height - 10)

        'Calcoliamo il rettangolo entro cui è contenuto il testo.
        Dim sizeOFString As SizeF = e.Graphics.MeasureString(e.ToolTipText, e.Font)

        'Calcoliamo le posizioni di partenza x e y entro cui scrivere il testo.
        Dim posX As Single = stringBounds.Left + ((stringBounds.Width - sizeOFString.Width) / 2)
        ' Centres the text in the inner rectangle. Example: a 120×50 tooltip has a 110×40 inner
        ' box, so an 80×30 text starts at x = 5 + 15 = 20 and y = 5 + 5 = 10.
        Dim posY As Single = stringBounds.Top + ((stringBounds.Height - sizeOFString.Height) / 2)

        e.Graphics.DrawString(tooltipText, e.Font, Brushes.Black, posX, posY)

        'Disegniamo il bordo del tooltip.
        Using borderPen As New Pen(tooltipColor) With {.Width = 5}
            ' The 5-pixel border in the hovered series' colour ties the tooltip to its curve.
            e.Graphics.DrawRectangle(borderPen, New Rectangle(0, 0, e.Bounds.Width - 1, e.Bounds.Height - 1))
        End Using
        e.DrawBorder()
    End Sub
    Private Sub TtpGrafico_Popup(sender As Object, e As PopupEventArgs) Handles TtpGrafico.Popup
        'espandiamo il tooltip di 5 pixel per cui il testo dentro l'area del tooltip è spostato.
        e.ToolTipSize = New Size(e.ToolTipSize.Width + 10, e.ToolTipSize.Height + 10)
    End Sub


End Class
