''' <summary>
''' Holds three lists of building-envelope elements (opaque walls, windows and thermal bridges) and
''' reports their heat-transfer values as a pie chart and as MigraDoc tables. The read-only
''' auto-properties for lists and heat values are never assigned here, so their values come from
''' overrides in derived types; otherwise they stay at zero or Nothing. The IStrutturaBase interface
''' sees the same lists through untyped IList views. ScriviHT writes a detail table grouped by
''' element kind, then a summary table. It calls DisegnaHT on an off-screen chart to embed the pie
''' beside the per-group totals, using the same colours.
''' </summary>
Public Class ClsStrutturaBase(Of TParete As {ClsInvolucro, ClsInvolucro.IOpa}, TFinestra As {ClsInvolucro, ClsInvolucro.IFin}, TPonte As {ClsInvolucro, ClsInvolucro.IPon})
    Implements IStrutturaBase
    Public Sub New()
        ' -- Default --
        Tipo = TipoUbicazione.NonDefinita
    End Sub
    ''' <summary>
    ''' Heat-transfer values in W/K, as the report headers label them. HtOpa, HtFin and HtPon are
    ''' the three pie slices and summary rows, and Ht is printed as the total. Htmax is passed to
    ''' ZenvozoRtfRep.TF together with each element's own Ht.
    ''' </summary>
    Public Overridable ReadOnly Property HtOpa As Double
    Public Overridable ReadOnly Property HtFin As Double
    Public Overridable ReadOnly Property HtPon As Double
    Public Overridable ReadOnly Property Ht As Double
    Public Overridable ReadOnly Property Htmax As Double
    ''' <summary>
    ''' Tipo Ubicazione
    ''' </summary>
    ''' <returns><see cref="TipoUbicazione"></see></returns>
    Public Property Tipo As TipoUbicazione
    ''' <summary>
    ''' Typed element lists. ScriviHT reads them in the order walls, windows, bridges, and leaves
    ''' out a group's section when its list is empty.
    ''' </summary>
    Public Overridable ReadOnly Property Pareti As List(Of TParete)
    Public Overridable ReadOnly Property Finestre As List(Of TFinestra)
    Public Overridable ReadOnly Property Ponti As List(Of TPonte)
    ''' <summary>
    ''' Returns the same list object rather than a copy, so code working through IStrutturaBase sees
    ''' the same contents as the typed property.
    ''' </summary>
    Private ReadOnly Property PArray As IList Implements IStrutturaBase.Pareti
        Get
            Return Me.Pareti
        End Get
    End Property
    Private ReadOnly Property FArray As IList Implements IStrutturaBase.Finestre
        Get
            Return Me.Finestre
        End Get
    End Property
    Private ReadOnly Property wArray As IList Implements IStrutturaBase.Ponti
        Get
            Return Me.Ponti
        End Get
    End Property

    ''' <summary>
    ''' Disegna grafico bilancio 
    ''' (fare usare al programma chiamante cercando di mantenere omogeneità con resto del programma)
    ''' </summary>
    ''' <param name="chart"></param>
    Public Sub DisegnaHT(chart As System.Windows.Forms.DataVisualization.Charting.Chart)
        ' The area and pie series are built only on a chart that has no area yet. A chart that is
        ' already set up is reused, and only its series 0 is restyled and refilled.
        If Not chart.ChartAreas.OfType(Of System.Windows.Forms.DataVisualization.Charting.ChartArea).Any Then
            Dim mArea As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea
            With mArea
                .AxisX.MajorGrid.Enabled = False
                .AxisY.MajorGrid.Enabled = False
                .AxisX.LabelStyle.Enabled = False
                .AxisY.LabelStyle.Enabled = False
                .AxisX.LineWidth = 0
                .AxisY.LineWidth = 0
                .BorderWidth = 0
                ' With manual positioning at 100% height and width, and axes, grid and labels
                ' hidden, the pie fills the whole chart.
                .Position.Auto = False
                .Position.Height = 100
                .Position.Width = 100
            End With
            chart.ChartAreas.Add(mArea)
            chart.Series.Add(New System.Windows.Forms.DataVisualization.Charting.Series() With {.ChartType = DataVisualization.Charting.SeriesChartType.Pie, .BorderWidth = 1, .BorderColor = Drawing.Color.Black})
        End If
        With chart.Series(0)
            ' Each slice is labelled with its share as a whole percent. For example, HtOpa 60,
            ' HtFin 30 and HtPon 10 show 60%, 30% and 10%.
            .Label = "#PERCENT{P0}"
            .Font = New Drawing.Font("Microsoft Sans Serif", 10, Drawing.FontStyle.Regular)
            ' Clearing the points first means repeated calls replace the slices instead of adding
            ' more. The fixed order and colours match the rows of ScriviHT's summary table.
            .Points.Clear()
            .Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0, Me.HtOpa) With {.Color = ZenvozoGraf.colPan})
            .Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0, Me.HtFin) With {.Color = ZenvozoGraf.colApollo})
            .Points.Add(New System.Windows.Forms.DataVisualization.Charting.DataPoint(0, Me.HtPon) With {.Color = ZenvozoGraf.colIris})
        End With
    End Sub
    ''' <summary>
    ''' Scrive in rtf l'intesezioner di disperdente
    ''' </summary>
    ''' <param name="sec"></param>
    Public Overridable Sub ScriviHT(ByVal sec As MigraDoc.DocumentObjectModel.Section)
        ' --- Crea la tabella
        Dim tab As MigraDoc.DocumentObjectModel.Tables.Table = sec.AddTable()
        tab.Borders.Width = 1
        tab.Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
        tab.Rows.Height = "0.4cm"
        tab.TopPadding = "0.05cm"
        ' --- Prima colonna
        tab.AddColumn("8cm")
        tab.Columns(0).Shading.Color = ZenvozoRtfRep.lightGray
        tab.Columns(0).Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Left
        ' –-- Seconda colonna
        tab.AddColumn("3cm").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Right
        ' –-- Terza colonna
        tab.AddColumn("3cm").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Right
        ' –-- Colonna fuxione verso Htmax
        tab.AddColumn("3cm").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Right
        ' Each group gets a grey header row with its quantity symbols and units, then one row per
        ' element. Column four is drawn by ZenvozoRtfRep.TF from the element's Ht, the structure's
        ' Htmax and the element's colour.
        If Pareti.Any Then
            Dim r As MigraDoc.DocumentObjectModel.Tables.Row
            r = tab.AddRow
            r.Shading.Color = ZenvozoRtfRep.lightGray
            r.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
            r.Cells(0).AddParagraph("Elementi" & vbCrLf & "opachi")
            r.Cells(1).AddParagraph("A" & vbCrLf & "[m²]")
            ' Builds the U header through ZenvozoRtfRep.T and FT. The extra text "g" is passed
            ' only when Tipo is Controterra; otherwise an empty string is passed.
            ZenvozoRtfRep.T(ZenvozoRtfRep.FT(ZenvozoRtfRep.T(r.Cells(2).AddParagraph, "U"), If(Tipo = TipoUbicazione.Controterra, "g", ""), "ped"), vbCrLf & "[W/m²K]")
            r.Cells(3).AddParagraph("H" & vbCrLf & "[W/K]")
            For Each p As TParete In Pareti
                Dim r1 As MigraDoc.DocumentObjectModel.Tables.Row
                r1 = tab.AddRow
                r1.Cells(0).AddParagraph(p.Descr)
                ' Area is shown with two decimals and transmittance with three. The same formats
                ' are used for windows and bridges.
                r1.Cells(1).AddParagraph(p.A.ToString("0.00"))
                r1.Cells(2).AddParagraph(p.U.ToString("0.000"))
                ZenvozoRtfRep.TF(r1.Cells(3), p.Ht, Htmax, p.ColoreZENVOZO)
            Next
        End If

        If Finestre.Any Then
            Dim r As MigraDoc.DocumentObjectModel.Tables.Row
            r = tab.AddRow
            r.Shading.Color = ZenvozoRtfRep.lightGray
            r.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
            r.Cells(0).AddParagraph("Elementi" & vbCrLf & "trasparenti")
            ' Windows use Aw and Uw instead of A and U, with "w" passed to FT for both header
            ' symbols.
            ZenvozoRtfRep.T(ZenvozoRtfRep.FT(r.Cells(1).AddParagraph("A"), "w", "ped"), vbCrLf & "[m²]")
            ZenvozoRtfRep.T(ZenvozoRtfRep.FT(r.Cells(2).AddParagraph("U"), "w", "ped"), vbCrLf & "[W/m²K]")
            r.Cells(3).AddParagraph("H" & vbCrLf & "[W/K]")
            For Each w As TFinestra In Finestre
                Dim r1 As MigraDoc.DocumentObjectModel.Tables.Row
                r1 = tab.AddRow
                r1.Cells(0).AddParagraph(w.Descr)
                r1.Cells(1).AddParagraph(w.Aw.ToString("0.00"))
                r1.Cells(2).AddParagraph(w.Uw.ToString("0.000"))
                ZenvozoRtfRep.TF(r1.Cells(3), w.Ht, Htmax, w.ColoreZENVOZO)
            Next
        End If

        If Ponti.Any Then
            Dim r As MigraDoc.DocumentObjectModel.Tables.Row
            r = tab.AddRow
            r.Shading.Color = ZenvozoRtfRep.lightGray
            r.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
            r.Cells(0).AddParagraph("Ponti" & vbCrLf & "termici")
            r.Cells(1).AddParagraph("L" & vbCrLf & "[m]")
            ZenvozoRtfRep.T(ZenvozoRtfRep.FT(r.Cells(2).AddParagraph, "Y", "sym"), vbCrLf & "[W/mK]")
            r.Cells(3).AddParagraph("H" & vbCrLf & "[W/K]")
            ' Bridges report a length L and a linear coefficient Psi in place of area and U.
            For Each w As TPonte In Ponti
                Dim r1 As MigraDoc.DocumentObjectModel.Tables.Row
                r1 = tab.AddRow
                r1.Cells(0).AddParagraph(w.Descr)
                r1.Cells(1).AddParagraph(w.L.ToString("0.00"))
                r1.Cells(2).AddParagraph(w.Psi.ToString("0.000"))
                ZenvozoRtfRep.TF(r1.Cells(3), w.Ht, Htmax, w.ColoreZENVOZO)
            Next
        End If
        ' The empty paragraph separates the detail table from the summary table. From here on, the
        ' variable tab refers to the new three-column table.
        sec.AddParagraph()
        tab = sec.AddTable
        tab.Rows.VerticalAlignment = MigraDoc.DocumentObjectModel.Tables.VerticalAlignment.Center
        tab.Borders.Width = 1
        tab.AddColumn("5cm").Shading.Color = ZenvozoRtfRep.lightGray
        tab.AddColumn("3cm").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Right
        tab.AddColumn("9cm").Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Right
        Dim rTit As MigraDoc.DocumentObjectModel.Tables.Row
        rTit = tab.AddRow
        rTit.Format.Alignment = MigraDoc.DocumentObjectModel.ParagraphAlignment.Center
        rTit.Shading.Color = ZenvozoRtfRep.lightGray
        ' The title row fills only the middle cell. Its third cell later receives the chart and is
        ' merged down over every row.
        rTit.Cells(1).AddParagraph("H" & vbCrLf & "[W/K]")
        Dim rOpa As MigraDoc.DocumentObjectModel.Tables.Row
        rOpa = tab.AddRow
        rOpa.Cells(0).AddParagraph("Elementi opachi")
        ' Each value cell is shaded with the same GDI colour as its pie slice, converted channel
        ' by channel into a MigraDoc colour, so the table also works as the chart's legend.
        rOpa.Cells(1).Shading.Color = MigraDoc.DocumentObjectModel.Color.FromRgb(ZenvozoGraf.colPan.R, ZenvozoGraf.colPan.G, ZenvozoGraf.colPan.B)
        rOpa.Cells(1).AddParagraph(HtOpa.ToString("0.00"))
        ' Compares the underlying value of the TipoUbicazione enum. The windows row appears only
        ' for values below 4, while DisegnaHT still always adds an HtFin slice.
        If Tipo < 4 Then
            Dim r2 As MigraDoc.DocumentObjectModel.Tables.Row
            r2 = tab.AddRow
            r2.Cells(0).AddParagraph("Elementi trasparenti")
            r2.Cells(1).Shading.Color = MigraDoc.DocumentObjectModel.Color.FromRgb(ZenvozoGraf.colApollo.R, ZenvozoGraf.colApollo.G, ZenvozoGraf.colApollo.B)
            r2.Cells(1).AddParagraph(HtFin.ToString("0.00"))
        End If
        Dim r3 As MigraDoc.DocumentObjectModel.Tables.Row
        r3 = tab.AddRow
        r3.Cells(0).AddParagraph("Ponti termici")
        r3.Cells(1).Shading.Color = MigraDoc.DocumentObjectModel.Color.FromRgb(ZenvozoGraf.colIris.R, ZenvozoGraf.colIris.G, ZenvozoGraf.colIris.B)
        r3.Cells(1).AddParagraph(HtPon.ToString("0.00"))
        Dim r4 As MigraDoc.DocumentObjectModel.Tables.Row
        r4 = tab.AddRow
        r4.Cells(0).AddParagraph("Totale")
        r4.Cells(1).AddParagraph(Ht.ToString("0.00")).Format.Font.Bold = True
        ' The chart is new and has no area, so DisegnaHT creates its area and series before
        ' filling them.
        Dim c As New System.Windows.Forms.DataVisualization.Charting.Chart() With {.Width = 800, .Height = 800}
        DisegnaHT(c)
        ' Disposes the 10-point font that DisegnaHT set and replaces it with a 48-point font for
        ' the 800-pixel image.
        c.Series(0).Font.Dispose()
        c.Series(0).Font = New Drawing.Font("Microsoft Sans Serif", 48, Drawing.FontStyle.Regular)
        Dim Cell As MigraDoc.DocumentObjectModel.Tables.Cell
        Cell = tab.Cell(0, 2)
        ' ZenvozoRtfRep.C receives the paragraph, the chart and 2.5. The chart is disposed only
        ' after this call returns. The font reference is taken first so that the font can be
        ' disposed after the chart as well.
        ZenvozoRtfRep.C(Cell.AddParagraph, c, 2.5)
        Dim cFont As Drawing.Font = c.Series(0).Font
        c.Dispose()
        cFont.Dispose()
        ' Transparent shading removes the grey title-row shading from the chart cell.
        Cell.Shading.Color = MigraDoc.DocumentObjectModel.Colors.Transparent
        ' Spans the chart cell from the title row to the total row. With the windows row present
        ' there are 5 rows, so it merges down 4; without that row it merges down 3.
        Cell.MergeDown = tab.Rows.Count - 1
        sec.AddParagraph()
    End Sub
End Class
